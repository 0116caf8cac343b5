Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucClassBase
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucClassBase))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.conP4 = New System.Windows.Forms.SplitContainer()
        Me.grdClasse = New System.Windows.Forms.DataGridView()
        Me.colClasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colONU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panONU = New System.Windows.Forms.TableLayoutPanel()
        Me.grdONU = New System.Windows.Forms.DataGridView()
        Me.colONU2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colClasse2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colClassificazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDisposizioni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtaLimitate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtaEsenti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGalleria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKemler = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.labAva = New System.Windows.Forms.LinkLabel()
        Me.panMain = New System.Windows.Forms.TableLayoutPanel()
        Me.labP1 = New System.Windows.Forms.Label()
        Me.panCER = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCER = New System.Windows.Forms.TextBox()
        Me.tvRifiuti = New System.Windows.Forms.TreeView()
        Me.il16 = New System.Windows.Forms.ImageList(Me.components)
        Me.panStatiCara = New System.Windows.Forms.TableLayoutPanel()
        Me.panCara1 = New System.Windows.Forms.TableLayoutPanel()
        Me.labP2 = New System.Windows.Forms.Label()
        Me.comStatoFisicoCER = New System.Windows.Forms.ComboBox()
        Me.labP3 = New System.Windows.Forms.Label()
        Me.comCara = New System.Windows.Forms.ComboBox()
        Me.PanCara2 = New System.Windows.Forms.TableLayoutPanel()
        Me.labP3b = New System.Windows.Forms.Label()
        Me.lisCara = New System.Windows.Forms.CheckedListBox()
        Me.labAvaHP = New System.Windows.Forms.LinkLabel()
        Me.labP4 = New System.Windows.Forms.Label()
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
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsADR = New Jallavik.ADR.Datasets.adrfuDataSet()
        CType(Me.conP4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.conP4.Panel1.SuspendLayout()
        Me.conP4.Panel2.SuspendLayout()
        Me.conP4.SuspendLayout()
        CType(Me.grdClasse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panONU.SuspendLayout()
        CType(Me.grdONU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMain.SuspendLayout()
        Me.panCER.SuspendLayout()
        Me.panStatiCara.SuspendLayout()
        Me.panCara1.SuspendLayout()
        Me.PanCara2.SuspendLayout()
        CType(Me.dsADR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'conP4
        '
        resources.ApplyResources(Me.conP4, "conP4")
        Me.conP4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.conP4.Name = "conP4"
        '
        'conP4.Panel1
        '
        resources.ApplyResources(Me.conP4.Panel1, "conP4.Panel1")
        Me.conP4.Panel1.Controls.Add(Me.grdClasse)
        '
        'conP4.Panel2
        '
        resources.ApplyResources(Me.conP4.Panel2, "conP4.Panel2")
        Me.conP4.Panel2.Controls.Add(Me.panONU)
        '
        'grdClasse
        '
        resources.ApplyResources(Me.grdClasse, "grdClasse")
        Me.grdClasse.AllowUserToAddRows = False
        Me.grdClasse.AllowUserToDeleteRows = False
        Me.grdClasse.AllowUserToResizeRows = False
        Me.grdClasse.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdClasse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdClasse.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdClasse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdClasse.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colClasse, Me.colONU})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdClasse.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdClasse.GridColor = System.Drawing.SystemColors.Control
        Me.grdClasse.MultiSelect = False
        Me.grdClasse.Name = "grdClasse"
        Me.grdClasse.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdClasse.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdClasse.RowHeadersVisible = False
        Me.grdClasse.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdClasse.StandardTab = True
        '
        'colClasse
        '
        Me.colClasse.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colClasse.FillWeight = 50.0!
        resources.ApplyResources(Me.colClasse, "colClasse")
        Me.colClasse.MaxInputLength = 5
        Me.colClasse.Name = "colClasse"
        Me.colClasse.ReadOnly = True
        '
        'colONU
        '
        Me.colONU.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colONU.FillWeight = 50.0!
        resources.ApplyResources(Me.colONU, "colONU")
        Me.colONU.MaxInputLength = 4
        Me.colONU.Name = "colONU"
        Me.colONU.ReadOnly = True
        '
        'panONU
        '
        resources.ApplyResources(Me.panONU, "panONU")
        Me.panONU.Controls.Add(Me.grdONU, 0, 0)
        Me.panONU.Controls.Add(Me.labAva, 0, 1)
        Me.panONU.Name = "panONU"
        '
        'grdONU
        '
        resources.ApplyResources(Me.grdONU, "grdONU")
        Me.grdONU.AllowUserToAddRows = False
        Me.grdONU.AllowUserToDeleteRows = False
        Me.grdONU.AllowUserToResizeRows = False
        Me.grdONU.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdONU.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdONU.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdONU.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdONU.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdONU.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colONU2, Me.colDS, Me.colClasse2, Me.colClassificazione, Me.colGI, Me.colEti, Me.colDisposizioni, Me.colQtaLimitate, Me.colQtaEsenti, Me.colGalleria, Me.colKemler})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdONU.DefaultCellStyle = DataGridViewCellStyle7
        Me.grdONU.GridColor = System.Drawing.SystemColors.Control
        Me.grdONU.MultiSelect = False
        Me.grdONU.Name = "grdONU"
        Me.grdONU.ReadOnly = True
        Me.grdONU.RowHeadersVisible = False
        Me.grdONU.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdONU.StandardTab = True
        '
        'colONU2
        '
        Me.colONU2.Frozen = True
        resources.ApplyResources(Me.colONU2, "colONU2")
        Me.colONU2.MaxInputLength = 4
        Me.colONU2.Name = "colONU2"
        Me.colONU2.ReadOnly = True
        '
        'colDS
        '
        Me.colDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colDS, "colDS")
        Me.colDS.Name = "colDS"
        Me.colDS.ReadOnly = True
        '
        'colClasse2
        '
        Me.colClasse2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colClasse2.FillWeight = 1.0!
        resources.ApplyResources(Me.colClasse2, "colClasse2")
        Me.colClasse2.MaxInputLength = 5
        Me.colClasse2.Name = "colClasse2"
        Me.colClasse2.ReadOnly = True
        '
        'colClassificazione
        '
        resources.ApplyResources(Me.colClassificazione, "colClassificazione")
        Me.colClassificazione.Name = "colClassificazione"
        Me.colClassificazione.ReadOnly = True
        '
        'colGI
        '
        Me.colGI.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGI.FillWeight = 1.0!
        resources.ApplyResources(Me.colGI, "colGI")
        Me.colGI.MaxInputLength = 5
        Me.colGI.Name = "colGI"
        Me.colGI.ReadOnly = True
        '
        'colEti
        '
        Me.colEti.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colEti.FillWeight = 1.0!
        resources.ApplyResources(Me.colEti, "colEti")
        Me.colEti.Name = "colEti"
        Me.colEti.ReadOnly = True
        '
        'colDisposizioni
        '
        resources.ApplyResources(Me.colDisposizioni, "colDisposizioni")
        Me.colDisposizioni.Name = "colDisposizioni"
        Me.colDisposizioni.ReadOnly = True
        '
        'colQtaLimitate
        '
        resources.ApplyResources(Me.colQtaLimitate, "colQtaLimitate")
        Me.colQtaLimitate.Name = "colQtaLimitate"
        Me.colQtaLimitate.ReadOnly = True
        '
        'colQtaEsenti
        '
        resources.ApplyResources(Me.colQtaEsenti, "colQtaEsenti")
        Me.colQtaEsenti.Name = "colQtaEsenti"
        Me.colQtaEsenti.ReadOnly = True
        '
        'colGalleria
        '
        resources.ApplyResources(Me.colGalleria, "colGalleria")
        Me.colGalleria.Name = "colGalleria"
        Me.colGalleria.ReadOnly = True
        '
        'colKemler
        '
        Me.colKemler.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colKemler.FillWeight = 1.0!
        resources.ApplyResources(Me.colKemler, "colKemler")
        Me.colKemler.MaxInputLength = 10
        Me.colKemler.Name = "colKemler"
        Me.colKemler.ReadOnly = True
        '
        'labAva
        '
        resources.ApplyResources(Me.labAva, "labAva")
        Me.labAva.Image = My.Resources.Resources.infos16
        Me.labAva.Name = "labAva"
        Me.labAva.TabStop = True
        Me.labAva.UseCompatibleTextRendering = True
        '
        'panMain
        '
        resources.ApplyResources(Me.panMain, "panMain")
        Me.panMain.Controls.Add(Me.labP1, 0, 0)
        Me.panMain.Controls.Add(Me.panCER, 0, 1)
        Me.panMain.Controls.Add(Me.tvRifiuti, 0, 2)
        Me.panMain.Controls.Add(Me.panStatiCara, 0, 3)
        Me.panMain.Controls.Add(Me.labP4, 0, 4)
        Me.panMain.Controls.Add(Me.conP4, 0, 5)
        Me.panMain.Name = "panMain"
        '
        'labP1
        '
        resources.ApplyResources(Me.labP1, "labP1")
        Me.labP1.AutoEllipsis = True
        Me.labP1.BackColor = System.Drawing.SystemColors.Control
        Me.labP1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labP1.Name = "labP1"
        '
        'panCER
        '
        resources.ApplyResources(Me.panCER, "panCER")
        Me.panCER.Controls.Add(Me.txtCER, 0, 0)
        Me.panCER.Name = "panCER"
        '
        'txtCER
        '
        resources.ApplyResources(Me.txtCER, "txtCER")
        Me.txtCER.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtCER.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtCER.Name = "txtCER"
        '
        'tvRifiuti
        '
        resources.ApplyResources(Me.tvRifiuti, "tvRifiuti")
        Me.tvRifiuti.FullRowSelect = True
        Me.tvRifiuti.HideSelection = False
        Me.tvRifiuti.ImageList = Me.il16
        Me.tvRifiuti.Name = "tvRifiuti"
        '
        'il16
        '
        Me.il16.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.il16, "il16")
        Me.il16.TransparentColor = System.Drawing.Color.Transparent
        '
        'panStatiCara
        '
        resources.ApplyResources(Me.panStatiCara, "panStatiCara")
        Me.panStatiCara.Controls.Add(Me.panCara1, 0, 0)
        Me.panStatiCara.Controls.Add(Me.PanCara2, 1, 0)
        Me.panStatiCara.Controls.Add(Me.labAvaHP, 0, 1)
        Me.panStatiCara.Name = "panStatiCara"
        '
        'panCara1
        '
        resources.ApplyResources(Me.panCara1, "panCara1")
        Me.panCara1.Controls.Add(Me.labP2, 0, 0)
        Me.panCara1.Controls.Add(Me.comStatoFisicoCER, 0, 1)
        Me.panCara1.Controls.Add(Me.labP3, 0, 2)
        Me.panCara1.Controls.Add(Me.comCara, 0, 3)
        Me.panCara1.Name = "panCara1"
        '
        'labP2
        '
        resources.ApplyResources(Me.labP2, "labP2")
        Me.labP2.AutoEllipsis = True
        Me.labP2.BackColor = System.Drawing.SystemColors.Control
        Me.labP2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labP2.Name = "labP2"
        '
        'comStatoFisicoCER
        '
        resources.ApplyResources(Me.comStatoFisicoCER, "comStatoFisicoCER")
        Me.comStatoFisicoCER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comStatoFisicoCER.FormattingEnabled = True
        Me.comStatoFisicoCER.Name = "comStatoFisicoCER"
        '
        'labP3
        '
        resources.ApplyResources(Me.labP3, "labP3")
        Me.labP3.AutoEllipsis = True
        Me.labP3.BackColor = System.Drawing.SystemColors.Control
        Me.labP3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labP3.Name = "labP3"
        '
        'comCara
        '
        resources.ApplyResources(Me.comCara, "comCara")
        Me.comCara.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comCara.FormattingEnabled = True
        Me.comCara.Name = "comCara"
        '
        'PanCara2
        '
        resources.ApplyResources(Me.PanCara2, "PanCara2")
        Me.PanCara2.Controls.Add(Me.labP3b, 0, 0)
        Me.PanCara2.Controls.Add(Me.lisCara, 0, 1)
        Me.PanCara2.Name = "PanCara2"
        '
        'labP3b
        '
        resources.ApplyResources(Me.labP3b, "labP3b")
        Me.labP3b.AutoEllipsis = True
        Me.labP3b.BackColor = System.Drawing.SystemColors.Control
        Me.labP3b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labP3b.Name = "labP3b"
        '
        'lisCara
        '
        resources.ApplyResources(Me.lisCara, "lisCara")
        Me.lisCara.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lisCara.CheckOnClick = True
        Me.lisCara.FormattingEnabled = True
        Me.lisCara.Name = "lisCara"
        '
        'labAvaHP
        '
        resources.ApplyResources(Me.labAvaHP, "labAvaHP")
        Me.panStatiCara.SetColumnSpan(Me.labAvaHP, 2)
        Me.labAvaHP.Image = My.Resources.Resources.infos16
        Me.labAvaHP.Name = "labAvaHP"
        Me.labAvaHP.TabStop = True
        Me.labAvaHP.UseCompatibleTextRendering = True
        '
        'labP4
        '
        resources.ApplyResources(Me.labP4, "labP4")
        Me.labP4.AutoEllipsis = True
        Me.labP4.BackColor = System.Drawing.SystemColors.Control
        Me.labP4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labP4.Name = "labP4"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.FillWeight = 50.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.FillWeight = 50.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.FillWeight = 1.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.FillWeight = 1.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn8.FillWeight = 1.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn13.FillWeight = 1.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'dsADR
        '
        Me.dsADR.DataSetName = "adrfuDataSet"
        Me.dsADR.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ucClassBase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panMain)
        Me.Name = "ucClassBase"
        Me.conP4.Panel1.ResumeLayout(False)
        Me.conP4.Panel2.ResumeLayout(False)
        CType(Me.conP4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.conP4.ResumeLayout(False)
        CType(Me.grdClasse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panONU.ResumeLayout(False)
        Me.panONU.PerformLayout()
        CType(Me.grdONU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.panCER.ResumeLayout(False)
        Me.panCER.PerformLayout()
        Me.panStatiCara.ResumeLayout(False)
        Me.panStatiCara.PerformLayout()
        Me.panCara1.ResumeLayout(False)
        Me.panCara1.PerformLayout()
        Me.PanCara2.ResumeLayout(False)
        Me.PanCara2.PerformLayout()
        CType(Me.dsADR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panStatiCara As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents labP3b As System.Windows.Forms.Label
    Friend WithEvents labP3 As System.Windows.Forms.Label
    Friend WithEvents comStatoFisicoCER As System.Windows.Forms.ComboBox
    Friend WithEvents labP2 As System.Windows.Forms.Label
    Friend WithEvents lisCara As System.Windows.Forms.CheckedListBox
    Friend WithEvents labP1 As System.Windows.Forms.Label
    Friend WithEvents labP4 As System.Windows.Forms.Label
    Friend WithEvents conP4 As System.Windows.Forms.SplitContainer
    Friend WithEvents grdClasse As System.Windows.Forms.DataGridView
    Friend WithEvents grdONU As System.Windows.Forms.DataGridView
    Friend WithEvents tvRifiuti As System.Windows.Forms.TreeView
    Friend WithEvents dsADR As Jallavik.ADR.Datasets.adrfuDataSet
    Friend WithEvents panCER As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCER As System.Windows.Forms.TextBox
    Friend WithEvents il16 As System.Windows.Forms.ImageList
    Friend WithEvents comCara As System.Windows.Forms.ComboBox
    Friend WithEvents panONU As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents labAva As System.Windows.Forms.LinkLabel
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
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClasse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colONU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colONU2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClasse2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClassificazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDisposizioni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtaLimitate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtaEsenti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGalleria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKemler As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents labAvaHP As System.Windows.Forms.LinkLabel
    Friend WithEvents panCara1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanCara2 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
