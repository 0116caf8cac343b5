' Stand-in for the maker's framework Jallavik.Framework (not available): the framework's window showing what the
' updater is doing (BaseApp.MainForm).
Imports Jallavik.Framework.AutoUpdater.Core

Namespace Jallavik.Framework.App

    Friend Class frmUpdaterState
        Inherits Form

        Private ReadOnly labState As New Label With {.Dock = DockStyle.Top, .Height = 30, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly barProgress As New ProgressBar With {.Dock = DockStyle.Top, .Height = 22}
        Private ReadOnly timRefresh As New Timer With {.Interval = 500}

        Public Sub New()
            Text = BaseApp.GetString("Aggiornamenti")
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(380, 70)
            Padding = New Padding(8)
            Controls.Add(barProgress)
            Controls.Add(labState)
            AddHandler timRefresh.Tick, Sub() priRefresh()
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            timRefresh.Enabled = Visible
            If Visible Then priRefresh()
        End Sub

        ''' <summary>Closing only hides it, so it can be shown again.</summary>
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True : Hide()
        End Sub

        Private Sub priRefresh()
            Dim upd As absAutoupdater = If(BaseApp.Current.TasteSpicy Is Nothing, Nothing, BaseApp.Current.TasteSpicy.AutoUpdater)
            If upd Is Nothing Then
                labState.Text = BaseApp.GetString("Nessun servizio di aggiornamento.")
                barProgress.Value = 0
            Else
                labState.Text = BaseApp.GetString(upd.State.ToString) & String.Format(" ({0:0}%)", upd.Progress)
                barProgress.Value = Math.Max(0, Math.Min(100, CInt(upd.Progress)))
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then timRefresh.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
