Imports Jallavik.Framework
Imports Jallavik.Framework.Data
Imports Jallavik.ADR.Datasets

Namespace UI
''' <summary>
''' Editor of a transport data sheet (docScheda): identification, substance data and the
''' instructions in writing. Every TextBox whose Tag names a column is bound to it.
''' </summary>
Public Class ucDatiScheda

    Public Event eChange()
    Public Event eShowClass(ByVal gGUIDRicerca As System.Guid)
    Public Event eStopEdit()

    Private binder As clVerySimpleBinder
    ' The fields the user may edit; dtDoc, CER and ONU are only shown.
    Private txtCampi() As TextBox

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.txtCampi = New TextBox() {Me.txtCI, Me.txtCERDS, Me.txtStatoFisico, Me.txtCaraPericolo, Me.txtCaraPericoloSec,
                                     Me.txtONUDS, Me.txtClasse, Me.txtCodiceClassificazione, Me.txtGI, Me.txtKemler,
                                     Me.txtCodiceRestrizioneGalleria, Me.txtDisposizioniSpeciali, Me.txtQTALimitate,
                                     Me.txtQTAEsenti, Me.txtNomeTecnico, Me.txtColore, Me.txtOdore,
                                     Me.txtNaturaPericolo, Me.txtProtIndividuale, Me.txtMisureGenerale,
                                     Me.txtMisureSupplementari, Me.txtIncendio, Me.txtPrimoSoccorso,
                                     Me.txtInfoComplementari, Me.txtUltInformazioni}
        For Each txt As TextBox In Me.txtCampi.Concat({Me.txtdtDoc, Me.txtCER, Me.txtONU})
            AddHandler txt.KeyDown, AddressOf Me.txt_KeyDown
        Next
        Me.ReadOnlyTXT = True

    End Sub

    Private boReadOnly As Boolean = False
    Public Property ReadOnlyTXT() As Boolean
        Get
            Return boReadOnly
        End Get
        Set(ByVal nv As Boolean)
            Me.boReadOnly = nv
            For Each txt As TextBox In Me.txtCampi
                txt.ReadOnly = Me.boReadOnly
            Next
        End Set
    End Property

    Private flModi As Boolean = False

    ''' <summary>
    ''' While read-only the control never reports changes, even if flModi is set.
    ''' </summary>
    Public ReadOnly Property isModi() As Boolean
        Get
            If Me.boReadOnly Then Return False
            Return flModi
        End Get
    End Property

    ''' <summary>
    ''' The sheet shown, or Nothing when the binding source has no current row.
    ''' </summary>
    Public ReadOnly Property CurrentDOC() As adrfuDataSet.docSchedaRow
        Get
            If Me.binder Is Nothing Then Return Nothing
            Dim drv As DataRowView = TryCast(Me.binder.BindingSource.Current, DataRowView)
            If drv Is Nothing Then Return Nothing
            Return TryCast(drv.Row, adrfuDataSet.docSchedaRow)
        End Get
    End Property

    Private boInit As Boolean = False
    Public Function Init(ByRef bsref As BindingSource) As Boolean

        If Not Me.boInit Then

            ' Tag holds "!" while the fields are bound, so loading values marks nothing.
            Me.Tag = "!"

            If (bsref IsNot Nothing) Then

                Me.binder = New clVerySimpleBinder(Me, bsref)

                Dim dtScheda As DataTable = Nothing
                If TypeOf bsref.List Is DataView Then dtScheda = CType(bsref.List, DataView).Table

                ' A null column shows as an empty box, and an emptied box writes null back.
                For Each txt As TextBox In Me.txtCampi
                    Dim sCampo As String = CStr(txt.Tag)
                    ' The binder bound the field by its Tag; this binding (null for an empty box) replaces it.
                    txt.DataBindings.Clear()
                    Dim oBinding As Binding = txt.DataBindings.Add("Text", bsref, sCampo, True, DataSourceUpdateMode.OnPropertyChanged, String.Empty)
                    AddHandler oBinding.Parse, AddressOf Me.priParseNull
                    Me.binder.AssignField(txt, sCampo, oBinding)
                    If dtScheda IsNot Nothing AndAlso dtScheda.Columns(sCampo).MaxLength > 0 Then
                        txt.MaxLength = dtScheda.Columns(sCampo).MaxLength
                    End If
                Next
                Me.txtdtDoc.DataBindings.Add("Text", bsref, "dtDoc", True, DataSourceUpdateMode.Never, String.Empty, "g")
                Me.txtCER.DataBindings.Add("Text", bsref, "CER", True, DataSourceUpdateMode.Never, String.Empty)
                Me.txtONU.DataBindings.Add("Text", bsref, "ONU", True, DataSourceUpdateMode.Never, String.Empty)

                AddHandler Me.binder.eChangedFieldValue, AddressOf Me.binder_eChangedFieldValue

                Me.boInit = True

            End If

            Me.Tag = String.Empty

        End If

        Return Me.boInit
    End Function

    ''' <summary>
    ''' Shows the row the form has just loaded as unmodified. False when Init has not bound the
    ''' control or there is no sheet to show.
    ''' </summary>
    Public Function Aggiorna() As Boolean
        If Not Me.boInit Then Return False

        Me.Tag = "!"
        Me.binder.BindingSource.ResetBindings(False)
        Me.Tag = String.Empty
        Me.flModi = False

        Dim clScheda As adrfuDataSet.docSchedaRow = Me.CurrentDOC
        ' The classification can be opened only for a sheet that came from one.
        Me.buClass.Enabled = clScheda IsNot Nothing AndAlso Not clScheda.IsGUIDRicercaNull

        Return clScheda IsNot Nothing
    End Function

    ' Every change is reported, not only the first: the form clears its own flag when it saves,
    ' while this control keeps flModi until the next Aggiorna.
    Private Sub binder_eChangedFieldValue(ByVal sender As Object, ByVal e As FieldValueEventArgs)
        Me.flModi = True
        RaiseEvent eChange()
    End Sub

    ' Writes null for an emptied box (Mono's Binding keeps the empty string).
    Private Sub priParseNull(ByVal sender As Object, ByVal e As ConvertEventArgs)
        If TypeOf e.Value Is String AndAlso CStr(e.Value).Length = 0 Then e.Value = DBNull.Value
    End Sub

    Private Sub buClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buClass.Click
        Dim clScheda As adrfuDataSet.docSchedaRow = Me.CurrentDOC
        If clScheda Is Nothing OrElse clScheda.IsGUIDRicercaNull Then Return
        RaiseEvent eShowClass(clScheda.GUIDRicerca)
    End Sub

    ' Esc while editing leaves edit mode; the form then locks the fields.
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape AndAlso Not Me.boReadOnly Then
            e.Handled = True
            RaiseEvent eStopEdit()
        End If
    End Sub

End Class
End Namespace
