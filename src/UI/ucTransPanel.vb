' The program's transparent panel (frmHome's pnl), missing from the first commit.
Namespace UI

    ''' <summary>Panel with a transparent background: its parent shows through it.</summary>
    Public Class ucTransPanel
        Inherits Panel

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub
    End Class

End Namespace
