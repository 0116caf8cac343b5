Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDatiAzienda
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDatiAzienda))
        Me.panMain = New System.Windows.Forms.TableLayoutPanel()
        Me.labRagioneSociale = New System.Windows.Forms.Label()
        Me.panRagioneSociale = New System.Windows.Forms.TableLayoutPanel()
        Me.txtRagioneSociale = New System.Windows.Forms.TextBox()
        Me.buLogo = New System.Windows.Forms.Button()
        Me.labPIVA = New System.Windows.Forms.Label()
        Me.txtPIVA = New System.Windows.Forms.TextBox()
        Me.labIndirizzo = New System.Windows.Forms.Label()
        Me.txtIndirizzo = New System.Windows.Forms.TextBox()
        Me.labCitta = New System.Windows.Forms.Label()
        Me.txtCitta = New System.Windows.Forms.TextBox()
        Me.labCapProvincia = New System.Windows.Forms.Label()
        Me.panCapProvincia = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCAP = New System.Windows.Forms.TextBox()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.labNazione = New System.Windows.Forms.Label()
        Me.txtNazione = New System.Windows.Forms.TextBox()
        Me.labTelFax = New System.Windows.Forms.Label()
        Me.panTelFax = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.labEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.labSito = New System.Windows.Forms.Label()
        Me.txtSito = New System.Windows.Forms.TextBox()
        Me.labTrasportatore = New System.Windows.Forms.Label()
        Me.panTrasportatore = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTrasportatore = New System.Windows.Forms.TextBox()
        Me.buDefault = New System.Windows.Forms.Button()
        Me.labCapo = New System.Windows.Forms.Label()
        Me.txtCapo = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.panMain.SuspendLayout()
        Me.panRagioneSociale.SuspendLayout()
        Me.panCapProvincia.SuspendLayout()
        Me.panTelFax.SuspendLayout()
        Me.panTrasportatore.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'panMain
        '
        resources.ApplyResources(Me.panMain, "panMain")
        Me.panMain.Controls.Add(Me.labRagioneSociale, 0, 0)
        Me.panMain.Controls.Add(Me.panRagioneSociale, 1, 0)
        Me.panMain.Controls.Add(Me.labPIVA, 0, 1)
        Me.panMain.Controls.Add(Me.txtPIVA, 1, 1)
        Me.panMain.Controls.Add(Me.labIndirizzo, 0, 2)
        Me.panMain.Controls.Add(Me.txtIndirizzo, 1, 2)
        Me.panMain.Controls.Add(Me.labCitta, 0, 3)
        Me.panMain.Controls.Add(Me.txtCitta, 1, 3)
        Me.panMain.Controls.Add(Me.labCapProvincia, 0, 4)
        Me.panMain.Controls.Add(Me.panCapProvincia, 1, 4)
        Me.panMain.Controls.Add(Me.labNazione, 0, 5)
        Me.panMain.Controls.Add(Me.txtNazione, 1, 5)
        Me.panMain.Controls.Add(Me.labTelFax, 0, 7)
        Me.panMain.Controls.Add(Me.panTelFax, 1, 7)
        Me.panMain.Controls.Add(Me.labEmail, 0, 8)
        Me.panMain.Controls.Add(Me.txtEmail, 1, 8)
        Me.panMain.Controls.Add(Me.labSito, 0, 9)
        Me.panMain.Controls.Add(Me.txtSito, 1, 9)
        Me.panMain.Controls.Add(Me.labTrasportatore, 0, 10)
        Me.panMain.Controls.Add(Me.panTrasportatore, 1, 10)
        Me.panMain.Controls.Add(Me.labCapo, 0, 11)
        Me.panMain.Controls.Add(Me.txtCapo, 1, 11)
        Me.panMain.Name = "panMain"
        '
        'labRagioneSociale
        '
        resources.ApplyResources(Me.labRagioneSociale, "labRagioneSociale")
        Me.labRagioneSociale.Name = "labRagioneSociale"
        '
        'panRagioneSociale
        '
        resources.ApplyResources(Me.panRagioneSociale, "panRagioneSociale")
        Me.panRagioneSociale.Controls.Add(Me.txtRagioneSociale, 0, 0)
        Me.panRagioneSociale.Controls.Add(Me.buLogo, 1, 0)
        Me.panRagioneSociale.Name = "panRagioneSociale"
        '
        'txtRagioneSociale
        '
        resources.ApplyResources(Me.txtRagioneSociale, "txtRagioneSociale")
        Me.txtRagioneSociale.Name = "txtRagioneSociale"
        Me.txtRagioneSociale.Tag = "RagioneSociale"
        '
        'buLogo
        '
        resources.ApplyResources(Me.buLogo, "buLogo")
        Me.buLogo.Image = My.Resources.Resources.tbrLogo
        Me.buLogo.Name = "buLogo"
        Me.buLogo.UseVisualStyleBackColor = True
        '
        'labPIVA
        '
        resources.ApplyResources(Me.labPIVA, "labPIVA")
        Me.labPIVA.Name = "labPIVA"
        '
        'txtPIVA
        '
        resources.ApplyResources(Me.txtPIVA, "txtPIVA")
        Me.txtPIVA.Name = "txtPIVA"
        Me.txtPIVA.Tag = "PIVA"
        '
        'labIndirizzo
        '
        resources.ApplyResources(Me.labIndirizzo, "labIndirizzo")
        Me.labIndirizzo.Name = "labIndirizzo"
        '
        'txtIndirizzo
        '
        resources.ApplyResources(Me.txtIndirizzo, "txtIndirizzo")
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Tag = "Indirizzo"
        '
        'labCitta
        '
        resources.ApplyResources(Me.labCitta, "labCitta")
        Me.labCitta.Name = "labCitta"
        '
        'txtCitta
        '
        resources.ApplyResources(Me.txtCitta, "txtCitta")
        Me.txtCitta.Name = "txtCitta"
        Me.txtCitta.Tag = "Citta"
        '
        'labCapProvincia
        '
        resources.ApplyResources(Me.labCapProvincia, "labCapProvincia")
        Me.labCapProvincia.Name = "labCapProvincia"
        '
        'panCapProvincia
        '
        resources.ApplyResources(Me.panCapProvincia, "panCapProvincia")
        Me.panCapProvincia.Controls.Add(Me.txtCAP, 0, 0)
        Me.panCapProvincia.Controls.Add(Me.txtProvincia, 1, 0)
        Me.panCapProvincia.Name = "panCapProvincia"
        '
        'txtCAP
        '
        resources.ApplyResources(Me.txtCAP, "txtCAP")
        Me.txtCAP.Name = "txtCAP"
        Me.txtCAP.Tag = "CAP"
        '
        'txtProvincia
        '
        resources.ApplyResources(Me.txtProvincia, "txtProvincia")
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Tag = "Provincia"
        '
        'labNazione
        '
        resources.ApplyResources(Me.labNazione, "labNazione")
        Me.labNazione.Name = "labNazione"
        '
        'txtNazione
        '
        resources.ApplyResources(Me.txtNazione, "txtNazione")
        Me.txtNazione.Name = "txtNazione"
        Me.txtNazione.Tag = "Nazione"
        '
        'labTelFax
        '
        resources.ApplyResources(Me.labTelFax, "labTelFax")
        Me.labTelFax.Name = "labTelFax"
        '
        'panTelFax
        '
        resources.ApplyResources(Me.panTelFax, "panTelFax")
        Me.panTelFax.Controls.Add(Me.txtTel, 0, 0)
        Me.panTelFax.Controls.Add(Me.txtFax, 1, 0)
        Me.panTelFax.Name = "panTelFax"
        '
        'txtTel
        '
        resources.ApplyResources(Me.txtTel, "txtTel")
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Tag = "Tel"
        '
        'txtFax
        '
        resources.ApplyResources(Me.txtFax, "txtFax")
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Tag = "Fax"
        '
        'labEmail
        '
        resources.ApplyResources(Me.labEmail, "labEmail")
        Me.labEmail.Name = "labEmail"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Tag = "Email"
        '
        'labSito
        '
        resources.ApplyResources(Me.labSito, "labSito")
        Me.labSito.Name = "labSito"
        '
        'txtSito
        '
        resources.ApplyResources(Me.txtSito, "txtSito")
        Me.txtSito.Name = "txtSito"
        Me.txtSito.Tag = "Sito"
        '
        'labTrasportatore
        '
        resources.ApplyResources(Me.labTrasportatore, "labTrasportatore")
        Me.labTrasportatore.Name = "labTrasportatore"
        '
        'panTrasportatore
        '
        resources.ApplyResources(Me.panTrasportatore, "panTrasportatore")
        Me.panTrasportatore.Controls.Add(Me.txtTrasportatore, 0, 0)
        Me.panTrasportatore.Controls.Add(Me.buDefault, 1, 0)
        Me.panTrasportatore.Name = "panTrasportatore"
        '
        'txtTrasportatore
        '
        resources.ApplyResources(Me.txtTrasportatore, "txtTrasportatore")
        Me.txtTrasportatore.Name = "txtTrasportatore"
        '
        'buDefault
        '
        resources.ApplyResources(Me.buDefault, "buDefault")
        Me.buDefault.Name = "buDefault"
        Me.buDefault.UseVisualStyleBackColor = True
        '
        'labCapo
        '
        resources.ApplyResources(Me.labCapo, "labCapo")
        Me.labCapo.Name = "labCapo"
        '
        'txtCapo
        '
        resources.ApplyResources(Me.txtCapo, "txtCapo")
        Me.txtCapo.Name = "txtCapo"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.TextBox1, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ucDatiAzienda
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panMain)
        Me.Name = "ucDatiAzienda"
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.panRagioneSociale.ResumeLayout(False)
        Me.panRagioneSociale.PerformLayout()
        Me.panCapProvincia.ResumeLayout(False)
        Me.panCapProvincia.PerformLayout()
        Me.panTelFax.ResumeLayout(False)
        Me.panTelFax.PerformLayout()
        Me.panTrasportatore.ResumeLayout(False)
        Me.panTrasportatore.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtPIVA As System.Windows.Forms.TextBox
    Friend WithEvents txtIndirizzo As System.Windows.Forms.TextBox
    Friend WithEvents txtCitta As System.Windows.Forms.TextBox
    Friend WithEvents panCapProvincia As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCAP As System.Windows.Forms.TextBox
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents labRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents labPIVA As System.Windows.Forms.Label
    Friend WithEvents labIndirizzo As System.Windows.Forms.Label
    Friend WithEvents labCitta As System.Windows.Forms.Label
    Friend WithEvents labCapProvincia As System.Windows.Forms.Label
    Friend WithEvents txtNazione As System.Windows.Forms.TextBox
    Friend WithEvents panTelFax As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents panTrasportatore As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTrasportatore As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtSito As System.Windows.Forms.TextBox
    Friend WithEvents labNazione As System.Windows.Forms.Label
    Friend WithEvents labTelFax As System.Windows.Forms.Label
    Friend WithEvents labEmail As System.Windows.Forms.Label
    Friend WithEvents labSito As System.Windows.Forms.Label
    Friend WithEvents labTrasportatore As System.Windows.Forms.Label
    Friend WithEvents buDefault As System.Windows.Forms.Button
    Friend WithEvents panRagioneSociale As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtRagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents buLogo As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents labCapo As System.Windows.Forms.Label
    Friend WithEvents txtCapo As System.Windows.Forms.TextBox

End Class
End Namespace
