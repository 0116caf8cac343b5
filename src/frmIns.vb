' The form loads Etichetta rows into a typed dataset through a table adapter, and on load it reads
' a local report XML file into a DataSet that two binding sources share. Save handlers first
' commit pending edits with Validate and EndEdit. The Etichetta rows are then written back through
' a new table adapter, and the local report DataSet is written to the same XML path it came from.
' Picture box clicks load an image file chosen by the user, and any failure goes to the
' application logger and event manager. The translate button runs one of two routines, depending
' on which text box holds text.
Imports Jallavik.Framework

Partial Public Class frmIns
    Inherits System.Windows.Forms.Form

    Friend WithEvents Campo190TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo200TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo210TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo220TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo230TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo240TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo250TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo260TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo270TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo280TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo290TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo300TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo310TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo320TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo330TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo340TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo350TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo360TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo370TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo380TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo390TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo400TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo410TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Campo420TextBox As System.Windows.Forms.TextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtLocale As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents diaOpenXML As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

    ''' <summary>
    ''' Validate pushes the focused control's value into its binding, and EndEdit commits the
    ''' current row to the DataTable. Without both steps, the last edit would not be in the table
    ''' when Update sends the table's inserts, changes and deletions to the database.
    ''' </summary>
    Private Sub EtichettaBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EtichettaBindingNavigatorSaveItem.Click
        Me.Validate()
        Me.EtichettaBindingSource.EndEdit()

        Using _EtichettaTableAdapter As New Jallavik.ADR.Datasets.adrfuDataSetTableAdapters.EtichettaTableAdapter
            _EtichettaTableAdapter.Update(Me.AdrfuDataSet.Etichetta)
        End Using

    End Sub

    ''' <summary>
    ''' This DataSet is shared by the load and save handlers, so whatever the binding sources edit
    ''' is exactly what WriteXml later saves.
    ''' </summary>
    Dim dsLocalReport As New DataSet("LocalReport")
    ''' <summary>
    ''' The table adapter is filled and disposed before the XML is read. The file path is built from
    ''' the application directory, so the form reads the file installed beside the executable.
    ''' </summary>
    Private Sub frmIns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using _EtichettaTableAdapter As New Jallavik.ADR.Datasets.adrfuDataSetTableAdapters.EtichettaTableAdapter
            _EtichettaTableAdapter.Fill(Me.AdrfuDataSet.Etichetta)
        End Using
        dsLocalReport.ReadXml(My.Application.Info.DirectoryPath & "\Resources\XML\LocalReport.xml")
        ' DataSource is cleared before DataMember changes so the new member name is not checked
        ' against the previous source. When the DataSet is assigned, the binding attaches to its
        ' adrLocalReport table.
        AdrLocaleReportBindingSource.DataSource = Nothing
        AdrLocaleReportBindingSource.DataMember = "adrLocalReport" 'adrLocalReport is the table name 
        AdrLocaleReportBindingSource.DataSource = dsLocalReport

        ' The same clear, set member, reassign order binds the second source to the
        ' adrLocalReportRows table of the same DataSet.
        AdrLocaleReport2009BindingSource.DataSource = Nothing
        AdrLocaleReport2009BindingSource.DataMember = "adrLocalReportRows"
        AdrLocaleReport2009BindingSource.DataSource = dsLocalReport


    End Sub

    Private Sub ImmaginePRWPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmaginePRWPictureBox.Click
        Try
            If diaOpen.ShowDialog(Me) = DialogResult.OK Then
                Dim fileName As String
                fileName = diaOpen.FileName
                Dim pict As New System.Drawing.Bitmap(fileName)
                ' The old image is kept until the new one is shown, so the picture box never
                ' paints an image that has already been disposed. It is then released.
                Dim oldImage As System.Drawing.Image = Me.ImmaginePRWPictureBox.Image
                Me.ImmaginePRWPictureBox.Image = pict
                If oldImage IsNot Nothing Then oldImage.Dispose()

            End If
        Catch excEccezione As Exception
            ' Every exception is appended to the global logger, but it is shown to the user only
            ' when Generate returns True.
            With excEccezione
                App.BaseApp.Current.GlobalLogger.Append(excEccezione)
                If App.BaseApp.Current.EventMan.Generate(excEccezione) Then
                    App.BaseApp.Current.EventMan.Display()
                End If
            End With
        End Try

    End Sub

    ''' <summary>
    ''' If the chosen file cannot be read as an image, the Bitmap constructor throws and the catch
    ''' block below handles it, leaving the current image in place.
    ''' </summary>
    Private Sub OggettoPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OggettoPictureBox.Click
        Try
            If diaOpen.ShowDialog(Me) = DialogResult.OK Then
                Dim fileName As String
                fileName = diaOpen.FileName
                Dim pict As New System.Drawing.Bitmap(fileName)
                Me.OggettoPictureBox.Image = pict

            End If
        Catch excEccezione As Exception
            With excEccezione
                App.BaseApp.Current.GlobalLogger.Append(excEccezione)
                If App.BaseApp.Current.EventMan.Generate(excEccezione) Then
                    App.BaseApp.Current.EventMan.Display()
                End If
            End With
        End Try
    End Sub

    Private Sub ImmaginePictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmaginePictureBox.Click
        Try
            If diaOpen.ShowDialog(Me) = DialogResult.OK Then
                Dim fileName As String
                fileName = diaOpen.FileName
                Dim pict As New System.Drawing.Bitmap(fileName)
                Me.ImmaginePictureBox.Image = pict

            End If
        Catch excEccezione As Exception
            With excEccezione
                App.BaseApp.Current.GlobalLogger.Append(excEccezione)
                If App.BaseApp.Current.EventMan.Generate(excEccezione) Then
                    App.BaseApp.Current.EventMan.Display()
                End If
            End With
        End Try
    End Sub

    ''' <summary>
    ''' This only commits pending edits into the bound data. Nothing is written to a database or
    ''' file here.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Validate()
        Me.AdrTipoReportBindingSource.EndEdit()

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the controls and binding sources exist before the Load
    ''' handler uses them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Both binding sources commit their edits before the write, or an in-progress row would be
    ''' missing from the file. WriteSchema stores the schema alongside the data, so the next ReadXml
    ''' at load rebuilds the same tables and column types.
    ''' </summary>
    Private Sub buSaveLocalReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buSaveLocalReport.Click
        Me.Validate()
        Me.AdrLocaleReportBindingSource.EndEdit()
        Me.AdrLocaleReport2009BindingSource.EndEdit()
        dsLocalReport.WriteXml(My.Application.Info.DirectoryPath & "\Resources\XML\LocalReport.xml", XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' This commits only the rows table's pending edit and saves nothing.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Validate()
        Me.AdrLocaleReport2009BindingSource.EndEdit()

    End Sub

    ''' <summary>
    ''' txtID wins over txtLocale. For example, with txtID "5" and txtLocale "it", only priTrans1
    ''' runs. If both boxes are empty, nothing runs.
    ''' </summary>
    Private Sub buTranslate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buTranslate.Click
        If txtID.Text <> String.Empty Then
            priTrans1()
            Exit Sub
        End If
        If txtLocale.Text <> String.Empty Then

            priTrans2()
            Exit Sub
        End If

    End Sub
End Class
