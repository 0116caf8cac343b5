' Declares the designer-generated part of the main multiple-document form, which derives from Form
' and implements Framework.App.IAppWinIndication. It holds the controls the form owns as fields: a
' navigation bar, an MDI client controller, menu items, separators and status-strip items. Because
' those fields are declared WithEvents, Handles clauses elsewhere in the partial class can attach
' to them. The last three fields are private and not WithEvents, so their events need AddHandler.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form
    Implements Framework.App.IAppWinIndication

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Navibar As Jallavik.ADR.UI.ucCassNavibar
    ''' <summary>
    ''' Declared WithEvents like the navigation bar above, so its events can be handled by name.
    ''' </summary>
    Friend WithEvents controller As Jallavik.Framework.UI.MdiClientController
    Friend WithEvents mnuViewLocale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLocaleIT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The menu's locale choices are two separate items, so each language needs its own handler.
    ''' </summary>
    Friend WithEvents mnuViewLocaleEN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewEvents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPref As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDebugManONU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDebugLocalDataset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDebugXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDebugOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewProxy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A status-strip label, not a menu item, so it has text but no drop-down.
    ''' </summary>
    Friend WithEvents panDatabase As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents buLocale As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' A second pair of language items, under the buLocale drop-down button, kept apart from the
    ''' menu's locale items.
    ''' </summary>
    Friend WithEvents mnuLocaleITA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLocaleENG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrNews As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' The tbrNews drop-down button offers exactly three news items.
    ''' </summary>
    Friend WithEvents mnuNews01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNews02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNews03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpOnline1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpOnline2 As System.Windows.Forms.ToolStripMenuItem


#Region "Variabili membro (di implementazione)"

    ''' <summary>
    ''' Private and not WithEvents, so any handler must be attached in code with AddHandler.
    ''' </summary>
    Private manEditMenu As Jallavik.Framework.UI.Menu.clEditMenuManager
    Private custxtSearch As Jallavik.Framework.UI.ucCustomPaintTextBox
    Private rptManager As Jallavik.Framework.UI.Reports.absReportMan


#End Region

End Class
