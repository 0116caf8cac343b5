' Stand-in for the maker's framework Jallavik.Framework (not available): the window that runs the database upgrade.
Imports System.ComponentModel
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.AutoUpdater

    ''' <summary>
    ''' Runs the fixer's upgrade steps from the database's revision up to the one the program requires
    ''' (EventMan.DBVersionRequired), with a progress bar; closes itself when done, stays open on an error.
    ''' </summary>
    Public Class frmFixProgress
        Inherits Form

        Private ReadOnly labStep As New Label With {.Location = New Point(12, 12), .Size = New Size(376, 20)}
        Private ReadOnly barStep As New ProgressBar With {.Location = New Point(12, 38), .Size = New Size(376, 20)}
        Private ReadOnly buClose As New Button With {.Location = New Point(296, 70), .Width = 92, .Enabled = False,
                                                     .DialogResult = DialogResult.Cancel}
        Private WithEvents bgwFix As New BackgroundWorker With {.WorkerReportsProgress = True}
        Private iFrom, iTo As Integer

        Public Property AutoFixer As clAutoFixer

        Public Sub New()
            Text = BaseApp.GetString("Aggiornamento del database")
            FormBorderStyle = FormBorderStyle.FixedDialog
            ControlBox = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(400, 104)
            buClose.Text = BaseApp.GetString("Chiudi")
            Controls.AddRange(New Control() {labStep, barStep, buClose})
            CancelButton = buClose
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            iFrom = AutoFixer.RevisionCheck()
            iTo = BaseApp.Current.EventMan.DBVersionRequired
            barStep.Maximum = Math.Max(1, iTo - iFrom)
            bgwFix.RunWorkerAsync()
        End Sub

        Private Sub bgwFix_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwFix.DoWork
            For iVersion As Integer = iFrom + 1 To iTo
                bgwFix.ReportProgress(iVersion - iFrom - 1, iVersion)
                AutoFixer.UpgradeStep(iVersion)
            Next
        End Sub

        Private Sub bgwFix_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgwFix.ProgressChanged
            labStep.Text = String.Format(BaseApp.GetString("Aggiornamento alla versione {0} di {1}..."), e.UserState, iTo)
            barStep.Value = e.ProgressPercentage
        End Sub

        Private Sub bgwFix_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwFix.RunWorkerCompleted
            If e.Error Is Nothing Then
                barStep.Value = barStep.Maximum
                DialogResult = DialogResult.OK
                Return
            End If
            BaseApp.Current.GlobalLogger.Append(e.Error)
            labStep.Text = BaseApp.GetString("Aggiornamento del database non riuscito.")
            buClose.Enabled = True
            If BaseApp.Current.EventMan.Generate(labStep.Text, e.Error) Then BaseApp.Current.EventMan.Display()
        End Sub
    End Class

End Namespace
