' Stand-in for the maker's framework Jallavik.Framework (not available): the connection settings window.
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.Data

    ''' <summary>
    ''' Connection string box with Test, OK and Cancel.
    ''' </summary>
    Friend Class frmConnection
        Inherits Form

        Private ReadOnly oConnectionMan As clConnectionMan
        Private ReadOnly bMustConnect As Boolean
        Private ReadOnly txtConnection As New TextBox With {.Location = New Point(12, 32), .Width = 536,
                                                             .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
        Private WithEvents buTest As New Button With {.Location = New Point(12, 68), .Width = 110}
        Private WithEvents buOK As New Button With {.Location = New Point(356, 68), .Width = 92}
        Private ReadOnly buCancel As New Button With {.Location = New Point(456, 68), .Width = 92, .DialogResult = DialogResult.Cancel}

        Public Sub New(connMan As clConnectionMan, bMustConnectOnOK As Boolean)
            oConnectionMan = connMan
            bMustConnect = bMustConnectOnOK
            Text = BaseApp.GetString("Connessione al database")
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(560, 104)
            buTest.Text = BaseApp.GetString("Prova")
            buOK.Text = BaseApp.GetString("OK")
            buCancel.Text = BaseApp.GetString("Annulla")
            Controls.Add(New Label With {.Location = New Point(12, 12), .AutoSize = True,
                                         .Text = BaseApp.GetString("Stringa di connessione:")})
            Controls.AddRange(New Control() {txtConnection, buTest, buOK, buCancel})
            AcceptButton = buOK
            CancelButton = buCancel
        End Sub

        Public Property ConnectionString As String
            Get
                Return txtConnection.Text.Trim()
            End Get
            Set(value As String)
                txtConnection.Text = value
            End Set
        End Property

        Private Sub buTest_Click(sender As Object, e As EventArgs) Handles buTest.Click
            If oConnectionMan.TestConnection(New clConnectionInfo(ConnectionString), True) Then
                MessageBox.Show(Me, BaseApp.GetString("Connessione riuscita."), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub

        Private Sub buOK_Click(sender As Object, e As EventArgs) Handles buOK.Click
            If bMustConnect AndAlso Not oConnectionMan.TestConnection(New clConnectionInfo(ConnectionString), True) Then Return
            DialogResult = DialogResult.OK
        End Sub
    End Class

End Namespace
