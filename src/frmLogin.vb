' Lets the user pick a company (Azienda row), add a new one or edit one, and after a button press
' exposes the chosen GUID and RagioneSociale. On load, proLoadAziende sets up the grid, fills the
' shared dataset once and binds it so rows marked 'DEL' are hidden. Each selection change copies
' the row's GUID and name into private fields and turns the OK and properties buttons on or off.
' Nuovo and Proprieta edit rows through the grid's binding source in frmProAzienda and write them
' to the database with Salva.
Imports Jallavik.Framework.App
Imports Jallavik.Framework.UI
Imports Jallavik.Framework.UI.Narbware
Imports Jallavik.Framework
Imports Jallavik.ADR.Datasets.adrfuDataSet.AziendaRow
Imports Jallavik.ADR.Datasets.adrfuDataSetTableAdapters

''' <summary>
''' Login.
''' </summary>
''' <remarks></remarks>
Public Class frmLogin
    Implements IAppWinStyle


    ''' <summary>
    ''' Shared by the grid binding, the frmProAzienda dialog and Salva, so edits made in the dialog
    ''' change these rows directly.
    ''' </summary>
    Private dsADR As New Datasets.adrfuDataSet
    ''' <summary>
    ''' OK, Cancel and the OK path of a double-click all set this to True; until then AziendaGUID
    ''' and AziendaCI return empty values.
    ''' </summary>
    Private boButtonClicked As Boolean = False
    ''' <summary>
    ''' Set on each selection change; cleared by Cancel or when the selection is not an Azienda row.
    ''' </summary>
    Private gGUIDAzienda As Guid = Guid.Empty
    Private sCIAzienda As String = String.Empty

    ReadOnly Property TitleControls As Control() Implements IAppWinStyle.TitleControls
        Get
            ' Tells IAppWinStyle that panTitolo is the title area.
            Return New Control() {panTitolo}
        End Get
    End Property

    ''' <summary>
    ''' Valore di ritorno.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property ButtonClicked As Boolean
        Get
            Return boButtonClicked
        End Get
    End Property

    ''' <summary>
    ''' Valore di ritorno.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property AziendaGUID As Guid
        Get
            ' A selection made without pressing a button still gives Guid.Empty; after Cancel the
            ' field is already cleared, so the result is also Empty.
            If ButtonClicked Then Return gGUIDAzienda
            Return Guid.Empty
        End Get
    End Property

    ''' <summary>
    ''' Valore di ritorno.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property AziendaCI As String
        Get
            If ButtonClicked Then Return sCIAzienda
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Proprieta'
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Proprieta() As Boolean
        Dim boReturn As Boolean = False
        ' The dialog gets the grid's binding source, so it edits the row at the current position.
        Using frmX As New frmProAzienda(grdAziende.BindingSourceInstance, dsADR)
        If frmX.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Salva logs and queues an event on failure, and Display shows it; the row keeps the
            ' dialog's edits but stays unsaved.
            If Not Salva() Then
                BaseApp.Current.EventMan.Display()
            Else
                boReturn = True
            End If
        Else
            ' Cancelling the dialog undoes the pending edit on the current row only.
            grdAziende.BindingSourceInstance.CancelEdit()
        End If
        End Using
        Return boReturn
    End Function

    ''' <summary>
    ''' Nuovo.
    ''' </summary>
    ''' <remarks></remarks>
    Sub Nuovo()
        'Salvo la tabella
        If Not Salva() Then
            ' If earlier pending changes cannot be saved, no new row is added.
            BaseApp.Current.EventMan.Display()
            Return
        End If
        ' After a successful save all rows are marked unchanged, so the RejectChanges below
        ' removes only the new row and its edits.
        dsADR.Azienda.AcceptChanges()
        'Nuovo record
        Dim newRow As Datasets.adrfuDataSet.AziendaRow = dsADR.Azienda.NewAziendaRow
        Dim gNew As Guid = Guid.NewGuid
        newRow.GUID = gNew
        ' A status other than 'DEL' keeps the row visible under the binding filter.
        newRow.Stato = "INU"
        dsADR.Azienda.AddAziendaRow(newRow)
        ' Find returns -1 if the new row is not in the filtered view; then the dialog is not
        ' opened and the row stays added but unsaved.
        grdAziende.BindingSourceInstance.Position = grdAziende.BindingSourceInstance.Find("GUID", gNew)
        If grdAziende.BindingSourceInstance.Position >= 0 Then
            If Not Proprieta() Then
                ' Runs when the dialog is cancelled or the save fails, so the added row disappears
                ' from the table.
                dsADR.Azienda.RejectChanges()
            End If
        End If
    End Sub


#Region " PRIVATE "

    ''' <summary>
    ''' Salva.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Salva() As Boolean
        Dim boReturn As Boolean = False
        Try
            'Salvo il potenziale blocco
            grdAziende.BindingSourceInstance.EndEdit()
            'Creo il tableadapter
            Dim intUpdated As Integer = 0
            Using taAzienda As New AziendaTableAdapter
                ' Only Added and ModifiedCurrent rows are sent to the adapter, so rows deleted
                ' from the DataTable are not passed to Update.
                intUpdated = taAzienda.Update(dsADR.Azienda.Select(String.Empty, String.Empty, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
            End Using
            ' Reached only if Update did not throw.
            boReturn = True
            Trace.WriteLine("Salvate " & intUpdated & " aziende")
        Catch exx As Exception
            BaseApp.Current.GlobalLogger.Append(exx)
            ' The logger keeps the exception, and the generated event waits until a caller runs
            ' EventMan.Display.
            BaseApp.Current.EventMan.Generate(11019)
            boReturn = False
        End Try
        Return boReturn
    End Function

    ''' <summary>
    ''' Carica le aziende
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function proLoadAziende() As Boolean
        'Inizializzo la lista.
        Try
            grdAziende.OwnerDraw = True
            grdAziende.ColumnCheckVisible = False
            grdAziende.ColumnRadioVisible = False
            grdAziende.ColumnIconVisible = True
            grdAziende.SmallImageList = il16
            grdAziende.LargeImageList = il48
            grdAziende.PrimaryKeyName = "GUID"
            ' Data is filled and bound only if the saved layout AZI.LOGIN loads; otherwise the
            ' grid stays empty and no error is raised.
            If grdAziende.LoadLayout("AZI.LOGIN") Then
                'Prendo i dati
                If dsADR.Azienda.Rows.Count = 0 Then
                    Using ta As New AziendaTableAdapter
                        ta.Fill(dsADR.Azienda)
                    End Using
                End If
                Dim gkg As New BrightIdeasSoftware.GroupKeyGetterDelegate(AddressOf priGroupKeyGetter)
                Dim gkc As New BrightIdeasSoftware.GroupKeyToTitleConverterDelegate(AddressOf priGroupKeyToTitleConverter)
                ' Grouping is set on the first column only; since the key getter returns Nothing
                ' for every row, all rows fall into one group.
                If grdAziende.AllColumns(0) IsNot Nothing Then
                    grdAziende.AllColumns(0).GroupKeyGetter = gkg
                    grdAziende.AllColumns(0).GroupKeyToTitleConverter = gkc
                    grdAziende.Sort(grdAziende.AllColumns(0), Windows.Forms.SortOrder.Descending)
                End If
                ' Marks every column for display in tile view.
                For Each clmX As BrightIdeasSoftware.OLVColumn In grdAziende.AllColumns
                    clmX.IsTileViewColumn = True
                Next
                grdAziende.ShowGroups = True
                grdAziende.BindingSourceDataMember = "Azienda"
                grdAziende.BindingSourceDataSource = dsADR
                ' The IS NULL branch is needed because a comparison with a null Stato does not
                ' evaluate to true, and such rows would otherwise be hidden.
                grdAziende.BindingSourceFilter = " ( Stato <> 'DEL' ) OR ( Stato IS NULL )"
                ' Sorting is applied on the binding source, after the descending sort on column 0.
                grdAziende.BindingSourceInstance.Sort = " RagioneSociale ASC "
            End If
        Catch exx As Exception
            BaseApp.Current.GlobalLogger.Append(exx)
        End Try
    End Function


    ''' <summary>
    ''' Getter di raggruppamento.
    ''' </summary>
    ''' <param name="rowObject"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function priGroupKeyGetter(ByVal rowObject As Object) As Object
        ' The same key for every row gives one group, titled by priGroupKeyToTitleConverter.
        Return Nothing
    End Function

    ''' <summary>
    ''' Converter di raggruppamento.
    ''' </summary>
    ''' <param name="groupKey"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function priGroupKeyToTitleConverter(ByVal groupKey As Object) As String
        Try
            ' Both branches return the same localized title, so an exception from GetString is
            ' retried once and a second failure is not caught.
            Return BaseApp.GetString("Tutte le aziende")
        Catch ex As Exception
            Return BaseApp.GetString("Tutte le aziende")
        End Try
    End Function

#End Region

#Region " FORM "

    ''' <summary>
    ''' CANCEL
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buCancel.Click
        ' Sets ButtonClicked but clears the values, so the caller can tell Cancel apart from OK by
        ' the empty GUID.
        boButtonClicked = True
        gGUIDAzienda = Guid.Empty
        sCIAzienda = String.Empty
    End Sub

    ''' <summary>
    ''' Ok
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub buOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buOk.Click
        boButtonClicked = True
        ' Keeps the GUID and name from the last selection and saves the application settings.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Nuova Azienda 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tbrNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrNew.Click
        Nuovo()
    End Sub

    ''' <summary>
    ''' Proprieta'
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tbrPro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrPro.Click
        Proprieta()
    End Sub

    ''' <summary>
    ''' Ok
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grdAziende_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAziende.DoubleClick
        ' buOk is enabled only while an Azienda row is selected, so a double-click on empty space
        ' does nothing.
        If buOk.Enabled Then
            buOk_Click(sender, e)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Tile
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grdAziende_ImageGetting(ByVal sender As System.Object, ByVal e As Jallavik.Framework.UI.DataListViewValueEventArgs) Handles grdAziende.ImageGetting
        ' Every item gets image index 0 from the grid's image lists.
        e.Value = 0
    End Sub

    ''' <summary>
    ''' Abilita gli elementi.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grdAziende_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles grdAziende.ItemSelectionChanged
        ' A missing selection or a non-Azienda row goes to the Else branch, which disables the
        ' buttons and clears the values.
        Dim drX As DataRow = grdAziende.ObjectToDataRow(grdAziende.SelectedObject)
        If drX IsNot Nothing AndAlso TypeOf drX Is Datasets.adrfuDataSet.AziendaRow Then
            buOk.Enabled = True
            tbrPro.Enabled = True
            'Copio i dati
            If Not drX.IsNull("RagioneSociale") Then
                sCIAzienda = drX("RagioneSociale").ToString
            Else
                sCIAzienda = String.Empty
            End If
            If Not drX.IsNull("GUID") Then
                gGUIDAzienda = DirectCast(drX("GUID"), Guid)
            Else
                gGUIDAzienda = Guid.Empty
            End If
            If Not String.IsNullOrEmpty(sCIAzienda) Then
                ' The OK caption shows the company name, for example "Usa" followed by the
                ' RagioneSociale of the selected row.
                buOk.Text = String.Format(BaseApp.GetString("Usa {0}"), sCIAzienda)
            Else
                buOk.Text = BaseApp.GetString("OK")
            End If
        Else
            buOk.Enabled = False
            tbrPro.Enabled = False
            buOk.Text = BaseApp.GetString("OK")
            sCIAzienda = String.Empty
            gGUIDAzienda = Guid.Empty
        End If
    End Sub

#End Region

    Public Sub New()
        InitializeComponent()
        ' Applies the default font and, when a theme manager exists, the application style, then
        ' adds the resource images to the lists used by the grid.
        BaseApp.FixDefaultFont(Me.Controls)
        If BaseApp.Current.ThemeMan IsNot Nothing Then BaseApp.Current.ThemeMan.ApplyApplicationStyle(Me)
        Text &= " - " & BaseApp.Current.WindowsTitle
        ImagelistFixed.AddFromImage(My.Resources.tbrEdit, il16)
        ImagelistFixed.AddFromImage(My.Resources.azTMP16, il16)
        ImagelistFixed.AddFromImage(My.Resources.frmProAzienda, il32)
        ImagelistFixed.AddFromImage(My.Resources.azTMP48, il48)
    End Sub

    ''' <summary>
    ''' Default
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Carica le aziende
        proLoadAziende()
    End Sub
End Class
