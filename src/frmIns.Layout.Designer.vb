' Designer body of frmIns (creates and lays out the controls and components that the other three parts declare).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIns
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AdrfuDataSet = New Jallavik.ADR.Datasets.adrfuDataSet()
        Me.EtichettaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AdrTipoReportBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AdrLocaleReportBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AdrLocaleReport2009BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.diaOpen = New System.Windows.Forms.OpenFileDialog()
        Me.diaOpenXML = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Dim tlpEtichetta As New System.Windows.Forms.TableLayoutPanel()
        Dim tlpTipoReport As New System.Windows.Forms.TableLayoutPanel()
        Dim tlpRighe As New System.Windows.Forms.TableLayoutPanel()
        Dim tlpTraduzione As New System.Windows.Forms.TableLayoutPanel()
        Dim flpTema As New System.Windows.Forms.FlowLayoutPanel()
        Dim tbrTema As New System.Windows.Forms.ToolStrip()
        Dim grdRighe As New System.Windows.Forms.DataGridView()

        Me.EtichettaBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.EtichettaBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()

        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()

        Me.BindingNavigator2 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem2 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem2 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.buSaveLocalReport = New System.Windows.Forms.ToolStripButton()

        Me.BindingNavigator3 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem3 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem3 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem3 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem3 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem3 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem3 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem3 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()

        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()

        Me.IDTextBox = New System.Windows.Forms.TextBox()
        Me.CITextBox = New System.Windows.Forms.TextBox()
        Me.NomeTextBox = New System.Windows.Forms.TextBox()
        Me.DSTextBox = New System.Windows.Forms.TextBox()
        Me.ImmaginePictureBox = New System.Windows.Forms.PictureBox()
        Me.ImmaginePRWPictureBox = New System.Windows.Forms.PictureBox()

        Me.IDTextBox1 = New System.Windows.Forms.TextBox()
        Me.CITextBox1 = New System.Windows.Forms.TextBox()
        Me.OrdineTextBox = New System.Windows.Forms.TextBox()
        Me.TipoTextBox = New System.Windows.Forms.TextBox()
        Me.DSTextBox1 = New System.Windows.Forms.TextBox()
        Me.NomeReportTextBox = New System.Windows.Forms.TextBox()
        Me.VisibileTextBox = New System.Windows.Forms.TextBox()
        Me.OggettoPictureBox = New System.Windows.Forms.PictureBox()

        Me.IDTextBox2 = New System.Windows.Forms.TextBox()
        Me.LocaleTextBox = New System.Windows.Forms.TextBox()
        Me.IDReportTextBox = New System.Windows.Forms.TextBox()
        Me.Campo010TextBox = New System.Windows.Forms.TextBox()
        Me.Campo020TextBox = New System.Windows.Forms.TextBox()
        Me.Campo030TextBox = New System.Windows.Forms.TextBox()
        Me.Campo040TextBox = New System.Windows.Forms.TextBox()
        Me.Campo050TextBox = New System.Windows.Forms.TextBox()
        Me.Campo060TextBox = New System.Windows.Forms.TextBox()
        Me.Campo070TextBox = New System.Windows.Forms.TextBox()
        Me.Campo080TextBox = New System.Windows.Forms.TextBox()
        Me.Campo090TextBox = New System.Windows.Forms.TextBox()
        Me.Campo100TextBox = New System.Windows.Forms.TextBox()
        Me.Campo110TextBox = New System.Windows.Forms.TextBox()
        Me.Campo120TextBox = New System.Windows.Forms.TextBox()
        Me.Campo130TextBox = New System.Windows.Forms.TextBox()
        Me.Campo140TextBox = New System.Windows.Forms.TextBox()
        Me.Campo150TextBox = New System.Windows.Forms.TextBox()
        Me.Campo160TextBox = New System.Windows.Forms.TextBox()
        Me.Campo170TextBox = New System.Windows.Forms.TextBox()
        Me.Campo180TextBox = New System.Windows.Forms.TextBox()
        Me.Campo190TextBox = New System.Windows.Forms.TextBox()
        Me.Campo200TextBox = New System.Windows.Forms.TextBox()
        Me.Campo210TextBox = New System.Windows.Forms.TextBox()
        Me.Campo220TextBox = New System.Windows.Forms.TextBox()
        Me.Campo230TextBox = New System.Windows.Forms.TextBox()
        Me.Campo240TextBox = New System.Windows.Forms.TextBox()
        Me.Campo250TextBox = New System.Windows.Forms.TextBox()
        Me.Campo260TextBox = New System.Windows.Forms.TextBox()
        Me.Campo270TextBox = New System.Windows.Forms.TextBox()
        Me.Campo280TextBox = New System.Windows.Forms.TextBox()
        Me.Campo290TextBox = New System.Windows.Forms.TextBox()
        Me.Campo300TextBox = New System.Windows.Forms.TextBox()
        Me.Campo310TextBox = New System.Windows.Forms.TextBox()
        Me.Campo320TextBox = New System.Windows.Forms.TextBox()
        Me.Campo330TextBox = New System.Windows.Forms.TextBox()
        Me.Campo340TextBox = New System.Windows.Forms.TextBox()
        Me.Campo350TextBox = New System.Windows.Forms.TextBox()
        Me.Campo360TextBox = New System.Windows.Forms.TextBox()
        Me.Campo370TextBox = New System.Windows.Forms.TextBox()
        Me.Campo380TextBox = New System.Windows.Forms.TextBox()
        Me.Campo381TextBox = New System.Windows.Forms.TextBox()
        Me.Campo382TextBox = New System.Windows.Forms.TextBox()
        Me.Campo390TextBox = New System.Windows.Forms.TextBox()
        Me.Campo400TextBox = New System.Windows.Forms.TextBox()
        Me.Campo410TextBox = New System.Windows.Forms.TextBox()
        Me.Campo420TextBox = New System.Windows.Forms.TextBox()
        Me.rtf330 = New Jallavik.Framework.UI.RTF.rtfEditor()
        Me.rtf360 = New Jallavik.Framework.UI.RTF.rtfEditor()
        Me.rtf390 = New Jallavik.Framework.UI.RTF.rtfEditor()
        Me.rtf410 = New Jallavik.Framework.UI.RTF.rtfEditor()
        Me.rtf420 = New Jallavik.Framework.UI.RTF.rtfEditor()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()

        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDTextBox3 = New System.Windows.Forms.TextBox()
        Me.LocaleTextBox1 = New System.Windows.Forms.TextBox()
        Me.IDReportTextBox1 = New System.Windows.Forms.TextBox()
        Me.Etichetta1TextBox = New System.Windows.Forms.TextBox()
        Me.Etichetta2TextBox = New System.Windows.Forms.TextBox()
        Me.Etichetta3TextBox = New System.Windows.Forms.TextBox()
        Me.Etichetta4TextBox = New System.Windows.Forms.TextBox()
        Me.Etichetta5TextBox = New System.Windows.Forms.TextBox()
        Me.Campo010TextBox1 = New System.Windows.Forms.TextBox()
        Me.Campo020TextBox1 = New System.Windows.Forms.TextBox()
        Me.Campo030TextBox1 = New System.Windows.Forms.TextBox()

        Me.UcMsgBoxEditor1 = New Jallavik.Framework.App.ucMsgBoxEditor()

        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTableName = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtLocale = New System.Windows.Forms.TextBox()
        Me.buTranslate = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'EtichettaBindingSource
        '
        Me.EtichettaBindingSource.DataMember = "Etichetta"
        Me.EtichettaBindingSource.DataSource = Me.AdrfuDataSet
        '
        'diaOpen
        '
        Me.diaOpen.Filter = "Immagini|*.png;*.jpg;*.jpeg;*.gif;*.bmp"
        '
        'TabPage1: labels table
        '
        priNavigator(Me.EtichettaBindingNavigator, Me.EtichettaBindingSource, Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, _
                     Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, _
                     Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, _
                     Me.BindingNavigatorDeleteItem, Me.EtichettaBindingNavigatorSaveItem)
        Me.EtichettaBindingNavigatorSaveItem.Text = "Salva"
        priFieldTable(tlpEtichetta)
        priAddField(tlpEtichetta, Me.EtichettaBindingSource, "ID", Me.IDTextBox)
        priAddField(tlpEtichetta, Me.EtichettaBindingSource, "CI", Me.CITextBox, "Codice")
        priAddField(tlpEtichetta, Me.EtichettaBindingSource, "Nome", Me.NomeTextBox)
        priAddField(tlpEtichetta, Me.EtichettaBindingSource, "DS", Me.DSTextBox, "Descrizione")
        priAddField(tlpEtichetta, Me.EtichettaBindingSource, "Immagine", Me.ImmaginePictureBox)
        priAddField(tlpEtichetta, Me.EtichettaBindingSource, "ImmaginePRW", Me.ImmaginePRWPictureBox, "Anteprima")
        Me.TabPage1.Text = "Etichette"
        Me.TabPage1.Controls.Add(tlpEtichetta)
        Me.TabPage1.Controls.Add(Me.EtichettaBindingNavigator)
        '
        'TabPage2: report types (no table of the dataset holds them, so the fields stay unbound)
        '
        priNavigator(Me.BindingNavigator1, Me.AdrTipoReportBindingSource, Me.BindingNavigatorMoveFirstItem1, Me.BindingNavigatorMovePreviousItem1, _
                     Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator4, _
                     Me.BindingNavigatorMoveNextItem1, Me.BindingNavigatorMoveLastItem1, Me.BindingNavigatorSeparator5, Me.BindingNavigatorAddNewItem1, _
                     Me.BindingNavigatorDeleteItem1, Me.ToolStripButton1)
        Me.ToolStripButton1.Text = "Conferma"
        priFieldTable(tlpTipoReport)
        priAddField(tlpTipoReport, Nothing, "ID", Me.IDTextBox1)
        priAddField(tlpTipoReport, Nothing, "CI", Me.CITextBox1, "Codice")
        priAddField(tlpTipoReport, Nothing, "Ordine", Me.OrdineTextBox)
        priAddField(tlpTipoReport, Nothing, "Tipo", Me.TipoTextBox)
        priAddField(tlpTipoReport, Nothing, "DS", Me.DSTextBox1, "Descrizione")
        priAddField(tlpTipoReport, Nothing, "NomeReport", Me.NomeReportTextBox, "Nome report")
        priAddField(tlpTipoReport, Nothing, "Visibile", Me.VisibileTextBox)
        priAddField(tlpTipoReport, Nothing, "Oggetto", Me.OggettoPictureBox)
        Me.TabPage2.Text = "Tipi di report"
        Me.TabPage2.Controls.Add(tlpTipoReport)
        Me.TabPage2.Controls.Add(Me.BindingNavigator1)
        '
        'TabPage3: LocalReport.xml, table adrLocalReport (the binding source gets its data in frmIns_Load)
        '
        priNavigator(Me.BindingNavigator2, Me.AdrLocaleReportBindingSource, Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, _
                     Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, _
                     Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8, Me.BindingNavigatorAddNewItem2, _
                     Me.BindingNavigatorDeleteItem2, Me.ToolStripSeparator1, Me.buSaveLocalReport)
        Me.buSaveLocalReport.Text = "Salva LocalReport.xml"
        priFieldTable(Me.TableLayoutPanel1)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "ID", Me.IDTextBox2)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Locale", Me.LocaleTextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "IDReport", Me.IDReportTextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo010", Me.Campo010TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo020", Me.Campo020TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo030", Me.Campo030TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo040", Me.Campo040TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo050", Me.Campo050TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo060", Me.Campo060TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo070", Me.Campo070TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo080", Me.Campo080TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo090", Me.Campo090TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo100", Me.Campo100TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo110", Me.Campo110TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo120", Me.Campo120TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo130", Me.Campo130TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo140", Me.Campo140TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo150", Me.Campo150TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo160", Me.Campo160TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo170", Me.Campo170TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo180", Me.Campo180TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo190", Me.Campo190TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo200", Me.Campo200TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo210", Me.Campo210TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo220", Me.Campo220TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo230", Me.Campo230TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo240", Me.Campo240TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo250", Me.Campo250TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo260", Me.Campo260TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo270", Me.Campo270TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo280", Me.Campo280TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo290", Me.Campo290TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo300", Me.Campo300TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo310", Me.Campo310TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo320", Me.Campo320TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo330", Me.Campo330TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo340", Me.Campo340TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo350", Me.Campo350TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo360", Me.Campo360TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo370", Me.Campo370TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo380", Me.Campo380TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo381", Me.Campo381TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo382", Me.Campo382TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo390", Me.Campo390TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo400", Me.Campo400TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo410", Me.Campo410TextBox)
        priAddField(Me.TableLayoutPanel1, Me.AdrLocaleReportBindingSource, "Campo420", Me.Campo420TextBox)
        '
        'TabControl2: RTF editors of the formatted texts Campo330-420
        '
        Me.TabPage8.Text = "Campo330"
        Me.TabPage8.Controls.Add(Me.rtf330)
        Me.TabPage9.Text = "Campo360"
        Me.TabPage9.Controls.Add(Me.rtf360)
        Me.TabPage10.Text = "Campo390"
        Me.TabPage10.Controls.Add(Me.rtf390)
        Me.TabPage11.Text = "Campo410"
        Me.TabPage11.Controls.Add(Me.rtf410)
        Me.TabPage12.Text = "Campo420"
        Me.TabPage12.Controls.Add(Me.rtf420)
        Me.rtf330.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtf360.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtf390.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtf410.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtf420.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Controls.Add(Me.TabPage11)
        Me.TabControl2.Controls.Add(Me.TabPage12)
        Me.Button1.Text = "Testo semplice"
        Me.Button1.AutoSize = True
        Me.ToolTip1.SetToolTip(Me.Button1, "Mostra nei riquadri i testi dei campi come testo semplice")
        Me.Button3.Text = "Carica RTF"
        Me.Button3.AutoSize = True
        Me.ToolTip1.SetToolTip(Me.Button3, "Mostra nei riquadri i testi dei campi come testo formattato")
        Me.Button2.Text = "Applica RTF"
        Me.Button2.AutoSize = True
        Me.ToolTip1.SetToolTip(Me.Button2, "Riporta nei campi il testo formattato dei riquadri")
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage3.Text = "Report locali"
        Me.TabPage3.Controls.Add(Me.SplitContainer1)
        Me.TabPage3.Controls.Add(Me.BindingNavigator2)
        '
        'TabPage4: LocalReport.xml, table adrLocalReportRows (the binding source gets its data in frmIns_Load)
        '
        priNavigator(Me.BindingNavigator3, Me.AdrLocaleReport2009BindingSource, Me.BindingNavigatorMoveFirstItem3, Me.BindingNavigatorMovePreviousItem3, _
                     Me.BindingNavigatorSeparator9, Me.BindingNavigatorPositionItem3, Me.BindingNavigatorCountItem3, Me.BindingNavigatorSeparator10, _
                     Me.BindingNavigatorMoveNextItem3, Me.BindingNavigatorMoveLastItem3, Me.BindingNavigatorSeparator11, Me.BindingNavigatorAddNewItem3, _
                     Me.BindingNavigatorDeleteItem3, Me.ToolStripSeparator2, Me.ToolStripButton3)
        Me.ToolStripButton3.Text = "Conferma"
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "ID"
        Me.DataGridViewTextBoxColumn16.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Locale"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Locale"
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "IDReport"
        Me.DataGridViewTextBoxColumn18.HeaderText = "IDReport"
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Campo010"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Campo010"
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "Campo020"
        Me.DataGridViewTextBoxColumn20.HeaderText = "Campo020"
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "Campo030"
        Me.DataGridViewTextBoxColumn21.HeaderText = "Campo030"
        grdRighe.AutoGenerateColumns = False
        grdRighe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, _
            Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21})
        grdRighe.DataSource = Me.AdrLocaleReport2009BindingSource
        grdRighe.Dock = System.Windows.Forms.DockStyle.Fill
        priFieldTable(tlpRighe)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "ID", Me.IDTextBox3)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Locale", Me.LocaleTextBox1)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "IDReport", Me.IDReportTextBox1)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Etichetta1", Me.Etichetta1TextBox)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Etichetta2", Me.Etichetta2TextBox)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Etichetta3", Me.Etichetta3TextBox)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Etichetta4", Me.Etichetta4TextBox)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Etichetta5", Me.Etichetta5TextBox)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Campo010", Me.Campo010TextBox1)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Campo020", Me.Campo020TextBox1)
        priAddField(tlpRighe, Me.AdrLocaleReport2009BindingSource, "Campo030", Me.Campo030TextBox1)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Panel1.Controls.Add(grdRighe)
        Me.SplitContainer2.Panel2.Controls.Add(tlpRighe)
        Me.TabPage4.Text = "Righe report locali"
        Me.TabPage4.Controls.Add(Me.SplitContainer2)
        Me.TabPage4.Controls.Add(Me.BindingNavigator3)
        '
        'TabPage6: message box texts
        '
        Me.UcMsgBoxEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage6.Text = "Messaggi"
        Me.TabPage6.Controls.Add(Me.UcMsgBoxEditor1)
        '
        'TabPage7: translation of LocaleDataSet rows, theme editor and a sample of themed controls
        '
        Me.Label1.Text = "Tabella"
        Me.Label2.Text = "ID"
        Me.Label3.Text = "Locale"
        Me.buTranslate.Text = "Traduci"
        Me.ToolTip1.SetToolTip(Me.buTranslate, "Con un ID traduce quella riga della tabella, altrimenti tutte le righe del locale")
        priFieldTable(tlpTraduzione)
        tlpTraduzione.Dock = System.Windows.Forms.DockStyle.Top
        tlpTraduzione.AutoSize = True
        For Each ctl As System.Windows.Forms.Control In New System.Windows.Forms.Control() {Me.Label1, Me.txtTableName, Me.Label2, Me.txtID, Me.Label3, Me.txtLocale}
            ctl.Anchor = If(TypeOf ctl Is System.Windows.Forms.Label, System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
            tlpTraduzione.Controls.Add(ctl)
        Next
        Me.buTranslate.AutoSize = True
        tlpTraduzione.Controls.Add(Me.buTranslate, 1, 3)
        Me.ToolStripButton6.Text = "Editor dei temi"
        tbrTema.Items.Add(Me.ToolStripButton6)
        flpTema.Dock = System.Windows.Forms.DockStyle.Fill
        flpTema.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.TextBox1, Me.ProgressBar1, Me.PictureBox2, Me.TextBox2, Me.TreeView1})
        Me.TabPage7.Text = "Traduzione e temi"
        Me.TabPage7.Controls.Add(flpTema)
        Me.TabPage7.Controls.Add(tbrTema)
        Me.TabPage7.Controls.Add(tlpTraduzione)
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        '
        'frmIns
        '
        Me.ClientSize = New System.Drawing.Size(900, 650)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmIns"
        Me.Text = "Manutenzione dati"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Puts the items in a binding navigator in the usual order (first, previous, separator, position, count,
    ''' separator, next, last, separator, add, delete, then the form's own items) and wires it to its binding source; add
    ''' then moves to the new row (last), which Mono's BindingSource.AddNew does not.
    ''' </summary>
    Private Shared Sub priNavigator(ByVal nav As System.Windows.Forms.BindingNavigator, ByVal bs As System.Windows.Forms.BindingSource, _
                                    ByVal ParamArray items() As System.Windows.Forms.ToolStripItem)
        items(3).AutoSize = False
        items(3).Size = New System.Drawing.Size(50, 23)
        nav.Items.AddRange(items)
        items(0).Text = "|<"
        items(1).Text = "<"
        items(6).Text = ">"
        items(7).Text = ">|"
        items(9).Text = "Nuovo"
        items(10).Text = "Elimina"
        nav.MoveFirstItem = items(0)
        nav.MovePreviousItem = items(1)
        nav.PositionItem = items(3)
        nav.CountItem = items(4)
        nav.CountItemFormat = "di {0}"
        nav.MoveNextItem = items(6)
        nav.MoveLastItem = items(7)
        nav.AddNewItem = items(9)
        AddHandler items(9).Click, Sub() bs.Position = bs.Count - 1
        nav.DeleteItem = items(10)
        nav.BindingSource = bs
    End Sub

    ''' <summary>A two-column table (caption, field) filling its container and scrolling when it is too long.</summary>
    Private Shared Sub priFieldTable(ByVal tlp As System.Windows.Forms.TableLayoutPanel)
        tlp.Dock = System.Windows.Forms.DockStyle.Fill
        tlp.AutoScroll = True
        tlp.ColumnCount = 2
        tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100))
    End Sub

    ''' <summary>
    ''' Adds a caption and a field in the next row of a field table. The field shows column sColumn of bs (a
    ''' picture box its image, a text box its text; the Campo… columns hold long texts), or stays unbound when bs
    ''' is Nothing. A typed text reaches the row at once, so the save buttons' EndEdit takes it even where
    ''' Form.Validate does not commit the focused control (Mono).
    ''' </summary>
    Private Shared Sub priAddField(ByVal tlp As System.Windows.Forms.TableLayoutPanel, ByVal bs As System.Windows.Forms.BindingSource, _
                                   ByVal sColumn As String, ByVal ctl As System.Windows.Forms.Control, Optional ByVal sCaption As String = Nothing)
        tlp.Controls.Add(New System.Windows.Forms.Label With {.Text = If(sCaption, sColumn), .AutoSize = True, .Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)})
        ctl.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        If TypeOf ctl Is System.Windows.Forms.PictureBox Then
            CType(ctl, System.Windows.Forms.PictureBox).SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
            CType(ctl, System.Windows.Forms.PictureBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ctl.Height = 100
        ElseIf sColumn.StartsWith("Campo") Then
            CType(ctl, System.Windows.Forms.TextBox).Multiline = True
            CType(ctl, System.Windows.Forms.TextBox).ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            ctl.Height = 48
        End If
        tlp.Controls.Add(ctl)
        If bs IsNot Nothing Then ctl.DataBindings.Add(If(TypeOf ctl Is System.Windows.Forms.PictureBox, "Image", "Text"), bs, sColumn, True, _
                                                      System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged)
    End Sub

End Class
