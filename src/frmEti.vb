' Lists label records in a grid and prints, previews or exports the rows the user selects as a
' report. Each print action creates the report manager on first use, asks the user to choose a
' report class, and fills a fresh dataset with only the selected rows. It then sets the locale
' parameters and hands the dataset to the manager. The toolbar, menu and double-click handlers
' show the application's event display whenever an action returns False.
Imports Jallavik.ADR.Datasets
Imports Jallavik.Framework.UI.Reports
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Util
Imports Jallavik.Framework

Public Partial Class frmEti
    Inherits System.Windows.Forms.Form
    Implements Jallavik.Framework.App.IAppWinStylePrint

    ''' <summary>
    ''' Created on the first print, preview or export call and reused afterwards. It uses the "ETI"
    ''' key and the application locale, or "it" when that is empty.
    ''' </summary>
    Protected rptManager As absReportMan

#Region " Progetto "

    ''' <summary>
    ''' The result is inverted: False means the dataset was filled, and True means an exception was
    ''' logged. The report class argument is not read here.
    ''' </summary>
    Private Function priPrepareDataForReport(ByVal sClasseReport As String, ByVal ds As adrfuDataSet) As Boolean
        Dim res As Boolean = True

        Try
            ' The key list is built from the first cell of each selected row, delimited on both
            ' sides. For example, rows with keys 3 and 7 give "&3&7&". A row whose first cell is
            ' Nothing throws, which ends in the catch and returns True.
            Dim sLista As String = "&"

            For Each x As DataGridViewRow In grdEtichetta.SelectedRows
                sLista = sLista + x.Cells(0).Value.ToString() + "&"
            Next

            ' Because sLista starts as "&", this test is always true. With no rows selected,
            ' FillByListaCI receives just "&".
            If Not String.IsNullOrEmpty(sLista) Then
                Using taEtichetta As New Datasets.adrfuDataSetTableAdapters.EtichettaTableAdapter
                    taEtichetta.FillByListaCI(ds.Etichetta, sLista)
                End Using
            End If

            res = False

        Catch ex As Exception
            res = True
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return res
    End Function

    Public Overridable Function PrintPreview() As Boolean Implements Jallavik.Framework.App.IAppWinStylePrint.PrintPreview
        Dim res As Boolean = False

        If rptManager Is Nothing Then
            rptManager = New Reports.clReportMan("ETI", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If

        Dim strClasse As String = rptManager.ChooseReport(Me)

        If Not String.IsNullOrEmpty(strClasse) Then
            Dim dsData As DataSet = New adrfuDataSet

            ' Report parameters and data are set only when the preparation succeeded. Otherwise
            ' res stays False, so the caller displays the logged event.
            If Not Me.priPrepareDataForReport(strClasse, CType(dsData, adrfuDataSet)) Then
                ' Report class names ending in ".en" get the English translation table and
                ' destination locale. Every other class sets the destination to Nothing
                ' explicitly, because the manager and its parameters are reused across calls.
                If strClasse.EndsWith(".en") Then
                    Dim dsTrans As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                    Me.rptManager.ReportParameter("LocalisationTable") = dsTrans.Tables("LocalReportX")
                    Me.rptManager.ReportParameter("LocaleDestination") = "en"
                Else
                    Me.rptManager.ReportParameter("LocaleDestination") = Nothing
                End If

                Me.rptManager.NomeClasse = strClasse
                Me.rptManager.DataSetSource = dsData

                res = Me.rptManager.PrintPreview(Me)
            End If
        Else
            ' An empty choice, such as a cancelled report selection, counts as success, so the
            ' handlers show nothing.
            res = True
        End If

        Return res
    End Function

    Public Overridable Function PrintMe() As Boolean Implements Jallavik.Framework.App.IAppWinStylePrint.PrintMe
        Dim res As Boolean = False

        If rptManager Is Nothing Then
            rptManager = New Reports.clReportMan("ETI", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If

        Dim strClasse As String = rptManager.ChooseReport(Me)

        If Not String.IsNullOrEmpty(strClasse) Then
            Dim dsData As DataSet = New adrfuDataSet

            If Not Me.priPrepareDataForReport(strClasse, CType(dsData, adrfuDataSet)) Then
                If strClasse.EndsWith(".en") Then
                    Dim dsTrans As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                    Me.rptManager.ReportParameter("LocalisationTable") = dsTrans.Tables("LocalReportX")
                    Me.rptManager.ReportParameter("LocaleDestination") = "en"
                Else
                    Me.rptManager.ReportParameter("LocaleDestination") = Nothing
                End If

                Me.rptManager.NomeClasse = strClasse
                Me.rptManager.DataSetSource = dsData

                ' Follows the same preparation as PrintPreview, but sends the report straight to
                ' the printer.
                res = Me.rptManager.PrintReport()
            End If
        Else
            res = True
        End If

        Return res
    End Function

    Public Overridable Function ExportMe() As Boolean Implements Jallavik.Framework.App.IAppWinStylePrint.ExportMe
        Dim res As Boolean = False

        If rptManager Is Nothing Then
            rptManager = New Reports.clReportMan("ETI", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If

        Dim strClasse As String = rptManager.ChooseReport(Me)

        If Not String.IsNullOrEmpty(strClasse) Then
            Dim dsData As DataSet = New adrfuDataSet

            If Not Me.priPrepareDataForReport(strClasse, CType(dsData, adrfuDataSet)) Then
                If strClasse.EndsWith(".en") Then
                    Dim dsTrans As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                    Me.rptManager.ReportParameter("LocalisationTable") = dsTrans.Tables("LocalReportX")
                    Me.rptManager.ReportParameter("LocaleDestination") = "en"
                Else
                    Me.rptManager.ReportParameter("LocaleDestination") = Nothing
                End If

                Me.rptManager.NomeClasse = strClasse
                Me.rptManager.DataSetSource = dsData

                ' Export alone sets a default file name, built from the localized "Etichette"
                ' string.
                Me.rptManager.DefaultFileName = BaseApp.GetDefaultFileName(BaseApp.GetString("Etichette"), " ")

                res = Me.rptManager.ExportReport(Me)
            End If
        Else
            res = True
        End If

        Return res
    End Function

    ''' <summary>
    ''' Serves both the menu item and the toolbar button.
    ''' </summary>
    Private Sub tbrPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tbrPrint.Click
        If Not Me.PrintMe() Then
            BaseApp.Current.EventMan.Display()
        End If
    End Sub

    Private Sub tbrPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tbrPreview.Click
        If Not Me.PrintPreview() Then
            BaseApp.Current.EventMan.Display()
        End If
    End Sub

    Private Sub tbrPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePDF.Click, tbrPDF.Click
        If Not Me.ExportMe() Then
            BaseApp.Current.EventMan.Display()
        End If
    End Sub
#End Region

#Region " Controlli "
    ''' <summary>
    ''' Calls Indicate with no argument, after the Load handler called it with a key.
    ''' </summary>
    Private Sub frmEti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        BaseApp.Current.Indicate()
    End Sub

    Private Sub frmEti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Fills the grid's own table with every label. The print path uses a separate dataset
        ' holding only the selected rows.
        Me.taEtichetta.Fill(dsADR.Etichetta)
        BaseApp.Current.Indicate("RTF_frmEti_Load")
    End Sub

    Private Sub grdEtichetta_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEtichetta.CellDoubleClick
        If Not Me.PrintPreview() Then
            BaseApp.Current.EventMan.Display()
        End If
    End Sub

    Public Sub New()
        Me.InitializeComponent()
        ' Runs after InitializeComponent, because it works on the controls that call creates.
        BaseApp.FixDefaultFont(Me.Controls)

        If BaseApp.Current.ThemeMan IsNot Nothing Then
            BaseApp.Current.ThemeMan.ApplyApplicationStyle(Me)
        End If

        Me.grdEtichetta.BorderStyle = BorderStyle.None
        ' For English sessions, the description column is bound to the Description field instead
        ' of its designer binding.
        If BaseApp.Localisation = "en" Then
            Me.colDS.DataPropertyName = "Description"
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Gives the framework the title panel as the form's only title control.
    ''' </summary>
    Public ReadOnly Property TitleControls() As System.Windows.Forms.Control() Implements Jallavik.Framework.App.IAppWinStyle.TitleControls
        Get
            Return New Control() {Me.panTitolo}
        End Get
    End Property

End Class
