' Stand-in for the maker's framework Jallavik.Framework (not available): the interfaces of the program's windows.
' Each is split in two so that implementers with only the common member and those with all members both fit.
Namespace Jallavik.Framework.App

    ''' <summary>A themable window: its title area.</summary>
    Public Interface IAppWinStyle
        ReadOnly Property TitleControls As Control()
    End Interface

    ''' <summary>A themable window that also previews, prints and exports its document.</summary>
    Public Interface IAppWinStylePrint
        Inherits IAppWinStyle
        Function PrintPreview() As Boolean
        Function PrintMe() As Boolean
        Function ExportMe() As Boolean
    End Interface

    ''' <summary>A receiver of BaseApp.Indicate texts (key "bar" status text, "rtf" help text, "" both).</summary>
    Public Interface IAppWinIndicationText
        WriteOnly Property IndicateControlsText(sKey As String) As String
    End Interface

    ''' <summary>The main window: indications plus the application commands.</summary>
    Public Interface IAppWinIndication
        Inherits IAppWinIndicationText
        Function BackupDB(sNomeFile As String) As Boolean
        Function BackupDB() As Boolean
        Function ExportData() As Boolean
        Sub RestoreDB()
        Function ImportData() As Boolean
        Sub AziendaLavoro(gGUIDAzienda As Guid, sRagioneSociale As String)
        Sub Search(sSearchedText As String)
        Sub RebuildMenu()
    End Interface

End Namespace
