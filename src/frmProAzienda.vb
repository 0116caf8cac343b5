' Hosts a company-details editor control in a dialog, building it at run time inside P1 and
' initialising it with the binding source passed to the constructor. The control's change events
' keep isModi in step and enable OK only when something changed and the company name is not blank.
' A logo change opens a frmProLogo dialog and hands its result and chosen GUID back to the
' control. Closing with pending changes raises event 11010 and lets its answer cancel, discard or
' confirm the close.
Imports Jallavik.Framework

Public Class frmProAzienda
    Implements App.IAppWinStyle

#Region "Local Ctrl"

    Private WithEvents uAzienda As UI.ucDatiAzienda

    Private Sub uAzienda_eChange() Handles uAzienda.eChange
        isModi = uAzienda.isModi
        Me.buOk.Enabled = (isModi And Not String.IsNullOrEmpty(uAzienda.RagioneSociale.Trim))
    End Sub

    ''' <summary>
    ''' Uses the name carried by the event instead of reading it from the control.
    ''' </summary>
    Private Sub uAzienda_eChangeCI(sRagioneSociale As String) Handles uAzienda.eChangeCI
        isModi = uAzienda.isModi
        Me.buOk.Enabled = (isModi And Not String.IsNullOrEmpty(sRagioneSociale.Trim))
    End Sub

    ''' <summary>
    ''' Both arguments are ByRef: the incoming GUID preselects the logo in the preview, and
    ''' afterwards the caller gets back the dialog result and the GUID selected there.
    ''' </summary>
    Private Sub uAzienda_eChangeLogo(ByRef iRisp As DialogResult, ByRef gGUIDNewLogo As Guid) Handles uAzienda.eChangeLogo
        Dim Risp As DialogResult
        Using previewLogo As New frmProLogo(DataSource)
        previewLogo.SelectedGUID = gGUIDNewLogo
        previewLogo.RagioneSociale = uAzienda.RagioneSociale
        Risp = previewLogo.ShowDialog(Me)

        iRisp = Risp
        gGUIDNewLogo = previewLogo.SelectedGUID
        End Using
    End Sub

#End Region

#Region "Properties"

    Private dsADR As Datasets.adrfuDataSet

    Public Property DataSource As Datasets.adrfuDataSet
        Get
            DataSource = dsADR
        End Get
        Set(ByVal value As Datasets.adrfuDataSet)
            dsADR = value
        End Set
    End Property
    Private flModi As Boolean = False

    Public Property isModi As Boolean
        Get
            isModi = flModi
        End Get
        Set(ByVal value As Boolean)
            flModi = value
        End Set
    End Property

    Public ReadOnly Property TitleControls As Control() Implements App.IAppWinStyle.TitleControls
        Get
            Return New Control() {panTitolo}
        End Get
    End Property

#End Region

    Private Sub frmProAzienda_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The prompt appears only with unsaved changes and a non-blank name; OK clears isModi
            ' first, so closing after OK skips it.
            If (isModi And Not String.IsNullOrEmpty(uAzienda.RagioneSociale.Trim)) Then

                Dim Risp = Core.Log.enMsgBoxResult.Yes

                App.BaseApp.Current.EventMan.Generate(11010, uAzienda.RagioneSociale)

                Risp = App.BaseApp.Current.EventMan.Display

                ' Cancel keeps the form open, No lets it close as is, and any other answer closes
                ' with DialogResult OK so the caller treats it as a save.
                Select Case Risp
                    Case Core.Log.enMsgBoxResult.Cancel : e.Cancel = True
                    Case Core.Log.enMsgBoxResult.No : e.Cancel = False
                    Case Else ' SAVE
                        DialogResult = Windows.Forms.DialogResult.OK
                End Select
            End If
            ' WriteLog ERROR
        Catch ex As Exception
            ' An error while prompting is logged and the close goes ahead.
            App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    Private Sub frmProAzienda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A binding source from the constructor makes the fields editable; without one they stay
        ' read-only as the constructor left them.
        If bsAziende IsNot Nothing Then
            uAzienda.ReadOnlyTXT = False
        Else
            uAzienda.ReadOnlyTXT = True
        End If
    End Sub

    Private Sub buOk_Click(sender As Object, e As EventArgs) Handles buOk.Click
        isModi = False
    End Sub

    Private bsAziende As BindingSource = Nothing

    Public Sub New(ByRef bsPara As BindingSource, ByRef dsPara As Datasets.adrfuDataSet)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Populate Local Contrls
        If (App.BaseApp.DesignMode = False) Then
            ' The editor is created and placed in P1 only outside design mode.
            uAzienda = New UI.ucDatiAzienda
            uAzienda.Name = "uAzienda"
            uAzienda.ReadOnlyTXT = True
            P1.Controls.Add(uAzienda)
            uAzienda.Dock = DockStyle.Fill
        End If


        App.BaseApp.FixDefaultFont(Me.Controls)


        'insert in the title the name of the application
        If (Not App.BaseApp.Current.ThemeMan Is Nothing) Then
            App.BaseApp.Current.ThemeMan.ApplyApplicationStyle(Me)
        End If
        Me.Text = Me.Text & " - " & App.BaseApp.Current.WindowsTitle


        'Form Property
        Me.bsAziende = bsPara
        ' Both fields are assigned before Init so the control receives the caller's binding
        ' source.
        Me.dsADR = dsPara

        'Init Local Contrls
        Me.uAzienda.Init(bsAziende)
    End Sub

End Class
