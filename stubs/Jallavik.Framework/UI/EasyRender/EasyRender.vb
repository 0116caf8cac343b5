' Stand-in for the maker's framework Jallavik.Framework (not available): the themed renderer of menus, tool bars
' and status bars. A theme is a small set of colours (editable with frmEasyRenderEditor).
Namespace Jallavik.Framework.UI.EasyRender

    ''' <summary>The colours of a theme.</summary>
    Public Class EasyRenderColors
        Public Property Background As Color
        Public Property BackgroundLight As Color
        Public Property Selection As Color
        Public Property SelectionBorder As Color
        Public Property Pressed As Color
        Public Property Border As Color
        Public Property Text As Color
    End Class

    Public Class EasyRender
        Inherits ToolStripProfessionalRenderer

        ''' <summary>The themes there are.</summary>
        Friend Shared ReadOnly ThemeNames As String() = {"Jallavik Windows 8 Metro Explorer", "Redmond2007"}

        Private ReadOnly clrTheme As EasyRenderColors
        Private ReadOnly iNaviBarLayout As Integer

        Public Sub New(sThemeName As String)
            Me.New(priThemeColors(sThemeName))
            iNaviBarLayout = Array.IndexOf(ThemeNames, sThemeName)
        End Sub

        Private Sub New(clr As EasyRenderColors)
            MyBase.New(New clColorTable(clr))
            clrTheme = clr
            RoundedEdges = False
        End Sub

        Private Shared Function priThemeColors(sThemeName As String) As EasyRenderColors
            Select Case sThemeName
                Case "Redmond2007"
                    Return New EasyRenderColors With {.Background = Color.FromArgb(191, 219, 255), .BackgroundLight = Color.FromArgb(227, 239, 255),
                        .Selection = Color.FromArgb(255, 231, 162), .SelectionBorder = Color.FromArgb(255, 189, 105), .Pressed = Color.FromArgb(251, 140, 60),
                        .Border = Color.FromArgb(101, 147, 207), .Text = Color.FromArgb(21, 66, 139)}
                Case Else
                    Return New EasyRenderColors With {.Background = Color.FromArgb(240, 240, 240), .BackgroundLight = Color.White,
                        .Selection = Color.FromArgb(229, 243, 251), .SelectionBorder = Color.FromArgb(153, 209, 255), .Pressed = Color.FromArgb(204, 232, 255),
                        .Border = Color.FromArgb(218, 218, 218), .Text = Color.Black}
            End Select
        End Function

        ''' <summary>The colours in use; changes show at the next repaint.</summary>
        Public ReadOnly Property Colors As EasyRenderColors
            Get
                Return clrTheme
            End Get
        End Property

        ''' <summary>Layout style of the navigation bar that goes with the theme (its index in the theme list).</summary>
        Public ReadOnly Property NaviBarLayout As Integer
            Get
                Return iNaviBarLayout
            End Get
        End Property

        Protected Overrides Sub OnRenderItemText(e As ToolStripItemTextRenderEventArgs)
            If e.Item.Enabled Then e.TextColor = clrTheme.Text
            MyBase.OnRenderItemText(e)
        End Sub

        Private Class clColorTable
            Inherits ProfessionalColorTable

            Private ReadOnly c As EasyRenderColors

            Public Sub New(clr As EasyRenderColors)
                c = clr
                UseSystemColors = False
            End Sub

            Public Overrides ReadOnly Property MenuStripGradientBegin As Color
                Get
                    Return c.BackgroundLight
                End Get
            End Property
            Public Overrides ReadOnly Property MenuStripGradientEnd As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientBegin As Color
                Get
                    Return c.BackgroundLight
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
                Get
                    Return c.BackgroundLight
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientEnd As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripContentPanelGradientBegin As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripContentPanelGradientEnd As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripBorder As Color
                Get
                    Return c.Border
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
                Get
                    Return c.BackgroundLight
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property MenuBorder As Color
                Get
                    Return c.Border
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemBorder As Color
                Get
                    Return c.SelectionBorder
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelected As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientMiddle As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedHighlight As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientBegin As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientMiddle As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientEnd As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedBorder As Color
                Get
                    Return c.SelectionBorder
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientBegin As Color
                Get
                    Return c.Pressed
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientMiddle As Color
                Get
                    Return c.Pressed
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientEnd As Color
                Get
                    Return c.Pressed
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientBegin As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientMiddle As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientEnd As Color
                Get
                    Return c.Selection
                End Get
            End Property
            Public Overrides ReadOnly Property StatusStripGradientBegin As Color
                Get
                    Return c.BackgroundLight
                End Get
            End Property
            Public Overrides ReadOnly Property StatusStripGradientEnd As Color
                Get
                    Return c.Background
                End Get
            End Property
            Public Overrides ReadOnly Property SeparatorDark As Color
                Get
                    Return c.Border
                End Get
            End Property
            Public Overrides ReadOnly Property SeparatorLight As Color
                Get
                    Return c.BackgroundLight
                End Get
            End Property
            Public Overrides ReadOnly Property GripDark As Color
                Get
                    Return c.Border
                End Get
            End Property
            Public Overrides ReadOnly Property GripLight As Color
                Get
                    Return c.BackgroundLight
                End Get
            End Property
        End Class

    End Class

End Namespace
