' Stand-in for the maker's framework Jallavik.Framework (not available): tool-tip whose text is HTML.

Namespace Jallavik.Framework.UI.Html

    ''' <summary>
    ''' Tool-tip drawing its text as HTML (owner-drawn) at a fixed Width, inside a block of the CSS class TableClass.
    ''' Shown over an HtmlPanel it uses that panel's style sheet.
    ''' </summary>
    Public Class HtmlToolTip
        Inherits ToolTip

        Private Const PAD As Integer = 4
        Private sHtml As String = String.Empty
        Private mLayout As HtmlLayout

        Public Property Width As Integer = 300
        Public Property TableClass As String = String.Empty

        ''' <summary>Shows the HTML text just below the mouse pointer (not under it, which would count as leaving the control).</summary>
        Public Overloads Sub Show(text As String, window As IWin32Window)
            sHtml = text
            Dim ctl = TryCast(window, Control)
            If ctl Is Nothing Then
                MyBase.Show(text, window)
            Else
                Dim pt As Point = ctl.PointToClient(Control.MousePosition)
                MyBase.Show(text, window, New Point(pt.X, pt.Y + 20))
            End If
        End Sub

        Private Sub HtmlToolTip_Popup(sender As Object, e As PopupEventArgs) Handles Me.Popup
            Dim pan = TryCast(e.AssociatedControl, HtmlPanel)
            mLayout = New HtmlLayout(String.Format("<div class=""{0}"">{1}</div>", Net.WebUtility.HtmlEncode(TableClass), sHtml),
                                     If(pan Is Nothing, String.Empty, pan.StyleSheet))
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                mLayout.Layout(g, SystemFonts.StatusFont, SystemColors.InfoText, Width - 2 * PAD)
            End Using
            e.ToolTipSize = New Size(Width, CInt(Math.Ceiling(mLayout.Height)) + 2 * PAD)
        End Sub

        Private Sub HtmlToolTip_Draw(sender As Object, e As DrawToolTipEventArgs) Handles Me.Draw
            Using br As New SolidBrush(If(mLayout Is Nothing OrElse mLayout.BackColor.IsEmpty, SystemColors.Info, mLayout.BackColor))
                e.Graphics.FillRectangle(br, e.Bounds)
            End Using
            If mLayout IsNot Nothing Then mLayout.Paint(e.Graphics, New Point(e.Bounds.X + PAD, e.Bounds.Y + PAD))
            e.Graphics.DrawRectangle(SystemPens.InfoText, e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1)
        End Sub
    End Class

End Namespace
