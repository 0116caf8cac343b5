<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.grdAziende = New Jallavik.Framework.UI.ucDataListView()
        Me.toolAzienda = New System.Windows.Forms.ToolStrip()
        Me.tbrNew = New System.Windows.Forms.ToolStripButton()
        Me.tbrPro = New System.Windows.Forms.ToolStripButton()
        Me.cheShowMe = New System.Windows.Forms.CheckBox()
        Me.il48 = New System.Windows.Forms.ImageList(Me.components)
        Me.il16 = New System.Windows.Forms.ImageList(Me.components)
        Me.panConsole = New System.Windows.Forms.TableLayoutPanel()
        Me.buOk = New System.Windows.Forms.Button()
        Me.buCancel = New System.Windows.Forms.Button()
        Me.panTitolo = New System.Windows.Forms.Panel()
        Me.labJunk = New System.Windows.Forms.Label()
        Me.picIco = New System.Windows.Forms.PictureBox()
        Me.il32 = New System.Windows.Forms.ImageList(Me.components)
        Me.panMain = New System.Windows.Forms.TableLayoutPanel()
        Me.fraJunk = New System.Windows.Forms.GroupBox()
        CType(Me.grdAziende, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolAzienda.SuspendLayout()
        Me.panConsole.SuspendLayout()
        Me.panTitolo.SuspendLayout()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMain.SuspendLayout()
        Me.fraJunk.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdAziende
        '
        Me.grdAziende.AllowWordWrap = True
        Me.grdAziende.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdAziende.ColumnCheckVisible = False
        Me.grdAziende.ColumnIconVisible = False
        Me.grdAziende.ColumnRadioVisible = False
        Me.grdAziende.DataSource = Nothing
        resources.ApplyResources(Me.grdAziende, "grdAziende")
        Me.grdAziende.FullRowSelect = True
        Me.grdAziende.GridLines = True
        Me.grdAziende.HideSelection = False
        Me.grdAziende.MultiSelect = False
        Me.grdAziende.Name = "grdAziende"
        Me.grdAziende.Overlay = Nothing
        Me.grdAziende.OwnerDraw = True
        Me.grdAziende.PrimaryKeyName = "GUID"
        Me.grdAziende.SelectColumnsOnRightClickBehaviour = BrightIdeasSoftware.ObjectListView.ColumnSelectBehaviour.Submenu
        Me.grdAziende.SelectedColumnTint = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.grdAziende.ShowCommandMenuOnRightClick = True
        Me.grdAziende.TileSize = New System.Drawing.Size(320, 54)
        Me.grdAziende.TintSortColumn = True
        Me.grdAziende.UseCompatibleStateImageBehavior = False
        Me.grdAziende.UseCustomSelectionColors = True
        Me.grdAziende.UseFiltering = True
        Me.grdAziende.View = System.Windows.Forms.View.Tile
        '
        'toolAzienda
        '
        Me.toolAzienda.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrNew, Me.tbrPro})
        resources.ApplyResources(Me.toolAzienda, "toolAzienda")
        Me.toolAzienda.Name = "toolAzienda"
        '
        'tbrNew
        '
        Me.tbrNew.Image = My.Resources.Resources.tbrNewAziendas16
        resources.ApplyResources(Me.tbrNew, "tbrNew")
        Me.tbrNew.Name = "tbrNew"
        '
        'tbrPro
        '
        resources.ApplyResources(Me.tbrPro, "tbrPro")
        Me.tbrPro.Image = My.Resources.Resources.tbrEditAziendas16
        Me.tbrPro.Name = "tbrPro"
        '
        'cheShowMe
        '
        resources.ApplyResources(Me.cheShowMe, "cheShowMe")
        Me.cheShowMe.Checked = My.MySettings.Default.MostraFrmLogin
        Me.cheShowMe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cheShowMe.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "MostraFrmLogin", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cheShowMe.Name = "cheShowMe"
        Me.cheShowMe.UseVisualStyleBackColor = True
        '
        'il48
        '
        Me.il48.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.il48, "il48")
        Me.il48.TransparentColor = System.Drawing.Color.Transparent
        '
        'il16
        '
        Me.il16.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.il16, "il16")
        Me.il16.TransparentColor = System.Drawing.Color.Transparent
        '
        'panConsole
        '
        resources.ApplyResources(Me.panConsole, "panConsole")
        Me.panConsole.Controls.Add(Me.buOk, 0, 0)
        Me.panConsole.Controls.Add(Me.buCancel, 0, 1)
        Me.panConsole.Name = "panConsole"
        '
        'buOk
        '
        Me.buOk.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.buOk, "buOk")
        Me.buOk.Name = "buOk"
        Me.buOk.UseVisualStyleBackColor = True
        '
        'buCancel
        '
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.buCancel, "buCancel")
        Me.buCancel.Name = "buCancel"
        Me.buCancel.UseVisualStyleBackColor = True
        '
        'panTitolo
        '
        Me.panTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panTitolo.Controls.Add(Me.labJunk)
        Me.panTitolo.Controls.Add(Me.picIco)
        resources.ApplyResources(Me.panTitolo, "panTitolo")
        Me.panTitolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panTitolo.Name = "panTitolo"
        '
        'labJunk
        '
        Me.labJunk.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.labJunk, "labJunk")
        Me.labJunk.Name = "labJunk"
        '
        'picIco
        '
        Me.picIco.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picIco, "picIco")
        Me.picIco.Image = My.Resources.Resources.frmLogin32
        Me.picIco.Name = "picIco"
        Me.picIco.TabStop = False
        '
        'il32
        '
        Me.il32.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.il32, "il32")
        Me.il32.TransparentColor = System.Drawing.Color.Transparent
        '
        'panMain
        '
        resources.ApplyResources(Me.panMain, "panMain")
        Me.panMain.Controls.Add(Me.fraJunk, 0, 0)
        Me.panMain.Controls.Add(Me.cheShowMe, 0, 1)
        Me.panMain.Name = "panMain"
        '
        'fraJunk
        '
        Me.fraJunk.Controls.Add(Me.grdAziende)
        Me.fraJunk.Controls.Add(Me.toolAzienda)
        resources.ApplyResources(Me.fraJunk, "fraJunk")
        Me.fraJunk.Name = "fraJunk"
        Me.fraJunk.TabStop = False
        '
        'frmLogin
        '
        Me.AcceptButton = Me.buOk
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.buCancel
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.panMain)
        Me.Controls.Add(Me.panConsole)
        Me.Controls.Add(Me.panTitolo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmLogin"
        CType(Me.grdAziende, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolAzienda.ResumeLayout(False)
        Me.toolAzienda.PerformLayout()
        Me.panConsole.ResumeLayout(False)
        Me.panTitolo.ResumeLayout(False)
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.fraJunk.ResumeLayout(False)
        Me.fraJunk.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panConsole As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents buOk As System.Windows.Forms.Button
    Friend WithEvents buCancel As System.Windows.Forms.Button
    Friend WithEvents panTitolo As System.Windows.Forms.Panel
    Friend WithEvents picIco As System.Windows.Forms.PictureBox
    Friend WithEvents labJunk As System.Windows.Forms.Label
    Friend WithEvents il16 As System.Windows.Forms.ImageList
    Friend WithEvents toolAzienda As System.Windows.Forms.ToolStrip
    Friend WithEvents il32 As System.Windows.Forms.ImageList
    Friend WithEvents il48 As System.Windows.Forms.ImageList
    Friend WithEvents tbrNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrPro As System.Windows.Forms.ToolStripButton
    Friend WithEvents cheShowMe As System.Windows.Forms.CheckBox
    Friend WithEvents grdAziende As Jallavik.Framework.UI.ucDataListView
    Friend WithEvents panMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents fraJunk As System.Windows.Forms.GroupBox
End Class
