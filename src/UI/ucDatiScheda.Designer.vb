Namespace UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDatiScheda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDatiScheda))
        Me.panMain = New System.Windows.Forms.TableLayoutPanel()
        Me.labCI = New System.Windows.Forms.Label()
        Me.txtCI = New System.Windows.Forms.TextBox()
        Me.labdtDoc = New System.Windows.Forms.Label()
        Me.txtdtDoc = New System.Windows.Forms.TextBox()
        Me.labCER = New System.Windows.Forms.Label()
        Me.panCER = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCER = New System.Windows.Forms.TextBox()
        Me.txtCERDS = New System.Windows.Forms.TextBox()
        Me.buClass = New System.Windows.Forms.Button()
        Me.labStatoFisico = New System.Windows.Forms.Label()
        Me.txtStatoFisico = New System.Windows.Forms.TextBox()
        Me.labCaraPericolo = New System.Windows.Forms.Label()
        Me.panCaraPericolo = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCaraPericolo = New System.Windows.Forms.TextBox()
        Me.txtCaraPericoloSec = New System.Windows.Forms.TextBox()
        Me.labONU = New System.Windows.Forms.Label()
        Me.panONU = New System.Windows.Forms.TableLayoutPanel()
        Me.txtONU = New System.Windows.Forms.TextBox()
        Me.txtONUDS = New System.Windows.Forms.TextBox()
        Me.labClasse = New System.Windows.Forms.Label()
        Me.txtClasse = New System.Windows.Forms.TextBox()
        Me.labCodiceClassificazione = New System.Windows.Forms.Label()
        Me.txtCodiceClassificazione = New System.Windows.Forms.TextBox()
        Me.labGI = New System.Windows.Forms.Label()
        Me.txtGI = New System.Windows.Forms.TextBox()
        Me.labKemler = New System.Windows.Forms.Label()
        Me.txtKemler = New System.Windows.Forms.TextBox()
        Me.labCodiceRestrizioneGalleria = New System.Windows.Forms.Label()
        Me.txtCodiceRestrizioneGalleria = New System.Windows.Forms.TextBox()
        Me.labDisposizioniSpeciali = New System.Windows.Forms.Label()
        Me.txtDisposizioniSpeciali = New System.Windows.Forms.TextBox()
        Me.labQTALimitate = New System.Windows.Forms.Label()
        Me.txtQTALimitate = New System.Windows.Forms.TextBox()
        Me.labQTAEsenti = New System.Windows.Forms.Label()
        Me.txtQTAEsenti = New System.Windows.Forms.TextBox()
        Me.labNomeTecnico = New System.Windows.Forms.Label()
        Me.txtNomeTecnico = New System.Windows.Forms.TextBox()
        Me.labColore = New System.Windows.Forms.Label()
        Me.txtColore = New System.Windows.Forms.TextBox()
        Me.labOdore = New System.Windows.Forms.Label()
        Me.txtOdore = New System.Windows.Forms.TextBox()
        Me.tabIstruzioni = New System.Windows.Forms.TabControl()
        Me.pagNaturaPericolo = New System.Windows.Forms.TabPage()
        Me.txtNaturaPericolo = New System.Windows.Forms.TextBox()
        Me.pagProtIndividuale = New System.Windows.Forms.TabPage()
        Me.txtProtIndividuale = New System.Windows.Forms.TextBox()
        Me.pagMisureGenerale = New System.Windows.Forms.TabPage()
        Me.txtMisureGenerale = New System.Windows.Forms.TextBox()
        Me.pagMisureSupplementari = New System.Windows.Forms.TabPage()
        Me.txtMisureSupplementari = New System.Windows.Forms.TextBox()
        Me.pagIncendio = New System.Windows.Forms.TabPage()
        Me.txtIncendio = New System.Windows.Forms.TextBox()
        Me.pagPrimoSoccorso = New System.Windows.Forms.TabPage()
        Me.txtPrimoSoccorso = New System.Windows.Forms.TextBox()
        Me.pagInfoComplementari = New System.Windows.Forms.TabPage()
        Me.txtInfoComplementari = New System.Windows.Forms.TextBox()
        Me.pagUltInformazioni = New System.Windows.Forms.TabPage()
        Me.txtUltInformazioni = New System.Windows.Forms.TextBox()
        Me.panMain.SuspendLayout()
        Me.panCER.SuspendLayout()
        Me.panCaraPericolo.SuspendLayout()
        Me.panONU.SuspendLayout()
        Me.tabIstruzioni.SuspendLayout()
        Me.pagNaturaPericolo.SuspendLayout()
        Me.pagProtIndividuale.SuspendLayout()
        Me.pagMisureGenerale.SuspendLayout()
        Me.pagMisureSupplementari.SuspendLayout()
        Me.pagIncendio.SuspendLayout()
        Me.pagPrimoSoccorso.SuspendLayout()
        Me.pagInfoComplementari.SuspendLayout()
        Me.pagUltInformazioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'panMain
        '
        resources.ApplyResources(Me.panMain, "panMain")
        Me.panMain.Controls.Add(Me.labCI, 0, 0)
        Me.panMain.Controls.Add(Me.txtCI, 1, 0)
        Me.panMain.Controls.Add(Me.labdtDoc, 2, 0)
        Me.panMain.Controls.Add(Me.txtdtDoc, 3, 0)
        Me.panMain.Controls.Add(Me.labCER, 0, 1)
        Me.panMain.Controls.Add(Me.panCER, 1, 1)
        Me.panMain.Controls.Add(Me.labStatoFisico, 0, 2)
        Me.panMain.Controls.Add(Me.txtStatoFisico, 1, 2)
        Me.panMain.Controls.Add(Me.labCaraPericolo, 2, 2)
        Me.panMain.Controls.Add(Me.panCaraPericolo, 3, 2)
        Me.panMain.Controls.Add(Me.labONU, 0, 3)
        Me.panMain.Controls.Add(Me.panONU, 1, 3)
        Me.panMain.Controls.Add(Me.labClasse, 0, 4)
        Me.panMain.Controls.Add(Me.txtClasse, 1, 4)
        Me.panMain.Controls.Add(Me.labCodiceClassificazione, 2, 4)
        Me.panMain.Controls.Add(Me.txtCodiceClassificazione, 3, 4)
        Me.panMain.Controls.Add(Me.labGI, 0, 5)
        Me.panMain.Controls.Add(Me.txtGI, 1, 5)
        Me.panMain.Controls.Add(Me.labKemler, 2, 5)
        Me.panMain.Controls.Add(Me.txtKemler, 3, 5)
        Me.panMain.Controls.Add(Me.labCodiceRestrizioneGalleria, 0, 6)
        Me.panMain.Controls.Add(Me.txtCodiceRestrizioneGalleria, 1, 6)
        Me.panMain.Controls.Add(Me.labDisposizioniSpeciali, 2, 6)
        Me.panMain.Controls.Add(Me.txtDisposizioniSpeciali, 3, 6)
        Me.panMain.Controls.Add(Me.labQTALimitate, 0, 7)
        Me.panMain.Controls.Add(Me.txtQTALimitate, 1, 7)
        Me.panMain.Controls.Add(Me.labQTAEsenti, 2, 7)
        Me.panMain.Controls.Add(Me.txtQTAEsenti, 3, 7)
        Me.panMain.Controls.Add(Me.labNomeTecnico, 0, 8)
        Me.panMain.Controls.Add(Me.txtNomeTecnico, 1, 8)
        Me.panMain.Controls.Add(Me.labColore, 0, 9)
        Me.panMain.Controls.Add(Me.txtColore, 1, 9)
        Me.panMain.Controls.Add(Me.labOdore, 2, 9)
        Me.panMain.Controls.Add(Me.txtOdore, 3, 9)
        Me.panMain.Controls.Add(Me.tabIstruzioni, 0, 10)
        Me.panMain.SetColumnSpan(Me.panCER, 3)
        Me.panMain.SetColumnSpan(Me.panONU, 3)
        Me.panMain.SetColumnSpan(Me.txtNomeTecnico, 3)
        Me.panMain.SetColumnSpan(Me.tabIstruzioni, 4)
        Me.panMain.Name = "panMain"
        '
        'labCI
        '
        resources.ApplyResources(Me.labCI, "labCI")
        Me.labCI.Name = "labCI"
        '
        'txtCI
        '
        resources.ApplyResources(Me.txtCI, "txtCI")
        Me.txtCI.Name = "txtCI"
        Me.txtCI.Tag = "CI"
        '
        'labdtDoc
        '
        resources.ApplyResources(Me.labdtDoc, "labdtDoc")
        Me.labdtDoc.Name = "labdtDoc"
        '
        'txtdtDoc
        '
        resources.ApplyResources(Me.txtdtDoc, "txtdtDoc")
        Me.txtdtDoc.Name = "txtdtDoc"
        Me.txtdtDoc.ReadOnly = True
        '
        'labCER
        '
        resources.ApplyResources(Me.labCER, "labCER")
        Me.labCER.Name = "labCER"
        '
        'panCER
        '
        resources.ApplyResources(Me.panCER, "panCER")
        Me.panCER.Controls.Add(Me.txtCER, 0, 0)
        Me.panCER.Controls.Add(Me.txtCERDS, 1, 0)
        Me.panCER.Controls.Add(Me.buClass, 2, 0)
        Me.panCER.Name = "panCER"
        '
        'txtCER
        '
        resources.ApplyResources(Me.txtCER, "txtCER")
        Me.txtCER.Name = "txtCER"
        Me.txtCER.ReadOnly = True
        '
        'txtCERDS
        '
        resources.ApplyResources(Me.txtCERDS, "txtCERDS")
        Me.txtCERDS.Name = "txtCERDS"
        Me.txtCERDS.Tag = "CERDS"
        '
        'buClass
        '
        resources.ApplyResources(Me.buClass, "buClass")
        Me.buClass.Image = My.Resources.Resources.docCLA16
        Me.buClass.Name = "buClass"
        Me.buClass.UseVisualStyleBackColor = True
        '
        'labStatoFisico
        '
        resources.ApplyResources(Me.labStatoFisico, "labStatoFisico")
        Me.labStatoFisico.Name = "labStatoFisico"
        '
        'txtStatoFisico
        '
        resources.ApplyResources(Me.txtStatoFisico, "txtStatoFisico")
        Me.txtStatoFisico.Name = "txtStatoFisico"
        Me.txtStatoFisico.Tag = "StatoFisico"
        '
        'labCaraPericolo
        '
        resources.ApplyResources(Me.labCaraPericolo, "labCaraPericolo")
        Me.labCaraPericolo.Name = "labCaraPericolo"
        '
        'panCaraPericolo
        '
        resources.ApplyResources(Me.panCaraPericolo, "panCaraPericolo")
        Me.panCaraPericolo.Controls.Add(Me.txtCaraPericolo, 0, 0)
        Me.panCaraPericolo.Controls.Add(Me.txtCaraPericoloSec, 1, 0)
        Me.panCaraPericolo.Name = "panCaraPericolo"
        '
        'txtCaraPericolo
        '
        resources.ApplyResources(Me.txtCaraPericolo, "txtCaraPericolo")
        Me.txtCaraPericolo.Name = "txtCaraPericolo"
        Me.txtCaraPericolo.Tag = "CaraPericolo"
        '
        'txtCaraPericoloSec
        '
        resources.ApplyResources(Me.txtCaraPericoloSec, "txtCaraPericoloSec")
        Me.txtCaraPericoloSec.Name = "txtCaraPericoloSec"
        Me.txtCaraPericoloSec.Tag = "CaraPericoloSec"
        '
        'labONU
        '
        resources.ApplyResources(Me.labONU, "labONU")
        Me.labONU.Name = "labONU"
        '
        'panONU
        '
        resources.ApplyResources(Me.panONU, "panONU")
        Me.panONU.Controls.Add(Me.txtONU, 0, 0)
        Me.panONU.Controls.Add(Me.txtONUDS, 1, 0)
        Me.panONU.Name = "panONU"
        '
        'txtONU
        '
        resources.ApplyResources(Me.txtONU, "txtONU")
        Me.txtONU.Name = "txtONU"
        Me.txtONU.ReadOnly = True
        '
        'txtONUDS
        '
        resources.ApplyResources(Me.txtONUDS, "txtONUDS")
        Me.txtONUDS.Name = "txtONUDS"
        Me.txtONUDS.Tag = "ONUDS"
        '
        'labClasse
        '
        resources.ApplyResources(Me.labClasse, "labClasse")
        Me.labClasse.Name = "labClasse"
        '
        'txtClasse
        '
        resources.ApplyResources(Me.txtClasse, "txtClasse")
        Me.txtClasse.Name = "txtClasse"
        Me.txtClasse.Tag = "Classe"
        '
        'labCodiceClassificazione
        '
        resources.ApplyResources(Me.labCodiceClassificazione, "labCodiceClassificazione")
        Me.labCodiceClassificazione.Name = "labCodiceClassificazione"
        '
        'txtCodiceClassificazione
        '
        resources.ApplyResources(Me.txtCodiceClassificazione, "txtCodiceClassificazione")
        Me.txtCodiceClassificazione.Name = "txtCodiceClassificazione"
        Me.txtCodiceClassificazione.Tag = "CodiceClassificazione"
        '
        'labGI
        '
        resources.ApplyResources(Me.labGI, "labGI")
        Me.labGI.Name = "labGI"
        '
        'txtGI
        '
        resources.ApplyResources(Me.txtGI, "txtGI")
        Me.txtGI.Name = "txtGI"
        Me.txtGI.Tag = "GI"
        '
        'labKemler
        '
        resources.ApplyResources(Me.labKemler, "labKemler")
        Me.labKemler.Name = "labKemler"
        '
        'txtKemler
        '
        resources.ApplyResources(Me.txtKemler, "txtKemler")
        Me.txtKemler.Name = "txtKemler"
        Me.txtKemler.Tag = "Kemler"
        '
        'labCodiceRestrizioneGalleria
        '
        resources.ApplyResources(Me.labCodiceRestrizioneGalleria, "labCodiceRestrizioneGalleria")
        Me.labCodiceRestrizioneGalleria.Name = "labCodiceRestrizioneGalleria"
        '
        'txtCodiceRestrizioneGalleria
        '
        resources.ApplyResources(Me.txtCodiceRestrizioneGalleria, "txtCodiceRestrizioneGalleria")
        Me.txtCodiceRestrizioneGalleria.Name = "txtCodiceRestrizioneGalleria"
        Me.txtCodiceRestrizioneGalleria.Tag = "CodiceRestrizioneGalleria"
        '
        'labDisposizioniSpeciali
        '
        resources.ApplyResources(Me.labDisposizioniSpeciali, "labDisposizioniSpeciali")
        Me.labDisposizioniSpeciali.Name = "labDisposizioniSpeciali"
        '
        'txtDisposizioniSpeciali
        '
        resources.ApplyResources(Me.txtDisposizioniSpeciali, "txtDisposizioniSpeciali")
        Me.txtDisposizioniSpeciali.Name = "txtDisposizioniSpeciali"
        Me.txtDisposizioniSpeciali.Tag = "DisposizioniSpeciali"
        '
        'labQTALimitate
        '
        resources.ApplyResources(Me.labQTALimitate, "labQTALimitate")
        Me.labQTALimitate.Name = "labQTALimitate"
        '
        'txtQTALimitate
        '
        resources.ApplyResources(Me.txtQTALimitate, "txtQTALimitate")
        Me.txtQTALimitate.Name = "txtQTALimitate"
        Me.txtQTALimitate.Tag = "QTALimitate"
        '
        'labQTAEsenti
        '
        resources.ApplyResources(Me.labQTAEsenti, "labQTAEsenti")
        Me.labQTAEsenti.Name = "labQTAEsenti"
        '
        'txtQTAEsenti
        '
        resources.ApplyResources(Me.txtQTAEsenti, "txtQTAEsenti")
        Me.txtQTAEsenti.Name = "txtQTAEsenti"
        Me.txtQTAEsenti.Tag = "QTAEsenti"
        '
        'labNomeTecnico
        '
        resources.ApplyResources(Me.labNomeTecnico, "labNomeTecnico")
        Me.labNomeTecnico.Name = "labNomeTecnico"
        '
        'txtNomeTecnico
        '
        resources.ApplyResources(Me.txtNomeTecnico, "txtNomeTecnico")
        Me.txtNomeTecnico.Name = "txtNomeTecnico"
        Me.txtNomeTecnico.Tag = "NomeTecnico"
        '
        'labColore
        '
        resources.ApplyResources(Me.labColore, "labColore")
        Me.labColore.Name = "labColore"
        '
        'txtColore
        '
        resources.ApplyResources(Me.txtColore, "txtColore")
        Me.txtColore.Name = "txtColore"
        Me.txtColore.Tag = "Colore"
        '
        'labOdore
        '
        resources.ApplyResources(Me.labOdore, "labOdore")
        Me.labOdore.Name = "labOdore"
        '
        'txtOdore
        '
        resources.ApplyResources(Me.txtOdore, "txtOdore")
        Me.txtOdore.Name = "txtOdore"
        Me.txtOdore.Tag = "Odore"
        '
        'tabIstruzioni
        '
        resources.ApplyResources(Me.tabIstruzioni, "tabIstruzioni")
        Me.tabIstruzioni.Controls.Add(Me.pagNaturaPericolo)
        Me.tabIstruzioni.Controls.Add(Me.pagProtIndividuale)
        Me.tabIstruzioni.Controls.Add(Me.pagMisureGenerale)
        Me.tabIstruzioni.Controls.Add(Me.pagMisureSupplementari)
        Me.tabIstruzioni.Controls.Add(Me.pagIncendio)
        Me.tabIstruzioni.Controls.Add(Me.pagPrimoSoccorso)
        Me.tabIstruzioni.Controls.Add(Me.pagInfoComplementari)
        Me.tabIstruzioni.Controls.Add(Me.pagUltInformazioni)
        Me.tabIstruzioni.Name = "tabIstruzioni"
        Me.tabIstruzioni.SelectedIndex = 0
        '
        'pagNaturaPericolo
        '
        resources.ApplyResources(Me.pagNaturaPericolo, "pagNaturaPericolo")
        Me.pagNaturaPericolo.Controls.Add(Me.txtNaturaPericolo)
        Me.pagNaturaPericolo.Name = "pagNaturaPericolo"
        Me.pagNaturaPericolo.UseVisualStyleBackColor = True
        '
        'txtNaturaPericolo
        '
        resources.ApplyResources(Me.txtNaturaPericolo, "txtNaturaPericolo")
        Me.txtNaturaPericolo.Name = "txtNaturaPericolo"
        Me.txtNaturaPericolo.AcceptsReturn = True
        Me.txtNaturaPericolo.Tag = "NaturaPericolo"
        '
        'pagProtIndividuale
        '
        resources.ApplyResources(Me.pagProtIndividuale, "pagProtIndividuale")
        Me.pagProtIndividuale.Controls.Add(Me.txtProtIndividuale)
        Me.pagProtIndividuale.Name = "pagProtIndividuale"
        Me.pagProtIndividuale.UseVisualStyleBackColor = True
        '
        'txtProtIndividuale
        '
        resources.ApplyResources(Me.txtProtIndividuale, "txtProtIndividuale")
        Me.txtProtIndividuale.Name = "txtProtIndividuale"
        Me.txtProtIndividuale.AcceptsReturn = True
        Me.txtProtIndividuale.Tag = "ProtIndividuale"
        '
        'pagMisureGenerale
        '
        resources.ApplyResources(Me.pagMisureGenerale, "pagMisureGenerale")
        Me.pagMisureGenerale.Controls.Add(Me.txtMisureGenerale)
        Me.pagMisureGenerale.Name = "pagMisureGenerale"
        Me.pagMisureGenerale.UseVisualStyleBackColor = True
        '
        'txtMisureGenerale
        '
        resources.ApplyResources(Me.txtMisureGenerale, "txtMisureGenerale")
        Me.txtMisureGenerale.Name = "txtMisureGenerale"
        Me.txtMisureGenerale.AcceptsReturn = True
        Me.txtMisureGenerale.Tag = "MisureGenerale"
        '
        'pagMisureSupplementari
        '
        resources.ApplyResources(Me.pagMisureSupplementari, "pagMisureSupplementari")
        Me.pagMisureSupplementari.Controls.Add(Me.txtMisureSupplementari)
        Me.pagMisureSupplementari.Name = "pagMisureSupplementari"
        Me.pagMisureSupplementari.UseVisualStyleBackColor = True
        '
        'txtMisureSupplementari
        '
        resources.ApplyResources(Me.txtMisureSupplementari, "txtMisureSupplementari")
        Me.txtMisureSupplementari.Name = "txtMisureSupplementari"
        Me.txtMisureSupplementari.AcceptsReturn = True
        Me.txtMisureSupplementari.Tag = "MisureSupplementari"
        '
        'pagIncendio
        '
        resources.ApplyResources(Me.pagIncendio, "pagIncendio")
        Me.pagIncendio.Controls.Add(Me.txtIncendio)
        Me.pagIncendio.Name = "pagIncendio"
        Me.pagIncendio.UseVisualStyleBackColor = True
        '
        'txtIncendio
        '
        resources.ApplyResources(Me.txtIncendio, "txtIncendio")
        Me.txtIncendio.Name = "txtIncendio"
        Me.txtIncendio.AcceptsReturn = True
        Me.txtIncendio.Tag = "Incendio"
        '
        'pagPrimoSoccorso
        '
        resources.ApplyResources(Me.pagPrimoSoccorso, "pagPrimoSoccorso")
        Me.pagPrimoSoccorso.Controls.Add(Me.txtPrimoSoccorso)
        Me.pagPrimoSoccorso.Name = "pagPrimoSoccorso"
        Me.pagPrimoSoccorso.UseVisualStyleBackColor = True
        '
        'txtPrimoSoccorso
        '
        resources.ApplyResources(Me.txtPrimoSoccorso, "txtPrimoSoccorso")
        Me.txtPrimoSoccorso.Name = "txtPrimoSoccorso"
        Me.txtPrimoSoccorso.AcceptsReturn = True
        Me.txtPrimoSoccorso.Tag = "PrimoSoccorso"
        '
        'pagInfoComplementari
        '
        resources.ApplyResources(Me.pagInfoComplementari, "pagInfoComplementari")
        Me.pagInfoComplementari.Controls.Add(Me.txtInfoComplementari)
        Me.pagInfoComplementari.Name = "pagInfoComplementari"
        Me.pagInfoComplementari.UseVisualStyleBackColor = True
        '
        'txtInfoComplementari
        '
        resources.ApplyResources(Me.txtInfoComplementari, "txtInfoComplementari")
        Me.txtInfoComplementari.Name = "txtInfoComplementari"
        Me.txtInfoComplementari.AcceptsReturn = True
        Me.txtInfoComplementari.Tag = "InfoComplementari"
        '
        'pagUltInformazioni
        '
        resources.ApplyResources(Me.pagUltInformazioni, "pagUltInformazioni")
        Me.pagUltInformazioni.Controls.Add(Me.txtUltInformazioni)
        Me.pagUltInformazioni.Name = "pagUltInformazioni"
        Me.pagUltInformazioni.UseVisualStyleBackColor = True
        '
        'txtUltInformazioni
        '
        resources.ApplyResources(Me.txtUltInformazioni, "txtUltInformazioni")
        Me.txtUltInformazioni.Name = "txtUltInformazioni"
        Me.txtUltInformazioni.AcceptsReturn = True
        Me.txtUltInformazioni.Tag = "UltInformazioni"
        '
        'ucDatiScheda
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panMain)
        Me.Name = "ucDatiScheda"
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.panCER.ResumeLayout(False)
        Me.panCER.PerformLayout()
        Me.panCaraPericolo.ResumeLayout(False)
        Me.panCaraPericolo.PerformLayout()
        Me.panONU.ResumeLayout(False)
        Me.panONU.PerformLayout()
        Me.tabIstruzioni.ResumeLayout(False)
        Me.pagNaturaPericolo.ResumeLayout(False)
        Me.pagNaturaPericolo.PerformLayout()
        Me.pagProtIndividuale.ResumeLayout(False)
        Me.pagProtIndividuale.PerformLayout()
        Me.pagMisureGenerale.ResumeLayout(False)
        Me.pagMisureGenerale.PerformLayout()
        Me.pagMisureSupplementari.ResumeLayout(False)
        Me.pagMisureSupplementari.PerformLayout()
        Me.pagIncendio.ResumeLayout(False)
        Me.pagIncendio.PerformLayout()
        Me.pagPrimoSoccorso.ResumeLayout(False)
        Me.pagPrimoSoccorso.PerformLayout()
        Me.pagInfoComplementari.ResumeLayout(False)
        Me.pagInfoComplementari.PerformLayout()
        Me.pagUltInformazioni.ResumeLayout(False)
        Me.pagUltInformazioni.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents labCI As System.Windows.Forms.Label
    Friend WithEvents txtCI As System.Windows.Forms.TextBox
    Friend WithEvents labdtDoc As System.Windows.Forms.Label
    Friend WithEvents txtdtDoc As System.Windows.Forms.TextBox
    Friend WithEvents labCER As System.Windows.Forms.Label
    Friend WithEvents panCER As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCER As System.Windows.Forms.TextBox
    Friend WithEvents txtCERDS As System.Windows.Forms.TextBox
    Friend WithEvents buClass As System.Windows.Forms.Button
    Friend WithEvents labStatoFisico As System.Windows.Forms.Label
    Friend WithEvents txtStatoFisico As System.Windows.Forms.TextBox
    Friend WithEvents labCaraPericolo As System.Windows.Forms.Label
    Friend WithEvents panCaraPericolo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCaraPericolo As System.Windows.Forms.TextBox
    Friend WithEvents txtCaraPericoloSec As System.Windows.Forms.TextBox
    Friend WithEvents labONU As System.Windows.Forms.Label
    Friend WithEvents panONU As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtONU As System.Windows.Forms.TextBox
    Friend WithEvents txtONUDS As System.Windows.Forms.TextBox
    Friend WithEvents labClasse As System.Windows.Forms.Label
    Friend WithEvents txtClasse As System.Windows.Forms.TextBox
    Friend WithEvents labCodiceClassificazione As System.Windows.Forms.Label
    Friend WithEvents txtCodiceClassificazione As System.Windows.Forms.TextBox
    Friend WithEvents labGI As System.Windows.Forms.Label
    Friend WithEvents txtGI As System.Windows.Forms.TextBox
    Friend WithEvents labKemler As System.Windows.Forms.Label
    Friend WithEvents txtKemler As System.Windows.Forms.TextBox
    Friend WithEvents labCodiceRestrizioneGalleria As System.Windows.Forms.Label
    Friend WithEvents txtCodiceRestrizioneGalleria As System.Windows.Forms.TextBox
    Friend WithEvents labDisposizioniSpeciali As System.Windows.Forms.Label
    Friend WithEvents txtDisposizioniSpeciali As System.Windows.Forms.TextBox
    Friend WithEvents labQTALimitate As System.Windows.Forms.Label
    Friend WithEvents txtQTALimitate As System.Windows.Forms.TextBox
    Friend WithEvents labQTAEsenti As System.Windows.Forms.Label
    Friend WithEvents txtQTAEsenti As System.Windows.Forms.TextBox
    Friend WithEvents labNomeTecnico As System.Windows.Forms.Label
    Friend WithEvents txtNomeTecnico As System.Windows.Forms.TextBox
    Friend WithEvents labColore As System.Windows.Forms.Label
    Friend WithEvents txtColore As System.Windows.Forms.TextBox
    Friend WithEvents labOdore As System.Windows.Forms.Label
    Friend WithEvents txtOdore As System.Windows.Forms.TextBox
    Friend WithEvents tabIstruzioni As System.Windows.Forms.TabControl
    Friend WithEvents pagNaturaPericolo As System.Windows.Forms.TabPage
    Friend WithEvents txtNaturaPericolo As System.Windows.Forms.TextBox
    Friend WithEvents pagProtIndividuale As System.Windows.Forms.TabPage
    Friend WithEvents txtProtIndividuale As System.Windows.Forms.TextBox
    Friend WithEvents pagMisureGenerale As System.Windows.Forms.TabPage
    Friend WithEvents txtMisureGenerale As System.Windows.Forms.TextBox
    Friend WithEvents pagMisureSupplementari As System.Windows.Forms.TabPage
    Friend WithEvents txtMisureSupplementari As System.Windows.Forms.TextBox
    Friend WithEvents pagIncendio As System.Windows.Forms.TabPage
    Friend WithEvents txtIncendio As System.Windows.Forms.TextBox
    Friend WithEvents pagPrimoSoccorso As System.Windows.Forms.TabPage
    Friend WithEvents txtPrimoSoccorso As System.Windows.Forms.TextBox
    Friend WithEvents pagInfoComplementari As System.Windows.Forms.TabPage
    Friend WithEvents txtInfoComplementari As System.Windows.Forms.TextBox
    Friend WithEvents pagUltInformazioni As System.Windows.Forms.TabPage
    Friend WithEvents txtUltInformazioni As System.Windows.Forms.TextBox

End Class
End Namespace
