' Stand-in for the maker's framework Jallavik.Framework (not available): adding images to an ImageList with their alpha.
Imports System.Drawing.Drawing2D

Namespace Jallavik.Framework.UI.Narbware

    Public NotInheritable Class ImagelistFixed

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Adds img to il as a 32-bit ARGB bitmap of the list's image size, so its alpha channel is kept; an empty
        ''' list is switched to 32-bit colour first. Images are then addressed by index in the order they were added.
        ''' </summary>
        Public Shared Sub AddFromImage(img As Image, il As ImageList)
            If il.Images.Count = 0 AndAlso il.ColorDepth <> ColorDepth.Depth32Bit Then il.ColorDepth = ColorDepth.Depth32Bit
            Dim bmp As New Bitmap(il.ImageSize.Width, il.ImageSize.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                g.DrawImage(img, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            il.Images.Add(bmp)
        End Sub
    End Class

End Namespace
