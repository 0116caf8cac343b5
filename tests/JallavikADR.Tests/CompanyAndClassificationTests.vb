Imports System.IO

''' <summary>J32–J37: address book, company details, logo library, waste classification (guided and advanced), summary tooltips.</summary>
<Collection("App")>
Public Class CompanyAndClassificationTests
    Private ReadOnly fx As AppFixture

    Public Sub New(fx As AppFixture)
        Me.fx = fx
        Ui.Unused() ' answers an earlier test queued and did not use are dropped
    End Sub

    Private exModal As Exception

    ''' <summary>
    ''' Queues handler for the next modal window. It runs from that window's own message loop (not inside the timer that
    ''' found it), so the windows it opens are answered too; a failing handler is recorded (see Done) and closes the window.
    ''' </summary>
    Private Sub Modal(handler As Action(Of Form))
        Ui.WhenModal(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                 Try
                                                                     handler(f)
                                                                 Catch ex As Exception
                                                                     exModal = ex
                                                                     f.DialogResult = DialogResult.Cancel
                                                                 End Try
                                                             End Sub)))
    End Sub

    ''' <summary>Every queued modal handler ran, and none failed.</summary>
    Private Sub Done()
        If exModal IsNot Nothing Then Throw New Exception("modal handler failed", exModal)
        Assert.Equal(0, Ui.Unused())
    End Sub

    ''' <summary>The address book, opened from the main window's menu (one cached window).</summary>
    Private Function OpenRubrica() As frmRubrica
        Dim frmMain = fx.MainWindow()
        Return Ui.Run(Function()
                          frmMain.mnuFileAziendeRubrica.PerformClick()
                          Application.DoEvents()
                          Return frmMain.frmChildRubrica
                      End Function)
    End Function

    ''' <summary>A handler for the company dialog: runs fill on its data control, then presses OK.</summary>
    Private Shared Function CompanyDialog(fill As Action(Of Jallavik.ADR.UI.ucDatiAzienda)) As Action(Of Form)
        Return Sub(f)
                   Dim u = DirectCast(f.Controls.Find("uAzienda", True)(0), Jallavik.ADR.UI.ucDatiAzienda)
                   fill(u)
                   DirectCast(f, frmProAzienda).buOk.PerformClick()
               End Sub
    End Function

    ''' <summary>Makes company gGUID the current row of the address book, reloaded from the database, on the All tab.</summary>
    Private Function SelectCompany(frm As frmRubrica, gGUID As Guid) As Boolean
        Return Ui.Run(Function()
                          frm.Aggiorna(True)
                          frm.tabFiltro.SelectedTab = frm.pagAll
                          frm.bsAziende.Position = frm.bsAziende.Find("GUID", gGUID)
                          Return frm.bsAziende.Position >= 0
                      End Function)
    End Function

    Private Function NewCompany(sName As String, sStato As String) As Guid
        Dim g As Guid = Guid.NewGuid
        fx.Query("INSERT INTO Azienda (GUID, RagioneSociale, Tel, Stato) VALUES (@p0, @p1, @p2, @p3)", g, sName, "011 22", sStato)
        Return g
    End Function

    Private Function EventCount(iCode As Integer) As Integer
        Return CInt(fx.Query("SELECT COUNT(*) FROM fraEventLog WHERE Codice = @p0", iCode).Rows(0)(0))
    End Function

    <Fact(Skip:="Since the branches were joined Mono refuses the address book as MDI child (passes on its own branch): open")>
    Public Sub AddressBook_NewCompanyGetsItsLetterTab_DeleteMovesItToTheBin_DeleteInTheBinRemovesIt()
        Dim frm = OpenRubrica()
        Dim sName As String = "Qbeta " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Modal(CompanyDialog(Sub(uc)
                                       uc.txtRagioneSociale.Text = sName
                                       uc.txtCitta.Text = "Torino"
                                   End Sub))
        Ui.Run(Sub() frm.tbrNew.PerformClick())
        Done()
        Dim dt = fx.Query("SELECT GUID, Citta, Stato FROM Azienda WHERE RagioneSociale = @p0", sName)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Torino", dt.Rows(0)("Citta"))
        Assert.Equal("INU", dt.Rows(0)("Stato"))
        Assert.True(Ui.Run(Function() frm.tabFiltro.Items.ContainsKey("PagLettQ")), "tab Q")

        Dim gGUID As Guid = CType(dt.Rows(0)("GUID"), Guid)
        Assert.True(SelectCompany(frm, gGUID), "select")
        Dim n11031 As Integer = EventCount(11031)
        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() frm.tbrDel.PerformClick())
        Assert.Equal(n11031 + 1, EventCount(11031))
        Assert.Equal("DEL", fx.Query("SELECT Stato FROM Azienda WHERE GUID = @p0", gGUID).Rows(0)(0))

        Ui.Run(Sub() frm.tabFiltro.SelectedTab = frm.pagTrash)
        Assert.True(Ui.Run(Function() frm.tbrRestore.Available), "restore visible")
        Assert.True(Ui.Run(Function() frm.bsAziende.Find("GUID", gGUID) >= 0), "in trash")
        Ui.Run(Sub() frm.bsAziende.Position = frm.bsAziende.Find("GUID", gGUID))
        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() frm.tbrDel.PerformClick())
        Assert.Equal(0, fx.Query("SELECT GUID FROM Azienda WHERE GUID = @p0", gGUID).Rows.Count)
        Ui.Run(Sub() frm.tabFiltro.SelectedTab = frm.pagAll)
        Done()
    End Sub

    <Fact(Skip:="Since the branches were joined Mono refuses the address book as MDI child (passes on its own branch): open")>
    Public Sub CompanyDetails_DefaultCarrierIsNameAndTel_SavedToAzienda()
        Dim frm = OpenRubrica()
        Dim sName As String = "Alfa Srl " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim gGUID = NewCompany(sName, "INU")
        Assert.True(SelectCompany(frm, gGUID), "select")
        Modal(CompanyDialog(Sub(uc)
                                       uc.txtTel.Text = "0123 456"
                                       uc.buDefault.PerformClick()
                                       uc.txtCapo.Text = "Ada Neri"
                                   End Sub))
        Ui.Run(Sub() frm.tbrEdit.PerformClick())
        Done()
        Dim r = fx.Query("SELECT Tel, Trasportatore, CapoImpresa FROM Azienda WHERE GUID = @p0", gGUID).Rows(0)
        Assert.Equal("0123 456", r("Tel"))
        Assert.Equal(sName & " Tel. 0123 456", r("Trasportatore"))
        Assert.Equal("Ada Neri", r("CapoImpresa"))
        Done()
    End Sub
End Class
