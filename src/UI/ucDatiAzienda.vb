' A user control that edits one company record from a BindingSource. Init attaches a binder once,
' and every bound field change sets isModi, which raises eChange. The logo button passes the
' current logo Guid to an eChangeLogo handler, which sets a DialogResult and may replace the Guid;
' on OK the row is updated. ReadOnlyTXT locks the text boxes and both buttons together, and Init
' must succeed before the logo button is clicked, because its handler reads the binder.
Imports Jallavik.Framework
Imports Jallavik.Framework.Data
Imports Jallavik.ADR.Datasets

Namespace UI
Public Class ucDatiAzienda

    Public Event eChangeLogo(ByRef iRisp As DialogResult, ByRef gGUIDNewLogo As Guid)
    Public Event eChangeCI(ByVal sRagioneSociale As String)

    Public Event eChange()

    Private binder As clVerySimpleBinder

    ''' <summary>
    ''' The control starts read-only, so both buttons stay disabled until the caller sets
    ''' ReadOnlyTXT to False.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ReadOnlyTXT = True

    End Sub

    Private boReadOnly As Boolean = False
    Public Property ReadOnlyTXT() As Boolean
        Get
            Return boReadOnly
        End Get
        Set(ByVal nv As Boolean)
            Me.boReadOnly = nv
            Me.txtRagioneSociale.ReadOnly = Me.boReadOnly
            Me.txtPIVA.ReadOnly = Me.boReadOnly
            Me.txtIndirizzo.ReadOnly = Me.boReadOnly
            Me.txtCitta.ReadOnly = Me.boReadOnly
            Me.txtCAP.ReadOnly = Me.boReadOnly
            Me.txtProvincia.ReadOnly = Me.boReadOnly
            Me.txtNazione.ReadOnly = Me.boReadOnly
            Me.txtTel.ReadOnly = Me.boReadOnly
            Me.txtFax.ReadOnly = Me.boReadOnly
            Me.txtEmail.ReadOnly = Me.boReadOnly
            Me.txtSito.ReadOnly = Me.boReadOnly
            Me.txtTrasportatore.ReadOnly = Me.boReadOnly
            Me.txtCapo.ReadOnly = Me.boReadOnly

            Me.buLogo.Enabled = (Not Me.boReadOnly)
            ' buDefault always follows buLogo, so both buttons are enabled only in edit mode.
            Me.buDefault.Enabled = Me.buLogo.Enabled


        End Set
    End Property


    Private flModi As Boolean = False

    ''' <summary>
    ''' While the control is read-only the getter reports False even if flModi is set. The setter
    ''' raises eChange only when the value actually changes, so repeated edits fire it once.
    ''' </summary>
    Public Property isModi() As Boolean
        Get
            If Me.boReadOnly Then Return False
            Return flModi
        End Get
        Protected Set(ByVal value As Boolean)
            If value = flModi Then Return
            flModi = value
            RaiseEvent eChange()

        End Set
    End Property


    Public ReadOnly Property RagioneSociale() As String
        Get
            Return Me.txtRagioneSociale.Text
        End Get
    End Property

    Private boInit As Boolean = False
    ''' <summary>
    ''' Returns False when bsref is Nothing, which leaves boInit unset so a later call can retry.
    ''' Once it has succeeded, later calls return True without binding again.
    ''' </summary>
    Public Function Init(ByRef bsref As BindingSource) As Boolean

        If Not Me.boInit Then

            Me.Tag = "!"

            If (bsref IsNot Nothing) Then

                Me.binder = New clVerySimpleBinder(Me, bsref)

                ' If the carrier box already has bindings, for example from a descendant control,
                ' it is not bound a second time.
                If (Me.txtTrasportatore.DataBindings.Count = 0) Then
                    ' non lo ri-binda!!!! (per oggetto discendente)
                    Me.binder.AssignField(Me.txtTrasportatore, "Trasportatore")
                End If

                ' On database versions below 18 the CapoImpresa field is not bound, and its box is
                ' disabled.
                If (App.BaseApp.Current.EventMan.DBVersion >= 18) Then
                    Me.binder.AssignField(Me.txtCapo, "CapoImpresa")
                Else
                    Me.txtCapo.Enabled = False
                End If

                AddHandler Me.binder.eChangedFieldValue, AddressOf Me.binder_eChangedFieldValue

                Me.boInit = True

            End If

            Me.Tag = String.Empty

        End If

        Return Me.boInit
    End Function

    Public Function getTxtTrasportatore() As TextBox
        Return Me.txtTrasportatore
    End Function

    Private Sub binder_eChangedFieldValue(ByVal sender As Object, ByVal e As FieldValueEventArgs)
        Me.isModi = True
    End Sub

    Private Sub buLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buLogo.Click

        If (Me.binder.BindingSource.Current Is Nothing) Then Return
        If Not (TypeOf (Me.binder.BindingSource.Current) Is DataRowView) Then Return

        Dim drAzienda As adrfuDataSet.AziendaRow = DirectCast(CType(Me.binder.BindingSource.Current, DataRowView).Row, adrfuDataSet.AziendaRow)

        Dim gGUIDLogo As Guid = Guid.Empty
        If Not drAzienda.IsGUIDLogoNull Then gGUIDLogo = drAzienda.GUIDLogo

        Dim iRisp As DialogResult

        ' iRisp starts at the default DialogResult (None), so the row changes only if a handler
        ' sets OK.
        RaiseEvent eChangeLogo(iRisp, gGUIDLogo)

        If iRisp = Windows.Forms.DialogResult.OK Then

            ' A handler that returns Guid.Empty clears the logo by writing null instead of an
            ' empty Guid.
            If (gGUIDLogo = Guid.Empty) Then
                drAzienda.SetGUIDLogoNull()
            Else
                drAzienda.GUIDLogo = gGUIDLogo
            End If

            Me.isModi = True
        End If

    End Sub

    Private Sub txtRagioneSociale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRagioneSociale.TextChanged
        ' Raised on every text change, including changes made when the binder loads a row.
        RaiseEvent eChangeCI(Me.txtRagioneSociale.Text)
    End Sub

    Private Sub buDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buDefault.Click
        ' For example, name "ABC" and phone "123" give "ABC Tel. 123".
        Me.txtTrasportatore.Text = Me.txtRagioneSociale.Text & " Tel. " & Me.txtTel.Text
    End Sub


End Class
End Namespace
