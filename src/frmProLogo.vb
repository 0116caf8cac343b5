' Lets the user view, add and delete logo images kept as rows of the fraBLOB table in a dataset
' the caller supplies, and writes the changes back through a table adapter. The constructor keeps
' a reference to that dataset. Load fills the table only if it is empty, then binds the grid and
' text boxes through proLoadEsterni. Each grid selection change redraws the preview and records
' the selected GUID. New logos go through Nuovo and priEditOggetto, which read an image file into
' a new row, and the OK button runs Salva, keeping the form open when saving fails.
Imports Jallavik.Framework
Imports Jallavik.Framework.Core
Imports Jallavik.Framework.App
Imports Jallavik.Framework.UI
Imports Jallavik.ADR.Datasets
Imports System.ComponentModel
Public Class frmProLogo
    Implements IAppWinStyle
    ''' <summary>
    ''' Shared helper for resizing and for image/byte conversion; its LastCRC32 is read right after
    ''' ConvertToByte, so the two calls must stay in that order.
    ''' </summary>
    Private cBlob As New clBLOBMan
    ''' <summary>
    ''' Row with this GUID is protected: the preview disables deletion and description editing when
    ''' it is selected.
    ''' </summary>
    Private Const DEFAULTGUID As String = "00000000-0000-0000-0000-000000000009"

    Property DataSource() As adrfuDataSet
        Get
            Return dsADR
        End Get
        Set(ByVal value As adrfuDataSet)
            dsADR = value
        End Set
    End Property
    Private dsADR As adrfuDataSet

    ''' <summary>
    ''' Set by the caller before showing the form to preselect a row on Load; afterwards it follows
    ''' the grid selection and is Guid.Empty when nothing is selected.
    ''' </summary>
    Public Property SelectedGUID() As Guid
        Get
            Return gSelectedGUID
        End Get
        Set(ByVal value As Guid)
            gSelectedGUID = value
        End Set
    End Property
    Dim gSelectedGUID As Guid = Guid.Empty

    Public Property RagioneSociale() As String
        Get
            Return sRagioneSociale
        End Get
        Set(ByVal value As String)
            sRagioneSociale = value
        End Set
    End Property
    ''' <summary>
    ''' Used only to build the description of rows added by Nuovo.
    ''' </summary>
    Dim sRagioneSociale As String = BaseApp.GetString("<senzanome>")


    ''' <summary>
    ''' The row is created with a fresh GUID but added to the table only if the user picked an image
    ''' that loaded; on cancel or failure it is discarded, so the table never holds an incomplete
    ''' row.
    ''' </summary>
    Sub Nuovo()
        Try
            Dim ncRow As adrfuDataSet.fraBLOBRow = dsADR.fraBLOB.NewfraBLOBRow
            ncRow.GUID = System.Guid.NewGuid
            If priEditOggetto(ncRow) Then
                ncRow.DS = String.Format(BaseApp.GetString("Logo azienda '{0}'"), RagioneSociale)

                dsADR.fraBLOB.AddfraBLOBRow(ncRow)
            End If
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            If BaseApp.Current.EventMan.Generate(FRA.Constants.FRAEventCode.frtGenericError, ex.Message) Then BaseApp.Current.EventMan.Display()
        End Try
    End Sub

    Function Salva() As Boolean
        Salva = False
        Try
            ' Commits pending edits from the bound description box into the current row; without
            ' it the last typed change would be missed by the row-state filter below.
            grdLogo.BindingSourceInstance.EndEdit()

            Dim nRecs As Integer = 0
            Using taD As New adrfuDataSetTableAdapters.fraBLOBTableAdapter
                ' The empty filter and sort plus the row-state flags select only added, modified
                ' and deleted rows, so Update sends just those changes and returns how many were
                ' written.
                nRecs = taD.Update(dsADR.fraBLOB.Select("", "", DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted Or DataViewRowState.Added))
            End Using
            Salva = True

            Dim sMessage As String = String.Format(BaseApp.GetString("Salvati {0} loghi azienda"), nRecs)
            Trace.WriteLine(sMessage)
            BaseApp.Current.Indicate("bar", sMessage)
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            BaseApp.Current.Indicate("bar", ex.Message)
            Salva = False
        End Try

    End Function

    Private Function proLoadEsterni() As Boolean
        proLoadEsterni = False
        Try
            grdLogo.ColumnCheckVisible = False
            grdLogo.ColumnRadioVisible = True
            grdLogo.PrimaryKeyName = "GUID"
            grdLogo.RowHeight = 68
            grdLogo.ShowGroups = False
            ' Data binding is set up only when the layout loads, yet the function still returns
            ' True, so Load's preselection runs either way.
            If grdLogo.LoadLayout("AZI.PRO.LOG") Then
                grdLogo.BindingSourceDataSource = dsADR
                grdLogo.BindingSourceDataMember = "fraBLOB"
                ' Hides any row whose GUID is Guid.Empty from the grid.
                grdLogo.BindingSourceInstance.Filter = " GUID <> '" & Guid.Empty.ToString & "'"
                txtID.DataBindings.Add(New Binding("Text", grdLogo.BindingSourceInstance, "GUID", True, DataSourceUpdateMode.Never))
                txtCI.DataBindings.Add(New Binding("Text", grdLogo.BindingSourceInstance, "CI", True, DataSourceUpdateMode.Never))
                ' Only the description writes back to the row as it is typed; the other boxes are
                ' display only (Never).
                txtDS.DataBindings.Add(New Binding("Text", grdLogo.BindingSourceInstance, "DS", True, DataSourceUpdateMode.OnPropertyChanged))
                txtImageHG.DataBindings.Add(New Binding("Text", grdLogo.BindingSourceInstance, "ImageHG", True, DataSourceUpdateMode.Never))
                txtImageWD.DataBindings.Add(New Binding("Text", grdLogo.BindingSourceInstance, "ImageWD", True, DataSourceUpdateMode.Never))
            End If
            Return True
        Catch ex As Exception
            proLoadEsterni = False
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when a file was chosen and converted; the row's Oggetto, CI, imageHG and
    ''' imageWD are filled from the image as actually stored.
    ''' </summary>
    Private Function priEditOggetto(ByRef rowBLOB As adrfuDataSet.fraBLOBRow) As Boolean
        priEditOggetto = False
        Try
            diaOpen.FileName = String.Empty
            If diaOpen.ShowDialog = DialogResult.OK Then
                Dim sFName As String = diaOpen.FileName
                If Not String.IsNullOrEmpty(sFName) Then
                    rowBLOB.Tipo = "LOG"

                    Using imgX As Image = Image.FromFile(sFName)
                    If Not imgX Is Nothing Then
                        Dim imgResized As Image = Nothing
                        ' Any image that is not exactly 393 by 158 is passed to ResizeFixedSize
                        ' with that size and a white colour; an exact match is stored as loaded.
                        If imgX.Width <> 393 Or imgX.Height <> 158 Then
                            imgResized = cBlob.ResizeFixedSize(imgX, 393, 158, Color.White)
                        Else
                            imgResized = imgX
                        End If
                        ' The bytes are encoded with the source file's RawFormat even when the
                        ' resized copy is stored.
                        rowBLOB.Oggetto = cBlob.ConvertToByte(imgResized, imgX.RawFormat)
                        rowBLOB.CI = cBlob.LastCRC32
                        rowBLOB.imageHG = imgResized.Height
                        rowBLOB.imageWD = imgResized.Width
                        ' Only the resized copy is disposed here; the loaded image is released by
                        ' the Using block, so disposing it twice is avoided.
                        If Not imgResized Is imgX Then imgResized.Dispose()
                        priEditOggetto = True
                    End If
                    End Using
                End If
            End If

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            If BaseApp.Current.EventMan.Generate(FRA.Constants.FRAEventCode.frtGenericError, ex.Message) Then BaseApp.Current.EventMan.Display()
        End Try
    End Function

    ''' <summary>
    ''' Builds the preview by drawing the selected logo at its own size at the top-left of the
    ''' sample resource image, then swaps it into the picture box.
    ''' </summary>
    Private Sub priRefreshAnteprima()
        Try
            Dim imgX As Image = My.Resources.rptSample

            If Not grdLogo.SelectedItem Is Nothing Then
                Dim rowBLOB As DataRow = grdLogo.ObjectToDataRow(grdLogo.SelectedItem)
                If Not rowBLOB Is Nothing Then

                    ' A selected item that does not map to a fraBLOBRow leaves the buttons and
                    ' gSelectedGUID as they were.
                    If TypeOf rowBLOB Is adrfuDataSet.fraBLOBRow Then
                        Dim logBLOB As adrfuDataSet.fraBLOBRow = CType(rowBLOB, adrfuDataSet.fraBLOBRow)

                        buDelLogo.Enabled = logBLOB.GUID.ToString <> DEFAULTGUID
                        txtDS.Enabled = buDelLogo.Enabled

                        gSelectedGUID = logBLOB.GUID

                        If Not logBLOB.IsOggettoNull Then
                            Using imgLog As Image = cBlob.ConvertToImage(logBLOB.Oggetto)

                            Using gPhoto As Graphics = Graphics.FromImage(imgX)
                                gPhoto.DrawImage(imgLog, 0, 0, imgLog.Width, imgLog.Height)
                            End Using 'gPhoto
                            End Using 'imgLog
                        End If
                    End If
                End If
            Else
                buDelLogo.Enabled = False
                txtDS.Enabled = False
                gSelectedGUID = Guid.Empty
            End If
            Dim imgOld As Image = picOggetto.Image
            picOggetto.Image = imgX
            ' The previous preview image is disposed after being replaced, unless it is the same
            ' object now shown.
            If imgOld IsNot Nothing AndAlso imgOld IsNot imgX Then imgOld.Dispose()
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    Private Sub frmProLogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A dataset the caller has already filled is reused as is rather than reloaded.
        If dsADR.fraBLOB.Rows.Count = 0 Then
            Using taG As New adrfuDataSetTableAdapters.fraBLOBTableAdapter
                taG.Fill(dsADR.fraBLOB)
            End Using
        End If
        If proLoadEsterni() Then
            If gSelectedGUID <> Guid.Empty Then
                ' Find returns the index of the row with the preselected GUID, moving the grid to
                ' it.
                grdLogo.BindingSourceInstance.Position = grdLogo.BindingSourceInstance.Find("GUID", gSelectedGUID)
            End If
        End If
        ' OK is disabled when the table has no rows at all.
        buOk.Enabled = dsADR.fraBLOB.Rows.Count > 0
    End Sub

    Private Sub buOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buOk.Click
        If Not Salva() Then
            ' Resetting DialogResult to None stops the form from closing after a failed save.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            BaseApp.Current.EventMan.Display()
        End If
    End Sub

    Private Sub picOggetto_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim sFileName As String
            Dim nID As Integer = 0
            ' Only a numeric ID above 1000 allows choosing a replacement picture.
            If IsNumeric(txtID.Text) Then nID = CInt(txtID.Text)
            If nID > 1000 AndAlso diaOpen.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                sFileName = diaOpen.FileName
                Dim imgBit As New Bitmap(sFileName)

                txtImageHG.Text = imgBit.Height.ToString
                txtImageWD.Text = imgBit.Width.ToString
                txtCI.Text = imgBit.GetHashCode.ToString

                picOggetto.Image = imgBit
            End If
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            If BaseApp.Current.EventMan.Generate(FRA.Constants.FRAEventCode.frtGenericError, ex.Message) Then BaseApp.Current.EventMan.Display()
        End Try
    End Sub

    Private Sub buAddLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buAddLogo.Click
        Nuovo()
    End Sub


    Private Sub buDelLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buDelLogo.Click
        ' Only marks the row deleted in the dataset; the database changes when Salva runs.
        grdLogo.BindingSourceInstance.RemoveCurrent()
    End Sub


    Private Sub grdLogo_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles grdLogo.ItemSelectionChanged
        priRefreshAnteprima()
    End Sub

    ''' <summary>
    ''' The dataset is kept by reference, so every change made here is visible to the caller even if
    ''' the form is cancelled.
    ''' </summary>
    Public Sub New(ByRef dsPara As adrfuDataSet)
        InitializeComponent()
        BaseApp.FixDefaultFont(Controls)
        If BaseApp.Current.ThemeMan IsNot Nothing Then BaseApp.Current.ThemeMan.ApplyApplicationStyle(Me)
        Text = Text & " - " & BaseApp.Current.WindowsTitle

        dsADR = dsPara

        ' The filter for the open dialog comes from the application's PIC setting and is shared by
        ' priEditOggetto and picOggetto_DoubleClick.
        diaOpen.Filter = BaseApp.Current.GetDialogFilter("PIC")
        diaOpen.FilterIndex = 0
    End Sub


#Region "Window Style"

    ''' <summary>
    ''' Gives the window-style interface the title panel to style.
    ''' </summary>
    Public ReadOnly Property TitleControls() As System.Windows.Forms.Control() Implements IAppWinStyle.TitleControls
        Get
            Return New Control() {panTitolo}
        End Get
    End Property

#End Region 'Window Style

End Class
