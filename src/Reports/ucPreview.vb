Imports Jallavik.Framework.UI.Reports

Namespace Reports

    ''' <summary>
    ''' The report preview embedded in a window (absReportMan.PrintPreviewControl): the pages of the
    ''' manager's current report.
    ''' </summary>
    Public Class ucPreview
        Inherits UserControl

        Private ReadOnly rptManager As absReportMan
        Private ReadOnly uViewer As New ucPageViewer With {.Dock = DockStyle.Fill}

        Public Sub New(ByVal rptManager As absReportMan)
            Me.rptManager = rptManager
            Controls.Add(uViewer)
            RefreshReport()
        End Sub

        ''' <summary>Draws the report again from the manager's current data.</summary>
        Public Sub RefreshReport()
            Dim docOld As clReportDocument = uViewer.Document
            uViewer.Document = rptManager.CreateDocument()
            If docOld IsNot Nothing Then docOld.Dispose()
        End Sub

    End Class

End Namespace
