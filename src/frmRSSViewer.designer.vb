<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRSSViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRSSViewer))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panTitolo = New System.Windows.Forms.Panel()
        Me.panTitoloNews = New System.Windows.Forms.TableLayoutPanel()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.linkSito = New System.Windows.Forms.LinkLabel()
        Me.labDescription = New System.Windows.Forms.Label()
        Me.picIco = New System.Windows.Forms.PictureBox()
        Me.grdNews = New System.Windows.Forms.DataGridView()
        Me.colIcona = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colPubDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLink = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.panTitolo.SuspendLayout()
        Me.panTitoloNews.SuspendLayout()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdNews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panTitolo
        '
        Me.panTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panTitolo.Controls.Add(Me.panTitoloNews)
        resources.ApplyResources(Me.panTitolo, "panTitolo")
        Me.panTitolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panTitolo.Name = "panTitolo"
        '
        'panTitoloNews
        '
        resources.ApplyResources(Me.panTitoloNews, "panTitoloNews")
        Me.panTitoloNews.Controls.Add(Me.labTitle, 1, 0)
        Me.panTitoloNews.Controls.Add(Me.linkSito, 2, 1)
        Me.panTitoloNews.Controls.Add(Me.labDescription, 1, 1)
        Me.panTitoloNews.Controls.Add(Me.picIco, 0, 0)
        Me.panTitoloNews.Name = "panTitoloNews"
        '
        'labTitle
        '
        Me.labTitle.AutoEllipsis = True
        resources.ApplyResources(Me.labTitle, "labTitle")
        Me.labTitle.BackColor = System.Drawing.Color.Transparent
        Me.panTitoloNews.SetColumnSpan(Me.labTitle, 2)
        Me.labTitle.Name = "labTitle"
        '
        'linkSito
        '
        resources.ApplyResources(Me.linkSito, "linkSito")
        Me.linkSito.BackColor = System.Drawing.Color.Transparent
        Me.linkSito.Name = "linkSito"
        Me.linkSito.TabStop = True
        '
        'labDescription
        '
        resources.ApplyResources(Me.labDescription, "labDescription")
        Me.labDescription.BackColor = System.Drawing.Color.Transparent
        Me.labDescription.Name = "labDescription"
        '
        'picIco
        '
        Me.picIco.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picIco, "picIco")
        Me.picIco.Image = My.Resources.Resources.tbrRSSs32
        Me.picIco.Name = "picIco"
        Me.panTitoloNews.SetRowSpan(Me.picIco, 2)
        Me.picIco.TabStop = False
        '
        'grdNews
        '
        Me.grdNews.AllowUserToAddRows = False
        Me.grdNews.AllowUserToDeleteRows = False
        Me.grdNews.AllowUserToResizeRows = False
        Me.grdNews.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdNews.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdNews.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdNews.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIcona, Me.colPubDate, Me.colTitolo, Me.colLink})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdNews.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.grdNews, "grdNews")
        Me.grdNews.GridColor = System.Drawing.SystemColors.Control
        Me.grdNews.MultiSelect = False
        Me.grdNews.Name = "grdNews"
        Me.grdNews.ReadOnly = True
        Me.grdNews.RowHeadersVisible = False
        Me.grdNews.RowTemplate.Height = 32
        Me.grdNews.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdNews.ShowCellErrors = False
        Me.grdNews.ShowEditingIcon = False
        Me.grdNews.ShowRowErrors = False
        '
        'colIcona
        '
        resources.ApplyResources(Me.colIcona, "colIcona")
        Me.colIcona.Image = My.Resources.Resources.URLs24
        Me.colIcona.Name = "colIcona"
        Me.colIcona.ReadOnly = True
        Me.colIcona.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colPubDate
        '
        resources.ApplyResources(Me.colPubDate, "colPubDate")
        Me.colPubDate.Name = "colPubDate"
        Me.colPubDate.ReadOnly = True
        '
        'colTitolo
        '
        Me.colTitolo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colTitolo, "colTitolo")
        Me.colTitolo.Name = "colTitolo"
        Me.colTitolo.ReadOnly = True
        '
        'colLink
        '
        resources.ApplyResources(Me.colLink, "colLink")
        Me.colLink.Name = "colLink"
        Me.colLink.ReadOnly = True
        Me.colLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colLink.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'frmRSSViewer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdNews)
        Me.Controls.Add(Me.panTitolo)
        Me.Name = "frmRSSViewer"
        Me.panTitolo.ResumeLayout(False)
        Me.panTitoloNews.ResumeLayout(False)
        Me.panTitoloNews.PerformLayout()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdNews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panTitolo As System.Windows.Forms.Panel
    Friend WithEvents labDescription As System.Windows.Forms.Label
    Friend WithEvents picIco As System.Windows.Forms.PictureBox
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents grdNews As System.Windows.Forms.DataGridView
    Friend WithEvents linkSito As System.Windows.Forms.LinkLabel
    Friend WithEvents colIcona As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colPubDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLink As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents panTitoloNews As System.Windows.Forms.TableLayoutPanel
End Class
