<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditScheda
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditScheda))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.T1 = New System.Windows.Forms.TabControl()
        Me.P1 = New System.Windows.Forms.TabPage()
        Me.uDocMain = New Jallavik.ADR.UI.ucDatiScheda()
        Me.P2 = New System.Windows.Forms.TabPage()
        Me.uAzienda = New Jallavik.ADR.UI.ucDatiAzienda()
        Me.panAzienda = New System.Windows.Forms.TableLayoutPanel()
        Me.txtLingua = New System.Windows.Forms.TextBox()
        Me.labLingua = New System.Windows.Forms.Label()
        Me.toolAzienda = New System.Windows.Forms.ToolStrip()
        Me.tbrNew = New System.Windows.Forms.ToolStripButton()
        Me.tbrSave = New System.Windows.Forms.ToolStripButton()
        Me.sep001 = New System.Windows.Forms.ToolStripSeparator()
        Me.labCambiaAzienda = New System.Windows.Forms.ToolStripLabel()
        Me.comAzienda = New System.Windows.Forms.ToolStripComboBox()
        Me.sep002 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrDel = New System.Windows.Forms.ToolStripButton()
        Me.P3 = New System.Windows.Forms.TabPage()
        Me.panEtichette = New System.Windows.Forms.TableLayoutPanel()
        Me.fraMarino = New System.Windows.Forms.GroupBox()
        Me.panMarino = New System.Windows.Forms.TableLayoutPanel()
        Me.cheMarino = New System.Windows.Forms.CheckBox()
        Me.picMarino = New System.Windows.Forms.PictureBox()
        Me.fraEtichette = New System.Windows.Forms.GroupBox()
        Me.grdEtichetta = New System.Windows.Forms.DataGridView()
        Me.colCI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImmagine = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fraModalitaTrasporto = New System.Windows.Forms.GroupBox()
        Me.grdTrasporto = New Jallavik.Framework.UI.Grid.DataGridViewSpecial()
        Me.colRadio = New Jallavik.Framework.UI.Grid.DataGridViewSingleRadioButtonColumn()
        Me.colPannello = New Jallavik.ADR.UI.DataGridViewPannelloColumn()
        Me.colPannelloDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P4 = New System.Windows.Forms.TabPage()
        Me.barMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep003 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditScheda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditLocale = New System.Windows.Forms.ToolStripMenuItem()
        Me.barMain = New System.Windows.Forms.ToolStrip()
        Me.tbrSaveDoc = New System.Windows.Forms.ToolStripButton()
        Me.sep004 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrEdit = New System.Windows.Forms.ToolStripButton()
        Me.tbrLocale = New System.Windows.Forms.ToolStripButton()
        Me.sep006 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPrint = New System.Windows.Forms.ToolStripButton()
        Me.tbrPreview = New System.Windows.Forms.ToolStripButton()
        Me.sep005 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPDF = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewPannelloColumn1 = New Jallavik.ADR.UI.DataGridViewPannelloColumn()
        Me.T1.SuspendLayout()
        Me.P1.SuspendLayout()
        Me.P2.SuspendLayout()
        Me.panAzienda.SuspendLayout()
        Me.toolAzienda.SuspendLayout()
        Me.P3.SuspendLayout()
        Me.panEtichette.SuspendLayout()
        Me.fraMarino.SuspendLayout()
        Me.panMarino.SuspendLayout()
        CType(Me.picMarino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraEtichette.SuspendLayout()
        CType(Me.grdEtichetta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraModalitaTrasporto.SuspendLayout()
        CType(Me.grdTrasporto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.barMenu.SuspendLayout()
        Me.barMain.SuspendLayout()
        Me.SuspendLayout()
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
        resources.ApplyResources(Me.P1, "P1")
        Me.P1.Controls.Add(Me.uDocMain)
        Me.P1.Name = "P1"
        Me.P1.UseVisualStyleBackColor = True
        '
        'uDocMain
        '
        resources.ApplyResources(Me.uDocMain, "uDocMain")
        Me.uDocMain.Name = "uDocMain"
        Me.uDocMain.ReadOnlyTXT = True
        '
        'P2
        '
        resources.ApplyResources(Me.P2, "P2")
        Me.P2.Controls.Add(Me.uAzienda)
        Me.P2.Controls.Add(Me.panAzienda)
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
        'panAzienda
        '
        resources.ApplyResources(Me.panAzienda, "panAzienda")
        Me.panAzienda.Controls.Add(Me.txtLingua, 1, 0)
        Me.panAzienda.Controls.Add(Me.labLingua, 0, 0)
        Me.panAzienda.Name = "panAzienda"
        '
        'txtLingua
        '
        resources.ApplyResources(Me.txtLingua, "txtLingua")
        Me.txtLingua.Name = "txtLingua"
        '
        'labLingua
        '
        resources.ApplyResources(Me.labLingua, "labLingua")
        Me.labLingua.Name = "labLingua"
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
        Me.P3.Controls.Add(Me.panEtichette)
        resources.ApplyResources(Me.P3, "P3")
        Me.P3.Name = "P3"
        Me.P3.UseVisualStyleBackColor = True
        '
        'panEtichette
        '
        resources.ApplyResources(Me.panEtichette, "panEtichette")
        Me.panEtichette.Controls.Add(Me.fraMarino, 0, 0)
        Me.panEtichette.Controls.Add(Me.fraEtichette, 1, 0)
        Me.panEtichette.Controls.Add(Me.fraModalitaTrasporto, 2, 0)
        Me.panEtichette.Name = "panEtichette"
        '
        'fraMarino
        '
        resources.ApplyResources(Me.fraMarino, "fraMarino")
        Me.fraMarino.Controls.Add(Me.panMarino)
        Me.fraMarino.Name = "fraMarino"
        Me.fraMarino.TabStop = False
        '
        'panMarino
        '
        resources.ApplyResources(Me.panMarino, "panMarino")
        Me.panMarino.Controls.Add(Me.cheMarino, 0, 0)
        Me.panMarino.Controls.Add(Me.picMarino, 0, 1)
        Me.panMarino.Name = "panMarino"
        '
        'cheMarino
        '
        resources.ApplyResources(Me.cheMarino, "cheMarino")
        Me.cheMarino.Name = "cheMarino"
        Me.cheMarino.UseVisualStyleBackColor = True
        '
        'picMarino
        '
        resources.ApplyResources(Me.picMarino, "picMarino")
        Me.picMarino.Image = My.Resources.Resources.PRW_acquatico
        Me.picMarino.Name = "picMarino"
        Me.picMarino.TabStop = False
        '
        'fraEtichette
        '
        Me.fraEtichette.Controls.Add(Me.grdEtichetta)
        resources.ApplyResources(Me.fraEtichette, "fraEtichette")
        Me.fraEtichette.Name = "fraEtichette"
        Me.fraEtichette.TabStop = False
        '
        'grdEtichetta
        '
        Me.grdEtichetta.AllowUserToAddRows = False
        Me.grdEtichetta.AllowUserToDeleteRows = False
        Me.grdEtichetta.AllowUserToResizeColumns = False
        Me.grdEtichetta.AllowUserToResizeRows = False
        Me.grdEtichetta.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdEtichetta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdEtichetta.ColumnHeadersVisible = False
        Me.grdEtichetta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCI, Me.colImmagine, Me.colDS})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdEtichetta.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.grdEtichetta, "grdEtichetta")
        Me.grdEtichetta.GridColor = System.Drawing.SystemColors.Control
        Me.grdEtichetta.MultiSelect = False
        Me.grdEtichetta.Name = "grdEtichetta"
        Me.grdEtichetta.ReadOnly = True
        Me.grdEtichetta.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdEtichetta.RowHeadersVisible = False
        Me.grdEtichetta.RowTemplate.Height = 145
        Me.grdEtichetta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colCI
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCI.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.colCI, "colCI")
        Me.colCI.Name = "colCI"
        Me.colCI.ReadOnly = True
        '
        'colImmagine
        '
        resources.ApplyResources(Me.colImmagine, "colImmagine")
        Me.colImmagine.Name = "colImmagine"
        Me.colImmagine.ReadOnly = True
        '
        'colDS
        '
        Me.colDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDS.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.colDS, "colDS")
        Me.colDS.Name = "colDS"
        Me.colDS.ReadOnly = True
        '
        'fraModalitaTrasporto
        '
        Me.fraModalitaTrasporto.Controls.Add(Me.grdTrasporto)
        resources.ApplyResources(Me.fraModalitaTrasporto, "fraModalitaTrasporto")
        Me.fraModalitaTrasporto.Name = "fraModalitaTrasporto"
        Me.fraModalitaTrasporto.TabStop = False
        '
        'grdTrasporto
        '
        Me.grdTrasporto.AllowUserToAddRows = False
        Me.grdTrasporto.AllowUserToDeleteRows = False
        Me.grdTrasporto.AllowUserToResizeColumns = False
        Me.grdTrasporto.AllowUserToResizeRows = False
        Me.grdTrasporto.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdTrasporto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdTrasporto.ColumnHeadersVisible = False
        Me.grdTrasporto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRadio, Me.colPannello, Me.colPannelloDS})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTrasporto.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.grdTrasporto, "grdTrasporto")
        Me.grdTrasporto.GridColor = System.Drawing.SystemColors.Control
        Me.grdTrasporto.MultiSelect = False
        Me.grdTrasporto.Name = "grdTrasporto"
        Me.grdTrasporto.ReadOnly = True
        Me.grdTrasporto.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdTrasporto.RowHeadersVisible = False
        Me.grdTrasporto.RowTemplate.Height = 145
        Me.grdTrasporto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colRadio
        '
        Me.colRadio.CheckedRow = -1
        resources.ApplyResources(Me.colRadio, "colRadio")
        Me.colRadio.Name = "colRadio"
        Me.colRadio.ReadOnly = True
        '
        'colPannello
        '
        resources.ApplyResources(Me.colPannello, "colPannello")
        Me.colPannello.Kemler = Nothing
        Me.colPannello.Name = "colPannello"
        Me.colPannello.ONU = Nothing
        Me.colPannello.ReadOnly = True
        '
        'colPannelloDS
        '
        Me.colPannelloDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPannelloDS.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.colPannelloDS, "colPannelloDS")
        Me.colPannelloDS.Name = "colPannelloDS"
        Me.colPannelloDS.ReadOnly = True
        '
        'P4
        '
        resources.ApplyResources(Me.P4, "P4")
        Me.P4.Name = "P4"
        Me.P4.UseVisualStyleBackColor = True
        '
        'barMenu
        '
        Me.barMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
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
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep003, Me.mnuEditScheda, Me.mnuEditLocale})
        Me.mnuEdit.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuEdit.Name = "mnuEdit"
        resources.ApplyResources(Me.mnuEdit, "mnuEdit")
        '
        'sep003
        '
        Me.sep003.Name = "sep003"
        resources.ApplyResources(Me.sep003, "sep003")
        '
        'mnuEditScheda
        '
        Me.mnuEditScheda.CheckOnClick = True
        Me.mnuEditScheda.Image = My.Resources.Resources.tbrPros16
        Me.mnuEditScheda.Name = "mnuEditScheda"
        resources.ApplyResources(Me.mnuEditScheda, "mnuEditScheda")
        '
        'mnuEditLocale
        '
        Me.mnuEditLocale.Image = My.Resources.Resources.mnuLocale
        Me.mnuEditLocale.Name = "mnuEditLocale"
        resources.ApplyResources(Me.mnuEditLocale, "mnuEditLocale")
        '
        'barMain
        '
        Me.barMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrSaveDoc, Me.sep004, Me.tbrEdit, Me.tbrLocale, Me.sep006, Me.tbrPrint, Me.tbrPreview, Me.sep005, Me.tbrPDF})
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
        'tbrEdit
        '
        Me.tbrEdit.CheckOnClick = True
        Me.tbrEdit.Image = My.Resources.Resources.tbrPro01s32
        resources.ApplyResources(Me.tbrEdit, "tbrEdit")
        Me.tbrEdit.Name = "tbrEdit"
        '
        'tbrLocale
        '
        Me.tbrLocale.Image = My.Resources.Resources.frmTranslator
        resources.ApplyResources(Me.tbrLocale, "tbrLocale")
        Me.tbrLocale.Name = "tbrLocale"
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
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewImageColumn1
        '
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewPannelloColumn1
        '
        resources.ApplyResources(Me.DataGridViewPannelloColumn1, "DataGridViewPannelloColumn1")
        Me.DataGridViewPannelloColumn1.Kemler = Nothing
        Me.DataGridViewPannelloColumn1.Name = "DataGridViewPannelloColumn1"
        Me.DataGridViewPannelloColumn1.ONU = Nothing
        Me.DataGridViewPannelloColumn1.ReadOnly = True
        '
        'frmEditScheda
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.barMenu)
        Me.Controls.Add(Me.T1)
        Me.MainMenuStrip = Me.barMenu
        Me.Name = "frmEditScheda"
        Me.T1.ResumeLayout(False)
        Me.P1.ResumeLayout(False)
        Me.P2.ResumeLayout(False)
        Me.P2.PerformLayout()
        Me.panAzienda.ResumeLayout(False)
        Me.panAzienda.PerformLayout()
        Me.toolAzienda.ResumeLayout(False)
        Me.toolAzienda.PerformLayout()
        Me.P3.ResumeLayout(False)
        Me.panEtichette.ResumeLayout(False)
        Me.panEtichette.PerformLayout()
        Me.fraMarino.ResumeLayout(False)
        Me.fraMarino.PerformLayout()
        Me.panMarino.ResumeLayout(False)
        CType(Me.picMarino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraEtichette.ResumeLayout(False)
        CType(Me.grdEtichetta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraModalitaTrasporto.ResumeLayout(False)
        CType(Me.grdTrasporto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.barMenu.ResumeLayout(False)
        Me.barMenu.PerformLayout()
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents T1 As System.Windows.Forms.TabControl
    Friend WithEvents P1 As System.Windows.Forms.TabPage
    Friend WithEvents uDocMain As Jallavik.ADR.UI.ucDatiScheda
    Friend WithEvents P2 As System.Windows.Forms.TabPage
    Friend WithEvents uAzienda As Jallavik.ADR.UI.ucDatiAzienda
    Friend WithEvents P3 As System.Windows.Forms.TabPage
    Friend WithEvents P4 As System.Windows.Forms.TabPage
    Friend WithEvents barMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolAzienda As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep001 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents comAzienda As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents sep002 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents labCambiaAzienda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents grdEtichetta As System.Windows.Forms.DataGridView
    Friend WithEvents fraEtichette As System.Windows.Forms.GroupBox
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep003 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditScheda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrSaveDoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep004 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep005 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents colCI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImmagine As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuEditLocale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtLingua As System.Windows.Forms.TextBox
    Friend WithEvents labLingua As System.Windows.Forms.Label
    Friend WithEvents panAzienda As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbrLocale As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep006 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents panEtichette As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents fraModalitaTrasporto As System.Windows.Forms.GroupBox
    Friend WithEvents grdTrasporto As Jallavik.Framework.UI.Grid.DataGridViewSpecial
    Friend colRadio As Jallavik.Framework.UI.Grid.DataGridViewSingleRadioButtonColumn
    Friend WithEvents colPannello As Jallavik.ADR.UI.DataGridViewPannelloColumn
    Friend WithEvents colPannelloDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewPannelloColumn1 As Jallavik.ADR.UI.DataGridViewPannelloColumn
    Friend WithEvents fraMarino As System.Windows.Forms.GroupBox
    Friend WithEvents picMarino As System.Windows.Forms.PictureBox
    Friend WithEvents cheMarino As System.Windows.Forms.CheckBox
    Friend WithEvents panMarino As System.Windows.Forms.TableLayoutPanel
End Class
