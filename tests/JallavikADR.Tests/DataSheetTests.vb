Imports System.IO
Imports Jallavik.ADR.UI

''' <summary>UN search and report, data sheet editor, translation, sheet prints, classification editor.</summary>
<Collection("App")>
Public Class DataSheetTests
    Inherits WindowTests
    ''' <summary>
    ''' Output folder for this test instance's PDFs. The GUID in "N" format (32 hex digits, no
    ''' hyphens) makes the name unique, and xUnit builds a new instance for each test, so every test
    ''' writes into a folder of its own.
    ''' </summary>
    Private ReadOnly sDir As String

    Public Sub New(fx As AppFixture)
        MyBase.New(fx)
        sDir = Path.Combine(fx.DataFolder, "out-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDir)
    End Sub

    ''' <summary>Lists the UN number alone in the window's grid (number box, typed where it is shown, and Filter), as the user does.</summary>
    Private Shared Sub PickUN(grd As ucgrdONU, sONU As String)
        ' The number goes into the control that ControlAt gives for txtCI and the search is run
        ' with buFind, so the grid's own filtering decides which rows remain.
        Ui.Run(Sub()
                   Ui.ControlAt(grd.txtCI).Text = sONU
                   grd.buFind.PerformClick()
               End Sub)
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' Reads the row straight from the database rather than from a window, so asserts see what was
    ''' really stored. It gives Nothing when the GUID has no row, and the callers that index the
    ''' result expect the row to exist.
    ''' </summary>
    Private Function Sheet(g As Guid) As DataRow
        Dim dt = fx.Query("SELECT * FROM docScheda WHERE GUID = @p0", g)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    ''' <summary>A stored data sheet of UN 1203 for the seed company, with a unique reference.</summary>
    Private Function NewUNSheet(sStato As String, Optional sEtichetta4 As Object = Nothing) As Guid
        ' The reference is "Rif. " plus the first 8 hex digits of a fresh GUID. The company is
        ' whichever Azienda row the query returns first.
        Dim g = NewSheet(sStato, "Rif. " & Guid.NewGuid().ToString("N").Substring(0, 8), CType(fx.Query("SELECT TOP 1 GUID FROM Azienda").Rows(0)(0), Guid),
                         sONU:="1203", sONUDS:="BENZINA", dtDoc:=Now)
        ' Fills the columns that NewSheet does not take. Etichetta4 left as Nothing is sent as
        ' DBNull, so the column stays NULL; passing "AA" gives a sheet that already has that mark.
        fx.Query("UPDATE docScheda SET Locale = 'IT', IDONU = 1, Classe = '3', GI = 'II', Etichetta1 = '3', Etichetta4 = @p1, Kemler = '33', " &
                 "Colore = 'giallo', Trasportatore = '' WHERE GUID = @p0", g, If(sEtichetta4, DBNull.Value))
        Return g
    End Function

    ''' <summary>Runs act on the main window and gives the active child it leaves.</summary>
    Private Function OpenChild(Of T As Form)(act As Action(Of mdiMain)) As T
        ' DoEvents lets the window that act opened become active before ActiveMdiChild is read.
        ' The cast throws if the active child is another form type, and gives Nothing if there is
        ' no active child.
        Dim main = fx.MainWindow()
        Return Ui.Run(Function()
                          act(main)
                          Application.DoEvents()
                          Return CType(main.ActiveMdiChild, T)
                      End Function)
    End Function

    ''' <summary>A user's click on a check box: it toggles the box and raises Click.</summary>
    Private Shared Sub UserClick(ctl As CheckBox)
        ' CheckBox has no PerformClick, so its protected OnClick is invoked by reflection; per the
        ' summary that toggles Checked and raises Click, which is the event the editor handles.
        GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    Private Shared Sub AssertPdf(sFile As String)
        ' A PDF begins with the ASCII bytes "%PDF", so checking the first four bytes shows that a
        ' PDF was written, not only that some file exists. The path serves as the failure message.
        Assert.True(File.Exists(sFile), sFile)
        Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(sFile), 0, 4))
    End Sub

    <Fact>
    Public Sub FindUNAndCreateSheet_EditorOpensItAsONU_AndClosingWithYesSavesIt()
        ' Until a UN is chosen, the button that creates a data sheet stays disabled. It must
        ' become enabled once PickUN has listed UN 1203.
        Dim frm = OpenChild(Of frmCercaONU)(Sub(m) m.mnuFileNewMateria.PerformClick())
        Assert.False(Ui.Run(Function() frm.buDocMateria.Enabled))
        Ui.Run(Sub()
                   ' The description text must match exactly two entries. It is cleared
                   ' afterwards; otherwise it would also narrow the UN-number search that PickUN
                   ' runs next.
                   frm.grdONU.txtDS.Text = "per l'ambiente"
                   frm.grdONU.buFind.PerformClick()
                   Assert.Equal(2, frm.grdONU.RowCount)
                   frm.grdONU.txtDS.Text = ""
               End Sub)
        PickUN(frm.grdONU, "1203")
        Assert.Equal("1203", Ui.Run(Function() frm.uInfo.ONU))
        Assert.True(Ui.Run(Function() frm.buDocMateria.Enabled))

        Ui.Answer(DialogResult.OK)
        Ui.Run(Sub() frm.buCopy.PerformClick())
        Assert.Contains("BENZINA", Ui.Run(Function() Clipboard.GetText()))
        Dim lst As New List(Of String)
        Dim sFile = Path.Combine(sDir, "materia.pdf")
        Ui.Answer(DialogResult.OK)
        ' lst receives the file name the program proposes, so the assert checks that the name is
        ' built from the UN number, here "Materia ONU 1203.pdf".
        SaveAs(sFile, lst)
        Ui.Run(Sub() frm.tbrPDF.PerformClick())
        Assert.Equal({"Materia ONU 1203.pdf"}, lst)
        AssertPdf(sFile)
        Assert.Equal(0, Ui.Unused())

        ' Drafts (ON$) and saved sheets (ONU) both match LIKE 'ON%'. The new reference must be
        ' "Rif. " and this count plus one, e.g. 41 stored gives "Rif. 42". Tests in the App
        ' collection do not run in parallel, so the count cannot change in between.
        Dim iBefore As Integer = CInt(fx.Query("SELECT COUNT(*) FROM docScheda WHERE Stato LIKE 'ON%'").Rows(0)(0))
        Dim ed = OpenChild(Of frmEditScheda)(Sub(m) frm.buDocMateria.PerformClick())
        Assert.True(Ui.Run(Function() frm.IsDisposed))
        Dim g As Guid = Ui.Run(Function() ed.GUIDDoc)
        ' While the sheet is being edited, its row is stored as the draft ON$ and the editor
        ' reports ONU and modified. Only closing with Yes turns the stored row into ONU.
        Assert.Equal("ON$", Sheet(g)("Stato"))
        Assert.Equal("Rif. " & (iBefore + 1), Ui.Run(Function() ed.CI))
        Assert.Equal("ONU", Ui.Run(Function() ed.Stato))
        Assert.True(Ui.Run(Function() ed.isModi))

        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() ed.Close())
        Assert.True(Ui.Run(Function() ed.IsDisposed))
        Assert.Equal("ONU", Sheet(g)("Stato"))
        Assert.Equal("BENZINA", Sheet(g)("ONUDS"))
    End Sub

    <Fact>
    Public Sub NewSheetTakesLabelsAndKemlerFromItsUN_Provision580AddsMC_BannedUNMakesNoSheet()
        Dim frm = OpenChild(Of frmCercaONU)(Sub(m) m.mnuFileNewMateria.PerformClick())
        ' UN 1017 shows what is copied from its entry: three labels, Kemler, class, classification
        ' code and tunnel code go into the sheet, while Etichetta4, GI and CER stay NULL.
        PickUN(frm.grdONU, "1017")
        Dim r = Sheet(Ui.Run(Function() frm.CreaScheda()))
        Assert.Equal({"2.3", "5.1", "8", "265", "2", "2TOC", "(C/D)"},
                     {r("Etichetta1"), r("Etichetta2"), r("Etichetta3"), r("Kemler"), r("Classe"), r("CodiceClassificazione"), r("CodiceRestrizioneGalleria")})
        Assert.True(IsDBNull(r("Etichetta4")) AndAlso IsDBNull(r("GI")) AndAlso IsDBNull(r("CER")))

        PickUN(frm.grdONU, "3257")
        r = Sheet(Ui.Run(Function() frm.CreaScheda()))
        ' For UN 3257, the fourth label slot must hold MC besides label 9.
        Assert.Equal({"3257", "9", "MC"}, {r("ONU"), r("Etichetta1"), r("Etichetta4")})

        ' UN 1798 still shows in the info panel, but no sheet can be created or opened from it.
        PickUN(frm.grdONU, "1798")
        Assert.Equal("1798", Ui.Run(Function() frm.uInfo.ONU))
        Assert.False(Ui.Run(Function() frm.buDocMateria.Enabled OrElse frm.buNewDocMateria.Visible))
        Ui.Run(Sub() frm.Close())
    End Sub

    <Fact>
    Public Sub ReportONU_SelectionShowsThePreview_PdfIsWrittenUnderTheUNName_PrintGoesToThePrinterDialog()
        Dim frm = OpenChild(Of frmReportONU)(Sub(m) m.mnuFileReportONU.PerformClick())
        ' The preview panel stays collapsed until a UN is listed, and then holds exactly one
        ' ucPreview.
        Assert.True(Ui.Run(Function() frm.conMain.Panel2Collapsed))
        PickUN(frm.grdONU, "1090")
        Assert.False(Ui.Run(Function() frm.conMain.Panel2Collapsed))
        Assert.Single(Ui.Run(Function() frm.conMain.Panel2.Controls.OfType(Of Reports.ucPreview).ToList()))

        Dim lst As New List(Of String)
        Dim sFile = Path.Combine(sDir, "onu.pdf")
        SaveAs(sFile, lst)
        Ui.Run(Sub() frm.tbrPDF.PerformClick())
        Assert.Equal({"Materia ONU 1090.pdf"}, lst)
        AssertPdf(sFile)

        Ui.Answer(DialogResult.Cancel)
        ' PrintMe must return True even with Cancel as the answer.
        Assert.True(Ui.Run(Function() frm.PrintMe()))
        Assert.Equal(0, Ui.Unused())
        Ui.Run(Sub() frm.Close())
    End Sub

    <Fact>
    Public Sub EditSheet_ChangeMarksItModified_SaveWritesItAndClearsTheMark()
        Dim g = NewUNSheet("CER")
        Dim ed = OpenChild(Of frmEditScheda)(Sub(m) m.OpenScheda(g))
        Dim sCI = CStr(Sheet(g)("CI"))
        ' The title is "Tremcards " plus the reference. Opening the sheet records it in the
        ' Recenti table, looked up here by GUID through that table's primary key.
        Assert.Equal("Tremcards " & sCI, Ui.Run(Function() ed.Text))
        Assert.Equal("giallo", Ui.Run(Function() ed.uDocMain.txtColore.Text))
        Assert.Equal(sCI, fx.App.LocaleDataSet.Tables("Recenti").Rows.Find(g)("CI"))
        ' The fields stay read-only until tbrEdit is clicked. A change then adds " (modificata)"
        ' to the title, and saving removes it.
        Assert.True(Ui.Run(Function() ed.uDocMain.txtColore.ReadOnly))

        Ui.Run(Sub()
                   ed.tbrEdit.PerformClick()
                   ed.uDocMain.txtColore.Text = "rosso"
               End Sub)
        Assert.Equal("Tremcards " & sCI & " (modificata)", Ui.Run(Function() ed.Text))
        Ui.Run(Sub() ed.tbrSaveDoc.PerformClick())
        Assert.Equal("Tremcards " & sCI, Ui.Run(Function() ed.Text))
        Assert.Equal("rosso", Sheet(g)("Colore"))
        Ui.Run(Sub() ed.Close())
        Assert.True(Ui.Run(Function() ed.IsDisposed))
    End Sub

    <Fact>
    Public Sub DraftSheetOpensConverted_ClosePromptCancelKeepsIt_NoLeavesTheStoredDraft()
        ' A stored draft CE$ opens as CER and already modified. Opening the same GUID again must
        ' return the same editor, not a second one.
        Dim g = NewUNSheet("CE$")
        Dim ed = OpenChild(Of frmEditScheda)(Sub(m) m.OpenScheda(g))
        Assert.Equal("CER", Ui.Run(Function() ed.Stato))
        Assert.True(Ui.Run(Function() ed.isModi))
        Assert.Same(ed, OpenChild(Of frmEditScheda)(Sub(m) m.OpenScheda(g)))

        ' Cancel at the close prompt keeps the editor open. No closes it without saving, so the
        ' stored draft keeps CE$.
        Ui.Answer(DialogResult.Cancel)
        Ui.Run(Sub() ed.Close())
        Assert.False(Ui.Run(Function() ed.IsDisposed))
        Ui.Answer(DialogResult.No)
        Ui.Run(Sub() ed.Close())
        Assert.True(Ui.Run(Function() ed.IsDisposed))
        Assert.Equal("CE$", Sheet(g)("Stato"))
    End Sub

    <Fact>
    Public Sub SheetLabelsAndTransport_GridShowsTheLabels_MarineBoxSetsAA_PanelShowsKemler_ModeIsStored()
        Dim g = NewUNSheet("CER", "AA")
        Dim ed = OpenChild(Of frmEditScheda)(Sub(m) m.OpenScheda(g))
        ' Reads column 0 of every label row each time it is called, so each call reflects the grid
        ' as it is after the last click.
        Dim Labels = Function() Ui.Run(Function() ed.grdEtichetta.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
        Assert.Equal({"3", "AA"}, Labels())
        Assert.True(Ui.Run(Function() ed.cheMarino.Checked))

        ' Unticking the marine box removes AA from the grid and marks the sheet modified. The save
        ' then stores Etichetta4 as NULL, and ticking the box again puts AA back in the grid.
        Ui.Run(Sub() UserClick(ed.cheMarino))
        Assert.Equal({"3"}, Labels())
        Assert.True(Ui.Run(Function() ed.isModi))
        Ui.Run(Sub() ed.tbrSaveDoc.PerformClick())
        Assert.True(IsDBNull(Sheet(g)("Etichetta4")))
        Ui.Run(Sub() UserClick(ed.cheMarino))
        Assert.Equal({"3", "AA"}, Labels())

        ' Tab index 2 shows the panel with UN 1203 and Kemler 33 from the sheet, and the first
        ' transport row starts as the selected one.
        Ui.Run(Sub() Ui.ClickTab(ed.T1, 2))
        Assert.Equal({"1203", "33"}, Ui.Run(Function() {ed.colPannello.ONU, ed.colPannello.Kemler}))
        Assert.Equal("Selected", Ui.Run(Function() ed.grdTrasporto.Rows(0).Cells(0).Value))
        ' OnCellClick is protected, so it is invoked by reflection on column 0, row 3. Closing
        ' with Yes must then store ModTrasporto 2 and, since the marine box was ticked again,
        ' Etichetta4 AA.
        Ui.Run(Sub() GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                   .Invoke(ed.grdTrasporto, {New DataGridViewCellEventArgs(0, 3)}))
        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() ed.Close())
        Assert.Equal({"AA", CByte(2)}, {Sheet(g)("Etichetta4"), Sheet(g)("ModTrasporto")})
    End Sub

    <Fact>
    Public Sub TranslateSheet_SavesACopyInTheTargetLanguageWithTheEditedTexts_OriginalStays()
        Dim g = NewUNSheet("CER")
        Dim sCI = CStr(Sheet(g)("CI"))
        Dim ed = OpenChild(Of frmEditScheda)(Sub(m) m.OpenScheda(g))
        Dim lstTexts As New List(Of String)
        Ui.Answer(DialogResult.Yes)
        ' The dialog lists the source texts in column 0 and takes translations in column 1. Only
        ' "giallo" gets one, and the dialog is then accepted through its AcceptButton.
        Ui.WhenModal(Sub(f)
                         Dim grd = AllControls(f).OfType(Of DataGridView).Single()
                         For Each r As DataGridViewRow In grd.Rows
                             lstTexts.Add(CStr(r.Cells(0).Value))
                             If CStr(r.Cells(0).Value) = "giallo" Then r.Cells(1).Value = "yellow"
                         Next
                         f.AcceptButton.PerformClick()
                     End Sub)
        Ui.Answer(DialogResult.OK)
        Ui.Run(Sub() ed.tbrLocale.PerformClick())
        Assert.Equal(0, Ui.Unused())
        ' BENZINA is offered for translation but gets no target text, so the copy keeps it
        ' unchanged.
        Assert.Contains("BENZINA", lstTexts)

        Dim gNew As Guid = Ui.Run(Function() ed.GUIDDoc)
        ' The editor moves to the copy's GUID. The copy's reference gets " EN", its Locale becomes
        ' EN and it takes the translated colour, while the original row keeps IT and giallo.
        Assert.NotEqual(g, gNew)
        Dim r1 = Sheet(gNew)
        Assert.Equal({sCI & " EN", "EN", "yellow", "BENZINA", "CER"}, {r1("CI"), r1("Locale"), r1("Colore"), r1("ONUDS"), r1("Stato")})
        ' The editor shows the copy it now edits.
        Assert.Equal({"Tremcards " & sCI & " EN", sCI & " EN", "yellow"}, Ui.Run(Function() {ed.Text, ed.uDocMain.txtCI.Text, ed.uDocMain.txtColore.Text}))
        Dim r0 = Sheet(g)
        Assert.Equal({sCI, "IT", "giallo"}, {r0("CI"), r0("Locale"), r0("Colore")})
        Ui.Run(Sub() ed.Close())
    End Sub

    <Fact>
    Public Sub SheetPdfIsWrittenUnderCIAndUN_LabelPreviewShowsTheLabelReport()
        Dim g = NewUNSheet("CER")
        Dim sCI = CStr(Sheet(g)("CI"))
        Dim ed = OpenChild(Of frmEditScheda)(Sub(m) m.OpenScheda(g))
        Dim lst As New List(Of String)
        Dim sFile = Path.Combine(sDir, "scheda.pdf")
        Ui.Answer(DialogResult.OK)
        SaveAs(sFile, lst)
        Ui.Run(Sub() ed.tbrPDF.PerformClick())
        ' The proposed PDF name is the reference, a space and the UN number.
        Assert.Equal({sCI & " 1203.pdf"}, lst)
        AssertPdf(sFile)
        Ui.Answer(DialogResult.OK)
        Ui.Answer(DialogResult.Cancel)
        Assert.True(Ui.Run(Function() ed.PrintMe()))
        Assert.Equal(0, Ui.Unused())

        Dim sTitle As String = Nothing
        Ui.Answer(DialogResult.OK)
        ' The modal window that the label preview opens is recorded by its title and then closed;
        ' the title must name the rptEtichette report.
        Ui.WhenModal(Sub(f)
                         sTitle = f.Text
                         f.Close()
                     End Sub)
        Assert.True(Ui.Run(Function() ed.PrintPreviewETI()))
        Assert.Contains("rptEtichette", sTitle)

        Ui.Answer(DialogResult.OK)
        Ui.Run(Sub() ed.tbrPreview.PerformClick())
        ' The preview button moves the editor to tab index 3 and places a single ucPreview in P4.
        Assert.Equal(3, Ui.Run(Function() ed.T1.SelectedIndex))
        Assert.Single(Ui.Run(Function() ed.P4.Controls.OfType(Of Reports.ucPreview).ToList()))
        Ui.Run(Sub() ed.Close())
    End Sub

    <Fact>
    Public Sub EditClassification_ReferenceChangeMarksItModified_SaveWritesIt()
        Dim g = Guid.NewGuid()
        Dim sCI = "Ricerca " & g.ToString("N").Substring(0, 8)
        ' A classification row is inserted directly for the first Azienda row, then linked to the
        ' sheet through GUIDRicerca, which is how buClass finds it.
        fx.Query("INSERT INTO docRicerca (GUID, GUIDP_Azienda, CI, Stato, dtDoc, dtCreazione, IDCER, IDONU, StatoFisico) " &
                 "SELECT TOP 1 @p0, GUID, @p1, 'CLA', @p2, @p2, 3, 1, 'L' FROM Azienda", g, sCI, Now)
        Dim gSheet = NewUNSheet("CER")
        fx.Query("UPDATE docScheda SET GUIDRicerca = @p0 WHERE GUID = @p1", g, gSheet)
        Dim ed = OpenChild(Of frmEditScheda)(Sub(m) m.OpenScheda(gSheet))
        Dim frm = OpenChild(Of frmEditRicerca)(Sub(m) ed.uDocMain.buClass.PerformClick())
        Assert.Equal(g, Ui.Run(Function() frm.GUIDDoc))
        ' Closing the sheet editor first shows that the classification window stays open on its
        ' own.
        Ui.Run(Sub() ed.Close())
        Assert.Equal("Classificazione " & sCI, Ui.Run(Function() frm.Text))
        Assert.Equal(sCI, Ui.Run(Function() frm.txtCI.Text))
        Assert.Equal("1203", Ui.Run(Function() frm.uInfo.ONU))

        ' Changing the reference marks the window modified, and the save writes it. The note on
        ' tab 2 is left unsaved, so the Yes at the close prompt must write it.
        Ui.Run(Sub() Ui.ControlAt(frm.txtCI).Text = sCI & " bis")
        Assert.EndsWith("(modificata)", Ui.Run(Function() frm.Text))
        Ui.Run(Sub() frm.tbrSaveDoc.PerformClick())
        Assert.Equal(sCI & " bis", fx.Query("SELECT CI FROM docRicerca WHERE GUID = @p0", g).Rows(0)(0))

        Ui.Run(Sub()
                   Ui.ClickTab(frm.T1, 2)
                   frm.txtUltInformazioni.Text = "nota"
               End Sub)
        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() frm.Close())
        Assert.Equal("nota", fx.Query("SELECT UltInformazioni FROM docRicerca WHERE GUID = @p0", g).Rows(0)(0))
    End Sub
End Class
