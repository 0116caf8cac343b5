' Stand-in for the maker's framework Jallavik.Framework (not available): connects the main window's Edit menu to
' the active MDI child. Items are found by their Tag: "0" Undo, "1" Redo, "2" separator, "3" Cut, "4" Copy,
' "5" Paste, "6" separator, "7" Delete, "8" Select all, "9" Properties.
Namespace Jallavik.Framework.UI.Menu

    Public Class clEditMenuManager
        Implements IDisposable

        Private mnuEdit As ToolStripMenuItem
        Private frmParent As Form

        ''' <summary>Wires the Edit menu: items enabled from the child's CanXxx, clicks sent to it.</summary>
        Public Sub ConnectMenus(mnu As ToolStripMenuItem)
            Dispose()
            mnuEdit = mnu
            AddHandler mnuEdit.DropDownOpening, AddressOf priRefresh
            For Each tsi As ToolStripItem In mnuEdit.DropDownItems
                AddHandler tsi.Click, AddressOf priItem_Click
            Next
            Dim ts As ToolStrip = If(mnuEdit.Owner, mnuEdit.GetCurrentParent)
            If ts IsNot Nothing Then frmParent = ts.FindForm
            If frmParent IsNot Nothing Then AddHandler frmParent.MdiChildActivate, AddressOf priRefresh
            priRefresh(Nothing, EventArgs.Empty)
        End Sub

        Private ReadOnly Property ActiveEdit As ISupportsEdit
            Get
                If frmParent Is Nothing Then Return Nothing
                Return TryCast(frmParent.ActiveMdiChild, ISupportsEdit)
            End Get
        End Property

        Private Sub priRefresh(sender As Object, e As EventArgs)
            Dim ed As ISupportsEdit = ActiveEdit
            For Each tsi As ToolStripItem In mnuEdit.DropDownItems
                Select Case CStr(tsi.Tag)
                    Case "0" : tsi.Visible = ed Is Nothing OrElse ed.UndoVisible : tsi.Enabled = ed IsNot Nothing AndAlso ed.CanUndo
                    Case "1" : tsi.Visible = ed Is Nothing OrElse ed.RedoVisible : tsi.Enabled = ed IsNot Nothing AndAlso ed.CanRedo
                    Case "2" : tsi.Visible = ed Is Nothing OrElse ed.UndoVisible OrElse ed.RedoVisible
                    Case "3" : tsi.Enabled = ed IsNot Nothing AndAlso ed.CanCut
                    Case "4" : tsi.Enabled = ed IsNot Nothing AndAlso ed.CanCopy
                    Case "5" : tsi.Enabled = ed IsNot Nothing AndAlso ed.CanPaste
                    Case "7" : tsi.Enabled = ed IsNot Nothing AndAlso ed.CanDelete
                    Case "8" : tsi.Enabled = ed IsNot Nothing AndAlso ed.CanSelectAll
                    Case "9" : tsi.Enabled = ed IsNot Nothing AndAlso ed.CanShowProperties
                End Select
            Next
        End Sub

        Private Sub priItem_Click(sender As Object, e As EventArgs)
            Dim ed As ISupportsEdit = ActiveEdit
            If ed Is Nothing Then Exit Sub
            Select Case CStr(DirectCast(sender, ToolStripItem).Tag)
                Case "0" : If ed.CanUndo Then ed.Undo()
                Case "1" : If ed.CanRedo Then ed.Redo()
                Case "3" : If ed.CanCut Then ed.Cut()
                Case "4" : If ed.CanCopy Then ed.Copy()
                Case "5" : If ed.CanPaste Then ed.Paste()
                Case "7" : If ed.CanDelete Then ed.Delete()
                Case "8" : If ed.CanSelectAll Then ed.SelectAll()
                Case "9" : If ed.CanShowProperties Then ed.ShowProperties()
            End Select
        End Sub

        ''' <summary>Unhooks the menu and the window.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If mnuEdit IsNot Nothing Then
                RemoveHandler mnuEdit.DropDownOpening, AddressOf priRefresh
                For Each tsi As ToolStripItem In mnuEdit.DropDownItems
                    RemoveHandler tsi.Click, AddressOf priItem_Click
                Next
            End If
            If frmParent IsNot Nothing Then RemoveHandler frmParent.MdiChildActivate, AddressOf priRefresh
            mnuEdit = Nothing
            frmParent = Nothing
        End Sub

    End Class

End Namespace
