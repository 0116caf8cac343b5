Namespace Icons

    ''' <summary>
    ''' The program's icon provider: the splash picture is the product logo.
    ''' </summary>
    Public Class clIconManager
        Inherits Jallavik.Framework.UI.Icons.absIconManager

        Public ReadOnly Property GetSingleSplashScreen() As Image
            Get
                Return My.Resources.adrLogo256
            End Get
        End Property

    End Class

End Namespace
