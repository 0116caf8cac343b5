' Stand-in for the maker's framework Jallavik.Framework (not available): the HTTP proxy of the framework's network
' features (the system's proxy, or an address typed here), kept in the framework settings.
Imports System.Net
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core

Namespace Jallavik.Framework.UI

    Public Class frmProxySettings
        Inherits Form

        Private ReadOnly chkManual As New CheckBox With {.Dock = DockStyle.Top, .Height = 28}
        Private ReadOnly txtAddress As New TextBox With {.Dock = DockStyle.Top}

        Public Sub New()
            Text = BaseApp.GetString("Impostazioni proxy")
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(420, 130)
            Padding = New Padding(10)
            chkManual.Text = BaseApp.GetString("Usa questo proxy (http://indirizzo:porta)")
            chkManual.Checked = clFrameworkSettings.GetValue("ProxyManual", "False") = "True"
            txtAddress.Text = clFrameworkSettings.GetValue("ProxyAddress", String.Empty)
            txtAddress.Enabled = chkManual.Checked
            AddHandler chkManual.CheckedChanged, Sub() txtAddress.Enabled = chkManual.Checked
            Dim buOK As New Button With {.Text = BaseApp.GetString("OK"), .Width = 90, .Location = New Point(210, 90)}
            Dim buCancel As New Button With {.Text = BaseApp.GetString("Annulla"), .DialogResult = DialogResult.Cancel, .Width = 90, .Location = New Point(310, 90)}
            AddHandler buOK.Click, AddressOf buOK_Click
            Controls.AddRange(New Control() {buOK, buCancel, txtAddress, chkManual})
            AcceptButton = buOK
            CancelButton = buCancel
        End Sub

        Private Sub buOK_Click(sender As Object, e As EventArgs)
            If chkManual.Checked Then
                Dim uri As Uri = Nothing
                If Not Uri.TryCreate(txtAddress.Text.Trim, UriKind.Absolute, uri) Then
                    MessageBox.Show(Me, BaseApp.GetString("Indirizzo del proxy non valido."), Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
            clFrameworkSettings.SetValue("ProxyManual", chkManual.Checked.ToString)
            clFrameworkSettings.SetValue("ProxyAddress", txtAddress.Text.Trim)
            If chkManual.Checked Then ApplySaved() Else WebRequest.DefaultWebProxy = WebRequest.GetSystemWebProxy
            DialogResult = DialogResult.OK
        End Sub

        ''' <summary>Makes the saved proxy, if one was typed, the one of every web request.</summary>
        Friend Shared Sub ApplySaved()
            If clFrameworkSettings.GetValue("ProxyManual", "False") = "True" Then
                WebRequest.DefaultWebProxy = New WebProxy(clFrameworkSettings.GetValue("ProxyAddress", String.Empty), True)
            End If
        End Sub

    End Class

End Namespace
