' Stand-in for the third-party Guifreaks NavigationBar library (Guifreaks.Common, not available): the colours of a layout style.
Namespace Guifreaks.Common

    ''' <summary>Colours the bar, its buttons and its groups are painted with, one set per layout style.</summary>
    Public NotInheritable Class ColorTable
        Friend ReadOnly Border, HeaderTop, HeaderBottom, ButtonTop, ButtonBottom, ActiveTop, ActiveBottom, HotTop, HotBottom, Text As Color

        Private Sub New(ByVal ParamArray argb() As Integer)
            Dim c = argb.Select(Function(i) Color.FromArgb(&HFF000000 Or i)).ToArray
            Border = c(0) : HeaderTop = c(1) : HeaderBottom = c(2) : ButtonTop = c(3) : ButtonBottom = c(4)
            ActiveTop = c(5) : ActiveBottom = c(6) : HotTop = c(7) : HotBottom = c(8) : Text = c(9)
        End Sub

        ''' <summary>The colours of a NaviLayoutStyle value; an unknown value gets the first style's.</summary>
        Friend Shared Function FromStyle(ByVal iStyle As Integer) As ColorTable
            Select Case iStyle
                Case 1 ' silver
                    Return New ColorTable(&H6F7074, &HF8F8F8, &HD0D4DD, &HF8F8F8, &HDADFE7, &HFFD9AA, &HFFBB6E, &HFFFCD9, &HFFE69E, &H4C535C)
                Case 2 ' black
                    Return New ColorTable(&H4C4C4C, &HF0F1F2, &HBDC1C8, &HF0F1F2, &HC8CCD2, &HFFD9AA, &HFFBB6E, &HFFFCD9, &HFFE69E, &H000000)
                Case 3 ' flat web application look
                    Return New ColorTable(&HC6C6C6, &HFFFFFF, &HEBEBEB, &HFAFAFA, &HF0F0F0, &HCDE6F7, &HB4D7F0, &HE5F3FB, &HD8ECF9, &H333333)
                Case Else ' blue
                    Return New ColorTable(&H6593CF, &HE3EFFF, &HADD1FF, &HE3EFFF, &HC7E0FC, &HFFD9AA, &HFFBB6E, &HFFFCD9, &HFFE69E, &H15428B)
            End Select
        End Function

        Friend Shared Sub FillGradient(ByVal g As Graphics, ByVal r As Rectangle, ByVal clrTop As Color, ByVal clrBottom As Color)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using br As New Drawing2D.LinearGradientBrush(r, clrTop, clrBottom, Drawing2D.LinearGradientMode.Vertical)
                g.FillRectangle(br, r)
            End Using
        End Sub
    End Class

End Namespace
