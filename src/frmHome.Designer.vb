<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHome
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHome))
        Me.picIco = New System.Windows.Forms.PictureBox()
        Me.cheShowMe = New System.Windows.Forms.CheckBox()
        Me.lisRecenti = New BrightIdeasSoftware.ObjectListView()
        Me.colCI = New BrightIdeasSoftware.OLVColumn()
        Me.colLastModified = New BrightIdeasSoftware.OLVColumn()
        Me.il32 = New System.Windows.Forms.ImageList(Me.components)
        Me.colData = New BrightIdeasSoftware.OLVColumn()
        Me.colAzienda = New BrightIdeasSoftware.OLVColumn()
        Me.labNewCER = New System.Windows.Forms.Label()
        Me.picNewCER = New System.Windows.Forms.PictureBox()
        Me.picNewONU = New System.Windows.Forms.PictureBox()
        Me.labNewONU = New System.Windows.Forms.Label()
        Me.picNewESE = New System.Windows.Forms.PictureBox()
        Me.labNewESE = New System.Windows.Forms.Label()
        Me.picArchivioCER = New System.Windows.Forms.PictureBox()
        Me.picArchivioONU = New System.Windows.Forms.PictureBox()
        Me.picArchivioESE = New System.Windows.Forms.PictureBox()
        Me.labArchivioCER = New System.Windows.Forms.Label()
        Me.labArchivioONU = New System.Windows.Forms.Label()
        Me.labArchivioESE = New System.Windows.Forms.Label()
        Me.panMain = New System.Windows.Forms.TableLayoutPanel()
        Me.labRubrica = New System.Windows.Forms.Label()
        Me.picRubrica = New System.Windows.Forms.PictureBox()
        Me.labArchivioCLA = New System.Windows.Forms.Label()
        Me.picArchivioCLA = New System.Windows.Forms.PictureBox()
        Me.labReportONU = New System.Windows.Forms.Label()
        Me.picReportONU = New System.Windows.Forms.PictureBox()
        Me.labInfoRSS = New System.Windows.Forms.Label()
        Me.labInfoEti = New System.Windows.Forms.Label()
        Me.labInfoNor = New System.Windows.Forms.Label()
        Me.picInfoRSS = New System.Windows.Forms.PictureBox()
        Me.picInfoEti = New System.Windows.Forms.PictureBox()
        Me.picInfoNor = New System.Windows.Forms.PictureBox()
        Me.timUPD = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picFooter = New System.Windows.Forms.PictureBox()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lisRecenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNewCER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNewONU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNewESE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArchivioCER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArchivioONU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArchivioESE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMain.SuspendLayout()
        CType(Me.picRubrica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArchivioCLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReportONU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfoRSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfoEti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfoNor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.picFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picIco
        '
        resources.ApplyResources(Me.picIco, "picIco")
        Me.picIco.BackColor = System.Drawing.Color.Transparent
        Me.picIco.Image = My.Resources.Resources.homeHeader
        Me.picIco.Name = "picIco"
        Me.picIco.TabStop = False
        '
        'cheShowMe
        '
        resources.ApplyResources(Me.cheShowMe, "cheShowMe")
        Me.cheShowMe.BackColor = System.Drawing.Color.Transparent
        Me.cheShowMe.Checked = My.MySettings.Default.MostraFrmHome
        Me.cheShowMe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cheShowMe.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "MostraFrmHome", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cheShowMe.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.cheShowMe.Name = "cheShowMe"
        Me.cheShowMe.TabStop = False
        Me.cheShowMe.UseVisualStyleBackColor = False
        '
        'lisRecenti
        '
        resources.ApplyResources(Me.lisRecenti, "lisRecenti")
        Me.lisRecenti.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lisRecenti.AllColumns.Add(Me.colCI)
        Me.lisRecenti.AllColumns.Add(Me.colLastModified)
        Me.lisRecenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lisRecenti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lisRecenti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCI, Me.colLastModified})
        Me.lisRecenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.lisRecenti.ForeColor = System.Drawing.Color.White
        Me.lisRecenti.FullRowSelect = True
        Me.lisRecenti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lisRecenti.HeaderUsesThemes = False
        Me.lisRecenti.HighlightBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lisRecenti.HoverSelection = True
        Me.lisRecenti.LargeImageList = Me.il32
        Me.lisRecenti.MultiSelect = False
        Me.lisRecenti.Name = "lisRecenti"
        Me.lisRecenti.OverlayImage.Transparency = CType(255, Byte)
        Me.lisRecenti.OverlayText.Text = resources.GetString("resource.Text")
        Me.lisRecenti.ShowFilterMenuOnRightClick = False
        Me.lisRecenti.ShowHeaderInAllViews = False
        Me.lisRecenti.ShowItemToolTips = True
        Me.lisRecenti.ShowSortIndicators = False
        Me.lisRecenti.SortGroupItemsByPrimaryColumn = False
        Me.lisRecenti.TileSize = New System.Drawing.Size(200, 40)
        Me.lisRecenti.UnfocusedHighlightBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lisRecenti.UseCompatibleStateImageBehavior = False
        Me.lisRecenti.UseCustomSelectionColors = True
        Me.lisRecenti.UseExplorerTheme = True
        Me.lisRecenti.UseFilterIndicator = False
        Me.lisRecenti.UseHotItem = True
        Me.lisRecenti.View = System.Windows.Forms.View.Tile
        '
        'colCI
        '
        Me.colCI.AspectName = "CI"
        Me.colCI.Groupable = False
        resources.ApplyResources(Me.colCI, "colCI")
        Me.colCI.Hideable = False
        Me.colCI.IsTileViewColumn = True
        '
        'colLastModified
        '
        Me.colLastModified.AspectName = "LastModified"
        resources.ApplyResources(Me.colLastModified, "colLastModified")
        Me.colLastModified.Hideable = False
        Me.colLastModified.IsTileViewColumn = True
        '
        'il32
        '
        Me.il32.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.il32, "il32")
        Me.il32.TransparentColor = System.Drawing.Color.Transparent
        '
        'colData
        '
        resources.ApplyResources(Me.colData, "colData")
        '
        'colAzienda
        '
        resources.ApplyResources(Me.colAzienda, "colAzienda")
        '
        'labNewCER
        '
        resources.ApplyResources(Me.labNewCER, "labNewCER")
        Me.labNewCER.BackColor = System.Drawing.Color.Transparent
        Me.labNewCER.Name = "labNewCER"
        '
        'picNewCER
        '
        resources.ApplyResources(Me.picNewCER, "picNewCER")
        Me.picNewCER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNewCER.Image = My.Resources.Resources.homeNewCER72
        Me.picNewCER.Name = "picNewCER"
        Me.picNewCER.TabStop = False
        '
        'picNewONU
        '
        resources.ApplyResources(Me.picNewONU, "picNewONU")
        Me.picNewONU.BackColor = System.Drawing.Color.Transparent
        Me.picNewONU.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNewONU.Image = My.Resources.Resources.homeNewONU72
        Me.picNewONU.Name = "picNewONU"
        Me.picNewONU.TabStop = False
        '
        'labNewONU
        '
        resources.ApplyResources(Me.labNewONU, "labNewONU")
        Me.labNewONU.BackColor = System.Drawing.Color.Transparent
        Me.labNewONU.Name = "labNewONU"
        '
        'picNewESE
        '
        resources.ApplyResources(Me.picNewESE, "picNewESE")
        Me.picNewESE.BackColor = System.Drawing.Color.Transparent
        Me.picNewESE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picNewESE.Image = My.Resources.Resources.homeNewESE72
        Me.picNewESE.Name = "picNewESE"
        Me.picNewESE.TabStop = False
        '
        'labNewESE
        '
        resources.ApplyResources(Me.labNewESE, "labNewESE")
        Me.labNewESE.BackColor = System.Drawing.Color.Transparent
        Me.labNewESE.Name = "labNewESE"
        '
        'picArchivioCER
        '
        resources.ApplyResources(Me.picArchivioCER, "picArchivioCER")
        Me.picArchivioCER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picArchivioCER.Image = My.Resources.Resources.homeArchCER72
        Me.picArchivioCER.Name = "picArchivioCER"
        Me.picArchivioCER.TabStop = False
        '
        'picArchivioONU
        '
        resources.ApplyResources(Me.picArchivioONU, "picArchivioONU")
        Me.picArchivioONU.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picArchivioONU.Image = My.Resources.Resources.homeArchONU72
        Me.picArchivioONU.Name = "picArchivioONU"
        Me.picArchivioONU.TabStop = False
        '
        'picArchivioESE
        '
        resources.ApplyResources(Me.picArchivioESE, "picArchivioESE")
        Me.picArchivioESE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picArchivioESE.Image = My.Resources.Resources.homeArchESE72
        Me.picArchivioESE.Name = "picArchivioESE"
        Me.picArchivioESE.TabStop = False
        '
        'labArchivioCER
        '
        resources.ApplyResources(Me.labArchivioCER, "labArchivioCER")
        Me.labArchivioCER.BackColor = System.Drawing.Color.Transparent
        Me.labArchivioCER.Name = "labArchivioCER"
        '
        'labArchivioONU
        '
        resources.ApplyResources(Me.labArchivioONU, "labArchivioONU")
        Me.labArchivioONU.BackColor = System.Drawing.Color.Transparent
        Me.labArchivioONU.Name = "labArchivioONU"
        '
        'labArchivioESE
        '
        resources.ApplyResources(Me.labArchivioESE, "labArchivioESE")
        Me.labArchivioESE.BackColor = System.Drawing.Color.Transparent
        Me.labArchivioESE.Name = "labArchivioESE"
        '
        'panMain
        '
        resources.ApplyResources(Me.panMain, "panMain")
        Me.panMain.BackColor = System.Drawing.Color.Transparent
        Me.panMain.Controls.Add(Me.labRubrica, 2, 5)
        Me.panMain.Controls.Add(Me.picRubrica, 2, 4)
        Me.panMain.Controls.Add(Me.labArchivioCLA, 2, 3)
        Me.panMain.Controls.Add(Me.picArchivioCLA, 2, 2)
        Me.panMain.Controls.Add(Me.labReportONU, 2, 1)
        Me.panMain.Controls.Add(Me.picReportONU, 2, 0)
        Me.panMain.Controls.Add(Me.labInfoRSS, 3, 5)
        Me.panMain.Controls.Add(Me.labInfoEti, 1, 5)
        Me.panMain.Controls.Add(Me.labInfoNor, 0, 5)
        Me.panMain.Controls.Add(Me.picInfoRSS, 3, 4)
        Me.panMain.Controls.Add(Me.picInfoEti, 1, 4)
        Me.panMain.Controls.Add(Me.picInfoNor, 0, 4)
        Me.panMain.Controls.Add(Me.labArchivioESE, 3, 3)
        Me.panMain.Controls.Add(Me.labArchivioONU, 0, 3)
        Me.panMain.Controls.Add(Me.labArchivioCER, 1, 3)
        Me.panMain.Controls.Add(Me.picArchivioESE, 3, 2)
        Me.panMain.Controls.Add(Me.picArchivioONU, 0, 2)
        Me.panMain.Controls.Add(Me.picArchivioCER, 1, 2)
        Me.panMain.Controls.Add(Me.labNewESE, 3, 1)
        Me.panMain.Controls.Add(Me.picNewESE, 3, 0)
        Me.panMain.Controls.Add(Me.labNewONU, 0, 1)
        Me.panMain.Controls.Add(Me.picNewONU, 0, 0)
        Me.panMain.Controls.Add(Me.picNewCER, 1, 0)
        Me.panMain.Controls.Add(Me.labNewCER, 1, 1)
        Me.panMain.Name = "panMain"
        '
        'labRubrica
        '
        resources.ApplyResources(Me.labRubrica, "labRubrica")
        Me.labRubrica.BackColor = System.Drawing.Color.Transparent
        Me.labRubrica.Name = "labRubrica"
        '
        'picRubrica
        '
        resources.ApplyResources(Me.picRubrica, "picRubrica")
        Me.picRubrica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picRubrica.Image = My.Resources.Resources.homeRubrica72
        Me.picRubrica.Name = "picRubrica"
        Me.picRubrica.TabStop = False
        '
        'labArchivioCLA
        '
        resources.ApplyResources(Me.labArchivioCLA, "labArchivioCLA")
        Me.labArchivioCLA.BackColor = System.Drawing.Color.Transparent
        Me.labArchivioCLA.Name = "labArchivioCLA"
        '
        'picArchivioCLA
        '
        resources.ApplyResources(Me.picArchivioCLA, "picArchivioCLA")
        Me.picArchivioCLA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picArchivioCLA.Image = My.Resources.Resources.homeArchCLA72
        Me.picArchivioCLA.Name = "picArchivioCLA"
        Me.picArchivioCLA.TabStop = False
        '
        'labReportONU
        '
        resources.ApplyResources(Me.labReportONU, "labReportONU")
        Me.labReportONU.BackColor = System.Drawing.Color.Transparent
        Me.labReportONU.Name = "labReportONU"
        '
        'picReportONU
        '
        resources.ApplyResources(Me.picReportONU, "picReportONU")
        Me.picReportONU.BackColor = System.Drawing.Color.Transparent
        Me.picReportONU.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picReportONU.Image = My.Resources.Resources.homeNewRPT72
        Me.picReportONU.Name = "picReportONU"
        Me.picReportONU.TabStop = False
        '
        'labInfoRSS
        '
        resources.ApplyResources(Me.labInfoRSS, "labInfoRSS")
        Me.labInfoRSS.BackColor = System.Drawing.Color.Transparent
        Me.labInfoRSS.Name = "labInfoRSS"
        '
        'labInfoEti
        '
        resources.ApplyResources(Me.labInfoEti, "labInfoEti")
        Me.labInfoEti.BackColor = System.Drawing.Color.Transparent
        Me.labInfoEti.Name = "labInfoEti"
        '
        'labInfoNor
        '
        resources.ApplyResources(Me.labInfoNor, "labInfoNor")
        Me.labInfoNor.BackColor = System.Drawing.Color.Transparent
        Me.labInfoNor.Name = "labInfoNor"
        '
        'picInfoRSS
        '
        resources.ApplyResources(Me.picInfoRSS, "picInfoRSS")
        Me.picInfoRSS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picInfoRSS.Image = My.Resources.Resources.homeRSS72
        Me.picInfoRSS.Name = "picInfoRSS"
        Me.picInfoRSS.TabStop = False
        '
        'picInfoEti
        '
        resources.ApplyResources(Me.picInfoEti, "picInfoEti")
        Me.picInfoEti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picInfoEti.Image = My.Resources.Resources.homeETI72
        Me.picInfoEti.Name = "picInfoEti"
        Me.picInfoEti.TabStop = False
        '
        'picInfoNor
        '
        resources.ApplyResources(Me.picInfoNor, "picInfoNor")
        Me.picInfoNor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picInfoNor.Image = My.Resources.Resources.homeNOR72
        Me.picInfoNor.Name = "picInfoNor"
        Me.picInfoNor.TabStop = False
        '
        'timUPD
        '
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'picFooter
        '
        resources.ApplyResources(Me.picFooter, "picFooter")
        Me.picFooter.Image = My.Resources.Resources.homeFooter
        Me.picFooter.Name = "picFooter"
        Me.picFooter.TabStop = False
        '
        'frmHome
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Controls.Add(Me.picFooter)
        Me.Controls.Add(Me.cheShowMe)
        Me.Controls.Add(Me.picIco)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panMain)
        Me.Controls.Add(Me.lisRecenti)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmHome"
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lisRecenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNewCER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNewONU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNewESE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArchivioCER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArchivioONU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArchivioESE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMain.ResumeLayout(False)
        CType(Me.picRubrica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArchivioCLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReportONU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfoRSS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfoEti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfoNor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.picFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents picIco As System.Windows.Forms.PictureBox
    Friend WithEvents cheShowMe As CheckBox
    Friend WithEvents lisRecenti As BrightIdeasSoftware.ObjectListView
    Friend WithEvents colData As BrightIdeasSoftware.OLVColumn
    Friend WithEvents colAzienda As BrightIdeasSoftware.OLVColumn
    Friend WithEvents il32 As ImageList
    Friend WithEvents labNewCER As Label
    Friend WithEvents picNewCER As PictureBox
    Friend WithEvents picNewONU As PictureBox
    Friend WithEvents labNewONU As Label
    Friend WithEvents picNewESE As PictureBox
    Friend WithEvents labNewESE As Label
    Friend WithEvents picArchivioCER As PictureBox
    Friend WithEvents picArchivioONU As PictureBox
    Friend WithEvents picArchivioESE As PictureBox
    Friend WithEvents labArchivioCER As Label
    Friend WithEvents labArchivioONU As Label
    Friend WithEvents labArchivioESE As Label
    Friend WithEvents panMain As TableLayoutPanel
    Friend WithEvents picInfoEti As PictureBox
    Friend WithEvents picInfoNor As PictureBox
    Friend WithEvents labInfoRSS As Label
    Friend WithEvents labInfoEti As Label
    Friend WithEvents labInfoNor As Label
    Friend WithEvents picInfoRSS As PictureBox
    Private WithEvents timUPD As Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labRubrica As Label
    Friend WithEvents picRubrica As PictureBox
    Friend WithEvents labArchivioCLA As Label
    Friend WithEvents picArchivioCLA As PictureBox
    Friend WithEvents labReportONU As Label
    Friend WithEvents picReportONU As PictureBox
    Friend WithEvents colCI As BrightIdeasSoftware.OLVColumn
    Friend WithEvents colLastModified As BrightIdeasSoftware.OLVColumn
    Friend WithEvents picFooter As PictureBox
End Class
