<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProAzienda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProAzienda))
        Me.panTitolo = New System.Windows.Forms.Panel()
        Me.labJunk = New System.Windows.Forms.Label()
        Me.picIco = New System.Windows.Forms.PictureBox()
        Me.panConsole = New System.Windows.Forms.TableLayoutPanel()
        Me.buOk = New System.Windows.Forms.Button()
        Me.buCancel = New System.Windows.Forms.Button()
        Me.P1 = New System.Windows.Forms.Panel()
        Me.panTitolo.SuspendLayout()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panConsole.SuspendLayout()
        Me.SuspendLayout()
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
        Me.picIco.Image = Global.Jallavik.ADR.My.Resources.Resources.azTMP32
        Me.picIco.Name = "picIco"
        Me.picIco.TabStop = False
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
        'P1
        '
        resources.ApplyResources(Me.P1, "P1")
        Me.P1.Name = "P1"
        '
        'frmProAzienda
        '
        Me.AcceptButton = Me.buOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.buCancel
        Me.Controls.Add(Me.P1)
        Me.Controls.Add(Me.panConsole)
        Me.Controls.Add(Me.panTitolo)
        Me.Name = "frmProAzienda"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.panTitolo.ResumeLayout(False)
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panConsole.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panTitolo As System.Windows.Forms.Panel
    Friend WithEvents labJunk As System.Windows.Forms.Label
    Friend WithEvents picIco As System.Windows.Forms.PictureBox
    Friend WithEvents panConsole As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents buOk As System.Windows.Forms.Button
    Friend WithEvents buCancel As System.Windows.Forms.Button
    Friend WithEvents P1 As System.Windows.Forms.Panel

End Class
