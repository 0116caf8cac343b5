' Typed dataset of the database adrfu: its tables, typed rows and columns, in the shape the dataset designer
' generates, holding only the members the program calls. The adapters are in adrfuDataSetTableAdapters.vb.
Namespace Datasets

    <System.ComponentModel.DesignerCategory("code"), System.ComponentModel.ToolboxItem(True)>
    Partial Public Class adrfuDataSet
        Inherits DataSet

        ''' <summary>
        ''' Creates one instance of each typed table and registers it under the name that the
        ''' table's own constructor sets. The typed properties below find each table by that string,
        ''' so a TableName changed in a table constructor must also change in its property. No
        ''' DataRelation or ForeignKeyConstraint is added, so a key copied into another table, such
        ''' as a Guid in GUIDP_Azienda, is never checked against the table it points to.
        ''' </summary>
        Public Sub New()
            ' DataSet uses DataSetName as the root element name when the dataset is written or
            ' read as XML, so the name has to match any stored XML it must read back.
            DataSetName = "adrfuDataSet"
            ' AddRange keeps this order, so Azienda is at index 0 and fraVersione at index 11 in
            ' Tables. Two tables with the same TableName would make the call throw
            ' DuplicateNameException, and the dataset would never be built.
            Tables.AddRange(New DataTable() {New AziendaDataTable(),
                                             New fraBLOBDataTable(),
                                             New EtichettaDataTable(),
                                             New ONUDataTable(),
                                             New CERDataTable(),
                                             New docSchedaDataTable(),
                                             New docRicercaDataTable(),
                                             New docEsenzioneDataTable(),
                                             New adrCompatibilitaDataTable(),
                                             New SafetyDataTable(),
                                             New fraEventLogDataTable(),
                                             New fraVersioneDataTable()})
        End Sub

        ''' <summary>
        ''' Looks the table up by name on each call instead of keeping a field. DataTableCollection
        ''' returns Nothing for a name it lacks, for example after the table was removed from
        ''' Tables, and CType passes that Nothing through unchanged.
        ''' </summary>
        Public ReadOnly Property Azienda As AziendaDataTable
            Get
                Return CType(Tables("Azienda"), AziendaDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Same lookup as Azienda. The CType cast fails with InvalidCastException only if a table
        ''' of another class has been registered under the name fraBLOB.
        ''' </summary>
        Public ReadOnly Property fraBLOB As fraBLOBDataTable
            Get
                Return CType(Tables("fraBLOB"), fraBLOBDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Returns the table that holds the label rows. It has no typed add or find methods, so
        ''' callers use the inherited Rows collection on the result.
        ''' </summary>
        Public ReadOnly Property Etichetta As EtichettaDataTable
            Get
                Return CType(Tables("Etichetta"), EtichettaDataTable)
            End Get
        End Property

        ''' <summary>
        ''' The rows returned here are keyed on the Integer ID. They share column names, types and
        ''' lengths with docScheda and docEsenzione, for example ONU at 4, Classe at 5 and Kemler at
        ''' 10, so a string read from one fits the other without breaking a MaxLength limit.
        ''' </summary>
        Public ReadOnly Property ONU As ONUDataTable
            Get
                Return CType(Tables("ONU"), ONUDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Returns the CER table. Its CER column is six characters long, the same as the CER
        ''' columns of docScheda and docEsenzione.
        ''' </summary>
        Public ReadOnly Property CER As CERDataTable
            Get
                Return CType(Tables("CER"), CERDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Returns the docScheda table, the widest table in the dataset with forty-three columns.
        ''' Its rows keep their own copies of CER, ONU and Safety fields, so a later edit in those
        ''' tables does not change a row already stored here.
        ''' </summary>
        Public ReadOnly Property docScheda As docSchedaDataTable
            Get
                Return CType(Tables("docScheda"), docSchedaDataTable)
            End Get
        End Property

        ''' <summary>
        ''' docRicerca's GUID key has the same type as docScheda.GUIDRicerca. Nothing in the dataset
        ''' checks that a value stored there exists here.
        ''' </summary>
        Public ReadOnly Property docRicerca As docRicercaDataTable
            Get
                Return CType(Tables("docRicerca"), docRicercaDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Returns the docEsenzione table. Its quantities are Decimal, so arithmetic done on QTA,
        ''' QTAMax and QTACalc avoids the rounding of floating types.
        ''' </summary>
        Public ReadOnly Property docEsenzione As docEsenzioneDataTable
            Get
                Return CType(Tables("docEsenzione"), docEsenzioneDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Returns the table keyed on ID whose rows expose only Divieto as a typed property.
        ''' </summary>
        Public ReadOnly Property adrCompatibilita As adrCompatibilitaDataTable
            Get
                Return CType(Tables("adrCompatibilita"), adrCompatibilitaDataTable)
            End Get
        End Property

        ''' <summary>
        ''' The Safety table's seven text columns use the same names as the last seven columns of
        ''' docScheda. A caller can therefore copy a value across by column name with the row
        ''' indexer.
        ''' </summary>
        Public ReadOnly Property Safety As SafetyDataTable
            Get
                Return CType(Tables("Safety"), SafetyDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Returns the event log table. Its rows have no typed properties, so callers read them
        ''' through the DataRow indexer.
        ''' </summary>
        Public ReadOnly Property fraEventLog As fraEventLogDataTable
            Get
                Return CType(Tables("fraEventLog"), fraEventLogDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Returns the fraVersione table, keyed on ID. Like fraEventLog, it is read only through
        ''' the DataRow indexer.
        ''' </summary>
        Public ReadOnly Property fraVersione As fraVersioneDataTable
            Get
                Return CType(Tables("fraVersione"), fraVersioneDataTable)
            End Get
        End Property

        ''' <summary>
        ''' Base of the typed tables: typed rows from NewRow and Select (GetRowType), typed indexer,
        ''' columns with their .NET type and size. No constraints between tables.
        ''' </summary>
        Public MustInherit Class adrfuDataTable(Of TRow As DataRow)
            Inherits TypedTableBase(Of TRow)

            ''' <summary>
            ''' TRow must be the same class that the derived table's NewRowFromBuilder returns.
            ''' DataTable builds its row arrays from this type, so storing a row of any other class
            ''' in such an array would fail with ArrayTypeMismatchException.
            ''' </summary>
            Protected Overrides Function GetRowType() As Type
                Return GetType(TRow)
            End Function

            ''' <summary>
            ''' The index counts positions in the Rows collection, from 0 to Rows.Count - 1. An
            ''' index outside that range throws IndexOutOfRangeException. Position follows the order
            ''' in which rows were added or filled, not the primary key, so this(0) is the first row
            ''' added even when another row has a smaller key.
            ''' </summary>
            Default Public ReadOnly Property Item(index As Integer) As TRow
                Get
                    Return CType(Rows(index), TRow)
                End Get
            End Property

            ''' <summary>
            ''' The default of -1 leaves the length unlimited, which is why the long text columns
            ''' such as UltInformazioni pass no length. Pass a length only for String columns,
            ''' because DataColumn rejects any MaxLength other than -1 on a column of another type;
            ''' the Guid, Integer, Byte, DateTime, Decimal and Byte() columns therefore omit it.
            ''' While constraints are enforced, assigning a longer string raises an exception; for
            ''' example, four characters cannot go into a Stato column of length 3.
            ''' </summary>
            Protected Sub AddColumn(sName As String, tType As Type, Optional iMaxLength As Integer = -1)
                Columns.Add(New DataColumn(sName, tType) With {.MaxLength = iMaxLength})
            End Sub

            ''' <summary>
            ''' Making the column the single-column primary key also makes it unique. Adding a row
            ''' with a key that already exists throws ConstraintException, and Rows.Find, used by
            ''' every FindBy method, needs this key or it throws MissingPrimaryKeyException. Because
            ''' AllowDBNull is False, a row whose key is still DBNull is refused when it is added.
            ''' </summary>
            Protected Sub SetKey(sName As String)
                Columns(sName).AllowDBNull = False
                PrimaryKey = New DataColumn() {Columns(sName)}
            End Sub
        End Class

        ''' <summary>
        ''' Base of the typed rows: a null value read through a typed property throws
        ''' StrongTypingException, as in generated rows.
        ''' </summary>
        Public MustInherit Class adrfuRow
            Inherits DataRow

            ''' <summary>
            ''' Rows are created only by a table's NewRowFromBuilder, which passes the builder down
            ''' to this constructor. Every derived row constructor is Friend, so code outside this
            ''' assembly cannot create a row directly.
            ''' </summary>
            Protected Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' Every typed getter reads its value through this method. An unknown column name
            ''' throws ArgumentException from the indexer before the null test runs. The boxed value
            ''' comes back as it was stored, and the caller casts it with DirectCast, which needs
            ''' the exact type; the property type must therefore match the type given to AddColumn,
            ''' and an Integer property over a Byte column would throw InvalidCastException.
            ''' </summary>
            Protected Function ValueOf(sColumn As String) As Object
                Dim oValue As Object = Me(sColumn)
                ' DBNull.Value is a single shared instance, so a reference comparison is enough to
                ' detect a missing value. Getters never see Nothing here, because a DataRow stores
                ' a missing value as DBNull.
                If oValue Is DBNull.Value Then
                    Throw New StrongTypingException(String.Format("The value for column '{0}' in table '{1}' is DBNull.", sColumn, Table.TableName), Nothing)
                End If
                Return oValue
            End Function
        End Class

        Partial Public Class AziendaDataTable
            Inherits adrfuDataTable(Of AziendaRow)

            ''' <summary>
            ''' Sixteen columns keyed on GUID. AziendaRow has typed properties only for GUID,
            ''' RagioneSociale, GUIDLogo and Stato. The other twelve columns, from PIVA to
            ''' CapoImpresa, are read and written through the row's string indexer, and their
            ''' lengths here limit what can be stored, for example 10 characters for CAP.
            ''' </summary>
            Public Sub New()
                TableName = "Azienda"
                AddColumn("GUID", GetType(Guid))
                AddColumn("RagioneSociale", GetType(String), 100)
                AddColumn("PIVA", GetType(String), 20)
                AddColumn("Indirizzo", GetType(String), 100)
                AddColumn("Citta", GetType(String), 50)
                AddColumn("CAP", GetType(String), 10)
                AddColumn("Provincia", GetType(String), 10)
                AddColumn("Nazione", GetType(String), 50)
                AddColumn("Tel", GetType(String), 30)
                AddColumn("Fax", GetType(String), 30)
                AddColumn("Email", GetType(String), 100)
                AddColumn("Sito", GetType(String), 100)
                ' Trasportatore allows 255 characters, the same as the Trasportatore columns of
                ' docScheda and docEsenzione, so a value copied between them is never too long.
                AddColumn("Trasportatore", GetType(String), 255)
                AddColumn("CapoImpresa", GetType(String), 100)
                ' GUIDLogo has the same type as the fraBLOB key, so fraBLOB.FindByGUID can take
                ' its value directly. No relation checks that such a fraBLOB row exists, and a
                ' missing one shows up only as Nothing from that lookup.
                AddColumn("GUIDLogo", GetType(Guid))
                AddColumn("Stato", GetType(String), 3)
                SetKey("GUID")
            End Sub

            ''' <summary>
            ''' DataTable calls this whenever it creates a row, whether through NewRow or while
            ''' loading data. As a result every row in the table is an AziendaRow, and the casts in
            ''' NewAziendaRow, FindByGUID and the inherited indexer cannot fail.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New AziendaRow(builder)
            End Function

            ''' <summary>
            ''' The new row is detached, and every column holds DBNull because no column has a
            ''' DefaultValue. GUID must be set before AddAziendaRow, or the add fails on the
            ''' non-null key with NoNullAllowedException.
            ''' </summary>
            Public Function NewAziendaRow() As AziendaRow
                Return CType(NewRow(), AziendaRow)
            End Function

            ''' <summary>
            ''' Attaches the row with RowState Added. A GUID that is already present throws
            ''' ConstraintException, and a row that already belongs to a table throws
            ''' ArgumentException, so each new row can be added only once.
            ''' </summary>
            Public Sub AddAziendaRow(row As AziendaRow)
                Rows.Add(row)
            End Sub

            ''' <summary>
            ''' Uses the primary-key index and returns Nothing when no row has this GUID. Callers
            ''' must test for Nothing before using the result.
            ''' </summary>
            Public Function FindByGUID(GUID As Guid) As AziendaRow
                Return CType(Rows.Find(GUID), AziendaRow)
            End Function
        End Class

        Partial Public Class AziendaRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' Once a row is in the table, GUID cannot be DBNull. On a detached row from
            ''' NewAziendaRow, however, reading GUID before setting it throws StrongTypingException.
            ''' </summary>
            Public Property GUID As Guid
                Get
                    Return DirectCast(ValueOf("GUID"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUID") = value
                End Set
            End Property

            ''' <summary>
            ''' There is an IsRagioneSocialeNull test but no method to clear the value. A caller
            ''' that needs to store DBNull must assign DBNull.Value through the row indexer.
            ''' </summary>
            Public Property RagioneSociale As String
                Get
                    Return DirectCast(ValueOf("RagioneSociale"), String)
                End Get
                Set(value As String)
                    Me("RagioneSociale") = value
                End Set
            End Property

            Public Function IsRagioneSocialeNull() As Boolean
                Return IsNull("RagioneSociale")
            End Function

            ''' <summary>
            ''' A Guid setter cannot store DBNull. Assigning Guid.Empty stores a real value, and
            ''' IsGUIDLogoNull then still returns False. SetGUIDLogoNull is the only typed way to
            ''' clear the column.
            ''' </summary>
            Public Property GUIDLogo As Guid
                Get
                    Return DirectCast(ValueOf("GUIDLogo"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUIDLogo") = value
                End Set
            End Property

            Public Function IsGUIDLogoNull() As Boolean
                Return IsNull("GUIDLogo")
            End Function

            ''' <summary>
            ''' After this call IsGUIDLogoNull returns True, and the getter throws until a new Guid
            ''' is assigned.
            ''' </summary>
            Public Sub SetGUIDLogoNull()
                Me("GUIDLogo") = DBNull.Value
            End Sub

            ''' <summary>
            ''' The column holds at most three characters, the same limit as the Stato columns of
            ''' CER, docScheda, docRicerca and docEsenzione.
            ''' </summary>
            Public Property Stato As String
                Get
                    Return DirectCast(ValueOf("Stato"), String)
                End Get
                Set(value As String)
                    Me("Stato") = value
                End Set
            End Property

            Public Function IsStatoNull() As Boolean
                Return IsNull("Stato")
            End Function
        End Class

        Partial Public Class fraBLOBDataTable
            Inherits adrfuDataTable(Of fraBLOBRow)

            ''' <summary>
            ''' Seven columns keyed on GUID. Each one has a typed property on fraBLOBRow. Oggetto
            ''' keeps the content as a Byte array. ImageHG and ImageWD are plain Integers stored
            ''' beside it, and nothing in this class derives them from the bytes.
            ''' </summary>
            Public Sub New()
                TableName = "fraBLOB"
                AddColumn("GUID", GetType(Guid))
                ' Tipo holds at most three characters and CI at most fifty, so a longer string is
                ' refused when it is assigned.
                AddColumn("Tipo", GetType(String), 3)
                AddColumn("DS", GetType(String), 255)
                AddColumn("CI", GetType(String), 50)
                AddColumn("Oggetto", GetType(Byte()))
                AddColumn("ImageHG", GetType(Integer))
                AddColumn("ImageWD", GetType(Integer))
                SetKey("GUID")
            End Sub

            ''' <summary>
            ''' Every row this table creates is a fraBLOBRow, whether it comes from NewfraBLOBRow or
            ''' from a fill. That keeps the casts in the methods below valid.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New fraBLOBRow(builder)
            End Function

            ''' <summary>
            ''' All seven columns start as DBNull. Set GUID before AddfraBLOBRow, because the key
            ''' may not be null.
            ''' </summary>
            Public Function NewfraBLOBRow() As fraBLOBRow
                Return CType(NewRow(), fraBLOBRow)
            End Function

            ''' <summary>
            ''' A second row with the same GUID makes Rows.Add throw ConstraintException, and the
            ''' table is left unchanged.
            ''' </summary>
            Public Sub AddfraBLOBRow(row As fraBLOBRow)
                Rows.Add(row)
            End Sub

            ''' <summary>
            ''' Returns Nothing for an unknown GUID, for example an Azienda.GUIDLogo that points to
            ''' no stored row.
            ''' </summary>
            Public Function FindByGUID(GUID As Guid) As fraBLOBRow
                Return CType(Rows.Find(GUID), fraBLOBRow)
            End Function
        End Class

        Partial Public Class fraBLOBRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' The key property. It reads the same way as every other getter, so it throws only on
            ''' a detached row whose GUID has not been set.
            ''' </summary>
            Public Property GUID As Guid
                Get
                    Return DirectCast(ValueOf("GUID"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUID") = value
                End Set
            End Property

            ''' <summary>
            ''' No IsTipoNull exists. To read a possibly empty Tipo without an exception, test
            ''' IsNull("Tipo") on the row first.
            ''' </summary>
            Public Property Tipo As String
                Get
                    Return DirectCast(ValueOf("Tipo"), String)
                End Get
                Set(value As String)
                    Me("Tipo") = value
                End Set
            End Property

            ''' <summary>
            ''' DS allows up to 255 characters. Like Tipo, it has no typed null test.
            ''' </summary>
            Public Property DS As String
                Get
                    Return DirectCast(ValueOf("DS"), String)
                End Get
                Set(value As String)
                    Me("DS") = value
                End Set
            End Property

            ''' <summary>
            ''' CI allows up to 50 characters. The typed getter throws when the value is DBNull.
            ''' </summary>
            Public Property CI As String
                Get
                    Return DirectCast(ValueOf("CI"), String)
                End Get
                Set(value As String)
                    Me("CI") = value
                End Set
            End Property

            ''' <summary>
            ''' This is the only column of the table with its own null test. Call IsOggettoNull
            ''' first whenever a row may exist without content.
            ''' </summary>
            Public Property Oggetto As Byte()
                Get
                    Return DirectCast(ValueOf("Oggetto"), Byte())
                End Get
                Set(value As Byte())
                    Me("Oggetto") = value
                End Set
            End Property

            Public Function IsOggettoNull() As Boolean
                Return IsNull("Oggetto")
            End Function

            ''' <summary>
            ''' ImageHG and ImageWD have no IsNull method on the row. A row saved without them
            ''' throws on read, so check them with IsNull("ImageHG") or IsNull("ImageWD") first.
            ''' </summary>
            Public Property ImageHG As Integer
                Get
                    Return DirectCast(ValueOf("ImageHG"), Integer)
                End Get
                Set(value As Integer)
                    Me("ImageHG") = value
                End Set
            End Property

            ''' <summary>
            ''' Stored as a boxed Integer, so the DirectCast matches the Integer column type that
            ''' AddColumn gave it.
            ''' </summary>
            Public Property ImageWD As Integer
                Get
                    Return DirectCast(ValueOf("ImageWD"), Integer)
                End Get
                Set(value As Integer)
                    Me("ImageWD") = value
                End Set
            End Property
        End Class

        Partial Public Class EtichettaDataTable
            Inherits adrfuDataTable(Of EtichettaRow)

            ''' <summary>
            ''' Seven columns keyed on ID. This table offers no typed add or find, so rows enter
            ''' through the inherited Rows collection or a data adapter's Fill, and lookups use
            ''' Rows.Find(ID). EtichettaRow types only CI, DS, Description and ImmaginePRW; ID, Nome
            ''' and Immagine are reached through the row indexer.
            ''' </summary>
            Public Sub New()
                TableName = "Etichetta"
                AddColumn("ID", GetType(Integer))
                ' CI is at most ten characters, the same length as the Etichetta1 to Etichetta4
                ' columns of ONU, docScheda and docEsenzione, so a value read from those columns
                ' can be compared with this one directly.
                AddColumn("CI", GetType(String), 10)
                AddColumn("Nome", GetType(String), 50)
                AddColumn("DS", GetType(String), 255)
                AddColumn("Description", GetType(String), 255)
                ' Immagine and ImmaginePRW are separate Byte() columns. Only ImmaginePRW has a
                ' typed property.
                AddColumn("Immagine", GetType(Byte()))
                AddColumn("ImmaginePRW", GetType(Byte()))
                SetKey("ID")
            End Sub

            ''' <summary>
            ''' DataTable calls this for each new row, so every row here is an EtichettaRow and can
            ''' be cast directly.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New EtichettaRow(builder)
            End Function
        End Class

        Partial Public Class EtichettaRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' CI is the only column of this row with a typed null test. Check IsCINull before
            ''' reading it.
            ''' </summary>
            Public Property CI As String
                Get
                    Return DirectCast(ValueOf("CI"), String)
                End Get
                Set(value As String)
                    Me("CI") = value
                End Set
            End Property

            Public Function IsCINull() As Boolean
                Return IsNull("CI")
            End Function

            ''' <summary>
            ''' Reads throw when DS is DBNull, and the row has no IsDSNull to test first.
            ''' </summary>
            Public Property DS As String
                Get
                    Return DirectCast(ValueOf("DS"), String)
                End Get
                Set(value As String)
                    Me("DS") = value
                End Set
            End Property

            ''' <summary>
            ''' Description has no typed null test. Use IsNull("Description") when a row may lack
            ''' it.
            ''' </summary>
            Public Property Description As String
                Get
                    Return DirectCast(ValueOf("Description"), String)
                End Get
                Set(value As String)
                    Me("Description") = value
                End Set
            End Property

            ''' <summary>
            ''' The getter throws when the row has no preview bytes. Test IsNull("ImmaginePRW")
            ''' first, since the row has no typed test for it.
            ''' </summary>
            Public Property ImmaginePRW As Byte()
                Get
                    Return DirectCast(ValueOf("ImmaginePRW"), Byte())
                End Get
                Set(value As Byte())
                    Me("ImmaginePRW") = value
                End Set
            End Property
        End Class

        Partial Public Class ONUDataTable
            Inherits adrfuDataTable(Of ONURow)

            ''' <summary>
            ''' Thirty-two columns keyed on the Integer ID. ONURow types twenty-one of them. The
            ''' packaging columns other than ImballaggioIstruzioni, the four Cisterne columns,
            ''' VeicoliTrasportoInCisterna and the four DisposizioniSpeciali columns for Colli,
            ''' Rinfusa, CaricoScarico and Esercizio are reachable only through the row indexer.
            ''' </summary>
            Public Sub New()
                TableName = "ONU"
                AddColumn("ID", GetType(Integer))
                ' ONU is a four-character text column separate from the ID key. It carries no
                ' unique constraint, so two rows may hold the same ONU value, and FindByID
                ' resolves only the ID.
                AddColumn("ONU", GetType(String), 4)
                ' ONUDS and Description allow up to 1000 characters each. docScheda.ONUDS and
                ' docEsenzione.ONUDS have the same limit, so a copied value always fits.
                AddColumn("ONUDS", GetType(String), 1000)
                AddColumn("Description", GetType(String), 1000)
                AddColumn("Classe", GetType(String), 5)
                AddColumn("CodiceClassificazione", GetType(String), 10)
                AddColumn("GI", GetType(String), 5)
                AddColumn("Etichetta1", GetType(String), 10)
                AddColumn("Etichetta2", GetType(String), 10)
                AddColumn("Etichetta3", GetType(String), 10)
                AddColumn("Etichetta4", GetType(String), 10)
                AddColumn("DisposizioniSpeciali", GetType(String), 100)
                AddColumn("QTALimitate", GetType(String), 20)
                AddColumn("QTAEsenti", GetType(String), 10)
                AddColumn("ImballaggioIstruzioni", GetType(String), 100)
                AddColumn("ImballaggioDisposizioniSpeciali", GetType(String), 100)
                AddColumn("ImballaggioDisposizioniInComune", GetType(String), 50)
                AddColumn("CisterneIstruzioni", GetType(String), 50)
                AddColumn("CisterneDisposizioniSpeciali", GetType(String), 50)
                AddColumn("CisterneADRCodice", GetType(String), 20)
                AddColumn("CisterneADRDisposizioniSpeciali", GetType(String), 50)
                AddColumn("VeicoliTrasportoInCisterna", GetType(String), 10)
                ' CT and Divieto are Byte columns, limited to 0 through 255. Assigning a larger
                ' number through the indexer throws instead of wrapping around.
                AddColumn("CT", GetType(Byte))
                AddColumn("CodiceRestrizioneGalleria", GetType(String), 10)
                AddColumn("DisposizioniSpecialiColli", GetType(String), 50)
                AddColumn("DisposizioniSpecialiRinfusa", GetType(String), 50)
                AddColumn("DisposizioniSpecialiCaricoScarico", GetType(String), 50)
                AddColumn("DisposizioniSpecialiEsercizio", GetType(String), 50)
                AddColumn("Kemler", GetType(String), 10)
                AddColumn("Divieto", GetType(Byte))
                ' Coefficiente and QTAMax are text here but Integer and Decimal in docEsenzione. A
                ' caller moving them there has to parse the text; for example, the string "20"
                ' must become the Decimal 20 before it is assigned to QTAMax.
                AddColumn("Coefficiente", GetType(String), 10)
                AddColumn("QTAMax", GetType(String), 20)
                SetKey("ID")
            End Sub

            ''' <summary>
            ''' Rows built while the table is filled come back as ONURow, so code can cast the
            ''' elements of Rows or of a Select result to ONURow.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New ONURow(builder)
            End Function

            ''' <summary>
            ''' Returns Nothing when the ID is not in the table, for example a docScheda.IDONU whose
            ''' ONU row was never loaded.
            ''' </summary>
            Public Function FindByID(ID As Integer) As ONURow
                Return CType(Rows.Find(ID), ONURow)
            End Function
        End Class

        Partial Public Class ONURow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' ID is the key and cannot be DBNull on a row in the table. The getter throws only on
            ''' a detached row.
            ''' </summary>
            Public Property ID As Integer
                Get
                    Return DirectCast(ValueOf("ID"), Integer)
                End Get
                Set(value As Integer)
                    Me("ID") = value
                End Set
            End Property

            ''' <summary>
            ''' The four-character code can be DBNull even though the row has a key. Test IsONUNull
            ''' before showing or copying it.
            ''' </summary>
            Public Property ONU As String
                Get
                    Return DirectCast(ValueOf("ONU"), String)
                End Get
                Set(value As String)
                    Me("ONU") = value
                End Set
            End Property

            Public Function IsONUNull() As Boolean
                Return IsNull("ONU")
            End Function

            ''' <summary>
            ''' ONUDS allows up to 1000 characters. Test IsONUDSNull before reading it.
            ''' </summary>
            Public Property ONUDS As String
                Get
                    Return DirectCast(ValueOf("ONUDS"), String)
                End Get
                Set(value As String)
                    Me("ONUDS") = value
                End Set
            End Property

            Public Function IsONUDSNull() As Boolean
                Return IsNull("ONUDS")
            End Function

            ''' <summary>
            ''' Description is kept in addition to ONUDS with the same 1000-character limit. Each
            ''' one has its own null test.
            ''' </summary>
            Public Property Description As String
                Get
                    Return DirectCast(ValueOf("Description"), String)
                End Get
                Set(value As String)
                    Me("Description") = value
                End Set
            End Property

            Public Function IsDescriptionNull() As Boolean
                Return IsNull("Description")
            End Function

            ''' <summary>
            ''' At most five characters, the same as docScheda.Classe and docEsenzione.Classe.
            ''' </summary>
            Public Property Classe As String
                Get
                    Return DirectCast(ValueOf("Classe"), String)
                End Get
                Set(value As String)
                    Me("Classe") = value
                End Set
            End Property

            Public Function IsClasseNull() As Boolean
                Return IsNull("Classe")
            End Function

            ''' <summary>
            ''' Up to ten characters, matching docScheda.CodiceClassificazione. docEsenzione has no
            ''' such column.
            ''' </summary>
            Public Property CodiceClassificazione As String
                Get
                    Return DirectCast(ValueOf("CodiceClassificazione"), String)
                End Get
                Set(value As String)
                    Me("CodiceClassificazione") = value
                End Set
            End Property

            Public Function IsCodiceClassificazioneNull() As Boolean
                Return IsNull("CodiceClassificazione")
            End Function

            ''' <summary>
            ''' At most five characters. Test IsGINull first, because an empty GI throws on read.
            ''' </summary>
            Public Property GI As String
                Get
                    Return DirectCast(ValueOf("GI"), String)
                End Get
                Set(value As String)
                    Me("GI") = value
                End Set
            End Property

            Public Function IsGINull() As Boolean
                Return IsNull("GI")
            End Function

            ''' <summary>
            ''' The four Etichetta columns are independent, and any of them can be DBNull. Test each
            ''' one with its own IsEtichettaNNull before reading it.
            ''' </summary>
            Public Property Etichetta1 As String
                Get
                    Return DirectCast(ValueOf("Etichetta1"), String)
                End Get
                Set(value As String)
                    Me("Etichetta1") = value
                End Set
            End Property

            Public Function IsEtichetta1Null() As Boolean
                Return IsNull("Etichetta1")
            End Function

            ''' <summary>
            ''' Same ten-character limit as Etichetta1. Each of these columns may be null on its
            ''' own.
            ''' </summary>
            Public Property Etichetta2 As String
                Get
                    Return DirectCast(ValueOf("Etichetta2"), String)
                End Get
                Set(value As String)
                    Me("Etichetta2") = value
                End Set
            End Property

            Public Function IsEtichetta2Null() As Boolean
                Return IsNull("Etichetta2")
            End Function

            ''' <summary>
            ''' Read this only after IsEtichetta3Null returns False.
            ''' </summary>
            Public Property Etichetta3 As String
                Get
                    Return DirectCast(ValueOf("Etichetta3"), String)
                End Get
                Set(value As String)
                    Me("Etichetta3") = value
                End Set
            End Property

            Public Function IsEtichetta3Null() As Boolean
                Return IsNull("Etichetta3")
            End Function

            ''' <summary>
            ''' The last of the four label columns. docScheda and docEsenzione have a column of the
            ''' same name and length.
            ''' </summary>
            Public Property Etichetta4 As String
                Get
                    Return DirectCast(ValueOf("Etichetta4"), String)
                End Get
                Set(value As String)
                    Me("Etichetta4") = value
                End Set
            End Property

            Public Function IsEtichetta4Null() As Boolean
                Return IsNull("Etichetta4")
            End Function

            ''' <summary>
            ''' Up to 100 characters, the same as docScheda.DisposizioniSpeciali, so a copied value
            ''' always fits.
            ''' </summary>
            Public Property DisposizioniSpeciali As String
                Get
                    Return DirectCast(ValueOf("DisposizioniSpeciali"), String)
                End Get
                Set(value As String)
                    Me("DisposizioniSpeciali") = value
                End Set
            End Property

            Public Function IsDisposizioniSpecialiNull() As Boolean
                Return IsNull("DisposizioniSpeciali")
            End Function

            ''' <summary>
            ''' QTALimitate is text up to 20 characters and QTAEsenti up to 10, matching the lengths
            ''' in docScheda. They are kept as strings and not parsed here.
            ''' </summary>
            Public Property QTALimitate As String
                Get
                    Return DirectCast(ValueOf("QTALimitate"), String)
                End Get
                Set(value As String)
                    Me("QTALimitate") = value
                End Set
            End Property

            Public Function IsQTALimitateNull() As Boolean
                Return IsNull("QTALimitate")
            End Function

            Public Property QTAEsenti As String
                Get
                    Return DirectCast(ValueOf("QTAEsenti"), String)
                End Get
                Set(value As String)
                    Me("QTAEsenti") = value
                End Set
            End Property

            Public Function IsQTAEsentiNull() As Boolean
                Return IsNull("QTAEsenti")
            End Function

            ''' <summary>
            ''' ImballaggioIstruzioni is the only one of the packaging and tank columns with a typed
            ''' property. The others are read with the row indexer.
            ''' </summary>
            Public Property ImballaggioIstruzioni As String
                Get
                    Return DirectCast(ValueOf("ImballaggioIstruzioni"), String)
                End Get
                Set(value As String)
                    Me("ImballaggioIstruzioni") = value
                End Set
            End Property

            Public Function IsImballaggioIstruzioniNull() As Boolean
                Return IsNull("ImballaggioIstruzioni")
            End Function

            ''' <summary>
            ''' Returned as Byte because the column is Byte. docEsenzioneRow.CT is Integer, so
            ''' assigning this value there widens it without loss; for example, 3 stays 3.
            ''' </summary>
            Public Property CT As Byte
                Get
                    Return DirectCast(ValueOf("CT"), Byte)
                End Get
                Set(value As Byte)
                    Me("CT") = value
                End Set
            End Property

            Public Function IsCTNull() As Boolean
                Return IsNull("CT")
            End Function

            ''' <summary>
            ''' Up to ten characters, the same as the column of the same name in docScheda.
            ''' </summary>
            Public Property CodiceRestrizioneGalleria As String
                Get
                    Return DirectCast(ValueOf("CodiceRestrizioneGalleria"), String)
                End Get
                Set(value As String)
                    Me("CodiceRestrizioneGalleria") = value
                End Set
            End Property

            Public Function IsCodiceRestrizioneGalleriaNull() As Boolean
                Return IsNull("CodiceRestrizioneGalleria")
            End Function

            ''' <summary>
            ''' Ten characters at most, like docScheda.Kemler and docEsenzione.Kemler.
            ''' </summary>
            Public Property Kemler As String
                Get
                    Return DirectCast(ValueOf("Kemler"), String)
                End Get
                Set(value As String)
                    Me("Kemler") = value
                End Set
            End Property

            Public Function IsKemlerNull() As Boolean
                Return IsNull("Kemler")
            End Function

            ''' <summary>
            ''' A Byte like docEsenzione.Divieto and adrCompatibilita.Divieto, so the value moves
            ''' between the three tables without conversion.
            ''' </summary>
            Public Property Divieto As Byte
                Get
                    Return DirectCast(ValueOf("Divieto"), Byte)
                End Get
                Set(value As Byte)
                    Me("Divieto") = value
                End Set
            End Property

            Public Function IsDivietoNull() As Boolean
                Return IsNull("Divieto")
            End Function

            ''' <summary>
            ''' Stored as text of up to ten characters. It has to be parsed before it can go into
            ''' the Integer Coefficiente of docEsenzione.
            ''' </summary>
            Public Property Coefficiente As String
                Get
                    Return DirectCast(ValueOf("Coefficiente"), String)
                End Get
                Set(value As String)
                    Me("Coefficiente") = value
                End Set
            End Property

            Public Function IsCoefficienteNull() As Boolean
                Return IsNull("Coefficiente")
            End Function

            ''' <summary>
            ''' Text of up to twenty characters. docEsenzione keeps QTAMax as a Decimal, so a value
            ''' such as "1000" needs parsing before it is copied.
            ''' </summary>
            Public Property QTAMax As String
                Get
                    Return DirectCast(ValueOf("QTAMax"), String)
                End Get
                Set(value As String)
                    Me("QTAMax") = value
                End Set
            End Property

            Public Function IsQTAMaxNull() As Boolean
                Return IsNull("QTAMax")
            End Function
        End Class

        Partial Public Class CERDataTable
            Inherits adrfuDataTable(Of CERRow)

            ''' <summary>
            ''' Forty columns keyed on ID: the CER code, three pairs of text columns, StatoFisico,
            ''' Stato and thirty HP columns in S and L pairs numbered 1 to 15. CERRow types the
            ''' first nine. Stato and all HP columns are read through the row indexer, for example
            ''' row("HP3L").
            ''' </summary>
            Public Sub New()
                TableName = "CER"
                AddColumn("ID", GetType(Integer))
                ' The code allows six characters, the same as the CER columns of docScheda and
                ' docEsenzione.
                AddColumn("CER", GetType(String), 6)
                ' Each of the six descriptive text columns allows up to 500 characters.
                ' docScheda.CERDS allows 1000, so even a longer combination of two of them still
                ' fits.
                AddColumn("Classe", GetType(String), 500)
                AddColumn("SottoClasse", GetType(String), 500)
                AddColumn("Rifiuto", GetType(String), 500)
                AddColumn("ClassEN", GetType(String), 500)
                AddColumn("SubClass", GetType(String), 500)
                AddColumn("Waste", GetType(String), 500)
                ' StatoFisico here allows ten characters, while docScheda, docRicerca and
                ' docEsenzione allow 255. A value copied from here always fits, but one copied
                ' back may be too long.
                AddColumn("StatoFisico", GetType(String), 10)
                AddColumn("Stato", GetType(String), 3)
                ' Each HP column allows up to 255 characters. Having no typed property, each one
                ' must be tested with IsNull before it is cast.
                AddColumn("HP1S", GetType(String), 255)
                AddColumn("HP1L", GetType(String), 255)
                AddColumn("HP2S", GetType(String), 255)
                AddColumn("HP2L", GetType(String), 255)
                AddColumn("HP3S", GetType(String), 255)
                AddColumn("HP3L", GetType(String), 255)
                AddColumn("HP4S", GetType(String), 255)
                AddColumn("HP4L", GetType(String), 255)
                AddColumn("HP5S", GetType(String), 255)
                AddColumn("HP5L", GetType(String), 255)
                AddColumn("HP6S", GetType(String), 255)
                AddColumn("HP6L", GetType(String), 255)
                AddColumn("HP7S", GetType(String), 255)
                AddColumn("HP7L", GetType(String), 255)
                AddColumn("HP8S", GetType(String), 255)
                AddColumn("HP8L", GetType(String), 255)
                AddColumn("HP9S", GetType(String), 255)
                AddColumn("HP9L", GetType(String), 255)
                AddColumn("HP10S", GetType(String), 255)
                AddColumn("HP10L", GetType(String), 255)
                AddColumn("HP11S", GetType(String), 255)
                AddColumn("HP11L", GetType(String), 255)
                AddColumn("HP12S", GetType(String), 255)
                AddColumn("HP12L", GetType(String), 255)
                AddColumn("HP13S", GetType(String), 255)
                AddColumn("HP13L", GetType(String), 255)
                AddColumn("HP14S", GetType(String), 255)
                AddColumn("HP14L", GetType(String), 255)
                AddColumn("HP15S", GetType(String), 255)
                AddColumn("HP15L", GetType(String), 255)
                SetKey("ID")
            End Sub

            ''' <summary>
            ''' Ensures that every filled row is a CERRow, so the cast in FindByID holds.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New CERRow(builder)
            End Function

            ''' <summary>
            ''' Returns Nothing for an ID with no row, so a stored IDCER that points nowhere must be
            ''' handled by the caller.
            ''' </summary>
            Public Function FindByID(ID As Integer) As CERRow
                Return CType(Rows.Find(ID), CERRow)
            End Function
        End Class

        Partial Public Class CERRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' ID is the primary key. It is never DBNull on a row that belongs to the table.
            ''' </summary>
            Public Property ID As Integer
                Get
                    Return DirectCast(ValueOf("ID"), Integer)
                End Get
                Set(value As Integer)
                    Me("ID") = value
                End Set
            End Property

            ''' <summary>
            ''' None of CER, Classe, SottoClasse, Rifiuto, ClassEN, SubClass or Waste has a typed
            ''' null test. Each getter throws on DBNull, so test with IsNull(name) first.
            ''' </summary>
            Public Property CER As String
                Get
                    Return DirectCast(ValueOf("CER"), String)
                End Get
                Set(value As String)
                    Me("CER") = value
                End Set
            End Property

            ''' <summary>
            ''' Up to 500 characters. The getter throws when the value is DBNull.
            ''' </summary>
            Public Property Classe As String
                Get
                    Return DirectCast(ValueOf("Classe"), String)
                End Get
                Set(value As String)
                    Me("Classe") = value
                End Set
            End Property

            ''' <summary>
            ''' Read only when IsNull("SottoClasse") is False, since the row has no typed test.
            ''' </summary>
            Public Property SottoClasse As String
                Get
                    Return DirectCast(ValueOf("SottoClasse"), String)
                End Get
                Set(value As String)
                    Me("SottoClasse") = value
                End Set
            End Property

            ''' <summary>
            ''' Rifiuto follows the same rule: it holds up to 500 characters and has no
            ''' IsRifiutoNull.
            ''' </summary>
            Public Property Rifiuto As String
                Get
                    Return DirectCast(ValueOf("Rifiuto"), String)
                End Get
                Set(value As String)
                    Me("Rifiuto") = value
                End Set
            End Property

            ''' <summary>
            ''' ClassEN, SubClass and Waste are separate columns from Classe, SottoClasse and
            ''' Rifiuto. Each must be set and read on its own.
            ''' </summary>
            Public Property ClassEN As String
                Get
                    Return DirectCast(ValueOf("ClassEN"), String)
                End Get
                Set(value As String)
                    Me("ClassEN") = value
                End Set
            End Property

            Public Property SubClass As String
                Get
                    Return DirectCast(ValueOf("SubClass"), String)
                End Get
                Set(value As String)
                    Me("SubClass") = value
                End Set
            End Property

            Public Property Waste As String
                Get
                    Return DirectCast(ValueOf("Waste"), String)
                End Get
                Set(value As String)
                    Me("Waste") = value
                End Set
            End Property

            ''' <summary>
            ''' StatoFisico is the only typed column of CERRow with a null test.
            ''' </summary>
            Public Property StatoFisico As String
                Get
                    Return DirectCast(ValueOf("StatoFisico"), String)
                End Get
                Set(value As String)
                    Me("StatoFisico") = value
                End Set
            End Property

            Public Function IsStatoFisicoNull() As Boolean
                Return IsNull("StatoFisico")
            End Function
        End Class

        Partial Public Class docSchedaDataTable
            Inherits adrfuDataTable(Of docSchedaRow)

            ''' <summary>
            ''' Forty-three columns keyed on GUID. Besides IDCER and IDONU, the row keeps its own
            ''' copies of CER and ONU fields such as CERDS, Classe, Kemler and the four Etichetta
            ''' columns. The last seven columns carry the names of the Safety table's text columns.
            ''' </summary>
            Public Sub New()
                TableName = "docScheda"
                AddColumn("GUID", GetType(Guid))
                ' GUIDP_Azienda and GUIDRicerca have the types of the Azienda and docRicerca keys.
                ' With no relation between the tables, deleting the row they point to leaves them
                ' unchanged here.
                AddColumn("GUIDP_Azienda", GetType(Guid))
                AddColumn("GUIDRicerca", GetType(Guid))
                AddColumn("CI", GetType(String), 50)
                ' Locale allows ten characters and Lingua fifty. They are separate columns with
                ' their own null tests.
                AddColumn("Locale", GetType(String), 10)
                AddColumn("Stato", GetType(String), 3)
                ' dtDoc and dtCreazione are DateTime columns. The row properties expose them as
                ' Date, which is the Visual Basic name for the same type.
                AddColumn("dtDoc", GetType(DateTime))
                AddColumn("dtCreazione", GetType(DateTime))
                AddColumn("Trasportatore", GetType(String), 255)
                AddColumn("Lingua", GetType(String), 50)
                ' IDCER and IDONU are Integers like the ID keys of CER and ONU. CER.FindByID and
                ' ONU.FindByID can take them directly once they are not null.
                AddColumn("IDCER", GetType(Integer))
                AddColumn("CER", GetType(String), 6)
                AddColumn("CERDS", GetType(String), 1000)
                ' StatoFisico allows 255 characters, well above the ten of CER.StatoFisico.
                AddColumn("StatoFisico", GetType(String), 255)
                AddColumn("CaraPericolo", GetType(String), 10)
                AddColumn("CaraPericoloSec", GetType(String), 100)
                AddColumn("IDONU", GetType(Integer))
                AddColumn("ONU", GetType(String), 4)
                AddColumn("ONUDS", GetType(String), 1000)
                AddColumn("Classe", GetType(String), 5)
                AddColumn("CodiceClassificazione", GetType(String), 10)
                AddColumn("GI", GetType(String), 5)
                AddColumn("Etichetta1", GetType(String), 10)
                AddColumn("Etichetta2", GetType(String), 10)
                AddColumn("Etichetta3", GetType(String), 10)
                AddColumn("Etichetta4", GetType(String), 10)
                AddColumn("DisposizioniSpeciali", GetType(String), 100)
                AddColumn("QTALimitate", GetType(String), 20)
                AddColumn("QTAEsenti", GetType(String), 10)
                AddColumn("CodiceRestrizioneGalleria", GetType(String), 10)
                AddColumn("Kemler", GetType(String), 10)
                AddColumn("Colore", GetType(String), 255)
                AddColumn("Odore", GetType(String), 255)
                AddColumn("NomeTecnico", GetType(String), 255)
                ' A Byte column, holding 0 through 255. Nothing in this class assigns meanings to
                ' its values.
                AddColumn("ModTrasporto", GetType(Byte))
                ' The eight unlimited text columns from UltInformazioni to InfoComplementari pass
                ' no length, so MaxLength stays -1.
                AddColumn("UltInformazioni", GetType(String))
                AddColumn("NaturaPericolo", GetType(String))
                AddColumn("ProtIndividuale", GetType(String))
                AddColumn("MisureGenerale", GetType(String))
                AddColumn("MisureSupplementari", GetType(String))
                AddColumn("Incendio", GetType(String))
                AddColumn("PrimoSoccorso", GetType(String))
                AddColumn("InfoComplementari", GetType(String))
                SetKey("GUID")
            End Sub

            ''' <summary>
            ''' Every row this table creates or fills is a docSchedaRow, so NewdocSchedaRow and
            ''' FindByGUID can cast without checks.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New docSchedaRow(builder)
            End Function

            ''' <summary>
            ''' All forty-three columns start as DBNull. Only GUID must be set before the row is
            ''' added.
            ''' </summary>
            Public Function NewdocSchedaRow() As docSchedaRow
                Return CType(NewRow(), docSchedaRow)
            End Function

            ''' <summary>
            ''' A duplicate GUID throws ConstraintException, and a missing GUID throws
            ''' NoNullAllowedException. In either case the row is not added.
            ''' </summary>
            Public Sub AdddocSchedaRow(row As docSchedaRow)
                Rows.Add(row)
            End Sub

            ''' <summary>
            ''' Returns Nothing when no row has this GUID.
            ''' </summary>
            Public Function FindByGUID(GUID As Guid) As docSchedaRow
                Return CType(Rows.Find(GUID), docSchedaRow)
            End Function
        End Class

        Partial Public Class docSchedaRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' The key is never DBNull once the row is in the table.
            ''' </summary>
            Public Property GUID As Guid
                Get
                    Return DirectCast(ValueOf("GUID"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUID") = value
                End Set
            End Property

            ''' <summary>
            ''' The row has no IsGUIDP_AziendaNull. After SetGUIDP_AziendaNull, reading this
            ''' property throws, so check IsNull("GUIDP_Azienda") first.
            ''' </summary>
            Public Property GUIDP_Azienda As Guid
                Get
                    Return DirectCast(ValueOf("GUIDP_Azienda"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUIDP_Azienda") = value
                End Set
            End Property

            ''' <summary>
            ''' Guid cannot hold DBNull, so this method is the only typed way to clear the link.
            ''' </summary>
            Public Sub SetGUIDP_AziendaNull()
                Me("GUIDP_Azienda") = DBNull.Value
            End Sub

            ''' <summary>
            ''' May be DBNull. Test IsGUIDRicercaNull before passing the value to
            ''' docRicerca.FindByGUID.
            ''' </summary>
            Public Property GUIDRicerca As Guid
                Get
                    Return DirectCast(ValueOf("GUIDRicerca"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUIDRicerca") = value
                End Set
            End Property

            Public Function IsGUIDRicercaNull() As Boolean
                Return IsNull("GUIDRicerca")
            End Function

            ''' <summary>
            ''' Clears the link. Storing Guid.Empty instead would count as a value and would not
            ''' make IsGUIDRicercaNull return True.
            ''' </summary>
            Public Sub SetGUIDRicercaNull()
                Me("GUIDRicerca") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Up to fifty characters. The value can be DBNull, so test IsCINull before reading.
            ''' </summary>
            Public Property CI As String
                Get
                    Return DirectCast(ValueOf("CI"), String)
                End Get
                Set(value As String)
                    Me("CI") = value
                End Set
            End Property

            Public Function IsCINull() As Boolean
                Return IsNull("CI")
            End Function

            ''' <summary>
            ''' Locale holds at most ten characters. Test IsLocaleNull before reading.
            ''' </summary>
            Public Property Locale As String
                Get
                    Return DirectCast(ValueOf("Locale"), String)
                End Get
                Set(value As String)
                    Me("Locale") = value
                End Set
            End Property

            Public Function IsLocaleNull() As Boolean
                Return IsNull("Locale")
            End Function

            ''' <summary>
            ''' Three characters at most, as in the other tables with a Stato column.
            ''' </summary>
            Public Property Stato As String
                Get
                    Return DirectCast(ValueOf("Stato"), String)
                End Get
                Set(value As String)
                    Me("Stato") = value
                End Set
            End Property

            Public Function IsStatoNull() As Boolean
                Return IsNull("Stato")
            End Function

            ''' <summary>
            ''' The DirectCast to Date matches the stored DateTime. Test IsdtDocNull first, because
            ''' a missing date throws.
            ''' </summary>
            Public Property dtDoc As Date
                Get
                    Return DirectCast(ValueOf("dtDoc"), Date)
                End Get
                Set(value As Date)
                    Me("dtDoc") = value
                End Set
            End Property

            Public Function IsdtDocNull() As Boolean
                Return IsNull("dtDoc")
            End Function

            ''' <summary>
            ''' dtCreazione has a null test but no method to clear it. A caller that needs DBNull
            ''' assigns it through the indexer.
            ''' </summary>
            Public Property dtCreazione As Date
                Get
                    Return DirectCast(ValueOf("dtCreazione"), Date)
                End Get
                Set(value As Date)
                    Me("dtCreazione") = value
                End Set
            End Property

            Public Function IsdtCreazioneNull() As Boolean
                Return IsNull("dtCreazione")
            End Function

            ''' <summary>
            ''' Up to 255 characters. It can be cleared with SetTrasportatoreNull and tested with
            ''' IsTrasportatoreNull.
            ''' </summary>
            Public Property Trasportatore As String
                Get
                    Return DirectCast(ValueOf("Trasportatore"), String)
                End Get
                Set(value As String)
                    Me("Trasportatore") = value
                End Set
            End Property

            Public Function IsTrasportatoreNull() As Boolean
                Return IsNull("Trasportatore")
            End Function

            Public Sub SetTrasportatoreNull()
                Me("Trasportatore") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Fifty characters at most. Check IsLinguaNull before reading.
            ''' </summary>
            Public Property Lingua As String
                Get
                    Return DirectCast(ValueOf("Lingua"), String)
                End Get
                Set(value As String)
                    Me("Lingua") = value
                End Set
            End Property

            Public Function IsLinguaNull() As Boolean
                Return IsNull("Lingua")
            End Function

            ''' <summary>
            ''' An Integer setter cannot store DBNull. Setting IDCER to 0 leaves IsIDCERNull False
            ''' and stores a real 0, so SetIDCERNull is the way to mark that no CER row is chosen.
            ''' </summary>
            Public Property IDCER As Integer
                Get
                    Return DirectCast(ValueOf("IDCER"), Integer)
                End Get
                Set(value As Integer)
                    Me("IDCER") = value
                End Set
            End Property

            Public Function IsIDCERNull() As Boolean
                Return IsNull("IDCER")
            End Function

            Public Sub SetIDCERNull()
                Me("IDCER") = DBNull.Value
            End Sub

            ''' <summary>
            ''' The code copied from CER, six characters at most. It can be cleared independently of
            ''' IDCER, so the two may disagree.
            ''' </summary>
            Public Property CER As String
                Get
                    Return DirectCast(ValueOf("CER"), String)
                End Get
                Set(value As String)
                    Me("CER") = value
                End Set
            End Property

            Public Function IsCERNull() As Boolean
                Return IsNull("CER")
            End Function

            Public Sub SetCERNull()
                Me("CER") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Up to 1000 characters. SetCERDSNull clears it without touching CER or IDCER.
            ''' </summary>
            Public Property CERDS As String
                Get
                    Return DirectCast(ValueOf("CERDS"), String)
                End Get
                Set(value As String)
                    Me("CERDS") = value
                End Set
            End Property

            Public Function IsCERDSNull() As Boolean
                Return IsNull("CERDS")
            End Function

            Public Sub SetCERDSNull()
                Me("CERDS") = DBNull.Value
            End Sub

            ''' <summary>
            ''' 255 characters. It has its own null test and clearing method.
            ''' </summary>
            Public Property StatoFisico As String
                Get
                    Return DirectCast(ValueOf("StatoFisico"), String)
                End Get
                Set(value As String)
                    Me("StatoFisico") = value
                End Set
            End Property

            Public Function IsStatoFisicoNull() As Boolean
                Return IsNull("StatoFisico")
            End Function

            Public Sub SetStatoFisicoNull()
                Me("StatoFisico") = DBNull.Value
            End Sub

            ''' <summary>
            ''' At most ten characters, matching docRicerca.CaraPericolo.
            ''' </summary>
            Public Property CaraPericolo As String
                Get
                    Return DirectCast(ValueOf("CaraPericolo"), String)
                End Get
                Set(value As String)
                    Me("CaraPericolo") = value
                End Set
            End Property

            Public Function IsCaraPericoloNull() As Boolean
                Return IsNull("CaraPericolo")
            End Function

            Public Sub SetCaraPericoloNull()
                Me("CaraPericolo") = DBNull.Value
            End Sub

            ''' <summary>
            ''' There is no IsCaraPericoloSecNull on this row. Since SetCaraPericoloSecNull can
            ''' clear the value, test it with IsNull("CaraPericoloSec") before reading.
            ''' </summary>
            Public Property CaraPericoloSec As String
                Get
                    Return DirectCast(ValueOf("CaraPericoloSec"), String)
                End Get
                Set(value As String)
                    Me("CaraPericoloSec") = value
                End Set
            End Property

            Public Sub SetCaraPericoloSecNull()
                Me("CaraPericoloSec") = DBNull.Value
            End Sub

            ''' <summary>
            ''' As with IDCER, clearing must go through SetIDONUNull. An assigned 0 counts as a
            ''' value.
            ''' </summary>
            Public Property IDONU As Integer
                Get
                    Return DirectCast(ValueOf("IDONU"), Integer)
                End Get
                Set(value As Integer)
                    Me("IDONU") = value
                End Set
            End Property

            Public Function IsIDONUNull() As Boolean
                Return IsNull("IDONU")
            End Function

            Public Sub SetIDONUNull()
                Me("IDONU") = DBNull.Value
            End Sub

            ''' <summary>
            ''' The four-character ONU code copied into this row. It is kept apart from IDONU and
            ''' may be cleared on its own.
            ''' </summary>
            Public Property ONU As String
                Get
                    Return DirectCast(ValueOf("ONU"), String)
                End Get
                Set(value As String)
                    Me("ONU") = value
                End Set
            End Property

            Public Function IsONUNull() As Boolean
                Return IsNull("ONU")
            End Function

            Public Sub SetONUNull()
                Me("ONU") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Up to 1000 characters, the same as ONU.ONUDS, so a copied text is never too long.
            ''' </summary>
            Public Property ONUDS As String
                Get
                    Return DirectCast(ValueOf("ONUDS"), String)
                End Get
                Set(value As String)
                    Me("ONUDS") = value
                End Set
            End Property

            Public Function IsONUDSNull() As Boolean
                Return IsNull("ONUDS")
            End Function

            Public Sub SetONUDSNull()
                Me("ONUDS") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Five characters. Test IsClasseNull before reading.
            ''' </summary>
            Public Property Classe As String
                Get
                    Return DirectCast(ValueOf("Classe"), String)
                End Get
                Set(value As String)
                    Me("Classe") = value
                End Set
            End Property

            Public Function IsClasseNull() As Boolean
                Return IsNull("Classe")
            End Function

            Public Sub SetClasseNull()
                Me("Classe") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Ten characters, matching ONU.CodiceClassificazione.
            ''' </summary>
            Public Property CodiceClassificazione As String
                Get
                    Return DirectCast(ValueOf("CodiceClassificazione"), String)
                End Get
                Set(value As String)
                    Me("CodiceClassificazione") = value
                End Set
            End Property

            Public Function IsCodiceClassificazioneNull() As Boolean
                Return IsNull("CodiceClassificazione")
            End Function

            Public Sub SetCodiceClassificazioneNull()
                Me("CodiceClassificazione") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Five characters. SetGINull clears it.
            ''' </summary>
            Public Property GI As String
                Get
                    Return DirectCast(ValueOf("GI"), String)
                End Get
                Set(value As String)
                    Me("GI") = value
                End Set
            End Property

            Public Function IsGINull() As Boolean
                Return IsNull("GI")
            End Function

            Public Sub SetGINull()
                Me("GI") = DBNull.Value
            End Sub

            ''' <summary>
            ''' The four Etichetta columns each have their own test and clearing method, so a row
            ''' can hold any subset of them.
            ''' </summary>
            Public Property Etichetta1 As String
                Get
                    Return DirectCast(ValueOf("Etichetta1"), String)
                End Get
                Set(value As String)
                    Me("Etichetta1") = value
                End Set
            End Property

            Public Function IsEtichetta1Null() As Boolean
                Return IsNull("Etichetta1")
            End Function

            Public Sub SetEtichetta1Null()
                Me("Etichetta1") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Same ten-character limit as Etichetta1.
            ''' </summary>
            Public Property Etichetta2 As String
                Get
                    Return DirectCast(ValueOf("Etichetta2"), String)
                End Get
                Set(value As String)
                    Me("Etichetta2") = value
                End Set
            End Property

            Public Function IsEtichetta2Null() As Boolean
                Return IsNull("Etichetta2")
            End Function

            Public Sub SetEtichetta2Null()
                Me("Etichetta2") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Read only after IsEtichetta3Null returns False.
            ''' </summary>
            Public Property Etichetta3 As String
                Get
                    Return DirectCast(ValueOf("Etichetta3"), String)
                End Get
                Set(value As String)
                    Me("Etichetta3") = value
                End Set
            End Property

            Public Function IsEtichetta3Null() As Boolean
                Return IsNull("Etichetta3")
            End Function

            Public Sub SetEtichetta3Null()
                Me("Etichetta3") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Last of the four label columns. SetEtichetta4Null clears it independently of the
            ''' others.
            ''' </summary>
            Public Property Etichetta4 As String
                Get
                    Return DirectCast(ValueOf("Etichetta4"), String)
                End Get
                Set(value As String)
                    Me("Etichetta4") = value
                End Set
            End Property

            Public Function IsEtichetta4Null() As Boolean
                Return IsNull("Etichetta4")
            End Function

            Public Sub SetEtichetta4Null()
                Me("Etichetta4") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Up to 100 characters, like the ONU column of the same name.
            ''' </summary>
            Public Property DisposizioniSpeciali As String
                Get
                    Return DirectCast(ValueOf("DisposizioniSpeciali"), String)
                End Get
                Set(value As String)
                    Me("DisposizioniSpeciali") = value
                End Set
            End Property

            Public Function IsDisposizioniSpecialiNull() As Boolean
                Return IsNull("DisposizioniSpeciali")
            End Function

            Public Sub SetDisposizioniSpecialiNull()
                Me("DisposizioniSpeciali") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Text of up to twenty characters, kept as a string as in ONU.
            ''' </summary>
            Public Property QTALimitate As String
                Get
                    Return DirectCast(ValueOf("QTALimitate"), String)
                End Get
                Set(value As String)
                    Me("QTALimitate") = value
                End Set
            End Property

            Public Function IsQTALimitateNull() As Boolean
                Return IsNull("QTALimitate")
            End Function

            Public Sub SetQTALimitateNull()
                Me("QTALimitate") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Ten characters at most. Test IsQTAEsentiNull before reading.
            ''' </summary>
            Public Property QTAEsenti As String
                Get
                    Return DirectCast(ValueOf("QTAEsenti"), String)
                End Get
                Set(value As String)
                    Me("QTAEsenti") = value
                End Set
            End Property

            Public Function IsQTAEsentiNull() As Boolean
                Return IsNull("QTAEsenti")
            End Function

            Public Sub SetQTAEsentiNull()
                Me("QTAEsenti") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Ten characters. Its null test and clearing method work like those of the other
            ''' copied ONU fields.
            ''' </summary>
            Public Property CodiceRestrizioneGalleria As String
                Get
                    Return DirectCast(ValueOf("CodiceRestrizioneGalleria"), String)
                End Get
                Set(value As String)
                    Me("CodiceRestrizioneGalleria") = value
                End Set
            End Property

            Public Function IsCodiceRestrizioneGalleriaNull() As Boolean
                Return IsNull("CodiceRestrizioneGalleria")
            End Function

            Public Sub SetCodiceRestrizioneGalleriaNull()
                Me("CodiceRestrizioneGalleria") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Ten characters, like ONU.Kemler.
            ''' </summary>
            Public Property Kemler As String
                Get
                    Return DirectCast(ValueOf("Kemler"), String)
                End Get
                Set(value As String)
                    Me("Kemler") = value
                End Set
            End Property

            Public Function IsKemlerNull() As Boolean
                Return IsNull("Kemler")
            End Function

            Public Sub SetKemlerNull()
                Me("Kemler") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Colore, Odore and NomeTecnico each allow 255 characters and can each be cleared on
            ''' their own.
            ''' </summary>
            Public Property Colore As String
                Get
                    Return DirectCast(ValueOf("Colore"), String)
                End Get
                Set(value As String)
                    Me("Colore") = value
                End Set
            End Property

            Public Function IsColoreNull() As Boolean
                Return IsNull("Colore")
            End Function

            Public Sub SetColoreNull()
                Me("Colore") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Test IsOdoreNull before reading, since an empty value throws.
            ''' </summary>
            Public Property Odore As String
                Get
                    Return DirectCast(ValueOf("Odore"), String)
                End Get
                Set(value As String)
                    Me("Odore") = value
                End Set
            End Property

            Public Function IsOdoreNull() As Boolean
                Return IsNull("Odore")
            End Function

            Public Sub SetOdoreNull()
                Me("Odore") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Up to 255 characters. Test IsNomeTecnicoNull before reading.
            ''' </summary>
            Public Property NomeTecnico As String
                Get
                    Return DirectCast(ValueOf("NomeTecnico"), String)
                End Get
                Set(value As String)
                    Me("NomeTecnico") = value
                End Set
            End Property

            Public Function IsNomeTecnicoNull() As Boolean
                Return IsNull("NomeTecnico")
            End Function

            Public Sub SetNomeTecnicoNull()
                Me("NomeTecnico") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Exposed as Byte to match the column type. A null value must be cleared with
            ''' SetModTrasportoNull, since 0 is a value.
            ''' </summary>
            Public Property ModTrasporto As Byte
                Get
                    Return DirectCast(ValueOf("ModTrasporto"), Byte)
                End Get
                Set(value As Byte)
                    Me("ModTrasporto") = value
                End Set
            End Property

            Public Function IsModTrasportoNull() As Boolean
                Return IsNull("ModTrasporto")
            End Function

            Public Sub SetModTrasportoNull()
                Me("ModTrasporto") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Unlimited text. Test IsUltInformazioniNull before reading.
            ''' </summary>
            Public Property UltInformazioni As String
                Get
                    Return DirectCast(ValueOf("UltInformazioni"), String)
                End Get
                Set(value As String)
                    Me("UltInformazioni") = value
                End Set
            End Property

            Public Function IsUltInformazioniNull() As Boolean
                Return IsNull("UltInformazioni")
            End Function

            Public Sub SetUltInformazioniNull()
                Me("UltInformazioni") = DBNull.Value
            End Sub

            ''' <summary>
            ''' NaturaPericolo, ProtIndividuale, MisureGenerale, MisureSupplementari, Incendio and
            ''' PrimoSoccorso have clearing methods but no typed getters or setters. They are read
            ''' and written with the row indexer, for example row("Incendio"), and the read must be
            ''' preceded by IsNull.
            ''' </summary>
            Public Sub SetNaturaPericoloNull()
                Me("NaturaPericolo") = DBNull.Value
            End Sub

            Public Sub SetProtIndividualeNull()
                Me("ProtIndividuale") = DBNull.Value
            End Sub

            Public Sub SetMisureGeneraleNull()
                Me("MisureGenerale") = DBNull.Value
            End Sub

            Public Sub SetMisureSupplementariNull()
                Me("MisureSupplementari") = DBNull.Value
            End Sub

            Public Sub SetIncendioNull()
                Me("Incendio") = DBNull.Value
            End Sub

            Public Sub SetPrimoSoccorsoNull()
                Me("PrimoSoccorso") = DBNull.Value
            End Sub

            ''' <summary>
            ''' InfoComplementari is the only one of the seven columns shared with Safety that has a
            ''' typed property and null test on this row.
            ''' </summary>
            Public Property InfoComplementari As String
                Get
                    Return DirectCast(ValueOf("InfoComplementari"), String)
                End Get
                Set(value As String)
                    Me("InfoComplementari") = value
                End Set
            End Property

            Public Function IsInfoComplementariNull() As Boolean
                Return IsNull("InfoComplementari")
            End Function

            Public Sub SetInfoComplementariNull()
                Me("InfoComplementari") = DBNull.Value
            End Sub
        End Class

        Partial Public Class docRicercaDataTable
            Inherits adrfuDataTable(Of docRicercaRow)

            ''' <summary>
            ''' Twelve columns keyed on GUID. The row keeps IDCER and IDONU but none of the copied
            ''' CER and ONU texts that docScheda holds. StatoFisico, CaraPericolo, CaraPericoloSec
            ''' and UltInformazioni have the same types and lengths as in docScheda, so their values
            ''' copy across unchanged.
            ''' </summary>
            Public Sub New()
                TableName = "docRicerca"
                AddColumn("GUID", GetType(Guid))
                AddColumn("GUIDP_Azienda", GetType(Guid))
                AddColumn("CI", GetType(String), 50)
                AddColumn("Stato", GetType(String), 3)
                AddColumn("dtDoc", GetType(DateTime))
                ' dtCreazione and UltInformazioni have no typed property on docRicercaRow, so they
                ' are reached through the indexer.
                AddColumn("dtCreazione", GetType(DateTime))
                AddColumn("IDCER", GetType(Integer))
                AddColumn("IDONU", GetType(Integer))
                AddColumn("StatoFisico", GetType(String), 255)
                AddColumn("CaraPericolo", GetType(String), 10)
                AddColumn("CaraPericoloSec", GetType(String), 100)
                AddColumn("UltInformazioni", GetType(String))
                SetKey("GUID")
            End Sub

            ''' <summary>
            ''' Every row created or filled here is a docRicercaRow, so NewdocRicercaRow and
            ''' FindByGUID can cast it.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New docRicercaRow(builder)
            End Function

            ''' <summary>
            ''' All columns start as DBNull. Set GUID before AdddocRicercaRow.
            ''' </summary>
            Public Function NewdocRicercaRow() As docRicercaRow
                Return CType(NewRow(), docRicercaRow)
            End Function

            ''' <summary>
            ''' A duplicate or missing GUID makes the add throw, and the table keeps its earlier
            ''' rows unchanged.
            ''' </summary>
            Public Sub AdddocRicercaRow(row As docRicercaRow)
                Rows.Add(row)
            End Sub

            ''' <summary>
            ''' Returns Nothing when the GUID, for example one taken from docScheda.GUIDRicerca, is
            ''' not in the table.
            ''' </summary>
            Public Function FindByGUID(GUID As Guid) As docRicercaRow
                Return CType(Rows.Find(GUID), docRicercaRow)
            End Function
        End Class

        Partial Public Class docRicercaRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' The key never reads as DBNull on an attached row.
            ''' </summary>
            Public Property GUID As Guid
                Get
                    Return DirectCast(ValueOf("GUID"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUID") = value
                End Set
            End Property

            ''' <summary>
            ''' No typed null test exists here. After SetGUIDP_AziendaNull, check
            ''' IsNull("GUIDP_Azienda") before reading.
            ''' </summary>
            Public Property GUIDP_Azienda As Guid
                Get
                    Return DirectCast(ValueOf("GUIDP_Azienda"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUIDP_Azienda") = value
                End Set
            End Property

            Public Sub SetGUIDP_AziendaNull()
                Me("GUIDP_Azienda") = DBNull.Value
            End Sub

            Public Property CI As String
                Get
                    Return DirectCast(ValueOf("CI"), String)
                End Get
                Set(value As String)
                    Me("CI") = value
                End Set
            End Property

            Public Function IsCINull() As Boolean
                Return IsNull("CI")
            End Function

            ''' <summary>
            ''' Stato has neither a null test nor a clearing method on this row. A DBNull there
            ''' throws on read.
            ''' </summary>
            Public Property Stato As String
                Get
                    Return DirectCast(ValueOf("Stato"), String)
                End Get
                Set(value As String)
                    Me("Stato") = value
                End Set
            End Property

            ''' <summary>
            ''' dtDoc has no typed null test. Test IsNull("dtDoc") when a row may lack it.
            ''' </summary>
            Public Property dtDoc As Date
                Get
                    Return DirectCast(ValueOf("dtDoc"), Date)
                End Get
                Set(value As Date)
                    Me("dtDoc") = value
                End Set
            End Property

            ''' <summary>
            ''' An assigned 0 counts as a value. Use SetIDCERNull to record that no CER row is
            ''' chosen.
            ''' </summary>
            Public Property IDCER As Integer
                Get
                    Return DirectCast(ValueOf("IDCER"), Integer)
                End Get
                Set(value As Integer)
                    Me("IDCER") = value
                End Set
            End Property

            Public Function IsIDCERNull() As Boolean
                Return IsNull("IDCER")
            End Function

            Public Sub SetIDCERNull()
                Me("IDCER") = DBNull.Value
            End Sub

            ''' <summary>
            ''' IDONU has a null test but no clearing method here. To clear it, assign DBNull.Value
            ''' through the indexer.
            ''' </summary>
            Public Property IDONU As Integer
                Get
                    Return DirectCast(ValueOf("IDONU"), Integer)
                End Get
                Set(value As Integer)
                    Me("IDONU") = value
                End Set
            End Property

            Public Function IsIDONUNull() As Boolean
                Return IsNull("IDONU")
            End Function

            ''' <summary>
            ''' 255 characters. It has a null test and a clearing method.
            ''' </summary>
            Public Property StatoFisico As String
                Get
                    Return DirectCast(ValueOf("StatoFisico"), String)
                End Get
                Set(value As String)
                    Me("StatoFisico") = value
                End Set
            End Property

            Public Function IsStatoFisicoNull() As Boolean
                Return IsNull("StatoFisico")
            End Function

            Public Sub SetStatoFisicoNull()
                Me("StatoFisico") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Ten characters, like docScheda.CaraPericolo.
            ''' </summary>
            Public Property CaraPericolo As String
                Get
                    Return DirectCast(ValueOf("CaraPericolo"), String)
                End Get
                Set(value As String)
                    Me("CaraPericolo") = value
                End Set
            End Property

            Public Function IsCaraPericoloNull() As Boolean
                Return IsNull("CaraPericolo")
            End Function

            Public Sub SetCaraPericoloNull()
                Me("CaraPericolo") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Unlike docSchedaRow, this row offers a typed null test for CaraPericoloSec.
            ''' </summary>
            Public Property CaraPericoloSec As String
                Get
                    Return DirectCast(ValueOf("CaraPericoloSec"), String)
                End Get
                Set(value As String)
                    Me("CaraPericoloSec") = value
                End Set
            End Property

            Public Function IsCaraPericoloSecNull() As Boolean
                Return IsNull("CaraPericoloSec")
            End Function

            Public Sub SetCaraPericoloSecNull()
                Me("CaraPericoloSec") = DBNull.Value
            End Sub
        End Class

        Partial Public Class docEsenzioneDataTable
            Inherits adrfuDataTable(Of docEsenzioneRow)

            ''' <summary>
            ''' Thirty-one columns keyed on GUID. The row copies CER and ONU fields and stores the
            ''' quantities QTA, QTAMax and QTACalc as Decimal. Nothing in this class computes
            ''' QTACalc, Esenzione or Divieto; they are stored as assigned.
            ''' </summary>
            Public Sub New()
                TableName = "docEsenzione"
                AddColumn("GUID", GetType(Guid))
                ' GUIDP_Testata and GUIDP_Azienda are plain Guid values. No relation ties them to
                ' another row, so a missing target is not detected here.
                AddColumn("GUIDP_Testata", GetType(Guid))
                AddColumn("GUIDP_Azienda", GetType(Guid))
                AddColumn("Trasportatore", GetType(String), 255)
                AddColumn("CI", GetType(String), 50)
                AddColumn("Stato", GetType(String), 3)
                AddColumn("dtDoc", GetType(DateTime))
                AddColumn("dtCreazione", GetType(DateTime))
                AddColumn("IDCER", GetType(Integer))
                AddColumn("CER", GetType(String), 6)
                AddColumn("CERDS", GetType(String), 1000)
                AddColumn("IDONU", GetType(Integer))
                AddColumn("ONU", GetType(String), 4)
                AddColumn("ONUDS", GetType(String), 1000)
                AddColumn("Classe", GetType(String), 5)
                AddColumn("GI", GetType(String), 5)
                AddColumn("Kemler", GetType(String), 10)
                AddColumn("Etichetta1", GetType(String), 10)
                AddColumn("Etichetta2", GetType(String), 10)
                AddColumn("Etichetta3", GetType(String), 10)
                AddColumn("Etichetta4", GetType(String), 10)
                ' CT and Coefficiente are Integer here, while ONU stores CT as Byte and
                ' Coefficiente as text. A CT copied from ONU widens without loss, but a
                ' Coefficiente must be parsed.
                AddColumn("CT", GetType(Integer))
                AddColumn("Coefficiente", GetType(Integer))
                AddColumn("StatoFisico", GetType(String), 255)
                ' UMCI allows ten characters and UMDS fifty. Neither has a typed null test.
                AddColumn("UMCI", GetType(String), 10)
                AddColumn("UMDS", GetType(String), 50)
                ' The three Decimal quantities have no MaxLength, because a length is allowed only
                ' on String columns.
                AddColumn("QTA", GetType(Decimal))
                AddColumn("QTAMax", GetType(Decimal))
                AddColumn("QTACalc", GetType(Decimal))
                ' Esenzione and Divieto are Byte columns, holding 0 through 255.
                AddColumn("Esenzione", GetType(Byte))
                AddColumn("Divieto", GetType(Byte))
                SetKey("GUID")
            End Sub

            ''' <summary>
            ''' Rows from NewdocEsenzioneRow or from a fill are all docEsenzioneRow instances.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New docEsenzioneRow(builder)
            End Function

            ''' <summary>
            ''' All thirty-one columns start as DBNull. Set GUID before adding the row.
            ''' </summary>
            Public Function NewdocEsenzioneRow() As docEsenzioneRow
                Return CType(NewRow(), docEsenzioneRow)
            End Function

            ''' <summary>
            ''' Adding a row whose GUID is already present throws ConstraintException.
            ''' </summary>
            Public Sub AdddocEsenzioneRow(row As docEsenzioneRow)
                Rows.Add(row)
            End Sub

            ''' <summary>
            ''' Returns Nothing when no row has this GUID.
            ''' </summary>
            Public Function FindByGUID(GUID As Guid) As docEsenzioneRow
                Return CType(Rows.Find(GUID), docEsenzioneRow)
            End Function
        End Class

        Partial Public Class docEsenzioneRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' The primary key. It throws on read only for a detached row whose key has not been
            ''' set.
            ''' </summary>
            Public Property GUID As Guid
                Get
                    Return DirectCast(ValueOf("GUID"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUID") = value
                End Set
            End Property

            ''' <summary>
            ''' Nullable. Test IsGUIDP_TestataNull and clear it with SetGUIDP_TestataNull, since
            ''' Guid.Empty would count as a value.
            ''' </summary>
            Public Property GUIDP_Testata As Guid
                Get
                    Return DirectCast(ValueOf("GUIDP_Testata"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUIDP_Testata") = value
                End Set
            End Property

            Public Function IsGUIDP_TestataNull() As Boolean
                Return IsNull("GUIDP_Testata")
            End Function

            Public Sub SetGUIDP_TestataNull()
                Me("GUIDP_Testata") = DBNull.Value
            End Sub

            ''' <summary>
            ''' No typed null test exists. Check IsNull("GUIDP_Azienda") after it may have been
            ''' cleared.
            ''' </summary>
            Public Property GUIDP_Azienda As Guid
                Get
                    Return DirectCast(ValueOf("GUIDP_Azienda"), Guid)
                End Get
                Set(value As Guid)
                    Me("GUIDP_Azienda") = value
                End Set
            End Property

            Public Sub SetGUIDP_AziendaNull()
                Me("GUIDP_Azienda") = DBNull.Value
            End Sub

            ''' <summary>
            ''' There is a clearing method but no IsTrasportatoreNull. Test IsNull("Trasportatore")
            ''' before reading.
            ''' </summary>
            Public Property Trasportatore As String
                Get
                    Return DirectCast(ValueOf("Trasportatore"), String)
                End Get
                Set(value As String)
                    Me("Trasportatore") = value
                End Set
            End Property

            Public Sub SetTrasportatoreNull()
                Me("Trasportatore") = DBNull.Value
            End Sub

            Public Property CI As String
                Get
                    Return DirectCast(ValueOf("CI"), String)
                End Get
                Set(value As String)
                    Me("CI") = value
                End Set
            End Property

            Public Function IsCINull() As Boolean
                Return IsNull("CI")
            End Function

            ''' <summary>
            ''' Stato and CER have no typed null test on this row. Reading either one when it is
            ''' DBNull throws.
            ''' </summary>
            Public Property Stato As String
                Get
                    Return DirectCast(ValueOf("Stato"), String)
                End Get
                Set(value As String)
                    Me("Stato") = value
                End Set
            End Property

            ''' <summary>
            ''' Test IsdtDocNull before reading, since a missing date throws.
            ''' </summary>
            Public Property dtDoc As Date
                Get
                    Return DirectCast(ValueOf("dtDoc"), Date)
                End Get
                Set(value As Date)
                    Me("dtDoc") = value
                End Set
            End Property

            Public Function IsdtDocNull() As Boolean
                Return IsNull("dtDoc")
            End Function

            Public Property dtCreazione As Date
                Get
                    Return DirectCast(ValueOf("dtCreazione"), Date)
                End Get
                Set(value As Date)
                    Me("dtCreazione") = value
                End Set
            End Property

            Public Function IsdtCreazioneNull() As Boolean
                Return IsNull("dtCreazione")
            End Function

            ''' <summary>
            ''' IDCER can be cleared with SetIDCERNull. The copied CER and CERDS columns are
            ''' separate and are not cleared with it.
            ''' </summary>
            Public Property IDCER As Integer
                Get
                    Return DirectCast(ValueOf("IDCER"), Integer)
                End Get
                Set(value As Integer)
                    Me("IDCER") = value
                End Set
            End Property

            Public Function IsIDCERNull() As Boolean
                Return IsNull("IDCER")
            End Function

            Public Sub SetIDCERNull()
                Me("IDCER") = DBNull.Value
            End Sub

            ''' <summary>
            ''' The six-character code has no typed null test. Check IsNull("CER") when it may be
            ''' missing.
            ''' </summary>
            Public Property CER As String
                Get
                    Return DirectCast(ValueOf("CER"), String)
                End Get
                Set(value As String)
                    Me("CER") = value
                End Set
            End Property

            ''' <summary>
            ''' Up to 1000 characters. CERDS has no typed null test.
            ''' </summary>
            Public Property CERDS As String
                Get
                    Return DirectCast(ValueOf("CERDS"), String)
                End Get
                Set(value As String)
                    Me("CERDS") = value
                End Set
            End Property

            ''' <summary>
            ''' IDONU has a null test but no clearing method here. An assigned 0 counts as a value.
            ''' </summary>
            Public Property IDONU As Integer
                Get
                    Return DirectCast(ValueOf("IDONU"), Integer)
                End Get
                Set(value As Integer)
                    Me("IDONU") = value
                End Set
            End Property

            Public Function IsIDONUNull() As Boolean
                Return IsNull("IDONU")
            End Function

            ''' <summary>
            ''' Four characters. Test IsONUNull before reading.
            ''' </summary>
            Public Property ONU As String
                Get
                    Return DirectCast(ValueOf("ONU"), String)
                End Get
                Set(value As String)
                    Me("ONU") = value
                End Set
            End Property

            Public Function IsONUNull() As Boolean
                Return IsNull("ONU")
            End Function

            ''' <summary>
            ''' ONUDS has no typed null test. Check IsNull("ONUDS") first.
            ''' </summary>
            Public Property ONUDS As String
                Get
                    Return DirectCast(ValueOf("ONUDS"), String)
                End Get
                Set(value As String)
                    Me("ONUDS") = value
                End Set
            End Property

            ''' <summary>
            ''' Classe can be cleared but has no typed null test.
            ''' </summary>
            Public Property Classe As String
                Get
                    Return DirectCast(ValueOf("Classe"), String)
                End Get
                Set(value As String)
                    Me("Classe") = value
                End Set
            End Property

            Public Sub SetClasseNull()
                Me("Classe") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Like Classe, GI can be cleared but must be tested with IsNull("GI").
            ''' </summary>
            Public Property GI As String
                Get
                    Return DirectCast(ValueOf("GI"), String)
                End Get
                Set(value As String)
                    Me("GI") = value
                End Set
            End Property

            Public Sub SetGINull()
                Me("GI") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Kemler also has a clearing method and no typed null test.
            ''' </summary>
            Public Property Kemler As String
                Get
                    Return DirectCast(ValueOf("Kemler"), String)
                End Get
                Set(value As String)
                    Me("Kemler") = value
                End Set
            End Property

            Public Sub SetKemlerNull()
                Me("Kemler") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Each of the four label columns has a full test and clearing pair on this row.
            ''' </summary>
            Public Property Etichetta1 As String
                Get
                    Return DirectCast(ValueOf("Etichetta1"), String)
                End Get
                Set(value As String)
                    Me("Etichetta1") = value
                End Set
            End Property

            Public Function IsEtichetta1Null() As Boolean
                Return IsNull("Etichetta1")
            End Function

            Public Sub SetEtichetta1Null()
                Me("Etichetta1") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Same ten-character limit as Etichetta1.
            ''' </summary>
            Public Property Etichetta2 As String
                Get
                    Return DirectCast(ValueOf("Etichetta2"), String)
                End Get
                Set(value As String)
                    Me("Etichetta2") = value
                End Set
            End Property

            Public Function IsEtichetta2Null() As Boolean
                Return IsNull("Etichetta2")
            End Function

            Public Sub SetEtichetta2Null()
                Me("Etichetta2") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Read only after IsEtichetta3Null returns False.
            ''' </summary>
            Public Property Etichetta3 As String
                Get
                    Return DirectCast(ValueOf("Etichetta3"), String)
                End Get
                Set(value As String)
                    Me("Etichetta3") = value
                End Set
            End Property

            Public Function IsEtichetta3Null() As Boolean
                Return IsNull("Etichetta3")
            End Function

            Public Sub SetEtichetta3Null()
                Me("Etichetta3") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Cleared on its own with SetEtichetta4Null.
            ''' </summary>
            Public Property Etichetta4 As String
                Get
                    Return DirectCast(ValueOf("Etichetta4"), String)
                End Get
                Set(value As String)
                    Me("Etichetta4") = value
                End Set
            End Property

            Public Function IsEtichetta4Null() As Boolean
                Return IsNull("Etichetta4")
            End Function

            Public Sub SetEtichetta4Null()
                Me("Etichetta4") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Integer, so a Byte value from ONUDataTable's CT can be assigned as is; for example,
            ''' 2 stays 2.
            ''' </summary>
            Public Property CT As Integer
                Get
                    Return DirectCast(ValueOf("CT"), Integer)
                End Get
                Set(value As Integer)
                    Me("CT") = value
                End Set
            End Property

            Public Function IsCTNull() As Boolean
                Return IsNull("CT")
            End Function

            Public Sub SetCTNull()
                Me("CT") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Integer. Test IsCoefficienteNull before reading. It has no clearing method.
            ''' </summary>
            Public Property Coefficiente As Integer
                Get
                    Return DirectCast(ValueOf("Coefficiente"), Integer)
                End Get
                Set(value As Integer)
                    Me("Coefficiente") = value
                End Set
            End Property

            Public Function IsCoefficienteNull() As Boolean
                Return IsNull("Coefficiente")
            End Function

            ''' <summary>
            ''' 255 characters. It has a null test but no clearing method.
            ''' </summary>
            Public Property StatoFisico As String
                Get
                    Return DirectCast(ValueOf("StatoFisico"), String)
                End Get
                Set(value As String)
                    Me("StatoFisico") = value
                End Set
            End Property

            Public Function IsStatoFisicoNull() As Boolean
                Return IsNull("StatoFisico")
            End Function

            ''' <summary>
            ''' UMCI and UMDS getters throw on DBNull, and the row has no typed test for either.
            ''' </summary>
            Public Property UMCI As String
                Get
                    Return DirectCast(ValueOf("UMCI"), String)
                End Get
                Set(value As String)
                    Me("UMCI") = value
                End Set
            End Property

            Public Property UMDS As String
                Get
                    Return DirectCast(ValueOf("UMDS"), String)
                End Get
                Set(value As String)
                    Me("UMDS") = value
                End Set
            End Property

            ''' <summary>
            ''' Decimal. Test IsQTANull before reading a row that may lack a quantity.
            ''' </summary>
            Public Property QTA As Decimal
                Get
                    Return DirectCast(ValueOf("QTA"), Decimal)
                End Get
                Set(value As Decimal)
                    Me("QTA") = value
                End Set
            End Property

            Public Function IsQTANull() As Boolean
                Return IsNull("QTA")
            End Function

            ''' <summary>
            ''' Decimal with a full test and clearing pair. Set it from ONU's text QTAMax only after
            ''' parsing.
            ''' </summary>
            Public Property QTAMax As Decimal
                Get
                    Return DirectCast(ValueOf("QTAMax"), Decimal)
                End Get
                Set(value As Decimal)
                    Me("QTAMax") = value
                End Set
            End Property

            Public Function IsQTAMaxNull() As Boolean
                Return IsNull("QTAMax")
            End Function

            Public Sub SetQTAMaxNull()
                Me("QTAMax") = DBNull.Value
            End Sub

            ''' <summary>
            ''' Stored as assigned. Nothing in this class derives it from QTA or QTAMax, so the
            ''' caller must keep it consistent with them.
            ''' </summary>
            Public Property QTACalc As Decimal
                Get
                    Return DirectCast(ValueOf("QTACalc"), Decimal)
                End Get
                Set(value As Decimal)
                    Me("QTACalc") = value
                End Set
            End Property

            Public Function IsQTACalcNull() As Boolean
                Return IsNull("QTACalc")
            End Function

            ''' <summary>
            ''' Byte. Test IsEsenzioneNull before reading.
            ''' </summary>
            Public Property Esenzione As Byte
                Get
                    Return DirectCast(ValueOf("Esenzione"), Byte)
                End Get
                Set(value As Byte)
                    Me("Esenzione") = value
                End Set
            End Property

            Public Function IsEsenzioneNull() As Boolean
                Return IsNull("Esenzione")
            End Function

            ''' <summary>
            ''' Divieto can be cleared but has no typed null test, so check IsNull("Divieto") before
            ''' reading.
            ''' </summary>
            Public Property Divieto As Byte
                Get
                    Return DirectCast(ValueOf("Divieto"), Byte)
                End Get
                Set(value As Byte)
                    Me("Divieto") = value
                End Set
            End Property

            Public Sub SetDivietoNull()
                Me("Divieto") = DBNull.Value
            End Sub
        End Class

        Partial Public Class adrCompatibilitaDataTable
            Inherits adrfuDataTable(Of adrCompatibilitaRow)

            ''' <summary>
            ''' Three columns keyed on ID. CI allows twenty characters and has no unique constraint,
            ''' so the same CI can appear on several rows. Only Divieto has a typed property.
            ''' </summary>
            Public Sub New()
                TableName = "adrCompatibilita"
                AddColumn("ID", GetType(Integer))
                AddColumn("CI", GetType(String), 20)
                AddColumn("Divieto", GetType(Byte))
                SetKey("ID")
            End Sub

            ''' <summary>
            ''' Every row here is an adrCompatibilitaRow, so rows taken from Rows or Select can be
            ''' cast to it.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New adrCompatibilitaRow(builder)
            End Function
        End Class

        Partial Public Class adrCompatibilitaRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' Byte, like the Divieto columns of ONU and docEsenzione. The row has no typed null
            ''' test, so a DBNull value throws on read.
            ''' </summary>
            Public Property Divieto As Byte
                Get
                    Return DirectCast(ValueOf("Divieto"), Byte)
                End Get
                Set(value As Byte)
                    Me("Divieto") = value
                End Set
            End Property
        End Class

        Partial Public Class SafetyDataTable
            Inherits adrfuDataTable(Of SafetyRow)

            ''' <summary>
            ''' Seven unlimited text columns keyed on ID. SafetyRow adds no typed properties, so
            ''' each value is read with the row indexer and must be checked with IsNull before it is
            ''' cast to String.
            ''' </summary>
            Public Sub New()
                TableName = "Safety"
                AddColumn("ID", GetType(Integer))
                AddColumn("NaturaPericolo", GetType(String))
                AddColumn("ProtIndividuale", GetType(String))
                AddColumn("MisureGenerale", GetType(String))
                AddColumn("MisureSupplementari", GetType(String))
                AddColumn("Incendio", GetType(String))
                AddColumn("PrimoSoccorso", GetType(String))
                AddColumn("InfoComplementari", GetType(String))
                SetKey("ID")
            End Sub

            ''' <summary>
            ''' Filled rows are SafetyRow instances, even though SafetyRow adds nothing to DataRow
            ''' access.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New SafetyRow(builder)
            End Function
        End Class

        Partial Public Class SafetyRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class

        Partial Public Class fraEventLogDataTable
            Inherits adrfuDataTable(Of fraEventLogRow)

            ''' <summary>
            ''' Eight columns keyed on ID. Tipo allows twenty characters, and Utente and Macchina
            ''' fifty each. Messaggio and Dettaglio are unlimited, so long texts are never cut off
            ''' by a MaxLength.
            ''' </summary>
            Public Sub New()
                TableName = "fraEventLog"
                AddColumn("ID", GetType(Integer))
                AddColumn("dtEvento", GetType(DateTime))
                AddColumn("Codice", GetType(Integer))
                AddColumn("Tipo", GetType(String), 20)
                AddColumn("Messaggio", GetType(String))
                AddColumn("Dettaglio", GetType(String))
                AddColumn("Utente", GetType(String), 50)
                AddColumn("Macchina", GetType(String), 50)
                SetKey("ID")
            End Sub

            ''' <summary>
            ''' Every row this table creates is an fraEventLogRow. Its columns are reached through
            ''' the indexer, for example row("Messaggio").
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New fraEventLogRow(builder)
            End Function
        End Class

        Partial Public Class fraEventLogRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class

        Partial Public Class fraVersioneDataTable
            Inherits adrfuDataTable(Of fraVersioneRow)

            ''' <summary>
            ''' Five columns keyed on ID. Versione is an Integer and dtVersione a DateTime. CI
            ''' allows twenty characters and DS 255. The row class offers no typed access, so values
            ''' are read through the indexer.
            ''' </summary>
            Public Sub New()
                TableName = "fraVersione"
                AddColumn("ID", GetType(Integer))
                AddColumn("CI", GetType(String), 20)
                AddColumn("Versione", GetType(Integer))
                AddColumn("dtVersione", GetType(DateTime))
                AddColumn("DS", GetType(String), 255)
                SetKey("ID")
            End Sub

            ''' <summary>
            ''' Every row filled into this table is an fraVersioneRow, read with the inherited
            ''' indexer.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
                Return New fraVersioneRow(builder)
            End Function
        End Class

        Partial Public Class fraVersioneRow
            Inherits adrfuRow

            Friend Sub New(builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub
        End Class

    End Class

End Namespace
