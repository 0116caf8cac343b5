<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditCalcolo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditCalcolo))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_CI As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_CER As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_CERDS As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_ONU As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_ONUDS As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_Classe As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_GI As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_Etichetta1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_Etichetta2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_Etichetta3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_Etichetta4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_CT As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_StatoFisico As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_UMDS As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_QTA As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_Coef As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_QTAMax As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle_QTACalc As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.T1 = New System.Windows.Forms.TabControl()
        Me.P1 = New System.Windows.Forms.TabPage()
        Me.panMain = New System.Windows.Forms.TableLayoutPanel()
        Me.panRiferimento = New System.Windows.Forms.TableLayoutPanel()
        Me.labCI = New System.Windows.Forms.Label()
        Me.txtCI = New System.Windows.Forms.TextBox()
        Me.labdtDoc = New System.Windows.Forms.Label()
        Me.txtdtDoc = New System.Windows.Forms.DateTimePicker()
        Me.fraRighe = New System.Windows.Forms.GroupBox()
        Me.grdRighe = New System.Windows.Forms.DataGridView()
        Me.colEsenzione = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colCI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCERDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colONU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colONUDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colClasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEtichetta1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEtichetta2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEtichetta3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEtichetta4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatoFisico = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colUMDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUMCI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCoefficiente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQTAMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQTACalc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panEsitoTotale = New System.Windows.Forms.TableLayoutPanel()
        Me.buInfo = New System.Windows.Forms.Button()
        Me.txtQTATot = New System.Windows.Forms.TextBox()
        Me.labEsenzione = New System.Windows.Forms.Label()
        Me.labTOT = New System.Windows.Forms.Label()
        Me.P2 = New System.Windows.Forms.TabPage()
        Me.uAzienda = New Jallavik.ADR.UI.ucDatiAzienda()
        Me.toolAzienda = New System.Windows.Forms.ToolStrip()
        Me.tbrNew = New System.Windows.Forms.ToolStripButton()
        Me.tbrSave = New System.Windows.Forms.ToolStripButton()
        Me.sep001 = New System.Windows.Forms.ToolStripSeparator()
        Me.labCambiaAzienda = New System.Windows.Forms.ToolStripLabel()
        Me.comAzienda = New System.Windows.Forms.ToolStripComboBox()
        Me.sep002 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrDel = New System.Windows.Forms.ToolStripButton()
        Me.P3 = New System.Windows.Forms.TabPage()
        Me.barMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep003 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.barMain = New System.Windows.Forms.ToolStrip()
        Me.tbrSaveDoc = New System.Windows.Forms.ToolStripButton()
        Me.sep004 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrAddRow = New System.Windows.Forms.ToolStripButton()
        Me.tbrDelRow = New System.Windows.Forms.ToolStripButton()
        Me.sep006 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPrint = New System.Windows.Forms.ToolStripButton()
        Me.tbrPreview = New System.Windows.Forms.ToolStripButton()
        Me.sep005 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrPDF = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.T1.SuspendLayout()
        Me.P1.SuspendLayout()
        Me.panMain.SuspendLayout()
        Me.panRiferimento.SuspendLayout()
        Me.fraRighe.SuspendLayout()
        CType(Me.grdRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panEsitoTotale.SuspendLayout()
        Me.P2.SuspendLayout()
        Me.toolAzienda.SuspendLayout()
        Me.barMenu.SuspendLayout()
        Me.barMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'T1
        '
        Me.T1.Controls.Add(Me.P1)
        Me.T1.Controls.Add(Me.P2)
        Me.T1.Controls.Add(Me.P3)
        resources.ApplyResources(Me.T1, "T1")
        Me.T1.Name = "T1"
        Me.T1.SelectedIndex = 0
        '
        'P1
        '
        Me.P1.Controls.Add(Me.panMain)
        resources.ApplyResources(Me.P1, "P1")
        Me.P1.Name = "P1"
        Me.P1.UseVisualStyleBackColor = True
        '
        'panMain
        '
        resources.ApplyResources(Me.panMain, "panMain")
        Me.panMain.Controls.Add(Me.panRiferimento, 0, 0)
        Me.panMain.Controls.Add(Me.fraRighe, 0, 1)
        Me.panMain.Controls.Add(Me.panEsitoTotale, 0, 2)
        Me.panMain.Name = "panMain"
        '
        'panRiferimento
        '
        resources.ApplyResources(Me.panRiferimento, "panRiferimento")
        Me.panRiferimento.Controls.Add(Me.labCI, 0, 0)
        Me.panRiferimento.Controls.Add(Me.txtCI, 1, 0)
        Me.panRiferimento.Controls.Add(Me.labdtDoc, 2, 0)
        Me.panRiferimento.Controls.Add(Me.txtdtDoc, 3, 0)
        Me.panRiferimento.Name = "panRiferimento"
        '
        'labCI
        '
        resources.ApplyResources(Me.labCI, "labCI")
        Me.labCI.Name = "labCI"
        '
        'txtCI
        '
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.Name = "txtCI"
        '
        'labdtDoc
        '
        resources.ApplyResources(Me.labdtDoc, "labdtDoc")
        Me.labdtDoc.Name = "labdtDoc"
        '
        'txtdtDoc
        '
        resources.ApplyResources(Me.txtdtDoc, "txtdtDoc")
        Me.txtdtDoc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdtDoc.Name = "txtdtDoc"
        '
        'fraRighe
        '
        Me.fraRighe.Controls.Add(Me.grdRighe)
        resources.ApplyResources(Me.fraRighe, "fraRighe")
        Me.fraRighe.Name = "fraRighe"
        Me.fraRighe.TabStop = False
        '
        'grdRighe
        '
        Me.grdRighe.AllowUserToAddRows = False
        Me.grdRighe.AllowUserToDeleteRows = False
        Me.grdRighe.AllowUserToResizeRows = False
        Me.grdRighe.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdRighe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdRighe.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.grdRighe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdRighe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEsenzione, Me.colCI, Me.colCER, Me.colCERDS, Me.colONU, Me.colONUDS, Me.colClasse, Me.colGI, Me.colEtichetta1, Me.colEtichetta2, Me.colEtichetta3, Me.colEtichetta4, Me.colCT, Me.colStatoFisico, Me.colUMDS, Me.colQTA, Me.colUMCI, Me.colCoefficiente, Me.colQTAMax, Me.colQTACalc})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRighe.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.grdRighe, "grdRighe")
        Me.grdRighe.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdRighe.GridColor = System.Drawing.SystemColors.Control
        Me.grdRighe.MultiSelect = False
        Me.grdRighe.Name = "grdRighe"
        Me.grdRighe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdRighe.RowTemplate.Height = 32
        Me.grdRighe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colEsenzione
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.NullValue = False
        Me.colEsenzione.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.colEsenzione, "colEsenzione")
        Me.colEsenzione.Name = "colEsenzione"
        Me.colEsenzione.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colCI
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCI.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.colCI, "colCI")
        Me.colCI.Name = "colCI"
        Me.colCI.ReadOnly = True
        Me.colCI.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colCER
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCER.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.colCER, "colCER")
        Me.colCER.Name = "colCER"
        Me.colCER.ReadOnly = True
        '
        'colCERDS
        '
        Me.colCERDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCERDS.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.colCERDS, "colCERDS")
        Me.colCERDS.Name = "colCERDS"
        Me.colCERDS.ReadOnly = True
        '
        'colONU
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colONU.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.colONU, "colONU")
        Me.colONU.Name = "colONU"
        Me.colONU.ReadOnly = True
        '
        'colONUDS
        '
        Me.colONUDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colONUDS.DefaultCellStyle = DataGridViewCellStyle7
        Me.colONUDS.FillWeight = 99.0!
        resources.ApplyResources(Me.colONUDS, "colONUDS")
        Me.colONUDS.Name = "colONUDS"
        Me.colONUDS.ReadOnly = True
        '
        'colClasse
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colClasse.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.colClasse, "colClasse")
        Me.colClasse.Name = "colClasse"
        Me.colClasse.ReadOnly = True
        '
        'colGI
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colGI.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.colGI, "colGI")
        Me.colGI.Name = "colGI"
        Me.colGI.ReadOnly = True
        '
        'colEtichetta1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colEtichetta1.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.colEtichetta1, "colEtichetta1")
        Me.colEtichetta1.Name = "colEtichetta1"
        Me.colEtichetta1.ReadOnly = True
        '
        'colEtichetta2
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colEtichetta2.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.colEtichetta2, "colEtichetta2")
        Me.colEtichetta2.Name = "colEtichetta2"
        Me.colEtichetta2.ReadOnly = True
        '
        'colEtichetta3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colEtichetta3.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.colEtichetta3, "colEtichetta3")
        Me.colEtichetta3.Name = "colEtichetta3"
        Me.colEtichetta3.ReadOnly = True
        '
        'colEtichetta4
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colEtichetta4.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.colEtichetta4, "colEtichetta4")
        Me.colEtichetta4.Name = "colEtichetta4"
        Me.colEtichetta4.ReadOnly = True
        '
        'colCT
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colCT.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.colCT, "colCT")
        Me.colCT.Name = "colCT"
        Me.colCT.ReadOnly = True
        '
        'colStatoFisico
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStatoFisico.DefaultCellStyle = DataGridViewCellStyle15
        Me.colStatoFisico.DropDownWidth = 200
        resources.ApplyResources(Me.colStatoFisico, "colStatoFisico")
        Me.colStatoFisico.MaxDropDownItems = 15
        Me.colStatoFisico.Name = "colStatoFisico"
        '
        'colUMDS
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colUMDS.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.colUMDS, "colUMDS")
        Me.colUMDS.Name = "colUMDS"
        Me.colUMDS.ReadOnly = True
        '
        'colQTA
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.colQTA.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.colQTA, "colQTA")
        Me.colQTA.Name = "colQTA"
        '
        'colUMCI
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colUMCI.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.colUMCI, "colUMCI")
        Me.colUMCI.Name = "colUMCI"
        Me.colUMCI.ReadOnly = True
        Me.colUMCI.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colUMCI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colCoefficiente
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colCoefficiente.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.colCoefficiente, "colCoefficiente")
        Me.colCoefficiente.Name = "colCoefficiente"
        Me.colCoefficiente.ReadOnly = True
        '
        'colQTAMax
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle20.Format = "N0"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.colQTAMax.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.colQTAMax, "colQTAMax")
        Me.colQTAMax.Name = "colQTAMax"
        Me.colQTAMax.ReadOnly = True
        '
        'colQTACalc
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = "0"
        Me.colQTACalc.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.colQTACalc, "colQTACalc")
        Me.colQTACalc.Name = "colQTACalc"
        Me.colQTACalc.ReadOnly = True
        '
        'panEsitoTotale
        '
        resources.ApplyResources(Me.panEsitoTotale, "panEsitoTotale")
        Me.panEsitoTotale.Controls.Add(Me.buInfo, 0, 0)
        Me.panEsitoTotale.Controls.Add(Me.txtQTATot, 3, 0)
        Me.panEsitoTotale.Controls.Add(Me.labEsenzione, 1, 0)
        Me.panEsitoTotale.Controls.Add(Me.labTOT, 2, 0)
        Me.panEsitoTotale.Name = "panEsitoTotale"
        '
        'buInfo
        '
        resources.ApplyResources(Me.buInfo, "buInfo")
        Me.buInfo.Image = My.Resources.Resources.tbrNormativa16
        Me.buInfo.Name = "buInfo"
        Me.buInfo.UseVisualStyleBackColor = True
        '
        'txtQTATot
        '
        resources.ApplyResources(Me.txtQTATot, "txtQTATot")
        Me.txtQTATot.Name = "txtQTATot"
        Me.txtQTATot.ReadOnly = True
        '
        'labEsenzione
        '
        resources.ApplyResources(Me.labEsenzione, "labEsenzione")
        Me.labEsenzione.Name = "labEsenzione"
        '
        'labTOT
        '
        resources.ApplyResources(Me.labTOT, "labTOT")
        Me.labTOT.Name = "labTOT"
        '
        'P2
        '
        Me.P2.Controls.Add(Me.uAzienda)
        Me.P2.Controls.Add(Me.toolAzienda)
        resources.ApplyResources(Me.P2, "P2")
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
        resources.ApplyResources(Me.P3, "P3")
        Me.P3.Name = "P3"
        Me.P3.UseVisualStyleBackColor = True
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
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sep003, Me.mnuEditAdd, Me.mnuEditDel})
        Me.mnuEdit.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuEdit.Name = "mnuEdit"
        resources.ApplyResources(Me.mnuEdit, "mnuEdit")
        '
        'sep003
        '
        Me.sep003.Name = "sep003"
        resources.ApplyResources(Me.sep003, "sep003")
        '
        'mnuEditAdd
        '
        Me.mnuEditAdd.CheckOnClick = True
        Me.mnuEditAdd.Image = My.Resources.Resources.tbrAdds16
        Me.mnuEditAdd.Name = "mnuEditAdd"
        resources.ApplyResources(Me.mnuEditAdd, "mnuEditAdd")
        '
        'mnuEditDel
        '
        Me.mnuEditDel.Image = My.Resources.Resources.tbrDels16
        Me.mnuEditDel.Name = "mnuEditDel"
        resources.ApplyResources(Me.mnuEditDel, "mnuEditDel")
        '
        'barMain
        '
        Me.barMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrSaveDoc, Me.sep004, Me.tbrAddRow, Me.tbrDelRow, Me.sep006, Me.tbrPrint, Me.tbrPreview, Me.sep005, Me.tbrPDF})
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
        'tbrAddRow
        '
        Me.tbrAddRow.Image = My.Resources.Resources.tbrAdds32
        resources.ApplyResources(Me.tbrAddRow, "tbrAddRow")
        Me.tbrAddRow.Name = "tbrAddRow"
        '
        'tbrDelRow
        '
        Me.tbrDelRow.Image = My.Resources.Resources.tbrDels32
        resources.ApplyResources(Me.tbrDelRow, "tbrDelRow")
        Me.tbrDelRow.Name = "tbrDelRow"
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
        'DataGridViewCheckBoxColumn1
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle22.NullValue = False
        Me.DataGridViewCheckBoxColumn1.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle_CI.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle_CI.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle_CI
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle_CER.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle_CER.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle_CER
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle_CERDS.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle_CERDS.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle_CERDS
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle_ONU.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle_ONU.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle_ONU
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle_ONUDS.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle_ONUDS.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle_ONUDS
        Me.DataGridViewTextBoxColumn5.FillWeight = 99.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle_Classe.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle_Classe
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle_GI.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle_GI
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle_Etichetta1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle_Etichetta1
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle_Etichetta2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle_Etichetta2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle_Etichetta3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle_Etichetta3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle_Etichetta4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle_Etichetta4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle_CT.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle_CT
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewComboBoxColumn1
        '
        DataGridViewCellStyle_StatoFisico.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle_StatoFisico.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.DefaultCellStyle = DataGridViewCellStyle_StatoFisico
        Me.DataGridViewComboBoxColumn1.DropDownWidth = 200
        resources.ApplyResources(Me.DataGridViewComboBoxColumn1, "DataGridViewComboBoxColumn1")
        Me.DataGridViewComboBoxColumn1.MaxDropDownItems = 15
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle_UMDS.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle_UMDS.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle_UMDS
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle_QTA.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle_QTA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle_QTA.Format = "N2"
        DataGridViewCellStyle_QTA.NullValue = "0"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle_QTA
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle_Coef.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle_Coef
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle_QTAMax.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle_QTAMax.Format = "N0"
        DataGridViewCellStyle_QTAMax.NullValue = Nothing
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle_QTAMax
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle_QTACalc.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle_QTACalc.Format = "N2"
        DataGridViewCellStyle_QTACalc.NullValue = "0"
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle_QTACalc
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'frmEditCalcolo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.barMenu)
        Me.Controls.Add(Me.T1)
        Me.Name = "frmEditCalcolo"
        Me.T1.ResumeLayout(False)
        Me.P1.ResumeLayout(False)
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.panRiferimento.ResumeLayout(False)
        Me.panRiferimento.PerformLayout()
        Me.fraRighe.ResumeLayout(False)
        CType(Me.grdRighe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panEsitoTotale.ResumeLayout(False)
        Me.panEsitoTotale.PerformLayout()
        Me.P2.ResumeLayout(False)
        Me.P2.PerformLayout()
        Me.toolAzienda.ResumeLayout(False)
        Me.toolAzienda.PerformLayout()
        Me.barMenu.ResumeLayout(False)
        Me.barMenu.PerformLayout()
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents T1 As System.Windows.Forms.TabControl
    Friend WithEvents P1 As System.Windows.Forms.TabPage
    Friend WithEvents P2 As System.Windows.Forms.TabPage
    Friend WithEvents P3 As System.Windows.Forms.TabPage
    Friend WithEvents panMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panRiferimento As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents labCI As System.Windows.Forms.Label
    Friend WithEvents txtCI As System.Windows.Forms.TextBox
    Friend WithEvents labdtDoc As System.Windows.Forms.Label
    Friend WithEvents txtdtDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents fraRighe As System.Windows.Forms.GroupBox
    Friend WithEvents toolAzienda As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep001 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents labCambiaAzienda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comAzienda As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents sep002 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents uAzienda As Jallavik.ADR.UI.ucDatiAzienda
    Friend WithEvents grdRighe As System.Windows.Forms.DataGridView
    Friend WithEvents barMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep003 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrSaveDoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep004 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep005 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuEditDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrDelRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep006 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents labEsenzione As System.Windows.Forms.Label
    Friend WithEvents buInfo As System.Windows.Forms.Button
    Friend WithEvents txtQTATot As System.Windows.Forms.TextBox
    Friend WithEvents labTOT As System.Windows.Forms.Label
    Friend WithEvents panEsitoTotale As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEsenzione As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCERDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colONU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colONUDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClasse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEtichetta1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEtichetta2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEtichetta3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEtichetta4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatoFisico As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colUMDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQTA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUMCI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCoefficiente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQTAMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQTACalc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
