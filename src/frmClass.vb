' Hosts two classification controls on the left panel of conMain, the step-by-step uClass and the
' lazily created uClassAva, switched by buClassAVA through priAvaSwitch. Events from whichever
' control is active refill the uInfo summary and decide whether the document and save buttons are
' enabled. Those buttons then ask the active control to create a scheda or a search. On load,
' Aggiorna runs before uClass.Init.
Imports Jallavik.Framework.App

Public Class frmClass

    Private WithEvents uClassAva As UI.ucClassAva

    Public Sub New()
        InitializeComponent()
        conMain.BringToFront() ' under Mono the window shows its own bars (no merge): the content goes below them
        BaseApp.FixDefaultFont(Me.Controls)
        Me.dsADR = New Datasets.adrfuDataSet
    End Sub

    ''' <summary>
    ''' Created in the constructor and replaced through DataSource; Aggiorna recreates it if it has
    ''' been set to Nothing.
    ''' </summary>
    Private dsADR As Datasets.adrfuDataSet
    Public Property DataSource() As Datasets.adrfuDataSet
        Get
            Return Me.dsADR
        End Get
        Set(ByVal Value As Datasets.adrfuDataSet)
            Me.dsADR = Value
        End Set
    End Property

    Public Function Aggiorna(ByVal boForza As Boolean) As Boolean
        Dim boOK As Boolean = False

        Try
            If Me.dsADR Is Nothing Then Me.dsADR = New Datasets.adrfuDataSet
            ' Only changes which success message is shown. For example, with boForza False and an
            ' empty Azienda table, the message is "ricaricati"; with rows present, it is
            ' "caricati".
            If Not boForza Then boForza = (Me.dsADR.Azienda.Rows.Count = 0)
            boOK = True
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            BaseApp.Current.Indicate("bar", ex.ToString)
            boOK = False
        Finally
            If boOK Then
                If boForza Then
                    BaseApp.Current.Indicate("bar", BaseApp.GetString("Dati ADR ricaricati correttamente."))
                Else
                    BaseApp.Current.Indicate("bar", BaseApp.GetString("Dati ADR caricati correttamente."))
                End If
            End If
        End Try

        Return boOK
    End Function

    Private Sub buClassAVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buClassAVA.Click
        priAvaSwitch()
    End Sub

    Private Sub tbrDocInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrDocInfo.Click
        ' While the info panel is collapsed, uInfo updates are suspended. Both summary handlers
        ' restore this same state when they finish.
        Me.conMain.Panel2Collapsed = Not Me.tbrDocInfo.Checked
        Me.uInfo.SuspendUpdate = Me.conMain.Panel2Collapsed
    End Sub

    Private Sub buDocRifiuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buDocRifiuto.Click, buNewDocRifiuto.Click
        ' Guid.Empty means the active control created nothing. In that case the form stays open.
        Dim gdID As Guid = Guid.Empty

        If Not Me.buClassAVA.Checked Then
            gdID = Me.uClass.CreaScheda()
        Else
            gdID = Me.uClassAva.CreaScheda
        End If

        If gdID <> Guid.Empty Then
            ' DirectCast throws if the MDI parent is not an mdiMain. On success the new scheda
            ' opens there and this form closes.
            DirectCast(Me.MdiParent, mdiMain).OpenScheda(gdID)
            Me.Close()
        End If
    End Sub

    Private Sub buClassSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buClassSave.Click
        If Not Me.buClassAVA.Checked Then
            Me.uClass.CreaRicerca()
        Else
            Me.uClassAva.CreaRicerca()
        End If
    End Sub

    ''' <summary>
    ''' Each summary field is shown only once byPasso reaches its threshold in the enum's numeric
    ''' order. For example, at P4ClassiPrincipali, CER, CERDS, StatoFisico and CP are filled, while
    ''' Classe and ONU stay NonSpecificato because P4 is below P5DefinizioneONU.
    ''' </summary>
    Private Sub uClass_eAggiornaRiepilogo(ByVal byPasso As UI.enPassoTipo) Handles uClass.eAggiornaRiepilogo
        With Me.uInfo
            .SuspendUpdate = True
            ' The secondary-class step refreshes only CPSec and leaves every other field as it
            ' was.
            If byPasso = UI.enPassoTipo.P10ScelteCPSecondarie Then
                .CPSec = If(Me.uClass.CPSec <> String.Empty, Me.uClass.CPSec, .NonSpecificato)
            Else
                .CER = If(byPasso > UI.enPassoTipo.P1BisognaScegliereCER, Me.uClass.CER, .NonSpecificato)
                .CERDS = If(byPasso > UI.enPassoTipo.P1BisognaScegliereCER, Me.uClass.CERDS, .NonSpecificato)
                .StatoFisico = If(byPasso >= UI.enPassoTipo.P3SceltaFisico, Me.uClass.StatoFisico, .NonSpecificato)
                .CP = If(byPasso >= UI.enPassoTipo.P4ClassiPrincipali, Me.uClass.CP, .NonSpecificato)
                .CPSec = If(Me.uClass.CPSec <> String.Empty, Me.uClass.CPSec, .NonSpecificato)
                .Classe = If(byPasso >= UI.enPassoTipo.P5DefinizioneONU, Me.uClass.Classe, .NonSpecificato)
                .ONU = If(byPasso >= UI.enPassoTipo.P5DefinizioneONU, Me.uClass.ONU, .NonSpecificato)
                .ONUDS = If(byPasso >= UI.enPassoTipo.P6ClassificazioneFinita, Me.uClass.ONUDS, .NonSpecificato)
                .Kemler = If(byPasso >= UI.enPassoTipo.P6ClassificazioneFinita, Me.uClass.Kemler, .NonSpecificato)
                .GI = If(byPasso >= UI.enPassoTipo.P6ClassificazioneFinita, Me.uClass.GI, .NonSpecificato)
                .CodiceRestrizioneGalleria = If(byPasso >= UI.enPassoTipo.P6ClassificazioneFinita, Me.uClass.CodiceRestrizioneGalleria, .NonSpecificato)
                .CodiceClassificazione = If(byPasso >= UI.enPassoTipo.P6ClassificazioneFinita, Me.uClass.CodiceClassificazione, .NonSpecificato)
                .DisposizioniSpeciali = If(byPasso >= UI.enPassoTipo.P6ClassificazioneFinita, Me.uClass.DisposizioniSpeciali, .NonSpecificato)
                .QtaEsenti = If(byPasso >= UI.enPassoTipo.P6ClassificazioneFinita, Me.uClass.QtaEsenti, .NonSpecificato)
                .QtaLimitate = If(byPasso >= UI.enPassoTipo.P6ClassificazioneFinita, Me.uClass.QtaLimitate, .NonSpecificato)
            End If

            ' The three buttons are usable only at exactly P6ClassificazioneFinita; any earlier
            ' step disables them.
            Me.buDocRifiuto.Enabled = byPasso = UI.enPassoTipo.P6ClassificazioneFinita
            Me.buNewDocRifiuto.Visible = Me.buDocRifiuto.Enabled
            Me.buClassSave.Enabled = Me.buDocRifiuto.Enabled
            .SuspendUpdate = Me.conMain.Panel2Collapsed
        End With
    End Sub

    ''' <summary>
    ''' Setting Checked here does not go through buClassAVA_Click, so the switch is run directly.
    ''' </summary>
    Private Sub uClass_eRequestAva() Handles uClass.eRequestAva
        Me.buClassAVA.Checked = True
        priAvaSwitch()
    End Sub

    Private Sub uClassAva_eAggiornaDivieto(ByVal sDivieto As String) Handles uClassAva.eAggiornaDivieto
        Me.uInfo.Divieto = sDivieto
        ' Only an empty divieto or "1" allows the document and save actions. Any other value, such
        ' as "2", disables them until the next summary event recomputes them.
        Me.buDocRifiuto.Enabled = sDivieto = String.Empty Or sDivieto = "1"
        Me.buNewDocRifiuto.Visible = Me.buDocRifiuto.Enabled
        Me.buClassSave.Enabled = Me.buDocRifiuto.Enabled
    End Sub

    Private Sub uClassAva_eAggiornaRiepilogo() Handles uClassAva.eAggiornaRiepilogo
        With Me.uInfo
            .SuspendUpdate = True
            ' Divieto arrives through its own event, so it is kept across Clear instead of being
            ' wiped.
            Dim sDivieto As String = .Divieto
            .Clear()
            .Divieto = sDivieto
            .CER = Me.uClassAva.CER
            .CERDS = Me.uClassAva.CERDS
            .StatoFisico = Me.uClassAva.StatoFisico
            .CP = Me.uClassAva.CP
            .CPSec = Me.uClassAva.CPSec
            .ONU = Me.uClassAva.ONU
            .Classe = Me.uClassAva.Classe
            .ONUDS = Me.uClassAva.ONUDS
            .Kemler = Me.uClassAva.Kemler
            .GI = Me.uClassAva.GI
            .CodiceRestrizioneGalleria = Me.uClassAva.CodiceRestrizioneGalleria
            .CodiceClassificazione = Me.uClassAva.CodiceClassificazione
            .DisposizioniSpeciali = Me.uClassAva.DisposizioniSpeciali
            .QtaEsenti = Me.uClassAva.QtaEsenti
            .QtaLimitate = Me.uClassAva.QtaLimitate

            ' In this mode both ONU and CER must be non-empty. This overrides whatever the divieto
            ' handler last set.
            Me.buDocRifiuto.Enabled = Not String.IsNullOrEmpty(Me.uClassAva.ONU) AndAlso Not String.IsNullOrEmpty(Me.uClassAva.CER)
            Me.buNewDocRifiuto.Visible = Me.buDocRifiuto.Enabled
            Me.buClassSave.Enabled = Me.buDocRifiuto.Enabled

            .SuspendUpdate = Me.conMain.Panel2Collapsed
        End With
    End Sub

    Private Sub frmClass_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Aggiorna(False)
        ' uClass is initialised only when the form opens in step-by-step mode.
        If Not Me.buClassAVA.Checked Then Me.uClass.Init()
    End Sub


    Private Sub priAvaSwitch()
        Me.uInfo.BoxDisclaimer = Me.buClassAVA.Checked

        If Me.buClassAVA.Checked Then
            ' Built once and docked into Panel1. Later switches reuse the same instance and its
            ' event handlers.
            If uClassAva Is Nothing Then
                Me.uClassAva = New UI.ucClassAva
                Me.uClassAva.Init()
                Me.conMain.Panel1.Controls.Add(Me.uClassAva)
                Me.uClassAva.Dock = System.Windows.Forms.DockStyle.Fill
            End If
            ' Carries the choices made so far in uClass into uClassAva, so switching does not lose
            ' them.
            Me.uClassAva.CER = Me.uClass.CER
            Me.uClassAva.StatoFisico = Me.uClass.StatoFisico
            Me.uClassAva.CP = Me.uClass.CP
            Me.uClassAva.CPSec = Me.uClass.CPSec
            Me.uClassAva.ONU = Me.uClass.ONU

        Else
            ' Returning to step-by-step mode restarts uClass at the first step, discarding its
            ' progress.
            Me.uClass.Passo(UI.enPassoTipo.P1BisognaScegliereCER)
        End If

        ' Only one of the two controls is visible at a time, following the button state.
        Me.uClassAva.Visible = Me.buClassAVA.Checked
        Me.uClass.Visible = Not Me.uClassAva.Visible
    End Sub
End Class
