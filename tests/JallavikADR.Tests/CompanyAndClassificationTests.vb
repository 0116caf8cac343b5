Imports System.IO

''' <summary>Address book, company details, logo library, waste classification (guided and advanced), summary tooltips.</summary>
<Collection("App")>
Public Class CompanyAndClassificationTests
    Inherits WindowTests

    Public Sub New(fx As AppFixture)
        MyBase.New(fx)
    End Sub

    ''' <summary>
    ''' Written by the Catch in Modal and rethrown by Done. A later failure overwrites an earlier
    ''' one, and nothing here clears it. That is enough because xUnit builds a fresh instance of the
    ''' class for every test.
    ''' </summary>
    Private exModal As Exception

    ''' <summary>
    ''' Queues handler for the next modal window. It runs from that window's own message loop (not inside the timer that
    ''' found it), so the windows it opens are answered too; a failing handler is recorded (see Done) and closes the window.
    ''' </summary>
    Private Sub Modal(handler As Action(Of Form))
        ' BeginInvoke posts the handler to the form's own queue, so it runs once the modal loop
        ' pumps. Setting DialogResult to Cancel ends ShowDialog, so a handler that threw does not
        ' leave the window open and the caller blocked.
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
        ' The handler's exception is kept as the inner exception, so its own stack trace reaches
        ' the test report.
        If exModal IsNot Nothing Then Throw New Exception("modal handler failed", exModal)
        Assert.Equal(0, Ui.Unused())
    End Sub

    ''' <summary>The address book, opened from the main window's menu (one cached window).</summary>
    Private Function OpenRubrica() As frmRubrica
        Dim frmMain = fx.MainWindow()
        Return Ui.Run(Function()
                          frmMain.mnuFileAziendeRubrica.PerformClick()
                          ' DoEvents processes the messages the menu click queued before the child
                          ' window field is read back.
                          Application.DoEvents()
                          Return frmMain.frmChildRubrica
                      End Function)
    End Function

    ''' <summary>A handler for the company dialog: runs fill on its data control, then presses OK.</summary>
    Private Shared Function CompanyDialog(fill As Action(Of Jallavik.ADR.UI.ucDatiAzienda)) As Action(Of Form)
        Return Sub(f)
                   ' Find with True searches nested controls, and index 0 takes the first match. A
                   ' dialog without uAzienda throws here, which Modal records as a failed handler.
                   fill(DirectCast(f.Controls.Find("uAzienda", True)(0), Jallavik.ADR.UI.ucDatiAzienda))
                   DirectCast(f, frmProAzienda).buOk.PerformClick()
               End Sub
    End Function

    ''' <summary>Makes company gGUID the current row of the address book, reloaded from the database, on the All tab.</summary>
    Private Function SelectCompany(frm As frmRubrica, gGUID As Guid) As Boolean
        Return Ui.Run(Function()
                          ' The tab is chosen before Find because the rows the binding source
                          ' holds depend on the selected tab; the bin tab shows deleted companies,
                          ' as the first test shows.
                          frm.Aggiorna(True)
                          frm.tabFiltro.SelectedTab = frm.pagAll
                          frm.bsAziende.Position = frm.bsAziende.Find("GUID", gGUID)
                          Return frm.bsAziende.Position >= 0
                      End Function)
    End Function

    ''' <summary>Answers Mono's file dialog with sFile: typed in its file name box, then its Open/Save button.</summary>
    Private Shared Sub PickFile(f As Form, sFile As String)
        ' Only the dialog's direct children are searched, not nested ones. First throws when no
        ' editable combo is among them.
        f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = sFile
        DirectCast(f.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>A new classification window, opened from File ▸ New ▸ Rifiuto.</summary>
    Private Function NewClass() As frmClass
        Dim frmMain = fx.MainWindow()
        Return Ui.Run(Function()
                          ' The existing classification windows are listed before the click so the
                          ' new one can be told apart. First throws if the click opened none.
                          Dim lstOld = frmMain.MdiChildren.OfType(Of frmClass).ToList()
                          frmMain.mnuFileNewRifiuto.PerformClick()
                          Application.DoEvents()
                          Return frmMain.MdiChildren.OfType(Of frmClass).First(Function(f) Not lstOld.Contains(f))
                      End Function)
    End Function

    ''' <summary>Picks the item of combo that starts with sText (a step of the guided classification).</summary>
    Private Shared Sub Choose(combo As ComboBox, sText As String)
        ' FindIndex gives -1 when no item starts with sText, and SelectedIndex -1 clears the
        ' selection instead of throwing, so a missing option shows only in later asserts. Callers
        ' pass codes with a trailing space, such as "HP3 ", to match the code followed by its
        ' description, as in "HP8 - Corrosivo".
        combo.SelectedIndex = combo.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith(sText))
    End Sub

    ''' <summary>Selects row iRow of grid afresh, so SelectionChanged is raised.</summary>
    Private Shared Sub PickRow(grid As DataGridView, iRow As Integer)
        ' Clearing CurrentCell first makes the next assignment a real change even when row iRow is
        ' already current. Otherwise picking the row the grid opened on would raise no
        ' SelectionChanged and the summary would not update.
        grid.CurrentCell = Nothing
        grid.CurrentCell = grid.Rows(iRow).Cells(0)
    End Sub

    Private Function Count(sSQL As String, ParamArray args() As Object) As Integer
        ' Reads the first cell as Integer. It is meant for COUNT(*) without GROUP BY, which always
        ' returns exactly one row.
        Return CInt(fx.Query(sSQL, args).Rows(0)(0))
    End Function

    <Fact>
    Public Sub AddressBook_NewCompanyGetsItsLetterTab_DeleteMovesItToTheBin_DeleteInTheBinRemovesIt()
        Dim frm = OpenRubrica()
        ' The random eight-character suffix keeps the name unique across tests sharing the
        ' database. The leading Q decides which letter tab the company lands on.
        Dim sName As String = "Qbeta " & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' Handlers are queued before the action that opens the window they answer, in the order
        ' those windows appear.
        Modal(CompanyDialog(Sub(uc)
                                uc.txtRagioneSociale.Text = sName
                                uc.txtCitta.Text = "Torino"
                            End Sub))
        Ui.Run(Sub() frm.tbrNew.PerformClick())
        Done()
        Dim dt = fx.Query("SELECT GUID, Citta, Stato FROM Azienda WHERE RagioneSociale = @p0", sName)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Torino", dt.Rows(0)("Citta"))
        ' One row proves OK saved exactly once. INU is the state of a live company, against DEL
        ' for a binned one further down.
        Assert.Equal("INU", dt.Rows(0)("Stato"))
        Assert.True(Ui.Run(Function() frm.tabFiltro.Items.ContainsKey("PagLettQ")), "tab Q")
        ' On a letter tab the blank new company is hidden: New opens no dialog on another company and leaves no row.
        Ui.Run(Sub()
                   frm.tabFiltro.SelectedTab = frm.tabFiltro.Items("PagLettQ")
                   frm.tbrNew.PerformClick()
               End Sub)
        ' Select with DataViewRowState.Added lists only rows added in memory and not yet saved, so
        ' an empty result means New left nothing pending.
        Assert.Empty(Ui.Run(Function() frm.dsADR.Tables("Azienda").Select("", "", DataViewRowState.Added)))

        Dim gGUID As Guid = CType(dt.Rows(0)("GUID"), Guid)
        Assert.True(SelectCompany(frm, gGUID), "select")
        ' The event-log count is taken just before the delete, so the +1 check holds however many
        ' code 11031 rows earlier tests wrote.
        Dim n11031 As Integer = Count("SELECT COUNT(*) FROM fraEventLog WHERE Codice = 11031")
        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() frm.tbrDel.PerformClick())
        Assert.Equal(n11031 + 1, Count("SELECT COUNT(*) FROM fraEventLog WHERE Codice = 11031"))
        ' A first delete only marks the row DEL, so the row is still there to query.
        Assert.Equal("DEL", fx.Query("SELECT Stato FROM Azienda WHERE GUID = @p0", gGUID).Rows(0)(0))

        ' On the bin tab the same Del button removes the row outright, as the zero-row check below
        ' shows.
        Ui.Run(Sub() frm.tabFiltro.SelectedTab = frm.pagTrash)
        Assert.True(Ui.Run(Function() frm.tbrRestore.Available), "restore visible")
        Assert.True(Ui.Run(Function() frm.bsAziende.Find("GUID", gGUID) >= 0), "in trash")
        Ui.Run(Sub() frm.bsAziende.Position = frm.bsAziende.Find("GUID", gGUID))
        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() frm.tbrDel.PerformClick())
        Assert.Equal(0, fx.Query("SELECT GUID FROM Azienda WHERE GUID = @p0", gGUID).Rows.Count)
        ' Switching back to All leaves the shared window on the tab the next test expects to start
        ' from.
        Ui.Run(Sub() frm.tabFiltro.SelectedTab = frm.pagAll)
        Done()
    End Sub

    <Fact>
    Public Sub CompanyDetails_DefaultCarrierIsNameAndTel_SavedToAzienda()
        Dim frm = OpenRubrica()
        Dim co = NewCompany("Alfa Srl"), sName As String = co.Name, gGUID As Guid = co.GUID
        Assert.True(SelectCompany(frm, gGUID), "select")
        Modal(CompanyDialog(Sub(uc)
                                uc.txtTel.Text = "0123 456"
                                ' buDefault is pressed after Tel is typed because it builds the
                                ' carrier from the name and phone as they stand then: sName & "
                                ' Tel. 0123 456", as checked below.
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
    <Fact>
    Public Sub LogoLibrary_DefaultLogoCannotBeDeleted_AddedPictureIsFittedTo393x158_ShownOnTheSamplePage_SavedAndGivenToTheCompany()
        Dim frm = OpenRubrica()
        Dim co = NewCompany("Logo Spa"), sName As String = co.Name, gGUID As Guid = co.GUID
        Assert.True(SelectCompany(frm, gGUID))
        Dim sFile As String = Path.Combine(fx.DataFolder, "logo800x600.png")
        ' Fitting 800x600 into 393x158 scales by 158/600 ≈ 0.263, giving about 211x158. The side
        ' margins, for example x=5, stay background (white, as asserted), while (196,79), the
        ' frame's centre, is red.
        Using bmp As New Bitmap(800, 600), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Red)
            bmp.Save(sFile, Imaging.ImageFormat.Png)
        End Using
        ' boDelDefault starts True, so a handler that never reaches its check still fails the
        ' Assert.False below.
        Dim clrPreview As Color, boDelDefault As Boolean = True
        ' Three handlers answer three nested windows in order: the company dialog, the logo
        ' library opened by its Logo button, and the file dialog opened by Add.
        Modal(CompanyDialog(Sub(uc) uc.buLogo.PerformClick()))
        Modal(Sub(f)
                  Dim frmLogo = DirectCast(f, frmProLogo)
                  Dim bs = frmLogo.grdLogo.BindingSourceInstance
                  bs.Position = bs.Find("GUID", New Guid("00000000-0000-0000-0000-000000000009"))
                  ' DoEvents lets the window update buDelLogo for the new current row before
                  ' Enabled is read.
                  Application.DoEvents()
                  boDelDefault = frmLogo.buDelLogo.Enabled
                  frmLogo.buAddLogo.PerformClick()
                  ' The added logo is found by the description the library gives it, "Logo azienda
                  ' '" plus the company name. Making it current is what fills the preview.
                  bs.Position = bs.Find("DS", "Logo azienda '" & sName & "'")
                  Application.DoEvents()
                  clrPreview = CType(frmLogo.picOggetto.Image, Bitmap).GetPixel(196, 79)
                  frmLogo.buOk.PerformClick()
              End Sub)
        Modal(Sub(f) PickFile(f, sFile))
        Ui.Run(Sub() frm.tbrEdit.PerformClick())
        Done()
        Assert.False(boDelDefault)
        Assert.Equal(Color.Red.ToArgb(), clrPreview.ToArgb())
        ' The blob is reached through Azienda.GUIDLogo, so a row here also proves the company was
        ' given the new logo.
        Dim r = fx.Query("SELECT b.GUID, b.Tipo, b.CI, b.Oggetto, b.ImageWD, b.ImageHG FROM fraBLOB b, Azienda a WHERE a.GUIDLogo = b.GUID AND a.GUID = @p0", gGUID).Rows(0)
        Assert.Equal("LOG", r("Tipo"))
        Assert.Equal(393, CInt(r("ImageWD")))
        Assert.Equal(158, CInt(r("ImageHG")))
        Dim cBlob As New Jallavik.Framework.Core.clBLOBMan
        Using img = cBlob.ConvertToImage(CType(r("Oggetto"), Byte()))
            Assert.Equal(New Size(393, 158), img.Size)
            Assert.Equal(Color.White.ToArgb(), CType(img, Bitmap).GetPixel(5, 5).ToArgb())
        End Using
        ' Reopened and confirmed unchanged, the logo stays the company's.
        Modal(CompanyDialog(Sub(uc) uc.buLogo.PerformClick()))
        Modal(Sub(f) DirectCast(f, frmProLogo).buOk.PerformClick())
        Ui.Run(Sub() frm.tbrEdit.PerformClick())
        Done()
        ' Comparing with the GUID read before reopening shows that OK without a new choice keeps
        ' the link instead of clearing or replacing it.
        Assert.Equal(r("GUID"), fx.Query("SELECT GUIDLogo FROM Azienda WHERE GUID = @p0", gGUID).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub GuidedClassification_EachStepFillsTheSummary_CreateSheetSavesSearchAndSheetAndOpensTheEditor()
        Dim frm = NewClass()
        ' Counts are taken first because the new names are numbered from them, "Ricerca " & (nRic
        ' + 1) and "Rif. " & (nSch + 1). With 12 earlier searches the new one is "Ricerca 13".
        ' Only sheets whose Stato starts with CE are counted.
        Dim nRic As Integer = Count("SELECT COUNT(*) FROM docRicerca")
        Dim nSch As Integer = Count("SELECT COUNT(*) FROM docScheda WHERE Stato LIKE 'CE%'")
        Ui.Run(Sub()
                   Dim u = frm.uClass, inf = frm.uInfo
                   ' Setting Text raises TextChanged at once, so uInfo is already updated when the
                   ' next line reads it. Each later field reads NonSpecificato until its own step
                   ' is taken.
                   u.txtCER.Text = "150110"
                   Assert.Equal("150110", inf.CER)
                   Assert.StartsWith("imballaggi contenenti residui", inf.CERDS)
                   Assert.Equal(inf.NonSpecificato, inf.StatoFisico)
                   Choose(u.comStatoFisicoCER, "Solido")
                   Assert.Equal("Solido", inf.StatoFisico)
                   Assert.Equal(inf.NonSpecificato, inf.CP)
                   Choose(u.comCara, "HP3 ")
                   Assert.Equal("HP3", inf.CP)
                   Assert.Equal(inf.NonSpecificato, inf.ONU)
                   Assert.False(frm.buDocRifiuto.Enabled)
                   ' Row 0 of grdClasse gives the UN number and class. Row 0 of grdONU then adds
                   ' the description and the Kemler, packing group, classification and tunnel
                   ' codes.
                   PickRow(u.grdClasse, 0)
                   Assert.Equal("1325", inf.ONU)
                   Assert.Equal("4.1", inf.Classe)
                   Assert.Equal(inf.NonSpecificato, inf.Kemler)
                   PickRow(u.grdONU, 0)
                   Assert.Equal("SOLIDO ORGANICO INFIAMMABILE, N.A.S.", inf.ONUDS)
                   Assert.Equal("40", inf.Kemler)
                   Assert.Equal("II", inf.GI)
                   Assert.Equal("F1", inf.CodiceClassificazione)
                   Assert.Equal("(E)", inf.CodiceRestrizioneGalleria)
                   Assert.True(frm.buDocRifiuto.Enabled)
                   frm.buDocRifiuto.PerformClick()
               End Sub)
        Dim ric = fx.Query("SELECT GUID, Stato, IDCER, IDONU, StatoFisico, CaraPericolo FROM docRicerca WHERE CI = @p0", "Ricerca " & (nRic + 1)).Rows(0)
        Assert.Equal("CLA", ric("Stato"))
        Assert.Equal(7, CInt(ric("IDCER")))
        Assert.Equal(9, CInt(ric("IDONU")))
        Assert.Equal("Solido", ric("StatoFisico"))
        Assert.Equal("HP3", ric("CaraPericolo"))
        Dim sch = fx.Query("SELECT GUID, CI, CER, ONU, Kemler, Etichetta1, GUIDP_Azienda FROM docScheda WHERE GUIDRicerca = @p0", ric("GUID")).Rows(0)
        Assert.Equal("Rif. " & (nSch + 1), sch("CI"))
        Assert.Equal("150110", sch("CER"))
        Assert.Equal("1325", sch("ONU"))
        Assert.Equal("4.1", sch("Etichetta1"))
        ' The sheet is tied to whichever company the settings name as current.
        Assert.Equal(Jallavik.ADR.My.MySettings.Default.AziendaCorrenteGUID, sch("GUIDP_Azienda"))
        Assert.True(Ui.Run(Function() frm.IsDisposed), "wizard closed")
        Assert.True(Ui.Run(Function() fx.MainWindow().MdiChildren.OfType(Of frmEditScheda).Any(Function(f) f.GUIDDoc.Equals(sch("GUID")))), "editor")
    End Sub

    <Fact>
    Public Sub GuidedHazards_OnlyThoseTheCERHoldsForTheState_SludgeJoinsSolidAndLiquid()
        Dim frm = NewClass()
        Ui.Run(Sub()
                   Dim u = frm.uClass
                   ' Only the states the CER's row names are offered.
                   u.txtCER.Text = "060101"
                   Assert.Equal({"Liquido"}, u.comStatoFisicoCER.Items.Cast(Of String).ToArray())
                   Choose(u.comStatoFisicoCER, "Liquido")
                   ' With Liquido chosen, only the hazards the CER's row allows for that state are
                   ' offered, here a single one.
                   Assert.Equal({"HP8 - Corrosivo"}, u.comCara.Items.Cast(Of String).ToArray())
                   u.txtCER.Text = "150101"
                   Choose(u.comStatoFisicoCER, "Solido")
                   ' With no hazard for 150101 as Solido, both hazard controls are disabled, so
                   ' nothing can be picked.
                   Assert.Equal(0, u.comCara.Items.Count)
                   Assert.False(u.comCara.Enabled)
                   Assert.False(u.lisCara.Enabled)
                   u.txtCER.Text = "190813"
                   Choose(u.comStatoFisicoCER, "Fangoso")
                   ' Only the code before the first space is compared, so the wording of the
                   ' description does not matter.
                   Assert.Equal({"HP14"}, u.comCara.Items.Cast(Of String).Select(Function(s) s.Split(" "c)(0)).ToArray())
                   Choose(u.comCara, "HP14 ")
                   ' Cells(1) holds the UN number. The order is asserted too, since arrays are
                   ' compared element by element.
                   Assert.Equal({"3077", "3082"}, u.grdClasse.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
                   ' Checking HP3 in the secondary list sets CPSec and leaves the main hazard CP
                   ' on HP14.
                   u.lisCara.SetItemChecked(u.lisCara.Items.Cast(Of String).ToList().FindIndex(Function(s) s.StartsWith("HP3 ")), True)
                   Assert.Equal("HP3&", frm.uInfo.CPSec)
                   Assert.Equal("HP14", frm.uInfo.CP)
                   ' The window is closed inside the same Ui.Run, so it does not linger among the
                   ' main window's children for later tests.
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AdvancedClassification_FilterCERAndPickUN_BannedUNShowsTheBannerAndBlocksTheSheet()
        ' Because Localisation is English while the sheet is made, the sheet is expected under the
        ' English prefix, "Ref. " & (nSch + 1).
        Dim nSch As Integer = Count("SELECT COUNT(*) FROM docScheda WHERE Stato LIKE 'CE%'")
        ' Localisation is restored in Finally, so a failing assert does not leave later tests
        ' running in English.
        Ui.Run(Sub() BaseApp.Localisation = "en")
        Try
            Dim frm = NewClass()
            Ui.Run(Sub()
                       frm.buClassAVA.PerformClick()
                       ' Single throws unless exactly one advanced control is in Panel1 after the
                       ' switch.
                       Dim ava = frm.conMain.Panel1.Controls.OfType(Of Jallavik.ADR.UI.ucClassAva).Single()
                       Assert.True(ava.Visible)
                       Assert.False(frm.uClass.Visible)
                       ' Nothing is chosen that the user did not choose.
                       Assert.Equal({frm.uInfo.NonSpecificato, frm.uInfo.NonSpecificato}, {frm.uInfo.CER, frm.uInfo.CP})
                       ' Filtering on the prefix 1606 leaves exactly one CER row, 160601.
                       ava.grdCER.txtCI.Text = "1606"
                       ava.grdCER.buFind.PerformClick()
                       Assert.Equal(1, ava.grdCER.RowCount)
                       PickRow(ava.grdCER.grdList, 0)
                       Assert.Equal("160601", frm.uInfo.CER)
                       Choose(ava.comStatoFisicoCER, "Solido")
                       Choose(ava.comCara, "HP8 ")
                       ava.grdONU.txtCI.Text = "1798"
                       ava.grdONU.buFind.PerformClick()
                       PickRow(ava.grdONU.grdList, 0)
                       ' Carriage prohibited (Divieto 2): the UN is not taken and no sheet can be made.
                       Assert.Equal(0, ava.IDONU)
                       Assert.Equal("", frm.uInfo.ONU)
                       ' The banner is recognised by its image name in the summary's HTML text.
                       Assert.Contains("Bridge.Face02", frm.uInfo.Text)
                       Assert.False(frm.buDocRifiuto.Enabled)
                       ' A permitted UN picked after the banned one is taken and re-enables the
                       ' button, so the ban does not stick to the window.
                       ava.grdONU.txtCI.Text = "2794"
                       ava.grdONU.buFind.PerformClick()
                       PickRow(ava.grdONU.grdList, 0)
                       Assert.Equal("2794", frm.uInfo.ONU)
                       Assert.Equal("BATTERIES, WET, FILLED WITH ACID, ELECTRIC STORAGE", frm.uInfo.ONUDS)
                       Assert.True(frm.buDocRifiuto.Enabled)
                       frm.buDocRifiuto.PerformClick()
                   End Sub)
        Finally
            Ui.Run(Sub() BaseApp.Localisation = "it")
        End Try
        ' Sheet and search are joined on GUIDRicerca, so Stato here is the search's state.
        Dim sch = fx.Query("SELECT s.IDCER, s.IDONU, s.StatoFisico, s.CaraPericolo, s.ONUDS, r.Stato FROM docScheda s, docRicerca r WHERE s.GUIDRicerca = r.GUID AND s.CI = @p0", "Ref. " & (nSch + 1)).Rows(0)
        Assert.Equal("BATTERIES, WET, FILLED WITH ACID, ELECTRIC STORAGE", sch("ONUDS"))
        Assert.Equal(9, CInt(sch("IDCER")))
        Assert.Equal(6, CInt(sch("IDONU")))
        Assert.Equal("Solido", sch("StatoFisico"))
        Assert.Equal("HP8", sch("CaraPericolo"))
        Assert.Equal("CLA", sch("Stato"))
    End Sub

    <Fact>
    Public Sub SummaryPanel_ClickingAHazardShowsItsDescriptionInTheTooltip_DivietoShowsItsBanner()
        Dim frm = NewClass()
        ' The hazard link is clicked through private members by reflection: priHrefAt maps a point
        ' to its link, OnMouseClick is invoked directly, and the tooltip's sHtml field is read
        ' back.
        Dim sTip As String = Ui.Run(Function()
                                        frm.uClass.txtCER.Text = "150110"
                                        Choose(frm.uClass.comStatoFisicoCER, "Solido")
                                        Choose(frm.uClass.comCara, "HP3 ")
                                        Dim pan As Jallavik.Framework.UI.Html.HtmlPanel = frm.uInfo
                                        Dim fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                                        Dim miHref = GetType(Jallavik.Framework.UI.Html.HtmlPanel).GetMethod("priHrefAt", fl)
                                        ' Scans the panel on a 2-pixel grid, row by row from the
                                        ' top, and keeps the first point whose link contains
                                        ' adrPericolo. A 300x200 panel gives at most 100 x 150 =
                                        ' 15,000 probes. The ?. turns a point with no link into
                                        ' Nothing, which Where treats as false, and First throws
                                        ' if nothing matches.
                                        Dim pt = (From y In Enumerable.Range(0, pan.Height \ 2) From x In Enumerable.Range(0, pan.Width \ 2)
                                                  Let p = New Point(x * 2, y * 2)
                                                  Where CStr(miHref.Invoke(pan, {p}))?.Contains("adrPericolo") Select p).First()
                                        ' OnMouseClick is protected on Control, so a left click at
                                        ' the found point is raised by reflection instead of real
                                        ' mouse input.
                                        GetType(Control).GetMethod("OnMouseClick", fl).Invoke(pan, {New MouseEventArgs(MouseButtons.Left, 1, pt.X, pt.Y, 0)})
                                        Dim tip = GetType(Jallavik.ADR.UI.ucClassRiepilogoHtml).GetField("tTip", fl).GetValue(pan)
                                        Return CStr(tip.GetType().GetField("sHtml", fl).GetValue(tip))
                                    End Function)
        Assert.Contains("Informazione", sTip)
        Assert.Contains("Infiammabile", sTip)
        Ui.Run(Sub()
                   Dim inf = frm.uInfo
                   inf.Divieto = "2"
                   Assert.Contains("Bridge.Face02", inf.Text)
                   Assert.Contains("Per questa materia non è consentito il trasporto.", inf.Text)
                   ' Each value replaces the previous banner, as the checks for 0 and 1 after 2
                   ' show.
                   inf.Divieto = "0"
                   Assert.Contains("Bridge.Face01", inf.Text)
                   inf.Divieto = "1"
                   Assert.DoesNotContain("Bridge.Face", inf.Text)
                   frm.Close()
               End Sub)
    End Sub
    <Fact>
    Public Sub AddressBook_RestoreBringsABinnedCompanyBack_DeleteAnsweredNoKeepsIt()
        Dim frm = OpenRubrica()
        ' The second argument gives the company state DEL, so it starts in the bin and only
        ' Restore is being tested.
        Dim gGUID = NewCompany("Zeta", "DEL").GUID
        Ui.Run(Sub()
                   ' Aggiorna(True) reloads, so the company created after the window loaded is in
                   ' the list before the bin tab is chosen.
                   frm.Aggiorna(True)
                   frm.tabFiltro.SelectedTab = frm.pagTrash
                   frm.bsAziende.Position = frm.bsAziende.Find("GUID", gGUID)
                   frm.tbrRestore.PerformClick()
               End Sub)
        Assert.Equal("INU", fx.Query("SELECT Stato FROM Azienda WHERE GUID = @p0", gGUID).Rows(0)(0))
        Assert.True(SelectCompany(frm, gGUID))
        ' A No to the delete confirmation must leave Stato at INU, as checked below.
        Ui.Answer(DialogResult.No)
        Ui.Run(Sub() frm.tbrDel.PerformClick())
        Assert.Equal("INU", fx.Query("SELECT Stato FROM Azienda WHERE GUID = @p0", gGUID).Rows(0)(0))
        Done()
    End Sub

    <Fact>
    Public Sub AddressBook_PreviewShowsTheChosenReport_PdfExportWritesTheFile()
        Dim frm = OpenRubrica()
        Dim sFile As String = Path.Combine(fx.DataFolder, "rubrica.pdf")
        Dim sDefault As String = Nothing, iPages As Integer
        ' Preview first shows a dialog closed with its accept button, then the viewer. The
        ' viewer's document is paginated on A4 to count pages before the viewer is closed.
        Modal(Sub(f) f.AcceptButton.PerformClick())
        Modal(Sub(f)
                  iPages = f.Controls.OfType(Of Jallavik.Framework.UI.Reports.ucPageViewer).Single().Document.Paginate(Jallavik.Framework.UI.Reports.clReportDocument.A4Layout)
                  f.Close()
              End Sub)
        Ui.Run(Sub() frm.tbrPreview.PerformClick())
        Done()
        Assert.True(iPages > 0)
        ' Export repeats the first dialog, then a save dialog whose proposed name is read before
        ' the path is typed over it.
        Modal(Sub(f) f.AcceptButton.PerformClick())
        Modal(Sub(f)
                  sDefault = f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text
                  PickFile(f, sFile)
              End Sub)
        Ui.Run(Sub() frm.tbrPDF.PerformClick())
        Done()
        Assert.StartsWith("Rubrica_", sDefault)
        ' A PDF file begins with the bytes %PDF, so its first four bytes read as ASCII show a PDF
        ' was written.
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(sFile), 0, 4))
    End Sub

    <Fact>
    Public Sub CompanyDetails_OkNeedsAName_ClosingWithChangesAsks_CancelStays_NoDiscards()
        Dim frm = OpenRubrica()
        Dim co = NewCompany("Eta"), sName As String = co.Name, gGUID As Guid = co.GUID
        Assert.True(SelectCompany(frm, gGUID))
        ' The states are recorded inside the handler and asserted only after Done, once every
        ' dialog has closed.
        Dim boOkBlank As Boolean, boOkNamed As Boolean, boStayed As Boolean
        Modal(Sub(f)
                  Dim uc = DirectCast(f.Controls.Find("uAzienda", True)(0), Jallavik.ADR.UI.ucDatiAzienda)
                  Dim buOk = DirectCast(f, frmProAzienda).buOk
                  ' A name of only spaces counts as none: OK is disabled for "  " and enabled
                  ' again once a name is typed.
                  uc.txtRagioneSociale.Text = "  "
                  boOkBlank = buOk.Enabled
                  uc.txtRagioneSociale.Text = sName & " bis"
                  boOkNamed = buOk.Enabled
                  f.Close()
                  boStayed = f.Visible
                  f.Close()
              End Sub)
        ' Answers are used in queue order. Cancel goes to the prompt raised by the first Close, so
        ' the dialog stays visible. No goes to the second Close and discards the edit.
        Ui.Answer(DialogResult.Cancel)
        Ui.Answer(DialogResult.No)
        Ui.Run(Sub() frm.tbrEdit.PerformClick())
        Done()
        Assert.False(boOkBlank)
        Assert.True(boOkNamed)
        Assert.True(boStayed)
        ' The database still holds the original name, since No discarded the " bis" edit.
        Assert.Equal(sName, fx.Query("SELECT RagioneSociale FROM Azienda WHERE GUID = @p0", gGUID).Rows(0)(0))
    End Sub
End Class
