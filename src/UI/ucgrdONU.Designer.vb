Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucgrdONU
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
    
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    '   Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucgrdONU))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.buFind = New System.Windows.Forms.Button()
        Me.txtDS = New System.Windows.Forms.TextBox()
        Me.labDS = New System.Windows.Forms.Label()
        Me.txtCI = New System.Windows.Forms.TextBox()
        Me.labCI = New System.Windows.Forms.Label()
        Me.grdList = New System.Windows.Forms.DataGridView()
        Me.colONU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colONUDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colClasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabFiltro = New Jallavik.Framework.UI.Tabs.TabStrip()
        Me.pagFilter = New Jallavik.Framework.UI.Tabs.TabStripButton()
        Me.pagFind = New Jallavik.Framework.UI.Tabs.TabStripButton()
        Me.panMain = New System.Windows.Forms.TableLayoutPanel()
        Me.panFilter = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFiltro.SuspendLayout()
        Me.panMain.SuspendLayout()
        Me.panFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'buFind
        '
        resources.ApplyResources(Me.buFind, "buFind")
        Me.buFind.Image = My.Resources.tbrFilter
        Me.buFind.Name = "buFind"
        Me.buFind.UseVisualStyleBackColor = True
        '
        'txtDS
        '
        resources.ApplyResources(Me.txtDS, "txtDS")
        Me.txtDS.Name = "txtDS"
        '
        'labDS
        '
        resources.ApplyResources(Me.labDS, "labDS")
        Me.labDS.Name = "labDS"
        '
        'txtCI
        '
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.Name = "txtCI"
        '
        'labCI
        '
        resources.ApplyResources(Me.labCI, "labCI")
        Me.labCI.Name = "labCI"
        '
        'grdList
        '
        Me.grdList.AllowUserToAddRows = False
        Me.grdList.AllowUserToDeleteRows = False
        Me.grdList.AllowUserToResizeRows = False
        Me.grdList.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colONU, Me.colONUDS, Me.colClasse, Me.colGI})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdList.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.grdList, "grdList")
        Me.grdList.GridColor = System.Drawing.SystemColors.Control
        Me.grdList.MultiSelect = False
        Me.grdList.Name = "grdList"
        Me.grdList.ReadOnly = True
        Me.grdList.RowHeadersVisible = False
        Me.grdList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdList.ShowCellErrors = False
        Me.grdList.ShowEditingIcon = False
        Me.grdList.VirtualMode = True
        '
        'colONU
        '
        resources.ApplyResources(Me.colONU, "colONU")
        Me.colONU.MaxInputLength = 4
        Me.colONU.Name = "colONU"
        Me.colONU.ReadOnly = True
        Me.colONU.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colONUDS
        '
        Me.colONUDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colONUDS, "colONUDS")
        Me.colONUDS.Name = "colONUDS"
        Me.colONUDS.ReadOnly = True
        Me.colONUDS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colClasse
        '
        resources.ApplyResources(Me.colClasse, "colClasse")
        Me.colClasse.Name = "colClasse"
        Me.colClasse.ReadOnly = True
        Me.colClasse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colGI
        '
        resources.ApplyResources(Me.colGI, "colGI")
        Me.colGI.Name = "colGI"
        Me.colGI.ReadOnly = True
        Me.colGI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'tabFiltro
        '
        resources.ApplyResources(Me.tabFiltro, "tabFiltro")
        Me.tabFiltro.FlipButtons = False
        Me.tabFiltro.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tabFiltro.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pagFilter, Me.pagFind})
        Me.tabFiltro.Name = "tabFiltro"
        Me.tabFiltro.RenderStyle = System.Windows.Forms.ToolStripRenderMode.Custom
        Me.tabFiltro.SelectedTab = Me.pagFilter
        Me.tabFiltro.UseVisualStyles = True
        '
        'pagFilter
        '
        Me.pagFilter.Checked = True
        Me.pagFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.pagFilter.HotTextColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.pagFilter, "pagFilter")
        Me.pagFilter.IsSelected = True
        Me.pagFilter.Margin = New System.Windows.Forms.Padding(0)
        Me.pagFilter.Name = "pagFilter"
        Me.pagFilter.Padding = New System.Windows.Forms.Padding(0)
        Me.pagFilter.SelectedFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.pagFilter.SelectedTextColor = System.Drawing.SystemColors.ControlText
        '
        'pagFind
        '
        Me.pagFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.pagFind.HotTextColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.pagFind, "pagFind")
        Me.pagFind.IsSelected = False
        Me.pagFind.Margin = New System.Windows.Forms.Padding(0)
        Me.pagFind.Name = "pagFind"
        Me.pagFind.Padding = New System.Windows.Forms.Padding(0)
        Me.pagFind.SelectedFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.pagFind.SelectedTextColor = System.Drawing.SystemColors.ControlText
        '
        'panMain
        '
        resources.ApplyResources(Me.panMain, "panMain")
        Me.panMain.Controls.Add(Me.panFilter, 0, 0)
        Me.panMain.Controls.Add(Me.grdList, 0, 2)
        Me.panMain.Controls.Add(Me.tabFiltro, 0, 1)
        Me.panMain.Name = "panMain"
        '
        'panFilter
        '
        resources.ApplyResources(Me.panFilter, "panFilter")
        Me.panFilter.Controls.Add(Me.labCI, 0, 0)
        Me.panFilter.Controls.Add(Me.txtCI, 1, 0)
        Me.panFilter.Controls.Add(Me.labDS, 2, 0)
        Me.panFilter.Controls.Add(Me.txtDS, 3, 0)
        Me.panFilter.Controls.Add(Me.buFind, 4, 0)
        Me.panFilter.Name = "panFilter"
        '
        'ucgrdONU
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panMain)
        Me.Name = "ucgrdONU"
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFiltro.ResumeLayout(False)
        Me.tabFiltro.PerformLayout()
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.panFilter.ResumeLayout(False)
        Me.panFilter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents buFind As System.Windows.Forms.Button
    Friend WithEvents txtDS As System.Windows.Forms.TextBox
    Friend WithEvents labDS As System.Windows.Forms.Label
    Friend WithEvents txtCI As System.Windows.Forms.TextBox
    Friend WithEvents labCI As System.Windows.Forms.Label
    Friend WithEvents grdList As System.Windows.Forms.DataGridView
    Friend WithEvents tabFiltro As Jallavik.Framework.UI.Tabs.TabStrip
    Friend WithEvents pagFilter As Jallavik.Framework.UI.Tabs.TabStripButton
    Friend WithEvents pagFind As Jallavik.Framework.UI.Tabs.TabStripButton
    Friend WithEvents panMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panFilter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents colONU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colONUDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClasse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGI As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
