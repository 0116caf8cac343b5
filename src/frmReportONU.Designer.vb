<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportONU
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportONU))
        Me.conMain = New System.Windows.Forms.SplitContainer()
        Me.grdONU = New Jallavik.ADR.UI.ucgrdONU()
        Me.barMain = New System.Windows.Forms.ToolStrip()
        Me.sep004 = New System.Windows.Forms.ToolStripSeparator()
        Me.buDocMateria = New System.Windows.Forms.ToolStripButton()
        Me.buCopy = New System.Windows.Forms.ToolStripButton()
        Me.sep006 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPrint = New System.Windows.Forms.ToolStripButton()
        Me.tbrPreview = New System.Windows.Forms.ToolStripButton()
        Me.sep005 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPDF = New System.Windows.Forms.ToolStripButton()
        Me.barMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePDF = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.conMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.conMain.Panel1.SuspendLayout()
        Me.conMain.SuspendLayout()
        Me.barMain.SuspendLayout()
        Me.barMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'conMain
        '
        resources.ApplyResources(Me.conMain, "conMain")
        Me.conMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.conMain.Name = "conMain"
        '
        'conMain.Panel1
        '
        resources.ApplyResources(Me.conMain.Panel1, "conMain.Panel1")
        Me.conMain.Panel1.Controls.Add(Me.grdONU)
        '
        'conMain.Panel2
        '
        resources.ApplyResources(Me.conMain.Panel2, "conMain.Panel2")
        '
        'grdONU
        '
        resources.ApplyResources(Me.grdONU, "grdONU")
        Me.grdONU.CI = ""
        Me.grdONU.Name = "grdONU"
        Me.grdONU.WhereADD = ""
        '
        'barMain
        '
        resources.ApplyResources(Me.barMain, "barMain")
        Me.barMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep004, Me.buDocMateria, Me.buCopy, Me.sep006, Me.tbrPrint, Me.tbrPreview, Me.sep005, Me.tbrPDF})
        Me.barMain.Name = "barMain"
        '
        'sep004
        '
        resources.ApplyResources(Me.sep004, "sep004")
        Me.sep004.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.sep004.MergeIndex = 51
        Me.sep004.Name = "sep004"
        '
        'buDocMateria
        '
        resources.ApplyResources(Me.buDocMateria, "buDocMateria")
        Me.buDocMateria.Image = My.Resources.Resources.tbrNewDocONUs32
        Me.buDocMateria.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.buDocMateria.MergeIndex = 3
        Me.buDocMateria.Name = "buDocMateria"
        '
        'buCopy
        '
        resources.ApplyResources(Me.buCopy, "buCopy")
        Me.buCopy.Image = My.Resources.Resources.tbrCopys32
        Me.buCopy.Name = "buCopy"
        '
        'sep006
        '
        resources.ApplyResources(Me.sep006, "sep006")
        Me.sep006.Name = "sep006"
        '
        'tbrPrint
        '
        resources.ApplyResources(Me.tbrPrint, "tbrPrint")
        Me.tbrPrint.Image = My.Resources.Resources.tbrPrints32
        Me.tbrPrint.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tbrPrint.MergeIndex = 52
        Me.tbrPrint.Name = "tbrPrint"
        '
        'tbrPreview
        '
        resources.ApplyResources(Me.tbrPreview, "tbrPreview")
        Me.tbrPreview.Image = My.Resources.Resources.tbrPrintPreviews32
        Me.tbrPreview.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tbrPreview.MergeIndex = 53
        Me.tbrPreview.Name = "tbrPreview"
        '
        'sep005
        '
        resources.ApplyResources(Me.sep005, "sep005")
        Me.sep005.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.sep005.MergeIndex = 54
        Me.sep005.Name = "sep005"
        '
        'tbrPDF
        '
        resources.ApplyResources(Me.tbrPDF, "tbrPDF")
        Me.tbrPDF.Image = My.Resources.Resources.tbrExports32
        Me.tbrPDF.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tbrPDF.MergeIndex = 55
        Me.tbrPDF.Name = "tbrPDF"
        '
        'barMenu
        '
        resources.ApplyResources(Me.barMenu, "barMenu")
        Me.barMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.barMenu.Name = "barMenu"
        Me.barMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'mnuFile
        '
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuFilePDF})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuFile.Name = "mnuFile"
        '
        'mnuFilePrint
        '
        resources.ApplyResources(Me.mnuFilePrint, "mnuFilePrint")
        Me.mnuFilePrint.Image = My.Resources.Resources.tbrPrints16
        Me.mnuFilePrint.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePrint.MergeIndex = 8
        Me.mnuFilePrint.Name = "mnuFilePrint"
        '
        'mnuFilePreview
        '
        resources.ApplyResources(Me.mnuFilePreview, "mnuFilePreview")
        Me.mnuFilePreview.Image = My.Resources.Resources.tbrPrintPreviews16
        Me.mnuFilePreview.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePreview.MergeIndex = 9
        Me.mnuFilePreview.Name = "mnuFilePreview"
        '
        'mnuFilePDF
        '
        resources.ApplyResources(Me.mnuFilePDF, "mnuFilePDF")
        Me.mnuFilePDF.Image = My.Resources.Resources.tbrExports16
        Me.mnuFilePDF.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePDF.MergeIndex = 10
        Me.mnuFilePDF.Name = "mnuFilePDF"
        '
        'frmReportONU
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.barMenu)
        Me.Controls.Add(Me.conMain)
        Me.Name = "frmReportONU"
        Me.conMain.Panel1.ResumeLayout(False)
        CType(Me.conMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.conMain.ResumeLayout(False)
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.barMenu.ResumeLayout(False)
        Me.barMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents conMain As System.Windows.Forms.SplitContainer
    Friend WithEvents grdONU As Jallavik.ADR.UI.ucgrdONU
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents sep004 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep005 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents barMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buDocMateria As System.Windows.Forms.ToolStripButton
    Friend WithEvents buCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep006 As System.Windows.Forms.ToolStripSeparator
End Class
