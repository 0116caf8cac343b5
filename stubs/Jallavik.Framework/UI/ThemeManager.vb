' Stand-in for the maker's framework Jallavik.Framework (not available): the theme manager. A theme is an
' EasyRender renderer for menus, tool bars and status bars; the chosen theme is kept in the framework settings.
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core

Namespace Jallavik.Framework.UI

    ''' <summary>Parts of the program's look the theme manager is asked about.</summary>
    Public Enum ApplicationUIElement
        DefaultLoader
        TitleBackground
        FormIcon
    End Enum

    Public Class ThemeManager

        Public Overridable ReadOnly Property ApplicationColor(byStyle As ApplicationUIElement) As Color
            Get
                Return SystemColors.ActiveCaption
            End Get
        End Property

        Public Overridable ReadOnly Property ApplicationImage(byStyle As ApplicationUIElement) As Image
            Get
                Return Nothing
            End Get
        End Property

        Public Overridable ReadOnly Property ApplicationIcon(byStyle As ApplicationUIElement) As Icon
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Enabled As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>The theme kept in the settings ("" = the system look).</summary>
        Public Property ThemeInSettings As String
            Get
                Return clFrameworkSettings.GetValue("ThemeInSettings", String.Empty)
            End Get
            Set(value As String)
                clFrameworkSettings.SetValue("ThemeInSettings", If(value, String.Empty))
            End Set
        End Property

        ''' <summary>The themes LoadTheme knows (a new list on each call).</summary>
        Public Function GetThemeList() As List(Of String)
            Return New List(Of String)(EasyRender.EasyRender.ThemeNames)
        End Function

        ''' <summary>Makes the named theme the renderer of every tool strip; False when the name is unknown.</summary>
        Public Function LoadTheme(sThemeName As String) As Boolean
            If Not EasyRender.EasyRender.ThemeNames.Contains(sThemeName) Then Return False
            ToolStripManager.Renderer = New EasyRender.EasyRender(sThemeName)
            priRefreshForms()
            Return True
        End Function

        ''' <summary>Back to the system look.</summary>
        Public Sub DefaultTheme()
            ToolStripManager.RenderMode = ToolStripManagerRenderMode.Professional
            priRefreshForms()
        End Sub

        ''' <summary>Gives the form the program's icon and its title area (IAppWinStyle) the title colour.</summary>
        Public Sub ApplyApplicationStyle(frm As Form)
            Dim ico As Icon = ApplicationIcon(ApplicationUIElement.FormIcon)
            If ico IsNot Nothing Then frm.Icon = ico
            If TypeOf frm Is IAppWinStyle Then
                Dim clrBack As Color = ApplicationColor(ApplicationUIElement.TitleBackground)
                For Each ctl As Control In DirectCast(frm, IAppWinStyle).TitleControls
                    ctl.BackColor = clrBack
                    ctl.ForeColor = If(clrBack.GetBrightness < 0.5, Color.White, Color.Black)
                Next
            End If
        End Sub

        Private Shared Sub priRefreshForms()
            For Each frm As Form In Application.OpenForms
                frm.Refresh()
            Next
        End Sub

    End Class

End Namespace
