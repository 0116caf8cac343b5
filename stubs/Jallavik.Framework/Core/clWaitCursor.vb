' Stand-in for the maker's framework Jallavik.Framework (not available): hourglass cursor until disposed.
Namespace Jallavik.Framework.Core

    Public Class clWaitCursor
        Implements IDisposable

        Private ReadOnly boOldUseWait As Boolean

        Public Sub New()
            boOldUseWait = Application.UseWaitCursor
            Application.UseWaitCursor = True
            Cursor.Current = Cursors.WaitCursor
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Application.UseWaitCursor = boOldUseWait
            Cursor.Current = Cursors.Default
        End Sub

    End Class

End Namespace
