' Stand-in for the maker's framework Jallavik.Framework (not available): a window that takes the Edit menu commands.
Namespace Jallavik.Framework.UI.Menu

    Public Interface ISupportsEdit
        ReadOnly Property CanCopy As Boolean
        ReadOnly Property CanCut As Boolean
        ReadOnly Property CanDelete As Boolean
        ReadOnly Property CanPaste As Boolean
        ReadOnly Property CanRedo As Boolean
        ReadOnly Property CanSelectAll As Boolean
        ReadOnly Property CanShowProperties As Boolean
        ReadOnly Property CanUndo As Boolean
        ReadOnly Property RedoVisible As Boolean
        ReadOnly Property UndoVisible As Boolean
        Sub Copy()
        Sub Cut()
        Sub Delete()
        Sub Paste()
        Sub Redo()
        Sub SelectAll()
        Sub ShowProperties()
        Sub Undo()
    End Interface

End Namespace
