' Stand-in for the maker's framework Jallavik.Framework (not available): tab strip built on ToolStrip.

Namespace Jallavik.Framework.UI.Tabs

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' A ToolStrip whose TabStripButtons act as tabs: one is selected at a time. Selecting a tab, by a click or
    ''' through SelectedTab, raises SelectedTabChanged once the strip is on screen (not while a designer builds it).
    ''' </summary>
    Public Class TabStrip
        Inherits ToolStrip

        Private tabSelected As TabStripButton
        Private boUseVisualStyles As Boolean

        Public Event SelectedTabChanged As EventHandler(Of SelectedTabChangedEventArgs)

        Public Sub New()
            MyBase.New()
            GripStyle = ToolStripGripStyle.Hidden
            RenderStyle = ToolStripRenderMode.Custom
        End Sub

        Public Property SelectedTab As TabStripButton
            Get
                Return tabSelected
            End Get
            Set(value As TabStripButton)
                tabSelected = value
                For Each it As ToolStripItem In Items
                    Dim tab = TryCast(it, TabStripButton)
                    If tab IsNot Nothing Then tab.IsSelected = tab Is value
                Next
                If IsHandleCreated Then RaiseEvent SelectedTabChanged(Me, New SelectedTabChangedEventArgs)
            End Set
        End Property

        ''' <summary>Tabs hang from the top edge instead of standing on the bottom one.</summary>
        Public Property FlipButtons As Boolean

        ''' <summary>Custom draws tabs; any other mode is the ToolStrip's own rendering.</summary>
        Public Property RenderStyle As ToolStripRenderMode
            Get
                Return If(TypeOf Renderer Is TabStripRenderer, ToolStripRenderMode.Custom, RenderMode)
            End Get
            Set(value As ToolStripRenderMode)
                If value = ToolStripRenderMode.Custom Then Renderer = New TabStripRenderer Else RenderMode = value
            End Set
        End Property

        ''' <summary>Draws the tabs with the system's visual style where there is one.</summary>
        Public Property UseVisualStyles As Boolean
            Get
                Return boUseVisualStyles
            End Get
            Set(value As Boolean)
                boUseVisualStyles = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnItemClicked(e As ToolStripItemClickedEventArgs)
            Dim tab = TryCast(e.ClickedItem, TabStripButton)
            If tab IsNot Nothing Then SelectedTab = tab
            MyBase.OnItemClicked(e)
        End Sub
    End Class

    Public Class TabStripButton
        Inherits ToolStripButton

        Public Sub New()
        End Sub

        Public Sub New(sText As String)
            MyBase.New(sText)
        End Sub

        Public Property HotTextColor As Color = SystemColors.ControlText
        Public Property SelectedTextColor As Color = SystemColors.ControlText
        Public Property SelectedFont As Font

        Public Property IsSelected As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
    End Class

    ''' <summary>Draws TabStripButtons as tabs: the selected one raised and joined to the page edge.</summary>
    Friend Class TabStripRenderer
        Inherits ToolStripProfessionalRenderer

        Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
            Dim strip = TryCast(e.ToolStrip, TabStrip)
            Dim y As Integer = If(strip IsNot Nothing AndAlso strip.FlipButtons, 0, e.AffectedBounds.Bottom - 1)
            e.Graphics.DrawLine(SystemPens.ControlDark, e.AffectedBounds.Left, y, e.AffectedBounds.Right, y)
        End Sub

        Protected Overrides Sub OnRenderButtonBackground(e As ToolStripItemRenderEventArgs)
            Dim tab = TryCast(e.Item, TabStripButton)
            Dim strip = TryCast(e.ToolStrip, TabStrip)
            If tab Is Nothing OrElse strip Is Nothing Then
                MyBase.OnRenderButtonBackground(e)
                Exit Sub
            End If
            Dim rc As New Rectangle(0, 0, e.Item.Width - 1, e.Item.Height - 1)
            If Not tab.IsSelected Then rc.Inflate(0, -2)
            If strip.FlipButtons Then rc.Y = 0 Else rc.Y = e.Item.Height - 1 - rc.Height
            If strip.UseVisualStyles AndAlso VisualStyles.VisualStyleRenderer.IsSupported Then
                TabRenderer.DrawTabItem(e.Graphics, rc, If(tab.IsSelected, VisualStyles.TabItemState.Selected,
                                        If(tab.Selected, VisualStyles.TabItemState.Hot, VisualStyles.TabItemState.Normal)))
                Exit Sub
            End If
            Using br As New SolidBrush(If(tab.IsSelected, SystemColors.Window, If(tab.Selected, SystemColors.ControlLight, SystemColors.Control)))
                e.Graphics.FillRectangle(br, rc)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, rc)
            If tab.IsSelected Then
                ' open the side that touches the page
                Dim y As Integer = If(strip.FlipButtons, rc.Top, rc.Bottom)
                e.Graphics.DrawLine(SystemPens.Window, rc.Left + 1, y, rc.Right - 1, y)
            End If
        End Sub

        Protected Overrides Sub OnRenderItemText(e As ToolStripItemTextRenderEventArgs)
            Dim tab = TryCast(e.Item, TabStripButton)
            If tab IsNot Nothing Then
                If tab.IsSelected Then
                    e.TextColor = tab.SelectedTextColor
                    If tab.SelectedFont IsNot Nothing Then e.TextFont = tab.SelectedFont
                ElseIf tab.Selected Then
                    e.TextColor = tab.HotTextColor
                End If
            End If
            MyBase.OnRenderItemText(e)
        End Sub
    End Class

End Namespace
