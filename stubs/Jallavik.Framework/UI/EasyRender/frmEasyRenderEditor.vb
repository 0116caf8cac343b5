' Stand-in for the maker's framework Jallavik.Framework (not available): the theme editor. The list chooses the
' theme (kept in the settings), the grid edits the colours of the theme in use, shown at once.
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.UI.EasyRender

    Public Class frmEasyRenderEditor
        Inherits Form

        Private ReadOnly cThemeMan As ThemeManager
        Private ReadOnly lstThemes As New ListBox With {.Dock = DockStyle.Left, .Width = 220, .IntegralHeight = False}
        Private ReadOnly grdColors As New PropertyGrid With {.Dock = DockStyle.Fill, .ToolbarVisible = False, .HelpVisible = False}

        Public Sub New(themeMan As ThemeManager)
            cThemeMan = themeMan
            Text = BaseApp.GetString("Editor dei temi")
            ClientSize = New Size(560, 360)
            StartPosition = FormStartPosition.CenterParent
            Controls.Add(grdColors)
            Controls.Add(lstThemes)
            lstThemes.Items.AddRange(cThemeMan.GetThemeList().ToArray)
            lstThemes.SelectedItem = cThemeMan.ThemeInSettings
            priShowColors()
            AddHandler lstThemes.SelectedIndexChanged, AddressOf lstThemes_SelectedIndexChanged
            AddHandler grdColors.PropertyValueChanged, AddressOf grdColors_PropertyValueChanged
        End Sub

        Private Sub priShowColors()
            If TypeOf ToolStripManager.Renderer Is EasyRender Then
                grdColors.SelectedObject = DirectCast(ToolStripManager.Renderer, EasyRender).Colors
            Else
                grdColors.SelectedObject = Nothing
            End If
        End Sub

        Private Sub lstThemes_SelectedIndexChanged(sender As Object, e As EventArgs)
            If lstThemes.SelectedItem Is Nothing Then Exit Sub
            If cThemeMan.LoadTheme(CStr(lstThemes.SelectedItem)) Then cThemeMan.ThemeInSettings = CStr(lstThemes.SelectedItem)
            priShowColors()
        End Sub

        Private Sub grdColors_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs)
            For Each frm As Form In Application.OpenForms
                frm.Refresh()
            Next
        End Sub

    End Class

End Namespace
