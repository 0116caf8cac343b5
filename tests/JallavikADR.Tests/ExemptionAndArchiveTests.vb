Imports System.IO
Imports Jallavik.ADR.UI

''' <summary>Exemption calculation and its add-line tool, archive actions, labels, company of a document, the data-maintenance tool.</summary>
<Collection("App")>
Public Class ExemptionAndArchiveTests
    Inherits WindowTests

    Public Sub New(fx As AppFixture)
        MyBase.New(fx)
    End Sub

    ''' <summary>A new UN entry of Table A with the given label, ban, category and packing instruction; returns its ID.</summary>
    Private Function NewONU(sEti As String, oDivieto As Object, oCT As Object, Optional sImb As String = "P001") As Integer
        ' The ID is one above the current maximum; on an empty table MAX gives NULL and CInt
        ' throws. The UN number is 9000 plus that ID, e.g. ID 1500 gives "9500", and the tests
        ' rebuild the expected messages with the same sum.
        Dim id As Integer = CInt(fx.Query("SELECT MAX(ID) FROM ONU").Rows(0)(0)) + 1
        ' sEti fills both Classe and Etichetta1 (@p3 twice). oCT or oDivieto left Nothing is
        ' stored as NULL, which is how tests build entries that lack a ban value or a transport
        ' category; coefficient 3 and QTAMax 333 are fixed.
        fx.Query("INSERT INTO ONU (ID, ONU, ONUDS, Description, Classe, GI, Etichetta1, ImballaggioIstruzioni, CT, Divieto, Coefficiente, QTAMax) " &
                 "VALUES (@p0, @p1, @p2, @p2, @p3, 'II', @p3, @p4, @p5, @p6, '3', '333')",
                 id, (9000 + id).ToString, "PROVA " & id, sEti, sImb, If(oCT, DBNull.Value), If(oDivieto, DBNull.Value))
        Return id
    End Function

    ''' <summary>Opens a new calculation as File ▸ New ▸ Calcolo does, and its add-line tool.</summary>
    Private Function NewCalc() As frmEditCalcolo
        Dim mdi = fx.MainWindow()
        Return Ui.Run(Function()
                          ' The MDI children and the open tool windows are listed before the menu
                          ' click, so the new calculation and its tool are the ones not in those
                          ' lists. First throws if either did not appear.
                          Dim lstOld = mdi.MdiChildren.ToList()
                          mdi.mnuFileNewCalcolo.PerformClick()
                          Dim frm = mdi.MdiChildren.OfType(Of frmEditCalcolo).First(Function(f) Not lstOld.Contains(f))
                          Dim lstTools = Application.OpenForms.OfType(Of frmToolCalcolo).ToList()
                          frm.tbrAddRow.PerformClick()
                          Application.DoEvents()
                          ' Only NewCalc records a tool, so calling Tool on a window from OpenCalc
                          ' throws KeyNotFoundException.
                          dicTools(frm) = Application.OpenForms.OfType(Of frmToolCalcolo).First(Function(f) Not lstTools.Contains(f))
                          Return frm
                      End Function)
    End Function

    ''' <summary>Opens a saved calculation as the main window does (OpenCalcolo).</summary>
    Private Function OpenCalc(g As Guid) As frmEditCalcolo
        Dim mdi = fx.MainWindow()
        Return Ui.Run(Function()
                          mdi.OpenCalcolo(g)
                          ' The window is found by GUIDDoc. First throws if OpenCalcolo left no
                          ' calculation with that GUID.
                          Return mdi.MdiChildren.OfType(Of frmEditCalcolo).First(Function(f) f.GUIDDoc = g)
                      End Function)
    End Function

    ''' <summary>The add-line tool of each calculation NewCalc opened.</summary>
    Private ReadOnly dicTools As New Dictionary(Of frmEditCalcolo, frmToolCalcolo)

    Private Function Tool(frm As frmEditCalcolo) As frmToolCalcolo
        Return dicTools(frm)
    End Function

    ''' <summary>In the tool: types the UN ID's number, picks it, chooses the state and the quantity, Add.</summary>
    Private Sub AddLine(frm As frmEditCalcolo, idONU As Integer, iStato As Integer, sQTA As String)
        Ui.Run(Sub()
                   Dim t = Tool(frm)
                   ' WhereADD narrows the UN grid to the single ID before Filtra runs, so row 0 is
                   ' that entry. If the filter left no rows, setting the current cell would throw.
                   t.grdONU.WhereADD = " (ID = " & idONU & ") "
                   t.grdONU.Filtra(True)
                   t.grdONU.grdList.CurrentCell = t.grdONU.grdList(0, 0)
                   ' iStato is the combo's value. The test comments take 2 as liquid, and for that
                   ' value the tool labels its quantity "litri:".
                   t.comStatoFisico.ComboBox.SelectedValue = iStato
                   t.txtQTA.Text = sQTA
                   t.tbrAdd.PerformClick()
                   Application.DoEvents()
               End Sub)
    End Sub

    Private Function Lines(frm As frmEditCalcolo) As Integer
        Return Ui.Run(Function() frm.grdRighe.Rows.Count)
    End Function

    Private Function Esito(frm As frmEditCalcolo) As String
        Dim sTot As String = Ui.Run(Function() frm.txtQTATot.Text)
        ' A numeric total is shown with at most three decimals, so a total of 300 with zero
        ' decimals reads "300". A non-numeric total such as "N.D." passes through unchanged.
        Return Ui.Run(Function() frm.labEsenzione.Text) & " | " & If(IsNumeric(sTot), CDec(sTot).ToString("0.###"), sTot)
    End Function

    ''' <summary>Whether the Exempt box of line r is drawn ticked (dark pixels inside the 13-pixel box the cell draws).</summary>
    Private Function Ticked(frm As frmEditCalcolo, r As Integer) As Boolean
        Return Ui.Run(Function()
                          ' GetCellDisplayRectangle gives the cell in the grid's own coordinates,
                          ' which match the bitmap because the whole grid is drawn at Point.Empty.
                          Dim rc = frm.grdRighe.GetCellDisplayRectangle(frm.colEsenzione.Index, r, False)
                          Using bmp As New Bitmap(frm.grdRighe.Width, frm.grdRighe.Height)
                              frm.grdRighe.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                              ' The 13-pixel box is centred in the cell, and only its inner 7×7
                              ' square (offsets 3 to 9) is scanned, so the box border is not
                              ' counted. A cell at X 100 and 41 wide gives x0 = 114 and scans
                              ' columns 117 to 123; brightness under 0.4 counts as a mark.
                              Dim x0 = rc.X + (rc.Width - 13) \ 2, y0 = rc.Y + (rc.Height - 13) \ 2
                              Return Enumerable.Range(3, 7).Any(Function(x) Enumerable.Range(3, 7).Any(Function(y) bmp.GetPixel(x0 + x, y0 + y).GetBrightness() < 0.4))
                          End Using
                      End Function)
    End Function

    ''' <summary>A user's click on the Exempt box of line r, in its middle.</summary>
    Private Sub ClickBox(frm As frmEditCalcolo, r As Integer)
        Ui.Run(Sub()
                   Dim rc = frm.grdRighe.GetCellDisplayRectangle(frm.colEsenzione.Index, r, False)
                   ' The click lands in the cell's middle, e.g. a cell at (100, 20) sized 41×22
                   ' gives (120, 31), inside the square that Ticked scans.
                   Dim e As New MouseEventArgs(MouseButtons.Left, 1, rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2, 0)
                   ' The three protected handlers are invoked by reflection in the order of a real
                   ' click, so the grid reacts whichever of them it acts on.
                   For Each sEvent In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
                       GetType(DataGridView).GetMethod(sEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.grdRighe, {e})
                   Next
               End Sub)
    End Sub

    Private Sub CloseNoSave(frm As Form)
        Ui.Run(Sub()
                   Dim fc = TryCast(frm, frmEditCalcolo)
                   ' The No answer is given only when the calculation is modified, the case in
                   ' which a save prompt is expected; other windows close without one.
                   If fc IsNot Nothing AndAlso fc.isModi Then Ui.Answer(DialogResult.No)
                   frm.Close()
               End Sub)
    End Sub

    ''' <summary>The rows of an archive grid whose reference starts with sCI, selected (the first one current).</summary>
    Private Function SelectDocs(grd As ucgrdDOC, ParamArray cis() As String) As Integer
        Dim n As Integer = 0
        ' The selection is cleared first, so rows selected by an earlier call do not stay
        ' selected.
        grd.grdList.ClearSelection()
        For Each r As DataGridViewRow In grd.grdList.Rows
            ' A row's reference must equal one of cis exactly. The first match becomes the current
            ' cell before it is marked selected, and the number of matches is returned for the
            ' callers' asserts.
            If cis.Contains(CStr(grd.grdList(grd.colCI.Index, r.Index).Value)) Then
                If n = 0 Then grd.grdList.CurrentCell = grd.grdList(grd.colCI.Index, r.Index)
                r.Selected = True
                n += 1
            End If
        Next
        Return n
    End Function

    ''' <summary>The program's own report manager of a window (its report data).</summary>
    Private Shared Function Report(frm As Form) As Jallavik.Framework.UI.Reports.absReportMan
        ' The report manager sits in a private field named rptManager and is read by reflection.
        ' For a window without that field GetField gives Nothing, and GetValue then throws.
        Return CType(frm.GetType().GetField("rptManager", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), Jallavik.Framework.UI.Reports.absReportMan)
    End Function

    ''' <summary>A document of the current company: a data sheet (Stato CER/ONU), a calculation header (ESE) or a classification (CLA).</summary>
    Private Function NewDoc(sCI As String, sStato As String, Optional idONU As Integer = 1) As Guid
        Dim g As Guid = Guid.NewGuid
        Dim gAz As Guid = Global.Jallavik.ADR.My.MySettings.Default.AziendaCorrenteGUID
        Select Case sStato
            Case "ESE"
                ' A calculation header is stored as exempt with QTA 30 and QTACalc 90, the same
                ' figures a NewRow line of 30 produces (30 × 3).
                fx.Query("INSERT INTO docEsenzione (GUID, GUIDP_Azienda, CI, Stato, dtDoc, dtCreazione, QTA, QTACalc, Esenzione) VALUES (@p0, @p1, @p2, 'ESE', @p3, @p3, 30, 90, 1)", g, gAz, sCI, Now)
            Case "CLA"
                fx.Query("INSERT INTO docRicerca (GUID, GUIDP_Azienda, CI, Stato, dtDoc, IDONU) VALUES (@p0, @p1, @p2, 'CLA', @p3, @p4)", g, gAz, sCI, Now, idONU)
            Case Else
                ' A sheet copies its ID, UN number and description from the ONU row. If no ONU row
                ' has that ID, nothing is inserted, yet the GUID is still returned.
                fx.Query("INSERT INTO docScheda (GUID, GUIDP_Azienda, CI, Stato, dtDoc, dtCreazione, IDONU, ONU, ONUDS, Locale) SELECT @p0, @p1, @p2, @p3, @p4, @p4, ID, ONU, ONUDS, 'IT' FROM ONU WHERE ID = @p5", g, gAz, sCI, sStato, Now, idONU)
        End Select
        Return g
    End Function

    ''' <summary>A line of a saved calculation.</summary>
    Private Sub NewRow(gTestata As Guid, sCI As String, idONU As Integer, dQTA As Decimal, iEsenzione As Integer)
        ' The line's coefficient is fixed at 3 and QTACalc is QTA × 3, e.g. 30 gives 90, whatever
        ' the UN entry holds. CT is copied from the entry, and iEsenzione 1 marks the line as
        ' counted.
        fx.Query("INSERT INTO docEsenzione (GUID, GUIDP_Testata, CI, Stato, dtDoc, IDONU, ONU, ONUDS, CT, Coefficiente, StatoFisico, QTA, QTACalc, Esenzione) " &
                 "SELECT @p0, @p1, @p2, 'ROW', @p3, ID, ONU, ONUDS, CT, 3, 'Liquido', @p4, @p4 * 3, @p5 FROM ONU WHERE ID = @p6", Guid.NewGuid, gTestata, sCI, Now, dQTA, iEsenzione, idONU)
    End Sub

    Private Function Stato(g As Guid) As String
        ' The GUID is looked up in all three document tables; "(none)" means no table holds it any
        ' more.
        Dim dt = fx.Query("SELECT Stato FROM docScheda WHERE GUID = @p0 UNION ALL SELECT Stato FROM docEsenzione WHERE GUID = @p0 UNION ALL SELECT Stato FROM docRicerca WHERE GUID = @p0", g)
        Return If(dt.Rows.Count = 0, "(none)", CStr(dt.Rows(0)(0)))
    End Function

    ''' <summary>The archive window as File ▸ Open shows it (mdiMain.ManageDocuments, with the search box text).</summary>
    Private Function Archive(flags As enFilterMode, sSearch As String) As frmArchivio
        Dim mdi = fx.MainWindow()
        Return Ui.Run(Function()
                          ' ManageDocuments gets the filter flags and the search text, and the
                          ' first archive child found afterwards is returned.
                          mdi.ManageDocuments(flags, sSearch)
                          Application.DoEvents()
                          Return mdi.MdiChildren.OfType(Of frmArchivio).First()
                      End Function)
    End Function

    <Fact>
    Public Sub CalculationAddsLinesTotalsThemAndSavesAndReopens()
        Dim frm = NewCalc()
        ' An empty calculation shows no total ("N.D.").
        Assert.Equal("Calcolo vuoto | N.D.", Esito(frm))
        ' 1203: CT 2, coefficient 3, QTAMax 333; liquid (2).
        AddLine(frm, 1, 2, "200")
        ' 200 + 100 = 300 of one category stays within its QTAMax of 333, so the result is exempt,
        ' and the total shown is the quantity itself.
        AddLine(frm, 1, 2, "100")
        Assert.Equal(2, Lines(frm))
        Assert.Equal("In esenzione parziale per quantità limitate | 300", Esito(frm))
        ' 3082: CT 3, coefficient 1: mixed, 600 + 300 + 300 = 1200 > 1000.
        Dim id3082 As Integer = CInt(fx.Query("SELECT ID FROM ONU WHERE ONU = '3082'").Rows(0)(0))
        AddLine(frm, id3082, 2, "300")
        Assert.Equal("NON in esenzione parziale per quantità limitate | 1200", Esito(frm))
        ' What is being typed (reference box, then a quantity cell: 400 for 300) is saved without leaving the box.
        Dim sCI As String = Ui.Run(Function() frm.txtCI.Text) & " bis"
        Ui.Run(Sub()
                   frm.txtCI.Focus()
                   frm.txtCI.AppendText(" bis")
                   frm.tbrSaveDoc.PerformClick()
               End Sub)
        Dim g As Guid = frm.GUIDDoc
        Assert.Equal(sCI, fx.Query("SELECT CI FROM docEsenzione WHERE GUID = @p0", g).Rows(0)(0))
        Ui.Run(Sub()
                   ' Row 2 is the UN 3082 line, and its quantity is saved while it is still being
                   ' edited. The header then holds 200 × 3 + 100 × 3 + 400 × 1 = 1300 points, over
                   ' 1000, so Esenzione is 0.
                   frm.grdRighe.CurrentCell = frm.grdRighe(frm.colQTA.Index, 2)
                   frm.grdRighe.EditingControl.Text = "400"
                   frm.tbrSaveDoc.PerformClick()
               End Sub)
        Dim rH = fx.Query("SELECT Stato, QTA, QTACalc, QTAMax, Esenzione, CT FROM docEsenzione WHERE GUID = @p0", g).Rows(0)
        Assert.Equal("ESE", rH("Stato"))
        Assert.Equal(1300D, CDec(rH("QTACalc")))
        Assert.Equal(0, CInt(rH("Esenzione")))
        ' Each line is stored as a ROW row under its header.
        Assert.Equal(3, fx.Query("SELECT GUID FROM docEsenzione WHERE GUIDP_Testata = @p0 AND Stato = 'ROW'", g).Rows.Count)
        CloseNoSave(frm)
        Dim frm2 = OpenCalc(g)
        Assert.Equal(3, Lines(frm2))
        Assert.Equal("NON in esenzione parziale per quantità limitate | 1300", Esito(frm2))
        ' The date shows; the Exempt boxes show the lines counted: a click takes line 3 out, and it stays out.
        Assert.Equal(CDate(fx.Query("SELECT dtDoc FROM docEsenzione WHERE GUID = @p0", g).Rows(0)(0)).ToString("dd/MM/yyyy"), Ui.Run(Function() frm2.txtdtDoc.Text))
        Assert.True(Ticked(frm2, 0) AndAlso Ticked(frm2, 2))
        ' Taking the 400 line out leaves only the UN 1203 lines, 300 in all and within 333. The
        ' result turns exempt, and the total is the plain quantity again.
        ClickBox(frm2, 2)
        Assert.Equal("In esenzione parziale per quantità limitate | 300", Esito(frm2))
        Assert.True(Ticked(frm2, 0))
        Assert.False(Ticked(frm2, 2))
        Ui.Run(Sub()
                   frm2.txtdtDoc.Value = New Date(2026, 3, 1)
                   frm2.tbrSaveDoc.PerformClick()
               End Sub)
        CloseNoSave(frm2)
        Dim frm3 = OpenCalc(g)
        Assert.Equal("01/03/2026", Ui.Run(Function() frm3.txtdtDoc.Text))
        Assert.True(Ticked(frm3, 0))
        Assert.False(Ticked(frm3, 2))
        Assert.Equal("In esenzione parziale per quantità limitate | 300", Esito(frm3))
        ' A deleted line stays deleted once saved.
        Reply(DialogResult.Yes)
        Ui.Run(Sub()
                   ' The delete is confirmed with Yes, and the save must remove the line from the
                   ' database, leaving two ROW rows.
                   frm3.grdRighe.CurrentCell = frm3.grdRighe(frm3.colCI.Index, 2)
                   frm3.tbrDelRow.PerformClick()
                   frm3.tbrSaveDoc.PerformClick()
               End Sub)
        Assert.Equal(2, fx.Query("SELECT GUID FROM docEsenzione WHERE GUIDP_Testata = @p0 AND Stato = 'ROW'", g).Rows.Count)
        CloseNoSave(frm3)
    End Sub

    <Fact>
    Public Sub ExemptionTotalsFollowTheCategoryRules()
        Dim frm = NewCalc()
        ' An empty calculation is not previewed (10370 once; the lines page stays shown) nor printed.
        Reply(DialogResult.OK)
        Reply(DialogResult.OK)
        Ui.Run(Sub() frm.tbrPreview.PerformClick())
        Ui.Unused()
        ' The refused preview must leave tab 0 selected and visible.
        Assert.True(Ui.Run(Function() frm.T1.SelectedIndex = 0 AndAlso frm.T1.TabPages(0).Visible))
        Reply(DialogResult.OK)
        Ui.Run(Sub() frm.tbrPDF.PerformClick())
        ' The same message is expected twice, once for the preview and once for the PDF.
        Assert.Equal(Enumerable.Repeat("Il calcolo è vuoto: non c'è nulla da stampare o esportare.", 2), lstSaid)
        ' A single category 4 is exempt whatever the quantity.
        Dim id3268 As Integer = CInt(fx.Query("SELECT ID FROM ONU WHERE ONU = '3268'").Rows(0)(0))
        ' 5000 is far over 333, yet a lone category 4 line must still be exempt.
        AddLine(frm, id3268, 1, "5000")
        Assert.Equal("In esenzione parziale per quantità limitate | 5000", Esito(frm))
        ' Deleting the line (10330, Yes) leaves no line counted.
        Reply(DialogResult.Yes)
        Ui.Run(Sub()
                   frm.grdRighe.CurrentCell = frm.grdRighe(frm.colCI.Index, 0)
                   frm.tbrDelRow.PerformClick()
               End Sub)
        Assert.Equal(0, Lines(frm))
        ' With no lines, the label reads "Nessuna riga selezionata!" and the total is 0.
        Assert.Equal("Nessuna riga selezionata! | 0", Esito(frm))
        ' A single other category is compared with its QTAMax (333 for UN 1203).
        AddLine(frm, 1, 2, "400")
        ' 400 is over the 333 allowed for UN 1203, so the result is not exempt.
        Assert.Equal("NON in esenzione parziale per quantità limitate | 400", Esito(frm))
        ' A line without a quantity is not counted.
        AddLine(frm, 1, 2, "0")
        ' The zero line is still added as a row, but the result and the total stay as for 400
        ' alone.
        Assert.Equal(2, Lines(frm))
        Assert.Equal("NON in esenzione parziale per quantità limitate | 400", Esito(frm))
        ' Deleting the last line while its quantity is being edited leaves the other cells usable.
        Reply(DialogResult.Yes)
        Ui.Run(Sub()
                   frm.grdRighe.CurrentCell = frm.grdRighe(frm.colQTA.Index, 1)
                   frm.tbrDelRow.PerformClick()
                   ' Row 1 is the zero line, deleted while its quantity cell is current; moving to
                   ' another cell afterwards must not throw.
                   frm.grdRighe.CurrentCell = frm.grdRighe(frm.colCI.Index, 0)
               End Sub)
        Assert.Equal(1, Lines(frm))
        CloseNoSave(frm)
        ' Mixed categories: 200 × 3 + 300 × 1 = 900 points, within 1000.
        Dim frm2 = NewCalc()
        AddLine(frm2, 1, 2, "200")
        AddLine(frm2, CInt(fx.Query("SELECT ID FROM ONU WHERE ONU = '3082'").Rows(0)(0)), 2, "300")
        Assert.Equal("In esenzione parziale per quantità limitate | 900", Esito(frm2))
        CloseNoSave(frm2)
    End Sub

    <Fact>
    Public Sub AddLineRefusesWhatTableAForbidsOrLeavesWithoutCategory()
        Dim frm = NewCalc()
        ' idNoBan has no Divieto and CT 2; idNoCT has Divieto 1 and no CT (the arguments are
        ' label, ban, category).
        Dim idNoBan = NewONU("3", Nothing, 2)
        Dim idNoCT = NewONU("3", 1, Nothing)
        ' Each refusal is answered OK. None of the UN numbers may add a line, and their messages
        ' must appear in the order they were tried.
        For Each o In {"1845", "1798", "0012", "1051"}
            Reply(DialogResult.OK)
            AddLine(frm, CInt(fx.Query("SELECT ID FROM ONU WHERE ONU = @p0", o).Rows(0)(0)), 2, "10")
        Next
        Reply(DialogResult.OK)
        AddLine(frm, idNoBan, 2, "10")
        Reply(DialogResult.OK)
        AddLine(frm, idNoCT, 2, "10")
        Assert.Equal(0, Lines(frm))
        Assert.Equal(6, lstSaid.Count)
        Assert.StartsWith("La materia ONU 1845 non è soggetta all'ADR", lstSaid(0))
        Assert.StartsWith("Il trasporto della materia ONU 1798 non è consentito", lstSaid(1))
        Assert.StartsWith("Per la materia ONU 0012 mancano i dati", lstSaid(2))
        Assert.StartsWith("La materia ONU 1051 non ha una categoria di trasporto", lstSaid(3))
        Assert.StartsWith("Per la materia ONU " & (9000 + idNoBan) & " mancano i dati", lstSaid(4))
        Assert.StartsWith("La materia ONU " & (9000 + idNoCT) & " non ha una categoria di trasporto", lstSaid(5))
        ' P200 asks: No leaves the line out, Yes takes it.
        Dim id1017 As Integer = CInt(fx.Query("SELECT ID FROM ONU WHERE ONU = '1017'").Rows(0)(0))
        ' Messages 0 to 5 are the refusals, 6 is the P200 question answered No, and 7 is the same
        ' question answered Yes, which is why index 7 is checked.
        Reply(DialogResult.No)
        AddLine(frm, id1017, 4, "10")
        Assert.Equal(0, Lines(frm))
        Reply(DialogResult.Yes)
        AddLine(frm, id1017, 4, "10")
        Assert.Equal(1, Lines(frm))
        Assert.StartsWith("La materia ONU 1017 segue l'istruzione di imballaggio P200", lstSaid(7))
        CloseNoSave(frm)
    End Sub

    <Fact>
    Public Sub MixedLoadingChecksTheLabelsAgainstTheLinesAlreadyThere()
        Dim frm = NewCalc()
        ' The first line is UN 1203 with label 3, the label that every later line is checked
        ' against.
        AddLine(frm, 1, 2, "10")
        ' Label 1 with 3: prohibited (14002).
        Reply(DialogResult.OK)
        AddLine(frm, CInt(fx.Query("SELECT ID FROM ONU WHERE ONU = '0081'").Rows(0)(0)), 1, "10")
        Assert.Equal(1, Lines(frm))
        ' The message names both labels, the UN number and the line already there.
        Assert.Contains("- INCOMPATIBILE: 1 con 3 per ONU 1203(Riga 1).", lstSaid(0))
        ' Label 1.4 with 3: to be verified (14255): No leaves it out, Yes takes it.
        Dim id14 = NewONU("1.4", 1, 2)
        Reply(DialogResult.No)
        AddLine(frm, id14, 1, "10")
        Assert.Equal(1, Lines(frm))
        Reply(DialogResult.Yes)
        AddLine(frm, id14, 1, "10")
        Assert.Equal(2, Lines(frm))
        ' Index 1 is the question answered No, and index 2 the same question answered Yes.
        Assert.Contains("- Da verificare: 1.4 con 3 per ONU 1203(Riga 1).", lstSaid(2))
        ' The AA mark is never checked; a pair missing from the table is incompatible.
        AddLine(frm, NewONU("AA", 1, 2), 1, "10")
        ' The AA line is added without any message, so the count of messages does not move.
        Assert.Equal(3, Lines(frm))
        Reply(DialogResult.OK)
        AddLine(frm, NewONU("MC", 1, 2), 1, "10")
        Assert.Equal(3, Lines(frm))
        Assert.Contains("- INCOMPATIBILE: MC con 3 per ONU 1203(Riga 1).", lstSaid(3))
        ' Every label of the new UN is checked, not only the first.
        Dim idTwo = NewONU("AA", 1, 2)
        ' Etichetta1 is AA, which is not checked, so only the second label MC can cause the
        ' refusal.
        fx.Query("UPDATE ONU SET Etichetta2 = 'MC' WHERE ID = @p0", idTwo)
        Reply(DialogResult.OK)
        AddLine(frm, idTwo, 1, "10")
        Assert.Equal(3, Lines(frm))
        Assert.Contains("- INCOMPATIBILE: MC con 3 per ONU 1203(Riga 1).", lstSaid(4))
        ' Five messages in all, because AA lines add none.
        Assert.Equal(5, lstSaid.Count)
        CloseNoSave(frm)
    End Sub

    <Fact>
    Public Sub ToolWindowAddsTheUNOfDocumentsChosenOnTheArchivePage()
        Dim sKey As String = "Rif. T" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' The sheet uses UN entry ID 5. The calculation has one counted line (ID 1, quantity 30)
        ' and one uncounted line (ID 2, quantity 40, Esenzione 0).
        NewDoc(sKey & " scheda", "ONU", 5)
        Dim gCalc = NewDoc(sKey & " calcolo", "ESE")
        NewRow(gCalc, "Riga 1", 1, 30, 1)
        NewRow(gCalc, "Riga 2", 2, 40, 0)
        Dim frm = NewCalc()
        Dim t = Tool(frm)
        Ui.Run(Sub()
                   ' tbrArchivio shows a document grid in the tool, and with state 2 the quantity
                   ' label reads "litri:".
                   t.tbrArchivio.PerformClick()
                   Dim grd = t.Controls.OfType(Of ucgrdDOC).First()
                   Assert.Equal(1, SelectDocs(grd, sKey & " scheda"))
                   t.comStatoFisico.ComboBox.SelectedValue = 2
                   Assert.Equal("litri:", t.labQTA.Text)
                   t.txtQTA.Text = "20"
                   t.tbrAdd.PerformClick()
                   ' A saved calculation sends its counted lines, with their own quantity.
                   Assert.Equal(1, SelectDocs(grd, sKey & " calcolo"))
                   t.tbrAdd.PerformClick()
               End Sub)
        ' From the calculation, only the counted line arrives, with its own 30 rather than the 20
        ' typed. The grid therefore holds UN 1830 at 20 and UN 1203 at 30.
        Assert.Equal({"1830|20", "1203|30"}, Ui.Run(Function() frm.grdRighe.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(frm.colONU.Index).Value & "|" & CDec(r.Cells(frm.colQTA.Index).Value).ToString("0.###")).ToArray()))
        CloseNoSave(frm)
    End Sub

    <Fact>
    Public Sub ArchiveDuplicatesMovesToTheBinRestoresAndPurges()
        Dim sCI As String = "Rif. A" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim g = NewDoc(sCI, "CER")
        Dim frm = Archive(enFilterMode.cnDocumento, sCI)
        Ui.Run(Sub()
                   Assert.Equal(1, SelectDocs(frm.grdDoc, sCI))
                   ' Cloning stores a copy whose reference has " (copia)" added, in the same CER
                   ' state.
                   frm.tbrClona.PerformClick()
               End Sub)
        Assert.Equal(1, fx.Query("SELECT GUID FROM docScheda WHERE CI = @p0 AND Stato = 'CER'", sCI & " (copia)").Rows.Count)
        Reply(DialogResult.Yes)
        Ui.Run(Sub()
                   Assert.Equal(1, SelectDocs(frm.grdDoc, sCI))
                   frm.tbrDel.PerformClick()
               End Sub)
        ' Moving to the bin changes the state to CEX, and one row stays listed in the archive.
        Assert.Equal("CEX", Stato(g))
        Assert.Equal(1, Ui.Run(Function() frm.grdDoc.grdList.RowCount))
        frm = Archive(enFilterMode.cnDeleted, sCI)
        Ui.Run(Sub()
                   Assert.Equal(1, SelectDocs(frm.grdDoc, sCI))
                   ' Restoring from the bin view gives back CER.
                   frm.tbrRestore.PerformClick()
               End Sub)
        Assert.Equal("CER", Stato(g))
        ' The first pass moves the document to the bin from the documents view; the second deletes
        ' it from the bin view, which removes it from every table.
        For Each flags In {enFilterMode.cnDocumento, enFilterMode.cnDeleted}
            Reply(DialogResult.Yes)
            frm = Archive(flags, sCI)
            Ui.Run(Sub()
                       Assert.Equal(1, SelectDocs(frm.grdDoc, sCI))
                       frm.tbrDel.PerformClick()
                   End Sub)
        Next
        Assert.Equal("(none)", Stato(g))
        ' The bin question appears twice (the first delete and the first loop pass), and the
        ' permanent-delete question once.
        Assert.Equal({"Spostare i documenti selezionati nel cestino?", "Spostare i documenti selezionati nel cestino?",
                      "Eliminare definitivamente i documenti selezionati? L'operazione non si può annullare."}, lstSaid)
    End Sub

    <Fact>
    Public Sub ArchiveBinStatesFollowTheDocumentType()
        Dim sKey As String = "Rif. B" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim gON = NewDoc(sKey & " 1", "ONU")
        Dim gES = NewDoc(sKey & " 2", "ESE")
        NewRow(gES, "Riga 1", 1, 30, 1)
        Dim gCL = NewDoc(sKey & " 3", "CLA")
        Dim all = {sKey & " 1", sKey & " 2", sKey & " 3"}
        ' act opens the archive with the given filter, selects all three documents and clicks the
        ' button that bu picks.
        Dim act = Sub(flags As enFilterMode, bu As Func(Of frmArchivio, ToolStripButton))
                      Dim frm = Archive(flags, sKey)
                      Ui.Run(Sub()
                                 Assert.Equal(3, SelectDocs(frm.grdDoc, all))
                                 bu(frm).PerformClick()
                             End Sub)
                  End Sub
        Reply(DialogResult.Yes)
        act(enFilterMode.Tutti, Function(f) f.tbrDel)
        ' In the bin, each type's state gets X as its third letter (ONU to ONX, ESE to ESX, CLA to
        ' CLX), and restoring reverses it.
        Assert.Equal({"ONX", "ESX", "CLX"}, {Stato(gON), Stato(gES), Stato(gCL)})
        act(enFilterMode.cnDeleted, Function(f) f.tbrRestore)
        Assert.Equal({"ONU", "ESE", "CLA"}, {Stato(gON), Stato(gES), Stato(gCL)})
        Reply(DialogResult.Yes)
        act(enFilterMode.Tutti, Function(f) f.tbrDel)
        Reply(DialogResult.Yes)
        act(enFilterMode.cnDeleted, Function(f) f.tbrDel)
        Assert.Equal({"(none)", "(none)", "(none)"}, {Stato(gON), Stato(gES), Stato(gCL)})
        ' Deleting a calculation for good also deletes its lines.
        Assert.Equal(0, fx.Query("SELECT GUID FROM docEsenzione WHERE GUIDP_Testata = @p0", gES).Rows.Count)
    End Sub

    <Fact>
    Public Sub ArchiveOpensPrintsAndExportsTheSelectedCalculation()
        Dim sKey As String = "Rif. P" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim gES = NewDoc(sKey & " calcolo", "ESE")
        NewRow(gES, "Riga 1", 1, 30, 1)
        NewDoc(sKey & " scheda", "CER")
        Dim frm = Archive(enFilterMode.Tutti, sKey)
        ' Preview: the report gets the calculation with its lines.
        Dim sTitle As String = Nothing
        Ui.Answer(DialogResult.OK)
        Ui.WhenModal(Sub(f)
                         sTitle = f.Text
                         f.DialogResult = DialogResult.Cancel
                     End Sub)
        Ui.Run(Sub()
                   SelectDocs(frm.grdDoc, sKey & " calcolo")
                   frm.tbrPreview.PerformClick()
               End Sub)
        Assert.Contains("rptEsenzione", sTitle)
        ' The report's docEsenzione table holds the header and its one line, so 2 rows.
        Assert.Equal(2, Ui.Run(Function() Report(frm).DataSetSource.Tables("docEsenzione").Rows.Count))
        ' PDF: the file is written.
        Dim sFile As String = Path.Combine(fx.DataFolder, sKey & ".pdf")
        Ui.Answer(DialogResult.OK)
        SaveAs(sFile)
        Ui.Run(Sub() frm.tbrPDF.PerformClick())
        Assert.True(File.Exists(sFile))
        ' A PDF file starts with the text "%PDF".
        Assert.StartsWith("%PDF", File.ReadAllText(sFile).Substring(0, 4))
        ' A mixed selection is not printed (11973); the calculation opens in its editor.
        Reply(DialogResult.OK)
        Ui.Run(Sub()
                   ' A calculation and a sheet selected together are refused for printing with a
                   ' single message. The calculation alone then opens through OpenSelection.
                   Assert.Equal(2, SelectDocs(frm.grdDoc, sKey & " calcolo", sKey & " scheda"))
                   frm.tbrPrint.PerformClick()
                   SelectDocs(frm.grdDoc, sKey & " calcolo")
                   Assert.True(frm.OpenSelection())
               End Sub)
        Assert.Equal({"Per stampare più documenti insieme selezionali dello stesso tipo."}, lstSaid)
        Dim frmCalc = Ui.Run(Function() fx.MainWindow().MdiChildren.OfType(Of frmEditCalcolo).First(Function(f) f.GUIDDoc = gES))
        Assert.Equal(1, Lines(frmCalc))
        CloseNoSave(frmCalc)
    End Sub

    <Fact>
    Public Sub LabelsCatalogueListsTheLabelsAndReportsTheSelectedOnes()
        Dim mdi = fx.MainWindow()
        Dim frm = Ui.Run(Function()
                             mdi.mnuViewEtichette.PerformClick()
                             Return mdi.MdiChildren.OfType(Of frmEti).First()
                         End Function)
        ' The grid lists every row of the Etichetta table.
        Assert.Equal(CInt(fx.Query("SELECT COUNT(*) FROM Etichetta").Rows(0)(0)), Ui.Run(Function() frm.grdEtichetta.Rows.Count))
        Ui.Answer(DialogResult.OK)
        Ui.Answer(DialogResult.Cancel)
        Ui.Run(Sub()
                   frm.grdEtichetta.ClearSelection()
                   For Each r As DataGridViewRow In frm.grdEtichetta.Rows
                       ' Only labels 3 and 8 are selected. The report data must hold exactly
                       ' those, sorted so row order does not matter.
                       r.Selected = {"3", "8"}.Contains(CStr(r.Cells(frm.colCI.Index).Value))
                   Next
                   frm.tbrPreview.PerformClick()
               End Sub)
        Assert.Equal({"3", "8"}, Ui.Run(Function() Report(frm).DataSetSource.Tables("Etichetta").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("CI"))).OrderBy(Function(c) c).ToArray()))
        Dim sFile As String = Path.Combine(fx.DataFolder, "etichette.pdf")
        Ui.Answer(DialogResult.OK)
        SaveAs(sFile)
        Ui.Run(Sub() frm.tbrPDF.PerformClick())
        Assert.True(File.Exists(sFile))
    End Sub

    <Fact>
    Public Sub MaintenanceToolSavesANewLabelAsANewRow()
        ' The name of label ID 1 is read first, so the final assert can show that the new entry
        ' became a row of its own and did not overwrite the row shown before it.
        Dim sNome1 As String = CStr(fx.Query("SELECT Nome FROM Etichetta WHERE ID = 1").Rows(0)(0))
        Ui.Run(Sub()
                   ' frmIns is created and shown directly, not through a menu.
                   Dim frm As New frmIns
                   frm.Show()
                   frm.BindingNavigatorAddNewItem.PerformClick()
                   frm.IDTextBox.Text = "902"
                   frm.CITextBox.Text = "b9"
                   frm.NomeTextBox.Text = "Prova b9"
                   frm.EtichettaBindingNavigatorSaveItem.PerformClick()
                   frm.Close()
               End Sub)
        Assert.Equal("b9", fx.Query("SELECT CI FROM Etichetta WHERE ID = 902").Rows(0)(0))
        Assert.Equal(sNome1, fx.Query("SELECT Nome FROM Etichetta WHERE ID = 1").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub CompanyTabSetsTheCompanyAndCarrierOfACalculation()
        Dim gBeta As Guid = Guid.NewGuid
        ' Beta is stored with Stato INU, and the company combo must still list every Azienda row,
        ' this one included.
        fx.Query("INSERT INTO Azienda (GUID, RagioneSociale, Stato) VALUES (@p0, @p1, 'INU')", gBeta, "Beta Spa " & gBeta.ToString("N"))
        Dim nAziende As Integer = CInt(fx.Query("SELECT COUNT(*) FROM Azienda").Rows(0)(0))
        Dim frm = NewCalc()
        Dim gAz As Guid = Global.Jallavik.ADR.My.MySettings.Default.AziendaCorrenteGUID
        Dim sAz As String = CStr(fx.Query("SELECT RagioneSociale FROM Azienda WHERE GUID = @p0", gAz).Rows(0)(0))
        Dim sOmega As String = "Omega Logistica Srl " & gBeta.ToString("N")
        Ui.Run(Sub()
                   Ui.ClickTab(frm.T1, 1)
                   Application.DoEvents()
                   Assert.Equal(nAziende, frm.comAzienda.ComboBox.Items.Count)
                   Assert.Equal(gAz, frm.comAzienda.ComboBox.SelectedValue)
                   ' New company, saved to the address book: a row of its own, the current one left as it was.
                   frm.tbrNew.PerformClick()
                   frm.uAzienda.txtRagioneSociale.Text = sOmega
                   frm.uAzienda.txtCitta.Text = "Bologna"
                   frm.tbrSave.PerformClick()
                   ' The calculation then takes Beta and a carrier, and saving stores both on its
                   ' header.
                   frm.comAzienda.ComboBox.SelectedValue = gBeta
                   frm.uAzienda.getTxtTrasportatore.Text = "Vettore Prova"
                   frm.tbrSaveDoc.PerformClick()
               End Sub)
        Dim r = fx.Query("SELECT GUIDP_Azienda, Trasportatore FROM docEsenzione WHERE GUID = @p0", frm.GUIDDoc).Rows(0)
        Assert.Equal(gBeta, r("GUIDP_Azienda"))
        Assert.Equal("Vettore Prova", r("Trasportatore"))
        Assert.Equal(nAziende + 1, CInt(fx.Query("SELECT COUNT(*) FROM Azienda").Rows(0)(0)))
        Assert.Equal("Bologna", fx.Query("SELECT Citta FROM Azienda WHERE RagioneSociale = @p0", sOmega).Rows(0)(0))
        Assert.Equal(sAz, fx.Query("SELECT RagioneSociale FROM Azienda WHERE GUID = @p0", gAz).Rows(0)(0))
        CloseNoSave(frm)
    End Sub
End Class
