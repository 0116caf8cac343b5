Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCassNavibar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.navMain = New Guifreaks.NavigationBar.NaviBar(Me.components)
        Me.barHelp = New Guifreaks.NavigationBar.NaviBand(Me.components)
        Me.groupHelp3 = New Guifreaks.NavigationBar.NaviGroup(Me.components)
        Me.groupNormativa = New Guifreaks.NavigationBar.NaviGroup(Me.components)
        Me.tvNormativa = New System.Windows.Forms.TreeView()
        Me.il16 = New System.Windows.Forms.ImageList(Me.components)
        Me.barWin = New Guifreaks.NavigationBar.NaviBand(Me.components)
        Me.groupHelp2 = New Guifreaks.NavigationBar.NaviGroup(Me.components)
        Me.groupWinList = New Guifreaks.NavigationBar.NaviGroup(Me.components)
        Me.tvWinList = New System.Windows.Forms.TreeView()
        Me.groupWinLinks = New Guifreaks.NavigationBar.NaviGroup(Me.components)
        Me.tvWinLinks = New System.Windows.Forms.TreeView()
        Me.barDB = New Guifreaks.NavigationBar.NaviBand(Me.components)
        Me.groupHelp1 = New Guifreaks.NavigationBar.NaviGroup(Me.components)
        Me.groupRecenti = New Guifreaks.NavigationBar.NaviGroup(Me.components)
        Me.tvRecenti = New System.Windows.Forms.TreeView()
        Me.groupArchivio = New Guifreaks.NavigationBar.NaviGroup(Me.components)
        Me.tvArchivio = New System.Windows.Forms.TreeView()
        Me.il24 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        Me.barHelp.ClientArea.SuspendLayout()
        Me.barHelp.SuspendLayout()
        CType(Me.groupHelp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupNormativa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupNormativa.SuspendLayout()
        Me.barWin.ClientArea.SuspendLayout()
        Me.barWin.SuspendLayout()
        CType(Me.groupHelp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupWinList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupWinList.SuspendLayout()
        CType(Me.groupWinLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupWinLinks.SuspendLayout()
        Me.barDB.ClientArea.SuspendLayout()
        Me.barDB.SuspendLayout()
        CType(Me.groupHelp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupRecenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupRecenti.SuspendLayout()
        CType(Me.groupArchivio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupArchivio.SuspendLayout()
        Me.SuspendLayout()
        '
        'navMain
        '
        Me.navMain.ActiveBand = Me.barHelp
        Me.navMain.Controls.Add(Me.barHelp)
        Me.navMain.Controls.Add(Me.barWin)
        Me.navMain.Controls.Add(Me.barDB)
        Me.navMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navMain.Location = New System.Drawing.Point(0, 0)
        Me.navMain.Name = "navMain"
        Me.navMain.ShowMoreOptionsButton = False
        Me.navMain.Size = New System.Drawing.Size(335, 549)
        Me.navMain.TabIndex = 0
        Me.navMain.Text = "Navibar"
        Me.navMain.VisibleLargeButtons = 3
        '
        'barHelp
        '
        '
        'barHelp.ClientArea
        '
        Me.barHelp.ClientArea.Controls.Add(Me.groupHelp3)
        Me.barHelp.ClientArea.Controls.Add(Me.groupNormativa)
        Me.barHelp.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.barHelp.ClientArea.Name = "ClientArea"
        Me.barHelp.ClientArea.Size = New System.Drawing.Size(333, 386)
        Me.barHelp.ClientArea.TabIndex = 0
        Me.barHelp.LargeImage = My.Resources.Resources.Normativa24
        Me.barHelp.Location = New System.Drawing.Point(1, 27)
        Me.barHelp.Name = "barHelp"
        Me.barHelp.Order = 0
        Me.barHelp.Size = New System.Drawing.Size(333, 386)
        Me.barHelp.SmallImage = My.Resources.Resources.tbrNormativa16
        Me.barHelp.TabIndex = 4
        Me.barHelp.Text = "Riferimenti Normativi"
        '
        'groupHelp3
        '
        Me.groupHelp3.Caption = "Suggerimenti"
        Me.groupHelp3.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupHelp3.ExpandedHeight = 232
        Me.groupHelp3.HeaderContextMenuStrip = Nothing
        Me.groupHelp3.Location = New System.Drawing.Point(0, 338)
        Me.groupHelp3.Name = "groupHelp3"
        Me.groupHelp3.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.groupHelp3.Size = New System.Drawing.Size(333, 232)
        Me.groupHelp3.TabIndex = 1
        Me.groupHelp3.Text = "Suggerimenti"
        '
        'groupNormativa
        '
        Me.groupNormativa.Caption = "Normativa ADR"
        Me.groupNormativa.Controls.Add(Me.tvNormativa)
        Me.groupNormativa.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupNormativa.ExpandedHeight = 342
        Me.groupNormativa.HeaderContextMenuStrip = Nothing
        Me.groupNormativa.Location = New System.Drawing.Point(0, 0)
        Me.groupNormativa.Name = "groupNormativa"
        Me.groupNormativa.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.groupNormativa.Size = New System.Drawing.Size(333, 338)
        Me.groupNormativa.TabIndex = 0
        Me.groupNormativa.Text = "Normativa ADR"
        '
        'tvNormativa
        '
        Me.tvNormativa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvNormativa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvNormativa.HotTracking = True
        Me.tvNormativa.ImageIndex = 0
        Me.tvNormativa.ImageList = Me.il24
        Me.tvNormativa.ItemHeight = 26
        Me.tvNormativa.Location = New System.Drawing.Point(1, 22)
        Me.tvNormativa.Name = "tvNormativa"
        Me.tvNormativa.Scrollable = False
        Me.tvNormativa.SelectedImageIndex = 0
        Me.tvNormativa.ShowLines = False
        Me.tvNormativa.Size = New System.Drawing.Size(331, 315)
        Me.tvNormativa.TabIndex = 1
        '
        'il16
        '
        Me.il16.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.il16.ImageSize = New System.Drawing.Size(16, 16)
        Me.il16.TransparentColor = System.Drawing.Color.Transparent
        '
        'barWin
        '
        '
        'barWin.ClientArea
        '
        Me.barWin.ClientArea.Controls.Add(Me.groupHelp2)
        Me.barWin.ClientArea.Controls.Add(Me.groupWinList)
        Me.barWin.ClientArea.Controls.Add(Me.groupWinLinks)
        Me.barWin.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.barWin.ClientArea.Name = "ClientArea"
        Me.barWin.ClientArea.Size = New System.Drawing.Size(333, 386)
        Me.barWin.ClientArea.TabIndex = 0
        Me.barWin.LargeImage = My.Resources.Resources.tbrWinCascades24
        Me.barWin.Location = New System.Drawing.Point(1, 27)
        Me.barWin.Name = "barWin"
        Me.barWin.Order = 0
        Me.barWin.Size = New System.Drawing.Size(333, 386)
        Me.barWin.SmallImage = My.Resources.Resources.tbrWinCascade
        Me.barWin.TabIndex = 2
        Me.barWin.Text = "Gestione finestre"
        '
        'groupHelp2
        '
        Me.groupHelp2.Caption = "Suggerimenti"
        Me.groupHelp2.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupHelp2.HeaderContextMenuStrip = Nothing
        Me.groupHelp2.Location = New System.Drawing.Point(0, 277)
        Me.groupHelp2.Name = "groupHelp2"
        Me.groupHelp2.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.groupHelp2.Size = New System.Drawing.Size(333, 109)
        Me.groupHelp2.TabIndex = 2
        Me.groupHelp2.Text = "Suggerimenti"
        '
        'groupWinList
        '
        Me.groupWinList.Caption = "Finestre aperte"
        Me.groupWinList.Controls.Add(Me.tvWinList)
        Me.groupWinList.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupWinList.ExpandedHeight = 70
        Me.groupWinList.HeaderContextMenuStrip = Nothing
        Me.groupWinList.Location = New System.Drawing.Point(0, 207)
        Me.groupWinList.Name = "groupWinList"
        Me.groupWinList.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.groupWinList.Size = New System.Drawing.Size(333, 70)
        Me.groupWinList.TabIndex = 1
        Me.groupWinList.Text = "Finestre aperte"
        '
        'tvWinList
        '
        Me.tvWinList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvWinList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvWinList.HotTracking = True
        Me.tvWinList.ImageIndex = 0
        Me.tvWinList.ImageList = Me.il24
        Me.tvWinList.ItemHeight = 26
        Me.tvWinList.Location = New System.Drawing.Point(1, 22)
        Me.tvWinList.Name = "tvWinList"
        Me.tvWinList.Scrollable = False
        Me.tvWinList.SelectedImageIndex = 0
        Me.tvWinList.ShowLines = False
        Me.tvWinList.Size = New System.Drawing.Size(331, 47)
        Me.tvWinList.TabIndex = 1
        '
        'groupWinLinks
        '
        Me.groupWinLinks.Caption = "Comandi finestre"
        Me.groupWinLinks.Controls.Add(Me.tvWinLinks)
        Me.groupWinLinks.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupWinLinks.ExpandedHeight = 210
        Me.groupWinLinks.HeaderContextMenuStrip = Nothing
        Me.groupWinLinks.Location = New System.Drawing.Point(0, 0)
        Me.groupWinLinks.Name = "groupWinLinks"
        Me.groupWinLinks.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.groupWinLinks.Size = New System.Drawing.Size(333, 207)
        Me.groupWinLinks.TabIndex = 0
        Me.groupWinLinks.Text = "Comandi finestre"
        '
        'tvWinLinks
        '
        Me.tvWinLinks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvWinLinks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvWinLinks.HotTracking = True
        Me.tvWinLinks.ImageIndex = 0
        Me.tvWinLinks.ImageList = Me.il24
        Me.tvWinLinks.ItemHeight = 26
        Me.tvWinLinks.Location = New System.Drawing.Point(1, 22)
        Me.tvWinLinks.Name = "tvWinLinks"
        Me.tvWinLinks.Scrollable = False
        Me.tvWinLinks.SelectedImageIndex = 0
        Me.tvWinLinks.ShowLines = False
        Me.tvWinLinks.Size = New System.Drawing.Size(331, 184)
        Me.tvWinLinks.TabIndex = 1
        '
        'barDB
        '
        '
        'barDB.ClientArea
        '
        Me.barDB.ClientArea.Controls.Add(Me.groupHelp1)
        Me.barDB.ClientArea.Controls.Add(Me.groupRecenti)
        Me.barDB.ClientArea.Controls.Add(Me.groupArchivio)
        Me.barDB.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.barDB.ClientArea.Name = "ClientArea"
        Me.barDB.ClientArea.Size = New System.Drawing.Size(333, 386)
        Me.barDB.ClientArea.TabIndex = 0
        Me.barDB.LargeImage = My.Resources.Resources.ArcAll24
        Me.barDB.Location = New System.Drawing.Point(1, 27)
        Me.barDB.Name = "barDB"
        Me.barDB.Order = 0
        Me.barDB.Size = New System.Drawing.Size(333, 386)
        Me.barDB.SmallImage = My.Resources.Resources.ArcAll16
        Me.barDB.TabIndex = 0
        Me.barDB.Text = "Archivio e recenti"
        '
        'groupHelp1
        '
        Me.groupHelp1.Caption = "Suggerimenti"
        Me.groupHelp1.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupHelp1.ExpandedHeight = 117
        Me.groupHelp1.HeaderContextMenuStrip = Nothing
        Me.groupHelp1.Location = New System.Drawing.Point(0, 295)
        Me.groupHelp1.Name = "groupHelp1"
        Me.groupHelp1.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.groupHelp1.Size = New System.Drawing.Size(333, 117)
        Me.groupHelp1.TabIndex = 2
        Me.groupHelp1.Text = "Suggerimenti"
        '
        'groupRecenti
        '
        Me.groupRecenti.Caption = "Recenti"
        Me.groupRecenti.Controls.Add(Me.tvRecenti)
        Me.groupRecenti.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupRecenti.ExpandedHeight = 117
        Me.groupRecenti.HeaderContextMenuStrip = Nothing
        Me.groupRecenti.Location = New System.Drawing.Point(0, 178)
        Me.groupRecenti.Name = "groupRecenti"
        Me.groupRecenti.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.groupRecenti.Size = New System.Drawing.Size(333, 117)
        Me.groupRecenti.TabIndex = 1
        Me.groupRecenti.Text = "Recenti"
        '
        'tvRecenti
        '
        Me.tvRecenti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvRecenti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvRecenti.HotTracking = True
        Me.tvRecenti.ImageIndex = 0
        Me.tvRecenti.ImageList = Me.il24
        Me.tvRecenti.ItemHeight = 26
        Me.tvRecenti.Location = New System.Drawing.Point(1, 22)
        Me.tvRecenti.Name = "tvRecenti"
        Me.tvRecenti.Scrollable = False
        Me.tvRecenti.SelectedImageIndex = 0
        Me.tvRecenti.ShowLines = False
        Me.tvRecenti.Size = New System.Drawing.Size(331, 94)
        Me.tvRecenti.TabIndex = 2
        '
        'groupArchivio
        '
        Me.groupArchivio.Caption = "Archivio"
        Me.groupArchivio.Controls.Add(Me.tvArchivio)
        Me.groupArchivio.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupArchivio.ExpandedHeight = 178
        Me.groupArchivio.HeaderContextMenuStrip = Nothing
        Me.groupArchivio.Location = New System.Drawing.Point(0, 0)
        Me.groupArchivio.Name = "groupArchivio"
        Me.groupArchivio.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.groupArchivio.Size = New System.Drawing.Size(333, 178)
        Me.groupArchivio.TabIndex = 0
        Me.groupArchivio.Text = "Archivio"
        '
        'tvArchivio
        '
        Me.tvArchivio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvArchivio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvArchivio.HotTracking = True
        Me.tvArchivio.ImageIndex = 0
        Me.tvArchivio.ImageList = Me.il24
        Me.tvArchivio.ItemHeight = 26
        Me.tvArchivio.Location = New System.Drawing.Point(1, 22)
        Me.tvArchivio.Name = "tvArchivio"
        Me.tvArchivio.Scrollable = False
        Me.tvArchivio.SelectedImageIndex = 0
        Me.tvArchivio.ShowLines = False
        Me.tvArchivio.Size = New System.Drawing.Size(331, 155)
        Me.tvArchivio.TabIndex = 0
        '
        'il24
        '
        Me.il24.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.il24.ImageSize = New System.Drawing.Size(24, 24)
        Me.il24.TransparentColor = System.Drawing.Color.Transparent
        '
        'ucCassNavibar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.navMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCassNavibar"
        Me.Size = New System.Drawing.Size(335, 549)
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        Me.barHelp.ClientArea.ResumeLayout(False)
        Me.barHelp.ResumeLayout(False)
        CType(Me.groupHelp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupNormativa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupNormativa.ResumeLayout(False)
        Me.barWin.ClientArea.ResumeLayout(False)
        Me.barWin.ResumeLayout(False)
        CType(Me.groupHelp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupWinList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupWinList.ResumeLayout(False)
        CType(Me.groupWinLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupWinLinks.ResumeLayout(False)
        Me.barDB.ClientArea.ResumeLayout(False)
        Me.barDB.ResumeLayout(False)
        CType(Me.groupHelp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupRecenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupRecenti.ResumeLayout(False)
        CType(Me.groupArchivio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupArchivio.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents navMain As Guifreaks.NavigationBar.NaviBar
    Friend WithEvents barDB As Guifreaks.NavigationBar.NaviBand
    Friend WithEvents barWin As Guifreaks.NavigationBar.NaviBand
    Friend WithEvents barHelp As Guifreaks.NavigationBar.NaviBand
    Friend WithEvents groupHelp1 As Guifreaks.NavigationBar.NaviGroup
    Friend WithEvents groupRecenti As Guifreaks.NavigationBar.NaviGroup
    Friend WithEvents groupArchivio As Guifreaks.NavigationBar.NaviGroup
    Friend WithEvents tvArchivio As System.Windows.Forms.TreeView
    Friend WithEvents il16 As System.Windows.Forms.ImageList
    Friend WithEvents groupHelp2 As Guifreaks.NavigationBar.NaviGroup
    Friend WithEvents groupWinList As Guifreaks.NavigationBar.NaviGroup
    Friend WithEvents groupWinLinks As Guifreaks.NavigationBar.NaviGroup
    Friend WithEvents groupHelp3 As Guifreaks.NavigationBar.NaviGroup
    Friend WithEvents groupNormativa As Guifreaks.NavigationBar.NaviGroup
    Friend WithEvents tvWinList As System.Windows.Forms.TreeView
    Friend WithEvents tvWinLinks As System.Windows.Forms.TreeView
    Friend WithEvents tvNormativa As System.Windows.Forms.TreeView
    Friend WithEvents tvRecenti As System.Windows.Forms.TreeView
    Friend WithEvents il24 As System.Windows.Forms.ImageList
End Class
End Namespace
