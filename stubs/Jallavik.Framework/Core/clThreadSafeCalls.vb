' Stand-in for the maker's framework Jallavik.Framework (not available): calls by method name on the UI thread.
Imports System.Reflection

Namespace Jallavik.Framework.Core

    Public Class clThreadSafeCalls

        ''' <summary>The program's main window, used when no control to synchronise on is given.</summary>
        Public Shared Property MainForm As Form

        ''' <summary>
        ''' Calls the public method sMethodName of oTarget with args on the thread of ctlSync (or of MainForm),
        ''' waiting for the result when bWait is True.
        ''' </summary>
        Public Function InvokeSafeMethod2(bWait As Boolean, ctlSync As Control, oTarget As Object, sMethodName As String, args() As Object) As Object
            If ctlSync Is Nothing Then ctlSync = MainForm
            Dim fnCall As Func(Of Object) = Function() oTarget.GetType().InvokeMember(sMethodName, BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Instance, Nothing, oTarget, args)
            If ctlSync Is Nothing OrElse Not ctlSync.InvokeRequired Then Return fnCall()
            If ctlSync.IsDisposed OrElse Not ctlSync.IsHandleCreated Then Return Nothing
            If bWait Then Return ctlSync.Invoke(fnCall)
            ctlSync.BeginInvoke(fnCall)
            Return Nothing
        End Function

    End Class

End Namespace
