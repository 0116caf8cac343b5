<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEti
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEti))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdEtichetta = New System.Windows.Forms.DataGridView()
        Me.colCI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImmagine = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsEtichetta = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsADR = New Jallavik.ADR.Datasets.adrfuDataSet()
        Me.barMain = New System.Windows.Forms.ToolStrip()
        Me.sep004 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPrint = New System.Windows.Forms.ToolStripButton()
        Me.tbrPreview = New System.Windows.Forms.ToolStripButton()
        Me.sep005 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPDF = New System.Windows.Forms.ToolStripButton()
        Me.barMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.taEtichetta = New Jallavik.ADR.Datasets.adrfuDataSetTableAdapters.EtichettaTableAdapter()
        Me.panTitolo = New System.Windows.Forms.Panel()
        Me.picIco = New System.Windows.Forms.PictureBox()
        Me.labJunk = New System.Windows.Forms.Label()
        CType(Me.grdEtichetta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsEtichetta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsADR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.barMain.SuspendLayout()
        Me.barMenu.SuspendLayout()
        Me.panTitolo.SuspendLayout()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdEtichetta
        '
        resources.ApplyResources(Me.grdEtichetta, "grdEtichetta")
        Me.grdEtichetta.AllowUserToAddRows = False
        Me.grdEtichetta.AllowUserToDeleteRows = False
        Me.grdEtichetta.AllowUserToResizeColumns = False
        Me.grdEtichetta.AllowUserToResizeRows = False
        Me.grdEtichetta.AutoGenerateColumns = False
        Me.grdEtichetta.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdEtichetta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdEtichetta.ColumnHeadersVisible = False
        Me.grdEtichetta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCI, Me.colImmagine, Me.colDS})
        Me.grdEtichetta.DataSource = Me.bsEtichetta
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdEtichetta.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdEtichetta.GridColor = System.Drawing.SystemColors.Control
        Me.grdEtichetta.Name = "grdEtichetta"
        Me.grdEtichetta.ReadOnly = True
        Me.grdEtichetta.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdEtichetta.RowHeadersVisible = False
        Me.grdEtichetta.RowTemplate.Height = 150
        Me.grdEtichetta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colCI
        '
        Me.colCI.DataPropertyName = "CI"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCI.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.colCI, "colCI")
        Me.colCI.Name = "colCI"
        Me.colCI.ReadOnly = True
        '
        'colImmagine
        '
        Me.colImmagine.DataPropertyName = "ImmaginePRW"
        resources.ApplyResources(Me.colImmagine, "colImmagine")
        Me.colImmagine.Name = "colImmagine"
        Me.colImmagine.ReadOnly = True
        Me.colImmagine.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colDS
        '
        Me.colDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDS.DataPropertyName = "DS"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDS.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.colDS, "colDS")
        Me.colDS.Name = "colDS"
        Me.colDS.ReadOnly = True
        '
        'bsEtichetta
        '
        Me.bsEtichetta.DataMember = "Etichetta"
        Me.bsEtichetta.DataSource = Me.dsADR
        '
        'dsADR
        '
        Me.dsADR.DataSetName = "adrfuDataSet"
        Me.dsADR.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'barMain
        '
        resources.ApplyResources(Me.barMain, "barMain")
        Me.barMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep004, Me.tbrPrint, Me.tbrPreview, Me.sep005, Me.tbrPDF})
        Me.barMain.Name = "barMain"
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
        'taEtichetta
        '
        Me.taEtichetta.ClearBeforeFill = True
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
        Me.picIco.Image = My.Resources.Resources.tbrEtis32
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
        'frmEti
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdEtichetta)
        Me.Controls.Add(Me.panTitolo)
        Me.Controls.Add(Me.barMenu)
        Me.Controls.Add(Me.barMain)
        Me.Name = "frmEti"
        CType(Me.grdEtichetta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsEtichetta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsADR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.barMenu.ResumeLayout(False)
        Me.barMenu.PerformLayout()
        Me.panTitolo.ResumeLayout(False)
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdEtichetta As System.Windows.Forms.DataGridView
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents sep004 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep005 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents barMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents dsADR As Jallavik.ADR.Datasets.adrfuDataSet
    Friend WithEvents bsEtichetta As System.Windows.Forms.BindingSource
    Friend WithEvents taEtichetta As Jallavik.ADR.Datasets.adrfuDataSetTableAdapters.EtichettaTableAdapter
    Friend WithEvents colCI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colImmagine As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbrPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents panTitolo As System.Windows.Forms.Panel
    Friend WithEvents picIco As System.Windows.Forms.PictureBox
    Friend WithEvents labJunk As System.Windows.Forms.Label
End Class
