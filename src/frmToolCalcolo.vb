' A tool window where the user picks an ONU entry from grdONU or a document from an archive grid,
' sets a physical state and a quantity, and raises eAddRow for each row to add, leaving the host
' to handle the rows. The host assigns bsStato and then calls Init, which binds the state combo
' and the quantity box's Tag. The tbrONU and tbrArchivio buttons switch the page held in iPagina,
' which decides both when tbrAdd is enabled and what tbrAdd_Click reads. Closing by the user only
' hides the form, and the menus set opacity and dock the window to screen edges.
Option Explicit On

Imports Jallavik.ADR.UI
Imports Jallavik.ADR.Datasets
Imports Jallavik.Framework

Public Class frmToolCalcolo

    ''' <summary>
    ''' The current page: 0 shows grdONU and 1 shows grdDoc. It is set only by the two page buttons.
    ''' </summary>
    Private iPagina As Integer = 0
    ''' <summary>
    ''' Must be assigned before Init. Its items supply the combo's ID/DS pair and the UMds value
    ''' bound to txtQTA's Tag.
    ''' </summary>
    Public WithEvents bsStato As System.Windows.Forms.BindingSource

    ''' <summary>
    ''' Stays Nothing until the archive button is first clicked, and tbrONU_Click tests for that.
    ''' </summary>
    Private WithEvents grdDoc As ucgrdDOC

    Public Event eUserDoesNotWantMe()
    ''' <summary>
    ''' iIDCER is 0 when there is no CER, and sQTA is passed as raw text.
    ''' </summary>
    Public Event eAddRow(iIDCER As Integer, iIDONU As Integer, iIDStato As Integer, sQTA As String)

    ''' <summary>
    ''' Passed ByRef so a handler can hand back a control. priPosizioneDefault places the window on
    ''' that control's screen.
    ''' </summary>
    Public Event eRetrieveGrid(ByRef ctl As System.Windows.Forms.Control)

    Private dsADR As adrfuDataSet = Nothing

    ''--------------------------------------------------------------------
    Public Property DataSource As adrfuDataSet
        Get
            Return dsADR
        End Get
        Set(value As adrfuDataSet)
            dsADR = value
        End Set
    End Property
    ''--------------------------------------------------------------------

    Private boInit As Boolean = False
    ''' <summary>
    ''' Returns False and binds nothing while bsStato is Nothing. Once it succeeds, later calls do
    ''' nothing, so the Tag binding is never added twice.
    ''' </summary>
    Public Function Init() As Boolean

        If (Not boInit) AndAlso (bsStato IsNot Nothing) Then
            txtQTA.TextBox.DataBindings.Add("Tag", bsStato, "UMds")

            With Me.comStatoFisico.ComboBox
                .DataSource = bsStato
                .DisplayMember = "DS"
                .ValueMember = "ID"
            End With
            boInit = True
        End If
        Return boInit
    End Function
    ''--------------------------------------------------------------------

    Private Sub priValidaPulsanti(iPagina As Integer)
        Dim boVisible As Boolean = False
        Select Case iPagina
            Case 0
                boVisible = (grdONU.SelectedItems.Count > 0)
            Case 1
                ' grdDoc exists here because page 1 is set only after tbrArchivio_Click has
                ' created it.
                boVisible = (grdDoc.SelectedItems.Count > 0)
        End Select
        Me.tbrAdd.Enabled = boVisible
    End Sub

    ''' <summary>
    ''' A user close is cancelled and the form hidden, so the instance, its grids and its bindings
    ''' survive for the next show. Closes for other reasons go ahead.
    ''' </summary>
    Private Sub frmToolCalcolo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (e.CloseReason = CloseReason.UserClosing) Then
            RaiseEvent eUserDoesNotWantMe()
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' The clicked item's Tag is a percentage. A negative Tag toggles between 50 and 100, for
    ''' example -1 at opacity 1.0 gives 0.5 and any other opacity gives 1.0. A non-numeric Tag
    ''' leaves 100, and a failed cast is logged with opacity unchanged.
    ''' </summary>
    Private Sub tbrGhost_ButtonClick(sender As Object, e As EventArgs) Handles tbrGhost.ButtonClick, mnuGhost25.Click, mnuGhost50.Click, mnuGhost100.Click, mnuGhost75.Click, mnuGhost0.Click
        Dim tls As ToolStripDropDownItem
        Dim iVal As Integer = 100
        Try
            tls = CType(sender, ToolStripDropDownItem)
            If (IsNumeric(tls.Tag)) Then
                iVal = tls.Tag
                If (iVal < 0) Then
                    If (Me.Opacity = 1.0#) Then
                        iVal = 50
                    Else
                        iVal = 100
                    End If
                End If
            End If
            ' For example, a Tag of 25 gives 25 / 100 = 0.25.
            Me.Opacity = iVal / 100.0#
        Catch ex As Exception
            App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Before the archive has been opened, grdONU is already the only grid, so nothing is switched.
    ''' </summary>
    Private Sub tbrONU_Click(sender As Object, e As EventArgs) Handles tbrONU.Click
        If (grdDoc IsNot Nothing) Then
            grdONU.Visible = True
            grdDoc.Visible = False
            iPagina = 0
            Call priValidaPulsanti(iPagina)
        End If
    End Sub

    Private Sub tbrArchivio_Click(sender As Object, e As EventArgs) Handles tbrArchivio.Click

        ' On first use the new grid is laid exactly over grdONU, taking its size and anchor, so
        ' the two swap in place.
        If (grdDoc Is Nothing) Then
            grdDoc = New ucgrdDOC
            grdDoc.Location = grdONU.Location
            grdDoc.Size = grdONU.Size
            grdDoc.Anchor = grdONU.Anchor

            Me.Controls.Add(grdDoc)
            ' The filter is set only once. Later visits only call Filtra.
            Call grdDoc.SetFilter(enFilterMode.Tutti, "", Guid.Empty)
            grdDoc.MultiSelect = False
        End If

        If (grdDoc IsNot Nothing) Then
            ' The query is re-run on every visit, so the archive list is refreshed each time it is
            ' shown.
            Call grdDoc.Filtra()
            grdDoc.Visible = True
            grdONU.Visible = False
            iPagina = 1
            Call priValidaPulsanti(iPagina)
        End If

    End Sub

    Private Sub tbrAdd_Click(sender As Object, e As EventArgs) Handles tbrAdd.Click

        Select Case iPagina

            Case 0
                Dim iONU As Integer = 0
                Dim iL As IList(Of Integer) = Me.grdONU.SelectedItems

                ' Only the first selected ONU is used, and 0 is sent when none is selected. CER is
                ' always 0 on this page.
                If (iL.Count > 0) Then iONU = iL(0)
                ' SelectedValue is converted implicitly to Integer, so a combo with no selection
                ' gives 0.
                RaiseEvent eAddRow(0, iONU, Me.comStatoFisico.ComboBox.SelectedValue, Me.txtQTA.Text)
                Me.txtQTA.Text = String.Empty
            Case 1

                Dim iCER As Integer = 0
                Dim iONU As Integer = 0
                ' Each selected document GUID maps to a type code, and the code chooses which
                ' table is queried. Codes not listed below are skipped.
                Dim iML As Dictionary(Of Guid, String) = Me.grdDoc.SelectedItems
                Dim sT As String

                If (iML.Count > 0) Then

                    For Each key As Guid In iML.Keys
                        sT = iML(key)
                        Select Case sT
                            ' Each docRicerca row that has an ONU raises one eAddRow, with CER 0
                            ' when it is null. Rows without an ONU are skipped.
                            Case "CL", "CLA"

                                Using dtData As New adrfuDataSet.docRicercaDataTable
                                    Using tableadapter As New adrfuDataSetTableAdapters.docRicercaTableAdapter
                                        ' The adapter is disposed right after filling, while the
                                        ' filled table stays alive in the outer Using.
                                        tableadapter.FillByGUID(dtData, key)
                                    End Using

                                    For Each oRow As adrfuDataSet.docRicercaRow In dtData.Rows
                                        If (Not oRow.IsIDONUNull) Then
                                            iONU = oRow.IDONU
                                            iCER = If(Not oRow.IsIDCERNull, oRow.IDCER, 0)
                                            RaiseEvent eAddRow(iCER, iONU, Me.comStatoFisico.ComboBox.SelectedValue, Me.txtQTA.Text)
                                        End If
                                    Next

                                End Using

                            ' The same per-row rule as above, but read from docScheda.
                            Case "CE", "CER", "ON", "ONU", "DOC"

                                Using dtData As New adrfuDataSet.docSchedaDataTable
                                    Using tableadapter As New adrfuDataSetTableAdapters.docSchedaTableAdapter
                                        tableadapter.FillByGUID(dtData, key)
                                    End Using

                                    For Each oRow As adrfuDataSet.docSchedaRow In dtData.Rows
                                        If (Not oRow.IsIDONUNull) Then
                                            iONU = oRow.IDONU
                                            iCER = If(Not oRow.IsIDCERNull, oRow.IDCER, 0)
                                            RaiseEvent eAddRow(iCER, iONU, Me.comStatoFisico.ComboBox.SelectedValue, Me.txtQTA.Text)
                                        End If
                                    Next
                                End Using

                            Case "ES", "ESE"
                                ' la query che viene usata per ESENZIONE e ESEMPTA e' la stessa

                                Using dtData As New adrfuDataSet.docEsenzioneDataTable
                                    Using tableadapter As New adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                                        ' The table is filled by the header GUID.
                                        tableadapter.FillByGUIDTestata(dtData, key)
                                    End Using

                                    For Each oRow As adrfuDataSet.docEsenzioneRow In dtData.Rows
                                        ' Only rows flagged Esenzione = 1 are added.
                                        If (oRow.Esenzione = 1) Then

                                            ' A positive QTA on the row overrides the typed text.
                                            ' For example, QTA 12 sends "12", while QTA 0 or null
                                            ' sends txtQTA.Text.
                                            Dim sQTA As String = Me.txtQTA.Text
                                            If (Not oRow.IsQTANull) Then
                                                If (oRow.QTA > 0) Then sQTA = oRow.QTA.ToString
                                            End If
                                            If (Not oRow.IsIDONUNull) Then
                                                iONU = oRow.IDONU
                                                iCER = If(Not oRow.IsIDCERNull, oRow.IDCER, 0)
                                                RaiseEvent eAddRow(iCER, iONU, Me.comStatoFisico.ComboBox.SelectedValue, sQTA)
                                            End If
                                        End If
                                    Next
                                End Using

                        End Select

                    Next
                End If

                ' Cleared once after every selected document has been processed.
                Me.txtQTA.Text = String.Empty

        End Select

    End Sub

    Private Sub bsStato_PositionChanged(sender As Object, e As EventArgs) Handles bsStato.PositionChanged
        Try
            ' The Tag binding exists only after Init, so earlier position changes are ignored.
            If (boInit) Then
                ' Under Mono the Tag binding follows the new position only after this event.
                Me.txtQTA.TextBox.DataBindings("Tag").ReadValue()
                ' Shows the unit followed by a colon. A null Tag throws and is logged by the
                ' Catch.
                Me.labQTA.Text = Me.txtQTA.TextBox.Tag.ToString & ":"
            End If
        Catch ex As Exception
            App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call App.BaseApp.FixDefaultFont(Me.Controls)
    End Sub

    Private Sub mnuWinTop_Click(sender As Object, e As EventArgs) Handles mnuWinTop.Click
        ' My.Computer.Screen is the primary screen. The window becomes a full-width strip 250 px
        ' high at the top of it.
        Dim wa As Drawing.Rectangle = My.Computer.Screen.WorkingArea
        Me.Location = wa.Location
        Me.Width = wa.Width
        Me.Height = 250
    End Sub

    Private Sub mnuWinBottom_Click(sender As Object, e As EventArgs) Handles mnuWinBottom.Click
        Dim wa As Drawing.Rectangle = My.Computer.Screen.WorkingArea
        Me.Left = wa.Left
        ' Height is set before Top because Top is computed from it. For example, a bottom of 1040
        ' gives 790.
        Me.Height = 250
        Me.Top = wa.Bottom - Me.Height
        Me.Width = wa.Width
    End Sub

    Private Sub mnuWinLeft_Click(sender As Object, e As EventArgs) Handles mnuWinLeft.Click
        Dim wa As Drawing.Rectangle = My.Computer.Screen.WorkingArea
        Me.Location = wa.Location
        ' The window becomes a strip 400 px wide down the primary screen's full height.
        Me.Width = 400
        Me.Height = wa.Height
    End Sub

    Private Sub mnuWinRight_Click(sender As Object, e As EventArgs) Handles mnuWinRight.Click
        Dim wa As Drawing.Rectangle = My.Computer.Screen.WorkingArea
        ' Width is set before Left, which is computed from it. For example, a right edge of 1920
        ' gives 1520.
        Me.Width = 400
        Me.Top = wa.Top
        Me.Left = wa.Right - Me.Width
        Me.Height = wa.Height
    End Sub

    Private Sub mnuWinDefault_Click(sender As Object, e As EventArgs) Handles mnuWinDefault.Click, tbrWIN.ButtonClick
        Call priPosizioneDefault()
    End Sub

    ''' <summary>
    ''' This is the bottom strip of mnuWinBottom, but on the screen that holds the host's control
    ''' rather than the primary screen. If no handler supplies a control, the window stays where it
    ''' is.
    ''' </summary>
    Private Sub priPosizioneDefault()
        Dim ctl As Control = Nothing
        RaiseEvent eRetrieveGrid(ctl)
        If (ctl IsNot Nothing) Then
            Dim wa As Drawing.Rectangle = Screen.GetWorkingArea(ctl)
            Me.Width = wa.Width
            Me.Height = 250
            Me.Left = wa.Left
            Me.Top = wa.Bottom - Me.Height
        End If
    End Sub


End Class
