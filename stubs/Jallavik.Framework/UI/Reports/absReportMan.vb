' Stand-in for the maker's framework Jallavik.Framework (not available): the report manager. The report
' engine is not here: reports are drawn by the plain renderer clReportDocument (title, then each table's
' rows as "label: value" lines, images where a column holds one), previewed in ucPageViewer, printed with
' PrintDocument and exported to PDF with one page image per page.
Imports System.IO
Imports Jallavik.Framework.App
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace Jallavik.Framework.UI.Reports

    ''' <summary>
    ''' The program's report manager inherits this: it lists the reports it offers (GetReportNames)
    ''' and creates its embedded preview control (CreatePreviewControl), which shows CreateDocument().
    ''' </summary>
    Public MustInherit Class absReportMan

        Private Const PDF_DPI As Integer = 150
        Private ReadOnly dicParameters As New Dictionary(Of String, Object)

        ''' <summary>The report to run (a name from ChooseReport).</summary>
        Public Property NomeClasse As String
        Public Property DataSetSource As DataSet
        ''' <summary>File name the export dialog starts from.</summary>
        Public Property DefaultFileName As String

        ''' <summary>Named report parameter; Nothing clears it.</summary>
        Public Property ReportParameter(sName As String) As Object
            Get
                Dim oValue As Object = Nothing
                dicParameters.TryGetValue(sName, oValue)
                Return oValue
            End Get
            Set(value As Object)
                If value Is Nothing Then
                    dicParameters.Remove(sName)
                Else
                    dicParameters(sName) = value
                End If
            End Set
        End Property

        ''' <summary>Names of the reports offered, in the order shown.</summary>
        Protected MustOverride Function GetReportNames() As IList(Of String)

        ''' <summary>The embedded preview control; it shows CreateDocument() of this manager.</summary>
        Protected MustOverride Function CreatePreviewControl() As Control

        ''' <summary>The current report (NomeClasse over DataSetSource), ready to paginate or print.</summary>
        Public Function CreateDocument() As clReportDocument
            Return New clReportDocument(BaseApp.GetString(NomeClasse), DataSetSource)
        End Function

        ''' <summary>Lets the user pick one of the offered reports; "" when cancelled.</summary>
        Public Function ChooseReport(owner As Form) As String
            Using frm As New Form With {.Text = BaseApp.GetString("Scelta del report"), .Size = New Size(420, 320),
                                        .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False}
                Dim lst As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
                For Each sName As String In GetReportNames()
                    lst.Items.Add(New KeyValuePair(Of String, String)(sName, BaseApp.GetString(sName)))
                Next
                lst.DisplayMember = "Value"
                If lst.Items.Count > 0 Then lst.SelectedIndex = 0
                Dim buOK As New Button With {.Text = BaseApp.GetString("OK"), .DialogResult = DialogResult.OK}
                Dim buCancel As New Button With {.Text = BaseApp.GetString("Annulla"), .DialogResult = DialogResult.Cancel}
                Dim panButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
                panButtons.Controls.AddRange({buCancel, buOK})
                frm.Controls.AddRange({lst, panButtons})
                frm.AcceptButton = buOK
                frm.CancelButton = buCancel
                AddHandler lst.DoubleClick, Sub() If lst.SelectedIndex >= 0 Then frm.DialogResult = DialogResult.OK

                If frm.ShowDialog(owner) = DialogResult.OK AndAlso lst.SelectedIndex >= 0 Then
                    Return DirectCast(lst.SelectedItem, KeyValuePair(Of String, String)).Key
                End If
            End Using
            Return String.Empty
        End Function

        ''' <summary>Shows the report in a preview window, with a print button.</summary>
        Public Function PrintPreview(owner As Form) As Boolean
            Try
                Using frm As New Form With {.Text = BaseApp.GetString("Anteprima di stampa") & " - " & BaseApp.GetString(NomeClasse),
                                            .Size = New Size(760, Math.Min(900, Screen.PrimaryScreen.WorkingArea.Height)), .StartPosition = FormStartPosition.CenterParent, .ShowInTaskbar = False}
                    Dim viewer As New ucPageViewer With {.Dock = DockStyle.Fill}
                    Dim tbr As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
                    tbr.Items.Add(BaseApp.GetString("Stampa"), Nothing, Sub() If Not PrintReport() Then BaseApp.Current.EventMan.Display())
                    frm.Controls.AddRange({viewer, tbr})
                    viewer.Document = CreateDocument()
                    frm.ShowDialog(owner)
                End Using
                Return True
            Catch ex As Exception
                Return priFailed("Anteprima del report non riuscita", ex)
            End Try
        End Function

        ''' <summary>Puts the embedded preview control into host and returns it; Nothing on failure.</summary>
        Public Function PrintPreviewControl(host As Control) As Control
            Try
                Dim ctl As Control = CreatePreviewControl()
                ctl.Dock = DockStyle.Fill
                host.Controls.Add(ctl)
                ctl.BringToFront()
                Return ctl
            Catch ex As Exception
                priFailed("Anteprima del report non riuscita", ex)
                Return Nothing
            End Try
        End Function

        ''' <summary>Prints the report on the printer the user picks.</summary>
        Public Function PrintReport() As Boolean
            Try
                Using doc As clReportDocument = CreateDocument()
                    Using dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                        If dlg.ShowDialog() = DialogResult.OK Then doc.Print()
                    End Using
                End Using
                Return True
            Catch ex As Exception
                Return priFailed("Stampa del report non riuscita", ex)
            End Try
        End Function

        ''' <summary>Writes the report to a PDF file the user picks (one page image per page).</summary>
        Public Function ExportReport(owner As Form) As Boolean
            Try
                Dim sFile As String
                ' Starts in the documents folder: Mono's dialog starts in ~/Desktop and refuses every name while that folder is missing.
                Using dlg As New SaveFileDialog With {.Filter = BaseApp.GetString("Documenti PDF") & " (*.pdf)|*.pdf", .DefaultExt = "pdf", .AddExtension = True,
                                                      .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)}
                    Dim sName As String = If(DefaultFileName, String.Empty).Trim().TrimEnd("."c)
                    If sName <> String.Empty AndAlso Not sName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase) Then sName &= ".pdf"
                    dlg.FileName = sName
                    If dlg.ShowDialog(owner) <> DialogResult.OK Then Return True
                    sFile = dlg.FileName
                End Using

                Using doc As clReportDocument = CreateDocument(), pdf As New PdfDocument()
                    pdf.Info.Title = doc.DocumentName
                    For i As Integer = 0 To doc.Paginate(clReportDocument.A4Layout) - 1
                        Dim page As PdfPage = pdf.AddPage()
                        page.Width = XUnit.FromInch(clReportDocument.A4.Width / 100.0)
                        page.Height = XUnit.FromInch(clReportDocument.A4.Height / 100.0)
                        Using bmp As Bitmap = doc.RenderPage(i, PDF_DPI), ms As New MemoryStream()
                            bmp.Save(ms, Imaging.ImageFormat.Png)
                            ms.Position = 0
                            Using img As XImage = XImage.FromStream(ms), gfx As XGraphics = XGraphics.FromPdfPage(page)
                                gfx.DrawImage(img, 0, 0, page.Width.Point, page.Height.Point)
                            End Using
                        End Using
                    Next
                    pdf.Save(sFile)
                End Using
                Return True
            Catch ex As Exception
                Return priFailed("Esportazione del report non riuscita", ex)
            End Try
        End Function

        ''' <summary>Queues the failure for EventMan.Display (the callers show it) and answers False.</summary>
        Private Function priFailed(sKey As String, ex As Exception) As Boolean
            BaseApp.Current.EventMan.Generate(BaseApp.GetString(sKey), ex)
            Return False
        End Function

    End Class

End Namespace
