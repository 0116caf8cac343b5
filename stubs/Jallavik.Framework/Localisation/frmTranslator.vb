' Stand-in for the maker's framework Jallavik.Framework (not available): translation dialog.
' It lists the translator's texts with their proposals (the plain stand-in translator proposes each text
' unchanged) between a source and a target locale; the user edits them and OK hands them back.
Imports System.Globalization
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.Localisation

    Public Class frmTranslator
        Inherits Form

        Private Shared ReadOnly asLocales() As String = {"IT", "EN"}

        Private ReadOnly oTranslator As ITranslator
        Private ReadOnly tabLocales As New DataTable("Locales")
        Private ReadOnly vwOUT As DataView
        Private ReadOnly cboIN As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}
        Private ReadOnly cboOUT As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}
        Private ReadOnly grdWords As New DataGridView
        Private ReadOnly buOK As New Button With {.Text = BaseApp.GetString("OK"), .DialogResult = DialogResult.OK}
        Private sLocaleIN As String = String.Empty

        Public Sub New(oTranslator As ITranslator)
            Me.oTranslator = oTranslator

            tabLocales.Columns.Add("CI", GetType(String))
            tabLocales.Columns.Add("DS", GetType(String))
            For Each sCI As String In asLocales
                tabLocales.Rows.Add(sCI, sCI & " - " & New CultureInfo(sCI.ToLowerInvariant).NativeName)
            Next
            vwOUT = New DataView(tabLocales)

            Text = BaseApp.GetString("Traduzione")
            Size = New Size(760, 520)
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            ShowInTaskbar = False

            Dim panLocales As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 4, .RowCount = 1, .AutoSize = True, .Padding = New Padding(6)}
            panLocales.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            panLocales.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
            panLocales.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            panLocales.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
            panLocales.Controls.Add(New Label With {.Text = BaseApp.GetString("Da:"), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 0)
            panLocales.Controls.Add(cboIN, 1, 0)
            panLocales.Controls.Add(New Label With {.Text = BaseApp.GetString("A:"), .AutoSize = True, .Anchor = AnchorStyles.Left}, 2, 0)
            panLocales.Controls.Add(cboOUT, 3, 0)

            cboIN.DisplayMember = "DS" : cboOUT.DisplayMember = "DS"
            For Each drv As DataRowView In tabLocales.DefaultView
                cboIN.Items.Add(drv)
            Next

            With grdWords
                .Dock = DockStyle.Fill
                .BackgroundColor = SystemColors.Window
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns.Add("colText", BaseApp.GetString("Testo"))
                .Columns.Add("colTranslation", BaseApp.GetString("Traduzione"))
                .Columns(0).ReadOnly = True
                .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
            End With
            Dim buCancel As New Button With {.Text = BaseApp.GetString("Annulla"), .DialogResult = DialogResult.Cancel}
            Dim panButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True, .Padding = New Padding(6)}
            panButtons.Controls.Add(buCancel)
            panButtons.Controls.Add(buOK)
            AcceptButton = buOK
            CancelButton = buCancel

            Controls.Add(grdWords)
            Controls.Add(panLocales)
            Controls.Add(panButtons)

            AddHandler cboIN.SelectionChangeCommitted, AddressOf cboIN_SelectionChangeCommitted
            AddHandler cboOUT.SelectedIndexChanged, AddressOf cboOUT_SelectedIndexChanged
            AddHandler buOK.Click, AddressOf buOK_Click
            priPreselectOUT()
        End Sub

        ''' <summary>The texts are listed when the dialog opens: the callers register them after creating it.</summary>
        Protected Overrides Sub OnLoad(e As System.EventArgs)
            grdWords.Rows.Clear()
            For Each sWord As String In oTranslator.Words
                grdWords.Rows.Add(sWord, oTranslator.GetWord(sWord))
            Next
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>Source locale (e.g. the document's "IT").</summary>
        Public Property LocaleIN As String
            Get
                Return sLocaleIN
            End Get
            Set(value As String)
                sLocaleIN = If(value, String.Empty)
                cboIN.SelectedIndex = Array.FindIndex(asLocales, Function(s) String.Equals(s, sLocaleIN, StringComparison.OrdinalIgnoreCase))
                priPreselectOUT()
            End Set
        End Property

        Public Property LocaleINEnabled As Boolean
            Get
                Return cboIN.Enabled
            End Get
            Set(value As Boolean)
                cboIN.Enabled = value
            End Set
        End Property

        ''' <summary>Row filter over the target locales (column CI).</summary>
        Public Property LocaleOUTFilter As String
            Get
                Return vwOUT.RowFilter
            End Get
            Set(value As String)
                vwOUT.RowFilter = value
                priPreselectOUT()
            End Set
        End Property

        ''' <summary>The chosen target locale; empty when none.</summary>
        Public ReadOnly Property LocaleOUT As String
            Get
                Return If(cboOUT.SelectedItem Is Nothing, String.Empty, CStr(CType(cboOUT.SelectedItem, DataRowView)("CI")))
            End Get
        End Property

        ''' <summary>The target starts on the first locale that differs from the source.</summary>
        Private Sub priPreselectOUT()
            Dim sOUT As String = LocaleOUT
            cboOUT.Items.Clear()
            For Each drv As DataRowView In vwOUT
                cboOUT.Items.Add(drv)
                If String.Equals(CStr(drv("CI")), sOUT, StringComparison.OrdinalIgnoreCase) Then cboOUT.SelectedItem = drv
            Next
            If String.Equals(LocaleOUT, sLocaleIN, StringComparison.OrdinalIgnoreCase) OrElse cboOUT.SelectedIndex < 0 Then
                cboOUT.SelectedIndex = -1
                For Each drv As DataRowView In vwOUT
                    If Not String.Equals(CStr(drv("CI")), sLocaleIN, StringComparison.OrdinalIgnoreCase) Then
                        cboOUT.SelectedItem = drv
                        Exit For
                    End If
                Next
            End If
            priRefreshCaptions()
        End Sub

        Private Sub priRefreshCaptions()
            grdWords.Columns(0).HeaderText = BaseApp.GetString("Testo") & " (" & sLocaleIN & ")"
            grdWords.Columns(1).HeaderText = BaseApp.GetString("Traduzione") & " (" & LocaleOUT & ")"
            buOK.Enabled = LocaleOUT <> String.Empty
        End Sub

        Private Sub cboIN_SelectionChangeCommitted(sender As Object, e As System.EventArgs)
            LocaleIN = CStr(CType(cboIN.SelectedItem, DataRowView)("CI"))
        End Sub

        Private Sub cboOUT_SelectedIndexChanged(sender As Object, e As System.EventArgs)
            priRefreshCaptions()
        End Sub

        ''' <summary>The edited texts go back to the translator, where GetWord finds them.</summary>
        Private Sub buOK_Click(sender As Object, e As System.EventArgs)
            grdWords.EndEdit()
            For Each row As DataGridViewRow In grdWords.Rows
                oTranslator.SetTranslation(CStr(row.Cells(0).Value), If(CStr(row.Cells(1).Value), String.Empty))
            Next
        End Sub

    End Class

End Namespace
