<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCercaONU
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCercaONU))
        Me.conMain = New System.Windows.Forms.SplitContainer()
        Me.grdONU = New Jallavik.ADR.UI.ucgrdONU()
        Me.panRiepilogo = New System.Windows.Forms.TableLayoutPanel()
        Me.uInfo = New Jallavik.ADR.UI.ucClassRiepilogoHtml()
        Me.buNewDocMateria = New System.Windows.Forms.Button()
        Me.barMain = New System.Windows.Forms.ToolStrip()
        Me.sep004 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrDocInfo = New System.Windows.Forms.ToolStripButton()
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
        Me.conMain.Panel2.SuspendLayout()
        Me.conMain.SuspendLayout()
        Me.panRiepilogo.SuspendLayout()
        Me.barMain.SuspendLayout()
        Me.barMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'conMain
        '
        resources.ApplyResources(Me.conMain, "conMain")
        Me.conMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.conMain.Name = "conMain"
        '
        'conMain.Panel1
        '
        Me.conMain.Panel1.Controls.Add(Me.grdONU)
        resources.ApplyResources(Me.conMain.Panel1, "conMain.Panel1")
        '
        'conMain.Panel2
        '
        resources.ApplyResources(Me.conMain.Panel2, "conMain.Panel2")
        Me.conMain.Panel2.Controls.Add(Me.panRiepilogo)
        '
        'grdONU
        '
        Me.grdONU.CI = ""
        resources.ApplyResources(Me.grdONU, "grdONU")
        Me.grdONU.Name = "grdONU"
        Me.grdONU.WhereADD = ""
        '
        'panRiepilogo
        '
        resources.ApplyResources(Me.panRiepilogo, "panRiepilogo")
        Me.panRiepilogo.Controls.Add(Me.uInfo, 0, 1)
        Me.panRiepilogo.Controls.Add(Me.buNewDocMateria, 0, 0)
        Me.panRiepilogo.Name = "panRiepilogo"
        '
        'uInfo
        '
        resources.ApplyResources(Me.uInfo, "uInfo")
        Me.uInfo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.uInfo.BoxDisclaimer = False
        Me.uInfo.BoxMateria = True
        Me.uInfo.BoxRifiuto = True
        Me.uInfo.CER = ""
        Me.uInfo.CERDS = ""
        Me.uInfo.CisterneADRCodice = ""
        Me.uInfo.CisterneADRDisposizioniSpeciali = ""
        Me.uInfo.CisterneDisposizioniSpeciali = ""
        Me.uInfo.CisterneIstruzioni = ""
        Me.uInfo.Classe = ""
        Me.uInfo.CodiceClassificazione = ""
        Me.uInfo.CodiceRestrizioneGalleria = ""
        Me.uInfo.CP = ""
        Me.uInfo.CPSec = ""
        Me.uInfo.DisposizioniSpeciali = ""
        Me.uInfo.DisposizioniSpecialiCaricoScarico = ""
        Me.uInfo.DisposizioniSpecialiColli = ""
        Me.uInfo.DisposizioniSpecialiEsercizio = ""
        Me.uInfo.DisposizioniSpecialiRinfusa = ""
        Me.uInfo.Divieto = ""
        Me.uInfo.GI = ""
        Me.uInfo.ImballaggioDisposizioniInComune = ""
        Me.uInfo.ImballaggioDisposizioniSpeciali = ""
        Me.uInfo.ImballaggioIstruzioni = ""
        Me.uInfo.Kemler = ""
        Me.uInfo.Name = "uInfo"
        Me.uInfo.NoSelectionMessage = ""
        Me.uInfo.ONU = ""
        Me.uInfo.ONUDS = ""
        Me.uInfo.QtaEsenti = ""
        Me.uInfo.QtaLimitate = ""
        Me.uInfo.StatoFisico = ""
        Me.uInfo.SuspendUpdate = False
        Me.uInfo.VeicoliTrasportoInCisterna = ""
        '
        'buNewDocMateria
        '
        Me.buNewDocMateria.BackColor = System.Drawing.SystemColors.AppWorkspace
        resources.ApplyResources(Me.buNewDocMateria, "buNewDocMateria")
        Me.buNewDocMateria.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.buNewDocMateria.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.buNewDocMateria.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.buNewDocMateria.ForeColor = System.Drawing.Color.White
        Me.buNewDocMateria.Image = My.Resources.Resources.tbrNewDocONUs48
        Me.buNewDocMateria.Name = "buNewDocMateria"
        Me.buNewDocMateria.UseVisualStyleBackColor = False
        '
        'barMain
        '
        Me.barMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep004, Me.tbrDocInfo, Me.buDocMateria, Me.buCopy, Me.sep006, Me.tbrPrint, Me.tbrPreview, Me.sep005, Me.tbrPDF})
        resources.ApplyResources(Me.barMain, "barMain")
        Me.barMain.Name = "barMain"
        '
        'sep004
        '
        Me.sep004.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.sep004.MergeIndex = 51
        Me.sep004.Name = "sep004"
        resources.ApplyResources(Me.sep004, "sep004")
        '
        'tbrDocInfo
        '
        Me.tbrDocInfo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrDocInfo.Checked = True
        Me.tbrDocInfo.CheckOnClick = True
        Me.tbrDocInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tbrDocInfo.Image = My.Resources.Resources.tbrDocInfos32
        resources.ApplyResources(Me.tbrDocInfo, "tbrDocInfo")
        Me.tbrDocInfo.Name = "tbrDocInfo"
        '
        'buDocMateria
        '
        resources.ApplyResources(Me.buDocMateria, "buDocMateria")
        Me.buDocMateria.Image = My.Resources.Resources.tbrNewDocONUs32
        Me.buDocMateria.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.buDocMateria.MergeIndex = 5
        Me.buDocMateria.Name = "buDocMateria"
        '
        'buCopy
        '
        Me.buCopy.Image = My.Resources.Resources.tbrCopys32
        resources.ApplyResources(Me.buCopy, "buCopy")
        Me.buCopy.Name = "buCopy"
        '
        'sep006
        '
        Me.sep006.Name = "sep006"
        resources.ApplyResources(Me.sep006, "sep006")
        '
        'tbrPrint
        '
        Me.tbrPrint.Image = My.Resources.Resources.tbrPrints32
        resources.ApplyResources(Me.tbrPrint, "tbrPrint")
        Me.tbrPrint.MergeIndex = 52
        Me.tbrPrint.Name = "tbrPrint"
        '
        'tbrPreview
        '
        Me.tbrPreview.Image = My.Resources.Resources.tbrPrintPreviews32
        resources.ApplyResources(Me.tbrPreview, "tbrPreview")
        Me.tbrPreview.MergeIndex = 53
        Me.tbrPreview.Name = "tbrPreview"
        '
        'sep005
        '
        Me.sep005.MergeIndex = 54
        Me.sep005.Name = "sep005"
        resources.ApplyResources(Me.sep005, "sep005")
        '
        'tbrPDF
        '
        Me.tbrPDF.Image = My.Resources.Resources.tbrExports32
        resources.ApplyResources(Me.tbrPDF, "tbrPDF")
        Me.tbrPDF.MergeIndex = 55
        Me.tbrPDF.Name = "tbrPDF"
        '
        'barMenu
        '
        Me.barMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        resources.ApplyResources(Me.barMenu, "barMenu")
        Me.barMenu.Name = "barMenu"
        Me.barMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuFilePDF})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuFile.Name = "mnuFile"
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Image = My.Resources.Resources.tbrPrints16
        resources.ApplyResources(Me.mnuFilePrint, "mnuFilePrint")
        Me.mnuFilePrint.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePrint.MergeIndex = 8
        Me.mnuFilePrint.Name = "mnuFilePrint"
        '
        'mnuFilePreview
        '
        Me.mnuFilePreview.Image = My.Resources.Resources.tbrPrintPreviews16
        resources.ApplyResources(Me.mnuFilePreview, "mnuFilePreview")
        Me.mnuFilePreview.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePreview.MergeIndex = 9
        Me.mnuFilePreview.Name = "mnuFilePreview"
        '
        'mnuFilePDF
        '
        Me.mnuFilePDF.Image = My.Resources.Resources.tbrExports16
        Me.mnuFilePDF.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePDF.MergeIndex = 10
        Me.mnuFilePDF.Name = "mnuFilePDF"
        resources.ApplyResources(Me.mnuFilePDF, "mnuFilePDF")
        '
        'frmCercaONU
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.barMenu)
        Me.Controls.Add(Me.conMain)
        Me.Name = "frmCercaONU"
        Me.conMain.Panel1.ResumeLayout(False)
        Me.conMain.Panel2.ResumeLayout(False)
        CType(Me.conMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.conMain.ResumeLayout(False)
        Me.panRiepilogo.ResumeLayout(False)
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.barMenu.ResumeLayout(False)
        Me.barMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents conMain As System.Windows.Forms.SplitContainer
    Friend WithEvents grdONU As Jallavik.ADR.UI.ucgrdONU
    Friend WithEvents uInfo As Jallavik.ADR.UI.ucClassRiepilogoHtml
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents sep004 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrDocInfo As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents panRiepilogo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents buNewDocMateria As System.Windows.Forms.Button
End Class
