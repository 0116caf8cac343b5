' Gathers shared helpers that other code calls without creating an instance. The two stylesheet
' properties read strings from the BaseApp string store and adapt their font name to the running
' OS. The image properties hand out embedded resources. ShowPrivacy and CheckUpdates start UI work
' and send any exception to the global logger instead of passing it to the caller. The class holds
' no fields, so every property reads its source again on each call.
Imports Jallavik.Framework.App.Routines
Imports Jallavik.Framework
Imports Jallavik.Framework.App

''' <summary>
'''don't instantiate class only use static
''' </summary>
Public NotInheritable Class Bridge

    ''' <summary>
    ''' Gets the "StileRiepilogo" string through BaseApp.GetString. When the OS major version is
    ''' above 5, every "Verdana" in it is replaced with the name of the current message box font. At
    ''' version 5 or lower the string comes back unchanged. For example, on major version 6,
    ''' "font-family: Verdana" becomes "font-family: " followed by the system font name.
    ''' </summary>
    Public Shared ReadOnly Property Stylesheet() As String
        Get
            Dim sStylesheet As String = BaseApp.GetString("StileRiepilogo")
            If Environment.OSVersion.Version.Major > 5 Then
                sStylesheet = sStylesheet.Replace("Verdana", SystemFonts.MessageBoxFont.Name)
            End If
            Return sStylesheet
        End Get
    End Property

    ''' <summary>
    ''' Works the same way as Stylesheet, but reads the "nduja" string.
    ''' </summary>
    Public Shared ReadOnly Property StyleSheetNduja() As String
        Get
            Dim sStylesheet As String = BaseApp.GetString("nduja")
            If Environment.OSVersion.Version.Major > 5 Then
                sStylesheet = sStylesheet.Replace("Verdana", SystemFonts.MessageBoxFont.Name)
            End If
            Return sStylesheet
        End Get
    End Property

    ''' <summary>
    ''' Each image property only returns one embedded resource. The property name does not always
    ''' match the resource name, for example Info returns infos16 and Question returns tbrHelps16.
    ''' </summary>
    Public Shared ReadOnly Property Rifiuto() As Image
        Get
            Return My.Resources.Rifiuto16
        End Get
    End Property
    Public Shared ReadOnly Property Materia() As Image
        Get
            Return My.Resources.Materia16
        End Get
    End Property

    Public Shared ReadOnly Property Info() As Image
        Get
            Return My.Resources.infos16
        End Get
    End Property
    Public Shared ReadOnly Property Question() As Image
        Get
            Return My.Resources.tbrHelps16
        End Get
    End Property
    Public Shared ReadOnly Property Critical() As Image
        Get
            Return My.Resources.criticals16
        End Get
    End Property
    Public Shared ReadOnly Property Warning() As Image
        Get
            Return My.Resources.WarningHS
        End Get
    End Property

    Public Shared ReadOnly Property Face01() As Image
        Get
            Return My.Resources.Face01
        End Get
    End Property

    Public Shared ReadOnly Property Face02() As Image
        Get
            Return My.Resources.Face02
        End Get
    End Property
    Public Shared ReadOnly Property Face03() As Image
        Get
            Return My.Resources.Face03
        End Get
    End Property

    Public Shared ReadOnly Property Logo256() As Image
        Get
            Return My.Resources.adrLogo256
        End Get
    End Property

    ''' <summary>
    ''' Shows the "privacy" string as read-only text in a modal dialog. Using disposes the form once
    ''' ShowDialog returns. Any exception is logged and swallowed, so the caller carries on.
    ''' </summary>
    Public Shared Sub ShowPrivacy()
        Try
            Using FMsgbox As New frmMsgBoxExtraInfo() With {.Info = BaseApp.GetString(Nothing, "privacy"), .ReadOnlyInfo = True}
                FMsgbox.ShowDialog()
            End Using

        Catch err As Exception
            BaseApp.Current.GlobalLogger.Append(err)
        End Try
    End Sub

    ''' <summary>
    ''' Sets ForceEventDisplay on the shared TasteSpicy object before calling CheckUpdates. The flag
    ''' stays True after the call. Failures are logged, not rethrown.
    ''' </summary>
    Public Shared Sub CheckUpdates()
        Try
            Dim oNduja As Framework.Nduja.clNdujaGUI = BaseApp.Current.TasteSpicy
            oNduja.ForceEventDisplay = True
            oNduja.CheckUpdates()

        Catch err As Exception
            BaseApp.Current.GlobalLogger.Append(err)
        End Try
    End Sub
End Class
