' Stand-in for the maker's framework Jallavik.Framework (not available): a window showing a long text.
Namespace Jallavik.Framework.App.Routines

    Public Class frmMsgBoxExtraInfo
        Inherits Form

        Private ReadOnly txtInfo As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}

        Public Sub New()
            Text = BaseApp.Current.WindowsTitle
            ClientSize = New Size(600, 420)
            StartPosition = FormStartPosition.CenterParent
            ShowInTaskbar = False
            Dim buOK As New Button With {.Text = BaseApp.GetString("OK"), .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Controls.Add(txtInfo)
            Controls.Add(buOK)
            AcceptButton = buOK
        End Sub

        Public Property Info As String
            Get
                Return txtInfo.Text
            End Get
            Set(value As String)
                txtInfo.Text = value
                txtInfo.Select(0, 0)
            End Set
        End Property

        Public Property ReadOnlyInfo As Boolean
            Get
                Return txtInfo.ReadOnly
            End Get
            Set(value As Boolean)
                txtInfo.ReadOnly = value
            End Set
        End Property

    End Class

End Namespace
