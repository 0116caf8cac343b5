<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToolCalcolo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToolCalcolo))
        Me.barMain = New System.Windows.Forms.ToolStrip()
        Me.tbrONU = New System.Windows.Forms.ToolStripButton()
        Me.tbrArchivio = New System.Windows.Forms.ToolStripButton()
        Me.sep001 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrWIN = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuWinTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWinBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWinLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWinRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep002 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWinDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrGhost = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuGhost0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGhost25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGhost50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGhost75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGhost100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.barRiga = New System.Windows.Forms.ToolStrip()
        Me.labStatoFisico = New System.Windows.Forms.ToolStripLabel()
        Me.comStatoFisico = New System.Windows.Forms.ToolStripComboBox()
        Me.labQTA = New System.Windows.Forms.ToolStripLabel()
        Me.txtQTA = New System.Windows.Forms.ToolStripTextBox()
        Me.tbrAdd = New System.Windows.Forms.ToolStripButton()
        Me.grdONU = New Jallavik.ADR.UI.ucgrdONU()
        Me.barMain.SuspendLayout()
        Me.barRiga.SuspendLayout()
        Me.SuspendLayout()
        '
        'barMain
        '
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrONU, Me.tbrArchivio, Me.sep001, Me.tbrWIN, Me.tbrGhost})
        resources.ApplyResources(Me.barMain, "barMain")
        Me.barMain.Name = "barMain"
        '
        'tbrONU
        '
        Me.tbrONU.Image = My.Resources.Resources.Materia16
        resources.ApplyResources(Me.tbrONU, "tbrONU")
        Me.tbrONU.Name = "tbrONU"
        '
        'tbrArchivio
        '
        Me.tbrArchivio.Image = My.Resources.Resources.ArcAll16
        resources.ApplyResources(Me.tbrArchivio, "tbrArchivio")
        Me.tbrArchivio.Name = "tbrArchivio"
        '
        'sep001
        '
        Me.sep001.Name = "sep001"
        resources.ApplyResources(Me.sep001, "sep001")
        '
        'tbrWIN
        '
        Me.tbrWIN.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrWIN.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWinTop, Me.mnuWinBottom, Me.mnuWinLeft, Me.mnuWinRight, Me.sep002, Me.mnuWinDefault})
        Me.tbrWIN.Image = My.Resources.Resources.mnuWinTop
        resources.ApplyResources(Me.tbrWIN, "tbrWIN")
        Me.tbrWIN.Name = "tbrWIN"
        '
        'mnuWinTop
        '
        Me.mnuWinTop.Image = My.Resources.Resources.mnuWinTop
        Me.mnuWinTop.Name = "mnuWinTop"
        resources.ApplyResources(Me.mnuWinTop, "mnuWinTop")
        '
        'mnuWinBottom
        '
        Me.mnuWinBottom.Image = My.Resources.Resources.mnuWinBottom
        Me.mnuWinBottom.Name = "mnuWinBottom"
        resources.ApplyResources(Me.mnuWinBottom, "mnuWinBottom")
        '
        'mnuWinLeft
        '
        Me.mnuWinLeft.Image = My.Resources.Resources.mnuWinLeft
        Me.mnuWinLeft.Name = "mnuWinLeft"
        resources.ApplyResources(Me.mnuWinLeft, "mnuWinLeft")
        '
        'mnuWinRight
        '
        Me.mnuWinRight.Image = My.Resources.Resources.mnuWinRight
        Me.mnuWinRight.Name = "mnuWinRight"
        resources.ApplyResources(Me.mnuWinRight, "mnuWinRight")
        '
        'sep002
        '
        Me.sep002.Name = "sep002"
        resources.ApplyResources(Me.sep002, "sep002")
        '
        'mnuWinDefault
        '
        Me.mnuWinDefault.Name = "mnuWinDefault"
        resources.ApplyResources(Me.mnuWinDefault, "mnuWinDefault")
        '
        'tbrGhost
        '
        Me.tbrGhost.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrGhost.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGhost0, Me.mnuGhost25, Me.mnuGhost50, Me.mnuGhost75, Me.mnuGhost100})
        Me.tbrGhost.Image = My.Resources.Resources.tbrOpacity
        resources.ApplyResources(Me.tbrGhost, "tbrGhost")
        Me.tbrGhost.Name = "tbrGhost"
        Me.tbrGhost.Tag = "-1"
        '
        'mnuGhost0
        '
        Me.mnuGhost0.Name = "mnuGhost0"
        resources.ApplyResources(Me.mnuGhost0, "mnuGhost0")
        Me.mnuGhost0.Tag = "100"
        '
        'mnuGhost25
        '
        Me.mnuGhost25.Name = "mnuGhost25"
        resources.ApplyResources(Me.mnuGhost25, "mnuGhost25")
        Me.mnuGhost25.Tag = "75"
        '
        'mnuGhost50
        '
        Me.mnuGhost50.Name = "mnuGhost50"
        resources.ApplyResources(Me.mnuGhost50, "mnuGhost50")
        Me.mnuGhost50.Tag = "50"
        '
        'mnuGhost75
        '
        Me.mnuGhost75.Name = "mnuGhost75"
        resources.ApplyResources(Me.mnuGhost75, "mnuGhost75")
        Me.mnuGhost75.Tag = "25"
        '
        'mnuGhost100
        '
        Me.mnuGhost100.Name = "mnuGhost100"
        resources.ApplyResources(Me.mnuGhost100, "mnuGhost100")
        Me.mnuGhost100.Tag = "1"
        '
        'barRiga
        '
        resources.ApplyResources(Me.barRiga, "barRiga")
        Me.barRiga.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labStatoFisico, Me.comStatoFisico, Me.labQTA, Me.txtQTA, Me.tbrAdd})
        Me.barRiga.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.barRiga.Name = "barRiga"
        '
        'labStatoFisico
        '
        Me.labStatoFisico.Name = "labStatoFisico"
        resources.ApplyResources(Me.labStatoFisico, "labStatoFisico")
        '
        'comStatoFisico
        '
        Me.comStatoFisico.DropDownHeight = 200
        Me.comStatoFisico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.comStatoFisico, "comStatoFisico")
        Me.comStatoFisico.Name = "comStatoFisico"
        '
        'labQTA
        '
        Me.labQTA.Name = "labQTA"
        resources.ApplyResources(Me.labQTA, "labQTA")
        '
        'txtQTA
        '
        Me.txtQTA.Name = "txtQTA"
        resources.ApplyResources(Me.txtQTA, "txtQTA")
        '
        'tbrAdd
        '
        Me.tbrAdd.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrAdd.Image = My.Resources.Resources.tbrAdds16
        resources.ApplyResources(Me.tbrAdd, "tbrAdd")
        Me.tbrAdd.Name = "tbrAdd"
        '
        'grdONU
        '
        resources.ApplyResources(Me.grdONU, "grdONU")
        Me.grdONU.CI = ""
        Me.grdONU.Name = "grdONU"
        Me.grdONU.WhereADD = ""
        '
        'frmToolCalcolo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdONU)
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.barRiga)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmToolCalcolo"
        Me.barMain.ResumeLayout(False)
        Me.barMain.PerformLayout()
        Me.barRiga.ResumeLayout(False)
        Me.barRiga.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents barMain As System.Windows.Forms.ToolStrip
    Friend WithEvents grdONU As Jallavik.ADR.UI.ucgrdONU
    Friend WithEvents tbrONU As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrArchivio As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep001 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrWIN As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuWinTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWinBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWinLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWinRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barRiga As System.Windows.Forms.ToolStrip
    Friend WithEvents labStatoFisico As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comStatoFisico As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents labQTA As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtQTA As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tbrAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrGhost As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuGhost0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGhost25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGhost50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGhost75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGhost100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep002 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWinDefault As System.Windows.Forms.ToolStripMenuItem
End Class
