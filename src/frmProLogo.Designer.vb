<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProLogo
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
        Dim labID As System.Windows.Forms.Label
        Dim labCI As System.Windows.Forms.Label
        Dim labImageWD As System.Windows.Forms.Label
        Dim labImageHG As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProLogo))
        Me.panTitolo = New System.Windows.Forms.Panel
        Me.picIco = New System.Windows.Forms.PictureBox
        Me.labJunk = New System.Windows.Forms.Label
        Me.buOk = New System.Windows.Forms.Button
        Me.buCancel = New System.Windows.Forms.Button
        Me.txtID = New System.Windows.Forms.TextBox
        Me.txtCI = New System.Windows.Forms.TextBox
        Me.txtDS = New System.Windows.Forms.TextBox
        Me.txtImageWD = New System.Windows.Forms.TextBox
        Me.txtImageHG = New System.Windows.Forms.TextBox
        Me.fraLogo = New System.Windows.Forms.GroupBox
        Me.panMain = New System.Windows.Forms.TableLayoutPanel
        Me.grdLogo = New Jallavik.Framework.UI.ucDataListView
        Me.panPreview = New System.Windows.Forms.Panel
        Me.picOggetto = New System.Windows.Forms.PictureBox
        Me.panDetails = New System.Windows.Forms.TableLayoutPanel
        Me.barLogo = New System.Windows.Forms.ToolStrip
        Me.buAddLogo = New System.Windows.Forms.ToolStripButton
        Me.buNullLogo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.buDelLogo = New System.Windows.Forms.ToolStripButton
        Me.diaOpen = New System.Windows.Forms.OpenFileDialog
        labID = New System.Windows.Forms.Label
        labCI = New System.Windows.Forms.Label
        labImageWD = New System.Windows.Forms.Label
        labImageHG = New System.Windows.Forms.Label
        Me.panTitolo.SuspendLayout()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraLogo.SuspendLayout()
        Me.panMain.SuspendLayout()
        CType(Me.grdLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panPreview.SuspendLayout()
        CType(Me.picOggetto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panDetails.SuspendLayout()
        Me.barLogo.SuspendLayout()
        Me.SuspendLayout()
        '
        'labID
        '
        resources.ApplyResources(labID, "labID")
        labID.Name = "labID"
        '
        'labCI
        '
        resources.ApplyResources(labCI, "labCI")
        labCI.Name = "labCI"
        '
        'labImageWD
        '
        resources.ApplyResources(labImageWD, "labImageWD")
        labImageWD.Name = "labImageWD"
        '
        'labImageHG
        '
        resources.ApplyResources(labImageHG, "labImageHG")
        labImageHG.Name = "labImageHG"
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
        Me.picIco.Image = My.Resources.Resources.frmProLogos32
        Me.picIco.Name = "picIco"
        Me.picIco.TabStop = False
        '
        'labJunk
        '
        resources.ApplyResources(Me.labJunk, "labJunk")
        Me.labJunk.BackColor = System.Drawing.Color.Transparent
        Me.labJunk.Name = "labJunk"
        '
        'buOk
        '
        resources.ApplyResources(Me.buOk, "buOk")
        Me.buOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buOk.Name = "buOk"
        Me.buOk.UseVisualStyleBackColor = True
        '
        'buCancel
        '
        resources.ApplyResources(Me.buCancel, "buCancel")
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buCancel.Name = "buCancel"
        Me.buCancel.UseVisualStyleBackColor = True
        '
        'txtID
        '
        resources.ApplyResources(Me.txtID, "txtID")
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        '
        'txtCI
        '
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.Name = "txtCI"
        Me.txtCI.ReadOnly = True
        '
        'txtDS
        '
        resources.ApplyResources(Me.txtDS, "txtDS")
        Me.txtDS.Name = "txtDS"
        '
        'txtImageWD
        '
        resources.ApplyResources(Me.txtImageWD, "txtImageWD")
        Me.txtImageWD.Name = "txtImageWD"
        Me.txtImageWD.ReadOnly = True
        '
        'txtImageHG
        '
        resources.ApplyResources(Me.txtImageHG, "txtImageHG")
        Me.txtImageHG.Name = "txtImageHG"
        Me.txtImageHG.ReadOnly = True
        '
        'fraLogo
        '
        resources.ApplyResources(Me.fraLogo, "fraLogo")
        Me.fraLogo.Controls.Add(Me.panMain)
        Me.fraLogo.Controls.Add(Me.barLogo)
        Me.fraLogo.Name = "fraLogo"
        Me.fraLogo.TabStop = False
        '
        'panMain
        '
        resources.ApplyResources(Me.panMain, "panMain")
        Me.panMain.Controls.Add(Me.grdLogo, 0, 0)
        Me.panMain.Controls.Add(Me.panPreview, 1, 0)
        Me.panMain.Controls.Add(Me.txtDS, 1, 2)
        Me.panMain.Controls.Add(Me.panDetails, 1, 1)
        Me.panMain.Name = "panMain"
        '
        'grdLogo
        '
        resources.ApplyResources(Me.grdLogo, "grdLogo")
        Me.grdLogo.AllowWordWrap = True
        Me.grdLogo.BindingSourceDataMember = ""
        Me.grdLogo.BindingSourceDataSource = Nothing
        Me.grdLogo.BindingSourceFilter = Nothing
        Me.grdLogo.ColumnCheckVisible = False
        Me.grdLogo.ColumnIconVisible = False
        Me.grdLogo.ColumnRadioVisible = False
        Me.grdLogo.DataSource = Nothing
        Me.grdLogo.FullRowSelect = True
        Me.grdLogo.GridLines = True
        Me.grdLogo.HideSelection = False
        Me.grdLogo.MultiSelect = False
        Me.grdLogo.Name = "grdLogo"
        Me.grdLogo.Overlay = Nothing
        Me.grdLogo.OverlayText.Text = resources.GetString("resource.Text")
        Me.grdLogo.OwnerDraw = True
        Me.grdLogo.PrimaryKeyName = "GUID"
        Me.panMain.SetRowSpan(Me.grdLogo, 3)
        Me.grdLogo.SelectColumnsOnRightClickBehaviour = BrightIdeasSoftware.ObjectListView.ColumnSelectBehaviour.Submenu
        Me.grdLogo.SelectedColumnTint = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.grdLogo.ShowCommandMenuOnRightClick = True
        Me.grdLogo.TableLayout = ""
        Me.grdLogo.TintSortColumn = True
        Me.grdLogo.UseCompatibleStateImageBehavior = False
        Me.grdLogo.UseCustomSelectionColors = True
        Me.grdLogo.UseFiltering = True
        Me.grdLogo.View = System.Windows.Forms.View.Details
        '
        'panPreview
        '
        resources.ApplyResources(Me.panPreview, "panPreview")
        Me.panPreview.BackColor = System.Drawing.Color.White
        Me.panPreview.Controls.Add(Me.picOggetto)
        Me.panPreview.Name = "panPreview"
        '
        'picOggetto
        '
        resources.ApplyResources(Me.picOggetto, "picOggetto")
        Me.picOggetto.BackColor = System.Drawing.Color.White
        Me.picOggetto.Name = "picOggetto"
        Me.picOggetto.TabStop = False
        '
        'panDetails
        '
        resources.ApplyResources(Me.panDetails, "panDetails")
        Me.panDetails.Controls.Add(labID, 0, 0)
        Me.panDetails.Controls.Add(Me.txtID, 1, 0)
        Me.panDetails.Controls.Add(Me.txtImageHG, 7, 0)
        Me.panDetails.Controls.Add(labImageHG, 6, 0)
        Me.panDetails.Controls.Add(Me.txtImageWD, 5, 0)
        Me.panDetails.Controls.Add(labImageWD, 4, 0)
        Me.panDetails.Controls.Add(Me.txtCI, 3, 0)
        Me.panDetails.Controls.Add(labCI, 2, 0)
        Me.panDetails.Name = "panDetails"
        '
        'barLogo
        '
        resources.ApplyResources(Me.barLogo, "barLogo")
        Me.barLogo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buAddLogo, Me.buNullLogo, Me.ToolStripSeparator1, Me.buDelLogo})
        Me.barLogo.Name = "barLogo"
        '
        'buAddLogo
        '
        resources.ApplyResources(Me.buAddLogo, "buAddLogo")
        Me.buAddLogo.Image = My.Resources.Resources.tbrAdds16
        Me.buAddLogo.Name = "buAddLogo"
        '
        'buNullLogo
        '
        resources.ApplyResources(Me.buNullLogo, "buNullLogo")
        Me.buNullLogo.Image = My.Resources.Resources.tbrSetNulls16
        Me.buNullLogo.Name = "buNullLogo"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'buDelLogo
        '
        resources.ApplyResources(Me.buDelLogo, "buDelLogo")
        Me.buDelLogo.Image = My.Resources.Resources.tbrDels16
        Me.buDelLogo.Name = "buDelLogo"
        '
        'diaOpen
        '
        resources.ApplyResources(Me.diaOpen, "diaOpen")
        '
        'frmProLogo
        '
        Me.AcceptButton = Me.buOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.buCancel
        Me.Controls.Add(Me.buOk)
        Me.Controls.Add(Me.fraLogo)
        Me.Controls.Add(Me.buCancel)
        Me.Controls.Add(Me.panTitolo)
        Me.Name = "frmProLogo"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.panTitolo.ResumeLayout(False)
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraLogo.ResumeLayout(False)
        Me.fraLogo.PerformLayout()
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        CType(Me.grdLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panPreview.ResumeLayout(False)
        Me.panPreview.PerformLayout()
        CType(Me.picOggetto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panDetails.ResumeLayout(False)
        Me.panDetails.PerformLayout()
        Me.barLogo.ResumeLayout(False)
        Me.barLogo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panTitolo As System.Windows.Forms.Panel
    Friend WithEvents labJunk As System.Windows.Forms.Label
    Friend WithEvents picIco As System.Windows.Forms.PictureBox
    Friend WithEvents buOk As System.Windows.Forms.Button
    Friend WithEvents buCancel As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtCI As System.Windows.Forms.TextBox
    Friend WithEvents txtDS As System.Windows.Forms.TextBox
    Friend WithEvents txtImageWD As System.Windows.Forms.TextBox
    Friend WithEvents txtImageHG As System.Windows.Forms.TextBox
    Friend WithEvents fraLogo As System.Windows.Forms.GroupBox
    Friend WithEvents diaOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents barLogo As System.Windows.Forms.ToolStrip
    Friend WithEvents buAddLogo As System.Windows.Forms.ToolStripButton
    Friend WithEvents buNullLogo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buDelLogo As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdLogo As Jallavik.Framework.UI.ucDataListView
    Friend WithEvents panPreview As System.Windows.Forms.Panel
    Friend WithEvents picOggetto As System.Windows.Forms.PictureBox
    Friend WithEvents panMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panDetails As System.Windows.Forms.TableLayoutPanel

End Class
