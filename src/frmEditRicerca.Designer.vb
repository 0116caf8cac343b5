<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditRicerca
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
	'Non modificarla mediante l'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditRicerca))
        Me.conMain = New System.Windows.Forms.SplitContainer
        Me.T1 = New System.Windows.Forms.TabControl
        Me.P1 = New System.Windows.Forms.TabPage
        Me.panP1 = New System.Windows.Forms.TableLayoutPanel
        Me.labCI = New System.Windows.Forms.Label
        Me.panAva = New System.Windows.Forms.Panel
        Me.txtCI = New System.Windows.Forms.TextBox
        Me.P2 = New System.Windows.Forms.TabPage
        Me.uAzienda = New Jallavik.ADR.UI.ucDatiAzienda
        Me.toolAzienda = New System.Windows.Forms.ToolStrip
        Me.tbrNew = New System.Windows.Forms.ToolStripButton
        Me.tbrSave = New System.Windows.Forms.ToolStripButton
        Me.sep001 = New System.Windows.Forms.ToolStripSeparator
        Me.labCambiaAzienda = New System.Windows.Forms.ToolStripLabel
        Me.comAzienda = New System.Windows.Forms.ToolStripComboBox
        Me.sep002 = New System.Windows.Forms.ToolStripSeparator
        Me.tbrDel = New System.Windows.Forms.ToolStripButton
        Me.P3 = New System.Windows.Forms.TabPage
        Me.panP3 = New System.Windows.Forms.TableLayoutPanel
        Me.labUltInformazioni = New System.Windows.Forms.Label
        Me.txtUltInformazioni = New System.Windows.Forms.TextBox
        Me.P4 = New System.Windows.Forms.TabPage
        Me.uInfo = New Jallavik.ADR.UI.ucClassRiepilogoHtml
        Me.barMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePDF = New System.Windows.Forms.ToolStripMenuItem
        Me.barMain = New System.Windows.Forms.ToolStrip
        Me.tbrSaveDoc = New System.Windows.Forms.ToolStripButton
        Me.sep004 = New System.Windows.Forms.ToolStripSeparator
        Me.tbrDocInfo = New System.Windows.Forms.ToolStripButton
        Me.tbrPrint = New System.Windows.Forms.ToolStripButton
        Me.tbrPreview = New System.Windows.Forms.ToolStripButton
        Me.sep005 = New System.Windows.Forms.ToolStripSeparator
        Me.tbrPDF = New System.Windows.Forms.ToolStripButton
        CType(Me.conMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.conMain.Panel1.SuspendLayout()
        Me.conMain.Panel2.SuspendLayout()
        Me.conMain.SuspendLayout()
        Me.T1.SuspendLayout()
        Me.P1.SuspendLayout()
        Me.panP1.SuspendLayout()
        Me.P2.SuspendLayout()
        Me.toolAzienda.SuspendLayout()
        Me.P3.SuspendLayout()
        Me.panP3.SuspendLayout()
        Me.barMenu.SuspendLayout()
        Me.barMain.SuspendLayout()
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
        Me.conMain.Panel1.Controls.Add(Me.T1)
        '
        'conMain.Panel2
        '
        resources.ApplyResources(Me.conMain.Panel2, "conMain.Panel2")
        Me.conMain.Panel2.Controls.Add(Me.uInfo)
        '
        'T1
        '
        Me.T1.Controls.Add(Me.P1)
        Me.T1.Controls.Add(Me.P2)
        Me.T1.Controls.Add(Me.P3)
        Me.T1.Controls.Add(Me.P4)
        resources.ApplyResources(Me.T1, "T1")
        Me.T1.Name = "T1"
        Me.T1.SelectedIndex = 0
        '
        'P1
        '
        Me.P1.Controls.Add(Me.panP1)
        resources.ApplyResources(Me.P1, "P1")
        Me.P1.Name = "P1"
        Me.P1.UseVisualStyleBackColor = True
        '
        'panP1
        '
        resources.ApplyResources(Me.panP1, "panP1")
        Me.panP1.Controls.Add(Me.labCI, 0, 0)
        Me.panP1.Controls.Add(Me.panAva, 0, 1)
        Me.panP1.Controls.Add(Me.txtCI, 1, 0)
        Me.panP1.Name = "panP1"
        '
        'labCI
        '
        resources.ApplyResources(Me.labCI, "labCI")
        Me.labCI.Name = "labCI"
        '
        'panAva
        '
        resources.ApplyResources(Me.panAva, "panAva")
        Me.panP1.SetColumnSpan(Me.panAva, 2)
        Me.panAva.Name = "panAva"
        '
        'txtCI
        '
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.Name = "txtCI"
        Me.txtCI.Tag = "CI"
        '
        'P2
        '
        resources.ApplyResources(Me.P2, "P2")
        Me.P2.Controls.Add(Me.uAzienda)
        Me.P2.Controls.Add(Me.toolAzienda)
        Me.P2.Name = "P2"
        Me.P2.UseVisualStyleBackColor = True
        '
        'uAzienda
        '
        resources.ApplyResources(Me.uAzienda, "uAzienda")
        Me.uAzienda.Name = "uAzienda"
        Me.uAzienda.ReadOnlyTXT = True
        '
        'toolAzienda
        '
        Me.toolAzienda.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrNew, Me.tbrSave, Me.sep001, Me.labCambiaAzienda, Me.comAzienda, Me.sep002, Me.tbrDel})
        resources.ApplyResources(Me.toolAzienda, "toolAzienda")
        Me.toolAzienda.Name = "toolAzienda"
        '
        'tbrNew
        '
        Me.tbrNew.Image = My.Resources.Resources.azTMP16
        resources.ApplyResources(Me.tbrNew, "tbrNew")
        Me.tbrNew.Name = "tbrNew"
        '
        'tbrSave
        '
        Me.tbrSave.Image = My.Resources.Resources.tbrSaves16
        resources.ApplyResources(Me.tbrSave, "tbrSave")
        Me.tbrSave.Name = "tbrSave"
        '
        'sep001
        '
        Me.sep001.Name = "sep001"
        resources.ApplyResources(Me.sep001, "sep001")
        '
        'labCambiaAzienda
        '
        Me.labCambiaAzienda.Name = "labCambiaAzienda"
        resources.ApplyResources(Me.labCambiaAzienda, "labCambiaAzienda")
        '
        'comAzienda
        '
        resources.ApplyResources(Me.comAzienda, "comAzienda")
        Me.comAzienda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comAzienda.Name = "comAzienda"
        Me.comAzienda.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        '
        'sep002
        '
        Me.sep002.Name = "sep002"
        resources.ApplyResources(Me.sep002, "sep002")
        '
        'tbrDel
        '
        Me.tbrDel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrDel.Image = My.Resources.Resources.tbrDels16
        resources.ApplyResources(Me.tbrDel, "tbrDel")
        Me.tbrDel.Name = "tbrDel"
        '
        'P3
        '
        Me.P3.Controls.Add(Me.panP3)
        resources.ApplyResources(Me.P3, "P3")
        Me.P3.Name = "P3"
        Me.P3.UseVisualStyleBackColor = True
        '
        'panP3
        '
        resources.ApplyResources(Me.panP3, "panP3")
        Me.panP3.Controls.Add(Me.labUltInformazioni, 0, 0)
        Me.panP3.Controls.Add(Me.txtUltInformazioni, 0, 1)
        Me.panP3.Name = "panP3"
        '
        'labUltInformazioni
        '
        resources.ApplyResources(Me.labUltInformazioni, "labUltInformazioni")
        Me.labUltInformazioni.Name = "labUltInformazioni"
        '
        'txtUltInformazioni
        '
        resources.ApplyResources(Me.txtUltInformazioni, "txtUltInformazioni")
        Me.txtUltInformazioni.Name = "txtUltInformazioni"
        Me.txtUltInformazioni.Tag = "UltInformazioni"
        '
        'P4
        '
        resources.ApplyResources(Me.P4, "P4")
        Me.P4.Name = "P4"
        Me.P4.UseVisualStyleBackColor = True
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
        'barMenu
        '
        Me.barMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        resources.ApplyResources(Me.barMenu, "barMenu")
        Me.barMenu.Name = "barMenu"
        Me.barMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileSave, Me.mnuFilePrint, Me.mnuFilePreview, Me.mnuFilePDF})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuFile.Name = "mnuFile"
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = My.Resources.Resources.tbrSaves16
        resources.ApplyResources(Me.mnuFileSave, "mnuFileSave")
        Me.mnuFileSave.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFileSave.MergeIndex = 6
        Me.mnuFileSave.Name = "mnuFileSave"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Image = My.Resources.Resources.tbrPrints16
        resources.ApplyResources(Me.mnuFilePrint, "mnuFilePrint")
        Me.mnuFilePrint.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePrint.MergeIndex = 9
        Me.mnuFilePrint.Name = "mnuFilePrint"
        '
        'mnuFilePreview
        '
        Me.mnuFilePreview.Image = My.Resources.Resources.tbrPrintPreviews16
        resources.ApplyResources(Me.mnuFilePreview, "mnuFilePreview")
        Me.mnuFilePreview.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePreview.MergeIndex = 10
        Me.mnuFilePreview.Name = "mnuFilePreview"
        '
        'mnuFilePDF
        '
        Me.mnuFilePDF.Image = My.Resources.Resources.tbrExports16
        Me.mnuFilePDF.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePDF.MergeIndex = 11
        Me.mnuFilePDF.Name = "mnuFilePDF"
        resources.ApplyResources(Me.mnuFilePDF, "mnuFilePDF")
        '
        'barMain
        '
        Me.barMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrSaveDoc, Me.sep004, Me.tbrDocInfo, Me.tbrPrint, Me.tbrPreview, Me.sep005, Me.tbrPDF})
        resources.ApplyResources(Me.barMain, "barMain")
        Me.barMain.Name = "barMain"
        '
        'tbrSaveDoc
        '
        Me.tbrSaveDoc.Image = My.Resources.Resources.tbrSaves32
        resources.ApplyResources(Me.tbrSaveDoc, "tbrSaveDoc")
        Me.tbrSaveDoc.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tbrSaveDoc.MergeIndex = 13
        Me.tbrSaveDoc.Name = "tbrSaveDoc"
        '
        'sep004
        '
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
        'frmEditRicerca
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.barMenu)
        Me.Controls.Add(Me.conMain)
        Me.Name = "frmEditRicerca"
        Me.conMain.Panel1.ResumeLayout(False)
        Me.conMain.Panel2.ResumeLayout(False)
        CType(Me.conMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.conMain.ResumeLayout(False)
        Me.T1.ResumeLayout(False)
        Me.P1.ResumeLayout(False)
        Me.panP1.ResumeLayout(False)
        Me.panP1.PerformLayout()
        Me.P2.ResumeLayout(False)
        Me.P2.PerformLayout()
        Me.toolAzienda.ResumeLayout(False)
        Me.toolAzienda.PerformLayout()
        Me.P3.ResumeLayout(False)
        Me.panP3.ResumeLayout(False)
        Me.panP3.PerformLayout()
        Me.barMenu.ResumeLayout(False)
        Me.barMenu.PerformLayout()
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents barMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrSaveDoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep004 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrDocInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep005 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents conMain As System.Windows.Forms.SplitContainer
    Friend WithEvents T1 As System.Windows.Forms.TabControl
    Friend WithEvents P1 As System.Windows.Forms.TabPage
    Friend WithEvents P2 As System.Windows.Forms.TabPage
    Friend WithEvents labCI As System.Windows.Forms.Label
    Friend WithEvents P3 As System.Windows.Forms.TabPage
    Friend WithEvents txtCI As System.Windows.Forms.TextBox
    Friend WithEvents toolAzienda As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep001 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents labCambiaAzienda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comAzienda As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents sep002 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents uAzienda As Jallavik.ADR.UI.ucDatiAzienda
    Friend WithEvents txtUltInformazioni As System.Windows.Forms.TextBox
    Friend WithEvents panAva As System.Windows.Forms.Panel
    Friend WithEvents uInfo As Jallavik.ADR.UI.ucClassRiepilogoHtml
    Friend WithEvents P4 As System.Windows.Forms.TabPage
    Friend WithEvents labUltInformazioni As System.Windows.Forms.Label
    Friend WithEvents panP3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panP1 As System.Windows.Forms.TableLayoutPanel
End Class
