<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRubrica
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRubrica))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dsADR = New Jallavik.ADR.Datasets.adrfuDataSet()
        Me.bsAziende = New System.Windows.Forms.BindingSource(Me.components)
        Me.grdAzienda = New System.Windows.Forms.DataGridView()
        Me.colImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colRagioneSociale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIndirizzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCAP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCitta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProvincia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSito = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.colEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.barMain = New System.Windows.Forms.ToolStrip()
        Me.sep001 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrNew = New System.Windows.Forms.ToolStripButton()
        Me.tbrEdit = New System.Windows.Forms.ToolStripButton()
        Me.tbrRestore = New System.Windows.Forms.ToolStripButton()
        Me.tbrDel = New System.Windows.Forms.ToolStripButton()
        Me.sep002 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPrint = New System.Windows.Forms.ToolStripButton()
        Me.tbrPreview = New System.Windows.Forms.ToolStripButton()
        Me.sep005 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPDF = New System.Windows.Forms.ToolStripButton()
        Me.barMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep003 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPro = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep004 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.panTitolo = New System.Windows.Forms.Panel()
        Me.picIco = New System.Windows.Forms.PictureBox()
        Me.labJunk = New System.Windows.Forms.Label()
        Me.tabFiltro = New Jallavik.Framework.UI.Tabs.TabStrip()
        Me.pagAll = New Jallavik.Framework.UI.Tabs.TabStripButton()
        Me.pagTrash = New Jallavik.Framework.UI.Tabs.TabStripButton()
        CType(Me.dsADR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsAziende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdAzienda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.barMain.SuspendLayout()
        Me.barMenu.SuspendLayout()
        Me.panTitolo.SuspendLayout()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFiltro.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsADR
        '
        Me.dsADR.DataSetName = "adrfuDataSet"
        Me.dsADR.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'bsAziende
        '
        Me.bsAziende.DataMember = "Azienda"
        Me.bsAziende.DataSource = Me.dsADR
        '
        'grdAzienda
        '
        resources.ApplyResources(Me.grdAzienda, "grdAzienda")
        Me.grdAzienda.AllowUserToAddRows = False
        Me.grdAzienda.AllowUserToDeleteRows = False
        Me.grdAzienda.AllowUserToResizeRows = False
        Me.grdAzienda.AutoGenerateColumns = False
        Me.grdAzienda.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdAzienda.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdAzienda.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAzienda.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdAzienda.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colImage, Me.colRagioneSociale, Me.colPIVA, Me.colIndirizzo, Me.colCAP, Me.colCitta, Me.colProvincia, Me.colNazione, Me.colTel, Me.colFax, Me.colSito, Me.colEmail})
        Me.grdAzienda.DataSource = Me.bsAziende
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAzienda.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdAzienda.GridColor = System.Drawing.SystemColors.Control
        Me.grdAzienda.MultiSelect = False
        Me.grdAzienda.Name = "grdAzienda"
        Me.grdAzienda.ReadOnly = True
        Me.grdAzienda.RowHeadersVisible = False
        Me.grdAzienda.RowTemplate.Height = 32
        Me.grdAzienda.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdAzienda.ShowCellErrors = False
        Me.grdAzienda.ShowEditingIcon = False
        '
        'colImage
        '
        resources.ApplyResources(Me.colImage, "colImage")
        Me.colImage.Image = My.Resources.Resources.azTMP24
        Me.colImage.Name = "colImage"
        Me.colImage.ReadOnly = True
        Me.colImage.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colRagioneSociale
        '
        Me.colRagioneSociale.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRagioneSociale.DataPropertyName = "RagioneSociale"
        Me.colRagioneSociale.FillWeight = 70.0!
        resources.ApplyResources(Me.colRagioneSociale, "colRagioneSociale")
        Me.colRagioneSociale.Name = "colRagioneSociale"
        Me.colRagioneSociale.ReadOnly = True
        '
        'colPIVA
        '
        Me.colPIVA.DataPropertyName = "PIVA"
        resources.ApplyResources(Me.colPIVA, "colPIVA")
        Me.colPIVA.Name = "colPIVA"
        Me.colPIVA.ReadOnly = True
        '
        'colIndirizzo
        '
        Me.colIndirizzo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colIndirizzo.DataPropertyName = "Indirizzo"
        Me.colIndirizzo.FillWeight = 70.0!
        resources.ApplyResources(Me.colIndirizzo, "colIndirizzo")
        Me.colIndirizzo.Name = "colIndirizzo"
        Me.colIndirizzo.ReadOnly = True
        '
        'colCAP
        '
        Me.colCAP.DataPropertyName = "Cap"
        resources.ApplyResources(Me.colCAP, "colCAP")
        Me.colCAP.Name = "colCAP"
        Me.colCAP.ReadOnly = True
        '
        'colCitta
        '
        Me.colCitta.DataPropertyName = "Citta"
        resources.ApplyResources(Me.colCitta, "colCitta")
        Me.colCitta.Name = "colCitta"
        Me.colCitta.ReadOnly = True
        '
        'colProvincia
        '
        Me.colProvincia.DataPropertyName = "Provincia"
        resources.ApplyResources(Me.colProvincia, "colProvincia")
        Me.colProvincia.Name = "colProvincia"
        Me.colProvincia.ReadOnly = True
        '
        'colNazione
        '
        Me.colNazione.DataPropertyName = "Nazione"
        resources.ApplyResources(Me.colNazione, "colNazione")
        Me.colNazione.Name = "colNazione"
        Me.colNazione.ReadOnly = True
        '
        'colTel
        '
        Me.colTel.DataPropertyName = "Tel"
        resources.ApplyResources(Me.colTel, "colTel")
        Me.colTel.Name = "colTel"
        Me.colTel.ReadOnly = True
        '
        'colFax
        '
        Me.colFax.DataPropertyName = "Fax"
        resources.ApplyResources(Me.colFax, "colFax")
        Me.colFax.Name = "colFax"
        Me.colFax.ReadOnly = True
        '
        'colSito
        '
        Me.colSito.DataPropertyName = "Sito"
        resources.ApplyResources(Me.colSito, "colSito")
        Me.colSito.Name = "colSito"
        Me.colSito.ReadOnly = True
        Me.colSito.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSito.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colEmail
        '
        Me.colEmail.DataPropertyName = "Email"
        resources.ApplyResources(Me.colEmail, "colEmail")
        Me.colEmail.Name = "colEmail"
        Me.colEmail.ReadOnly = True
        '
        'barMain
        '
        resources.ApplyResources(Me.barMain, "barMain")
        Me.barMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep001, Me.tbrNew, Me.tbrEdit, Me.tbrRestore, Me.tbrDel, Me.sep002, Me.tbrPrint, Me.tbrPreview, Me.sep005, Me.tbrPDF})
        Me.barMain.Name = "barMain"
        '
        'sep001
        '
        resources.ApplyResources(Me.sep001, "sep001")
        Me.sep001.Name = "sep001"
        '
        'tbrNew
        '
        resources.ApplyResources(Me.tbrNew, "tbrNew")
        Me.tbrNew.Image = My.Resources.Resources.tbrNewAziendas32
        Me.tbrNew.Name = "tbrNew"
        '
        'tbrEdit
        '
        resources.ApplyResources(Me.tbrEdit, "tbrEdit")
        Me.tbrEdit.Image = My.Resources.Resources.tbrEditAziendas32
        Me.tbrEdit.Name = "tbrEdit"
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
        'sep002
        '
        resources.ApplyResources(Me.sep002, "sep002")
        Me.sep002.Name = "sep002"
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
        'barMenu
        '
        resources.ApplyResources(Me.barMenu, "barMenu")
        Me.barMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.barMenu.Name = "barMenu"
        Me.barMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.[System]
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
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep003, Me.mnuEditNew, Me.mnuEditPro, Me.sep004, Me.mnuEditDel})
        Me.mnuEdit.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuEdit.Name = "mnuEdit"
        '
        'sep003
        '
        resources.ApplyResources(Me.sep003, "sep003")
        Me.sep003.Name = "sep003"
        '
        'mnuEditNew
        '
        resources.ApplyResources(Me.mnuEditNew, "mnuEditNew")
        Me.mnuEditNew.Image = My.Resources.Resources.tbrNewAziendas16
        Me.mnuEditNew.Name = "mnuEditNew"
        '
        'mnuEditPro
        '
        resources.ApplyResources(Me.mnuEditPro, "mnuEditPro")
        Me.mnuEditPro.Image = My.Resources.Resources.tbrEditAziendas16
        Me.mnuEditPro.Name = "mnuEditPro"
        '
        'sep004
        '
        resources.ApplyResources(Me.sep004, "sep004")
        Me.sep004.Name = "sep004"
        '
        'mnuEditDel
        '
        resources.ApplyResources(Me.mnuEditDel, "mnuEditDel")
        Me.mnuEditDel.Image = My.Resources.Resources.tbrDels16
        Me.mnuEditDel.Name = "mnuEditDel"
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
        Me.picIco.Image = My.Resources.Resources.tbrRubricas32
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
        'tabFiltro
        '
        resources.ApplyResources(Me.tabFiltro, "tabFiltro")
        Me.tabFiltro.FlipButtons = False
        Me.tabFiltro.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pagAll, Me.pagTrash})
        Me.tabFiltro.Name = "tabFiltro"
        Me.tabFiltro.RenderStyle = System.Windows.Forms.ToolStripRenderMode.Custom
        Me.tabFiltro.SelectedTab = Me.pagAll
        Me.tabFiltro.UseVisualStyles = True
        '
        'pagAll
        '
        resources.ApplyResources(Me.pagAll, "pagAll")
        Me.pagAll.Checked = True
        Me.pagAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.pagAll.HotTextColor = System.Drawing.SystemColors.ControlText
        Me.pagAll.IsSelected = True
        Me.pagAll.Margin = New System.Windows.Forms.Padding(0)
        Me.pagAll.Name = "pagAll"
        Me.pagAll.Padding = New System.Windows.Forms.Padding(0)
        Me.pagAll.SelectedFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.pagAll.SelectedTextColor = System.Drawing.SystemColors.ControlText
        '
        'pagTrash
        '
        resources.ApplyResources(Me.pagTrash, "pagTrash")
        Me.pagTrash.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.pagTrash.HotTextColor = System.Drawing.SystemColors.ControlText
        Me.pagTrash.IsSelected = False
        Me.pagTrash.Margin = New System.Windows.Forms.Padding(0)
        Me.pagTrash.Name = "pagTrash"
        Me.pagTrash.Padding = New System.Windows.Forms.Padding(0)
        Me.pagTrash.SelectedFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.pagTrash.SelectedTextColor = System.Drawing.SystemColors.ControlText
        '
        'frmRubrica
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdAzienda)
        Me.Controls.Add(Me.tabFiltro)
        Me.Controls.Add(Me.panTitolo)
        Me.Controls.Add(Me.barMenu)
        Me.Controls.Add(Me.barMain)
        Me.Name = "frmRubrica"
        CType(Me.dsADR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsAziende, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdAzienda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.barMenu.ResumeLayout(False)
        Me.barMenu.PerformLayout()
        Me.panTitolo.ResumeLayout(False)
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFiltro.ResumeLayout(False)
        Me.tabFiltro.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dsADR As Jallavik.ADR.Datasets.adrfuDataSet
    Friend WithEvents bsAziende As System.Windows.Forms.BindingSource
    Friend WithEvents grdAzienda As System.Windows.Forms.DataGridView
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep002 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sep001 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents barMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep003 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditPro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep004 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panTitolo As System.Windows.Forms.Panel
    Friend WithEvents picIco As System.Windows.Forms.PictureBox
    Friend WithEvents labJunk As System.Windows.Forms.Label
    Friend WithEvents tabFiltro As Jallavik.Framework.UI.Tabs.TabStrip
    Friend WithEvents pagAll As Jallavik.Framework.UI.Tabs.TabStripButton
    Friend WithEvents pagTrash As Jallavik.Framework.UI.Tabs.TabStripButton
    Friend WithEvents colImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colRagioneSociale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIndirizzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCAP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCitta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProvincia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSito As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents colEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbrPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep005 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrRestore As System.Windows.Forms.ToolStripButton
End Class
