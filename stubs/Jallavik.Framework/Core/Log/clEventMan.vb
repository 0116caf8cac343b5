' Stand-in for the maker's framework Jallavik.Framework (not available): the event manager (BaseApp.EventMan).
' Generate queues a message of the catalogue in the string store (text with {0} {1} … arguments, buttons, icon)
' and records it in the database event log; Display shows the queued messages as message boxes and returns the
' answer.
Imports System.Data.SqlClient

Namespace Jallavik.Framework.Core.Log

    Public Class clEventMan

        Private Class clEvent
            Public Text As String
            Public Buttons As MessageBoxButtons
            Public Icon As MessageBoxIcon
        End Class

        Private ReadOnly lstQueue As New List(Of clEvent)

        Public Property UseFrameworkUsers As Boolean = True
        ''' <summary>Owner window of the message boxes.</summary>
        Public Property OwnerForm As Form
        ''' <summary>Schema version the program needs.</summary>
        Public Property DBVersionRequired As Integer
        ''' <summary>Schema version of the connected database (0 = none reached yet).</summary>
        Public Property DBVersion As Integer

        ''' <summary>Queues catalogue message iEventCode with args in its {0} {1} … placeholders.</summary>
        Public Function Generate(iEventCode As Integer, ParamArray args() As Object) As Boolean
            Return priGenerate(iEventCode, Nothing, args)
        End Function

        ''' <summary>Queues catalogue message iEventCode followed by the exception's message.</summary>
        Public Function Generate(iEventCode As Integer, ex As Exception, ParamArray args() As Object) As Boolean
            Return priGenerate(iEventCode, ex, args)
        End Function

        ''' <summary>Queues an error message made of the exception's message.</summary>
        Public Function Generate(ex As Exception) As Boolean
            Return priQueue(0, ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error, ex)
        End Function

        ''' <summary>Queues a free text followed by the exception's message.</summary>
        Public Function Generate(sText As String, ex As Exception) As Boolean
            Return priQueue(0, sText & Environment.NewLine & Environment.NewLine & ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error, ex)
        End Function

        Private Function priGenerate(iEventCode As Integer, ex As Exception, args() As Object) As Boolean
            If args Is Nothing Then args = New Object() {}
            ' Missing arguments show as empty text rather than breaking String.Format.
            Dim oArgs(Math.Max(args.Length, 10) - 1) As Object
            For i As Integer = 0 To oArgs.Length - 1
                oArgs(i) = If(i < args.Length, args(i), String.Empty)
            Next
            Dim sText As String
            Dim enButtons As MessageBoxButtons = MessageBoxButtons.OK
            Dim enIcon As MessageBoxIcon = MessageBoxIcon.Information
            Dim dr As DataRow = clStringStore.GetMessage(iEventCode)
            If dr Is Nothing OrElse IsDBNull(dr("Text")) Then
                sText = "[" & iEventCode & "] " & String.Join(" - ", args)
            Else
                sText = String.Format(CStr(dr("Text")), oArgs)
                If Not IsDBNull(dr("Buttons")) Then [Enum].TryParse(CStr(dr("Buttons")), True, enButtons)
                If Not IsDBNull(dr("Icon")) Then [Enum].TryParse(CStr(dr("Icon")), True, enIcon)
            End If
            If ex IsNot Nothing Then sText &= Environment.NewLine & Environment.NewLine & ex.Message
            Return priQueue(iEventCode, sText, enButtons, enIcon, ex)
        End Function

        Private Function priQueue(iEventCode As Integer, sText As String, enButtons As MessageBoxButtons, enIcon As MessageBoxIcon, ex As Exception) As Boolean
            SyncLock lstQueue
                lstQueue.Add(New clEvent With {.Text = sText, .Buttons = enButtons, .Icon = enIcon})
            End SyncLock
            priWriteLog(iEventCode, enIcon.ToString, sText, ex)
            Return True
        End Function

        ''' <summary>
        ''' Records the event in the database table fraEventLog, once a database has been reached (DBVersion set).
        ''' </summary>
        Private Sub priWriteLog(iEventCode As Integer, sType As String, sText As String, ex As Exception)
            If DBVersion <= 0 Then Exit Sub
            Try
                Using conn As New SqlConnection(App.BaseApp.Current.ConnectionMan.MyConnection.ConnectionString)
                    Using cmd As New SqlCommand("INSERT INTO fraEventLog (dtEvento, Codice, Tipo, Messaggio, Dettaglio, Utente, Macchina) VALUES (@dtEvento, @Codice, @Tipo, @Messaggio, @Dettaglio, @Utente, @Macchina)", conn)
                        cmd.Parameters.AddWithValue("@dtEvento", Now)
                        cmd.Parameters.AddWithValue("@Codice", iEventCode)
                        cmd.Parameters.AddWithValue("@Tipo", sType)
                        cmd.Parameters.AddWithValue("@Messaggio", sText)
                        cmd.Parameters.AddWithValue("@Dettaglio", If(ex Is Nothing, CObj(DBNull.Value), ex.ToString))
                        cmd.Parameters.AddWithValue("@Utente", Environment.UserName)
                        cmd.Parameters.AddWithValue("@Macchina", Environment.MachineName)
                        conn.Open()
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            Catch exLog As Exception
                App.BaseApp.Current.GlobalLogger.Append(exLog)
            End Try
        End Sub

        ''' <summary>
        ''' Shows the queued messages in order and empties the queue; returns the answer to the last one
        ''' (None when nothing was queued).
        ''' </summary>
        Public Function Display() As enMsgBoxResult
            Dim enRet As enMsgBoxResult = enMsgBoxResult.None
            Do
                Dim ev As clEvent
                SyncLock lstQueue
                    If lstQueue.Count = 0 Then Exit Do
                    ev = lstQueue(0)
                    lstQueue.RemoveAt(0)
                End SyncLock
                Dim sCaption As String = If(App.BaseApp.Current Is Nothing, String.Empty, App.BaseApp.Current.WindowsTitle)
                Dim res As DialogResult
                If OwnerForm IsNot Nothing AndAlso Not OwnerForm.IsDisposed AndAlso OwnerForm.Visible Then
                    res = MessageBox.Show(OwnerForm, ev.Text, sCaption, ev.Buttons, ev.Icon)
                Else
                    res = MessageBox.Show(ev.Text, sCaption, ev.Buttons, ev.Icon)
                End If
                enRet = CType(CInt(res), enMsgBoxResult)
            Loop
            Return enRet
        End Function

        ''' <summary>At program exit: records the exit in the event log; messages never shown are dropped.</summary>
        Public Sub GenerateExitMessage()
            SyncLock lstQueue
                lstQueue.Clear()
            End SyncLock
            priWriteLog(0, MessageBoxIcon.Information.ToString, App.BaseApp.GetString("Uscita dal programma"), Nothing)
        End Sub

    End Class

End Namespace
