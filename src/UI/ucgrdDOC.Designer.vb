Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucgrdDOC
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucgrdDOC))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdList = New System.Windows.Forms.DataGridView()
        Me.colStato = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colCI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldtDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRagioneSociale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCERDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colONU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colONUDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUMDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQTAMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colClasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEtichetta1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEtichetta2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEtichetta3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEtichetta4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKemler = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatoFisico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdList
        '
        resources.ApplyResources(Me.grdList, "grdList")
        Me.grdList.AllowUserToAddRows = False
        Me.grdList.AllowUserToDeleteRows = False
        Me.grdList.AllowUserToResizeRows = False
        Me.grdList.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colStato, Me.colCI, Me.coldtDoc, Me.colRagioneSociale, Me.colCER, Me.colCERDS, Me.colONU, Me.colONUDS, Me.colUMDS, Me.colQTA, Me.colQTAMax, Me.colCT, Me.colClasse, Me.colGI, Me.colEtichetta1, Me.colEtichetta2, Me.colEtichetta3, Me.colEtichetta4, Me.colKemler, Me.colStatoFisico})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdList.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdList.GridColor = System.Drawing.SystemColors.Control
        Me.grdList.Name = "grdList"
        Me.grdList.ReadOnly = True
        Me.grdList.RowHeadersVisible = False
        Me.grdList.RowTemplate.Height = 32
        Me.grdList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdList.ShowCellErrors = False
        Me.grdList.ShowEditingIcon = False
        Me.grdList.VirtualMode = True
        '
        'colStato
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        DataGridViewCellStyle2.NullValue = resources.GetObject("DataGridViewCellStyle1.NullValue")
        Me.colStato.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.colStato, "colStato")
        Me.colStato.Name = "colStato"
        Me.colStato.ReadOnly = True
        Me.colStato.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colStato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colCI
        '
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCI.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.colCI, "colCI")
        Me.colCI.Name = "colCI"
        Me.colCI.ReadOnly = True
        Me.colCI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'coldtDoc
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.coldtDoc.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.coldtDoc, "coldtDoc")
        Me.coldtDoc.Name = "coldtDoc"
        Me.coldtDoc.ReadOnly = True
        Me.coldtDoc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colRagioneSociale
        '
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRagioneSociale.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.colRagioneSociale, "colRagioneSociale")
        Me.colRagioneSociale.Name = "colRagioneSociale"
        Me.colRagioneSociale.ReadOnly = True
        '
        'colCER
        '
        resources.ApplyResources(Me.colCER, "colCER")
        Me.colCER.MaxInputLength = 6
        Me.colCER.Name = "colCER"
        Me.colCER.ReadOnly = True
        '
        'colCERDS
        '
        Me.colCERDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCERDS.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.colCERDS, "colCERDS")
        Me.colCERDS.MaxInputLength = 255
        Me.colCERDS.Name = "colCERDS"
        Me.colCERDS.ReadOnly = True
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
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colONUDS.DefaultCellStyle = DataGridViewCellStyle7
        Me.colONUDS.FillWeight = 99.0!
        resources.ApplyResources(Me.colONUDS, "colONUDS")
        Me.colONUDS.Name = "colONUDS"
        Me.colONUDS.ReadOnly = True
        Me.colONUDS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colUMDS
        '
        resources.ApplyResources(Me.colUMDS, "colUMDS")
        Me.colUMDS.Name = "colUMDS"
        Me.colUMDS.ReadOnly = True
        '
        'colQTA
        '
        resources.ApplyResources(Me.colQTA, "colQTA")
        Me.colQTA.Name = "colQTA"
        Me.colQTA.ReadOnly = True
        '
        'colQTAMax
        '
        resources.ApplyResources(Me.colQTAMax, "colQTAMax")
        Me.colQTAMax.Name = "colQTAMax"
        Me.colQTAMax.ReadOnly = True
        '
        'colCT
        '
        resources.ApplyResources(Me.colCT, "colCT")
        Me.colCT.MaxInputLength = 10
        Me.colCT.Name = "colCT"
        Me.colCT.ReadOnly = True
        Me.colCT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colClasse
        '
        resources.ApplyResources(Me.colClasse, "colClasse")
        Me.colClasse.MaxInputLength = 5
        Me.colClasse.Name = "colClasse"
        Me.colClasse.ReadOnly = True
        Me.colClasse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colGI
        '
        resources.ApplyResources(Me.colGI, "colGI")
        Me.colGI.MaxInputLength = 5
        Me.colGI.Name = "colGI"
        Me.colGI.ReadOnly = True
        Me.colGI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colEtichetta1
        '
        resources.ApplyResources(Me.colEtichetta1, "colEtichetta1")
        Me.colEtichetta1.MaxInputLength = 5
        Me.colEtichetta1.Name = "colEtichetta1"
        Me.colEtichetta1.ReadOnly = True
        Me.colEtichetta1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colEtichetta2
        '
        resources.ApplyResources(Me.colEtichetta2, "colEtichetta2")
        Me.colEtichetta2.MaxInputLength = 5
        Me.colEtichetta2.Name = "colEtichetta2"
        Me.colEtichetta2.ReadOnly = True
        Me.colEtichetta2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colEtichetta3
        '
        resources.ApplyResources(Me.colEtichetta3, "colEtichetta3")
        Me.colEtichetta3.MaxInputLength = 5
        Me.colEtichetta3.Name = "colEtichetta3"
        Me.colEtichetta3.ReadOnly = True
        Me.colEtichetta3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colEtichetta4
        '
        resources.ApplyResources(Me.colEtichetta4, "colEtichetta4")
        Me.colEtichetta4.MaxInputLength = 5
        Me.colEtichetta4.Name = "colEtichetta4"
        Me.colEtichetta4.ReadOnly = True
        Me.colEtichetta4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colKemler
        '
        resources.ApplyResources(Me.colKemler, "colKemler")
        Me.colKemler.MaxInputLength = 10
        Me.colKemler.Name = "colKemler"
        Me.colKemler.ReadOnly = True
        Me.colKemler.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colStatoFisico
        '
        resources.ApplyResources(Me.colStatoFisico, "colStatoFisico")
        Me.colStatoFisico.Name = "colStatoFisico"
        Me.colStatoFisico.ReadOnly = True
        '
        'ucgrdDOC
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdList)
        Me.Name = "ucgrdDOC"
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdList As System.Windows.Forms.DataGridView
    Friend WithEvents colStato As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colCI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldtDoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRagioneSociale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCERDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colONU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colONUDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUMDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQTA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQTAMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClasse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEtichetta1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEtichetta2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEtichetta3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEtichetta4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKemler As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatoFisico As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
