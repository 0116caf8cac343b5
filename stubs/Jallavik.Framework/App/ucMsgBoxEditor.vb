' Stand-in for the maker's framework Jallavik.Framework (not available): editor of the message catalogue of the
' current language (ID, text with {0} {1} …, buttons, icon), saved back to the string store.
Imports Jallavik.Framework.Core

Namespace Jallavik.Framework.App

    Public Class ucMsgBoxEditor
        Inherits UserControl

        Private ReadOnly grdMessages As New DataGridView With {.Dock = DockStyle.Fill, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

        Public Sub New()
            Dim tbr As New ToolStrip With {.Dock = DockStyle.Top}
            tbr.Items.Add(BaseApp.GetString("Salva"), Nothing, AddressOf buSave_Click)
            Controls.Add(grdMessages)
            Controls.Add(tbr)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            If Not BaseApp.DesignMode Then grdMessages.DataSource = clStringStore.Store.Tables("Message")
        End Sub

        Private Sub buSave_Click(sender As Object, e As EventArgs)
            grdMessages.EndEdit()
            clStringStore.Save()
        End Sub

    End Class

End Namespace
