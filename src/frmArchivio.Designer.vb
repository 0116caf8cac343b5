<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Variabile di progettazione necessaria.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Pulire le risorse in uso.
    ''' </summary>
    ''' <param name="disposing">ha valore true se le risorse gestite devono essere eliminate, false altrimenti.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTA: la procedura che segue è richiesta dalla Progettazione Windows Form
    'Può essere modificata usando la Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArchivio))
        Me.barMain = New System.Windows.Forms.ToolStrip()
        Me.sep001 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrClona = New System.Windows.Forms.ToolStripButton()
        Me.tbrLocale = New System.Windows.Forms.ToolStripButton()
        Me.tbrRestore = New System.Windows.Forms.ToolStripButton()
        Me.tbrDel = New System.Windows.Forms.ToolStripButton()
        Me.sep004 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPrint = New System.Windows.Forms.ToolStripButton()
        Me.tbrPreview = New System.Windows.Forms.ToolStripButton()
        Me.sep005 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPDF = New System.Windows.Forms.ToolStripButton()
        Me.panTitolo = New System.Windows.Forms.Panel()
        Me.picIco = New System.Windows.Forms.PictureBox()
        Me.labJunk = New System.Windows.Forms.Label()
        Me.barMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep003 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClona = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditLocale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdDoc = New Jallavik.ADR.UI.ucgrdDOC()
        Me.barMain.SuspendLayout()
        Me.panTitolo.SuspendLayout()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.barMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'barMain
        '
        resources.ApplyResources(Me.barMain, "barMain")
        Me.barMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep001, Me.tbrClona, Me.tbrLocale, Me.tbrRestore, Me.tbrDel, Me.sep004, Me.tbrPrint, Me.tbrPreview, Me.sep005, Me.tbrPDF})
        Me.barMain.Name = "barMain"
        '
        'sep001
        '
        resources.ApplyResources(Me.sep001, "sep001")
        Me.sep001.Name = "sep001"
        '
        'tbrClona
        '
        resources.ApplyResources(Me.tbrClona, "tbrClona")
        Me.tbrClona.Image = My.Resources.Resources.tbrCopys32
        Me.tbrClona.Name = "tbrClona"
        '
        'tbrLocale
        '
        resources.ApplyResources(Me.tbrLocale, "tbrLocale")
        Me.tbrLocale.Image = My.Resources.Resources.frmTranslator
        Me.tbrLocale.Name = "tbrLocale"
        '
        'tbrRestore
        '
        resources.ApplyResources(Me.tbrRestore, "tbrRestore")
        Me.tbrRestore.Image = My.Resources.Resources.tbrRedos32
        Me.tbrRestore.Name = "tbrRestore"
        '
        'tbrDel
        '
        resources.ApplyResources(Me.tbrDel, "tbrDel")
        Me.tbrDel.Image = My.Resources.Resources.tbrDels32
        Me.tbrDel.Name = "tbrDel"
        '
        'sep004
        '
        resources.ApplyResources(Me.sep004, "sep004")
        Me.sep004.MergeIndex = 51
        Me.sep004.Name = "sep004"
        '
        'tbrPrint
        '
        resources.ApplyResources(Me.tbrPrint, "tbrPrint")
        Me.tbrPrint.Image = My.Resources.Resources.tbrPrints32
        Me.tbrPrint.MergeIndex = 52
        Me.tbrPrint.Name = "tbrPrint"
        '
        'tbrPreview
        '
        resources.ApplyResources(Me.tbrPreview, "tbrPreview")
        Me.tbrPreview.Image = My.Resources.Resources.tbrPrintPreviews32
        Me.tbrPreview.MergeIndex = 53
        Me.tbrPreview.Name = "tbrPreview"
        '
        'sep005
        '
        resources.ApplyResources(Me.sep005, "sep005")
        Me.sep005.MergeIndex = 54
        Me.sep005.Name = "sep005"
        '
        'tbrPDF
        '
        resources.ApplyResources(Me.tbrPDF, "tbrPDF")
        Me.tbrPDF.Image = My.Resources.Resources.tbrExports32
        Me.tbrPDF.MergeIndex = 55
        Me.tbrPDF.Name = "tbrPDF"
        '
        'panTitolo
        '
        resources.ApplyResources(Me.panTitolo, "panTitolo")
        Me.panTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panTitolo.Controls.Add(Me.picIco)
        Me.panTitolo.Controls.Add(Me.labJunk)
        Me.panTitolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panTitolo.Name = "panTitolo"
        '
        'picIco
        '
        resources.ApplyResources(Me.picIco, "picIco")
        Me.picIco.BackColor = System.Drawing.Color.Transparent
        Me.picIco.Image = My.Resources.Resources.ArcAll32
        Me.picIco.Name = "picIco"
        Me.picIco.TabStop = False
        '
        'labJunk
        '
        resources.ApplyResources(Me.labJunk, "labJunk")
        Me.labJunk.AutoEllipsis = True
        Me.labJunk.BackColor = System.Drawing.Color.Transparent
        Me.labJunk.Name = "labJunk"
        '
        'barMenu
        '
        resources.ApplyResources(Me.barMenu, "barMenu")
        Me.barMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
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
        Me.mnuFilePrint.MergeIndex = 9
        Me.mnuFilePrint.Name = "mnuFilePrint"
        '
        'mnuFilePreview
        '
        resources.ApplyResources(Me.mnuFilePreview, "mnuFilePreview")
        Me.mnuFilePreview.Image = My.Resources.Resources.tbrPrintPreviews16
        Me.mnuFilePreview.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePreview.MergeIndex = 10
        Me.mnuFilePreview.Name = "mnuFilePreview"
        '
        'mnuFilePDF
        '
        resources.ApplyResources(Me.mnuFilePDF, "mnuFilePDF")
        Me.mnuFilePDF.Image = My.Resources.Resources.tbrExports16
        Me.mnuFilePDF.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePDF.MergeIndex = 11
        Me.mnuFilePDF.Name = "mnuFilePDF"
        '
        'mnuEdit
        '
        resources.ApplyResources(Me.mnuEdit, "mnuEdit")
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep003, Me.mnuClona, Me.mnuEditLocale, Me.mnuDel})
        Me.mnuEdit.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuEdit.Name = "mnuEdit"
        '
        'sep003
        '
        resources.ApplyResources(Me.sep003, "sep003")
        Me.sep003.Name = "sep003"
        '
        'mnuClona
        '
        resources.ApplyResources(Me.mnuClona, "mnuClona")
        Me.mnuClona.CheckOnClick = True
        Me.mnuClona.Image = My.Resources.Resources.tbrClona
        Me.mnuClona.Name = "mnuClona"
        '
        'mnuEditLocale
        '
        resources.ApplyResources(Me.mnuEditLocale, "mnuEditLocale")
        Me.mnuEditLocale.Image = My.Resources.Resources.mnuLocale
        Me.mnuEditLocale.Name = "mnuEditLocale"
        '
        'mnuDel
        '
        resources.ApplyResources(Me.mnuDel, "mnuDel")
        Me.mnuDel.Image = My.Resources.Resources.tbrDels16
        Me.mnuDel.Name = "mnuDel"
        '
        'grdDoc
        '
        resources.ApplyResources(Me.grdDoc, "grdDoc")
        Me.grdDoc.MultiSelect = True
        Me.grdDoc.Name = "grdDoc"
        '
        'frmArchivio
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdDoc)
        Me.Controls.Add(Me.panTitolo)
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.barMenu)
        Me.Name = "frmArchivio"
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.panTitolo.ResumeLayout(False)
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.barMenu.ResumeLayout(False)
        Me.barMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents grdDoc As UI.ucgrdDOC
    Friend WithEvents sep001 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrClona As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents panTitolo As System.Windows.Forms.Panel
    Friend WithEvents picIco As System.Windows.Forms.PictureBox
    Friend WithEvents labJunk As System.Windows.Forms.Label
    Friend WithEvents sep004 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep005 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents barMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep003 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClona As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrRestore As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrLocale As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuEditLocale As System.Windows.Forms.ToolStripMenuItem
End Class
