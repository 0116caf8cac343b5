' Stand-in for the maker's framework Jallavik.Framework (not available): images kept as bytes in the database.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Namespace Jallavik.Framework.Core

    Public Class clBLOBMan
        Private Shared ReadOnly uCRCTable() As UInteger = priCRCTable()

        ''' <summary>
        ''' CRC32 (hex, 8 digits) of the bytes the last ConvertToByte gave.
        ''' </summary>
        Public ReadOnly Property LastCRC32 As String

        ''' <summary>
        ''' The image scaled to fit a canvas of the given size, centred on the background colour.
        ''' </summary>
        Public Function ResizeFixedSize(img As Image, iWidth As Integer, iHeight As Integer, clrBack As Color) As Image
            Dim dScale As Double = Math.Min(iWidth / img.Width, iHeight / img.Height)
            Dim iW As Integer = CInt(img.Width * dScale)
            Dim iH As Integer = CInt(img.Height * dScale)
            Dim bmp As New Bitmap(iWidth, iHeight)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(clrBack)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(img, (iWidth - iW) \ 2, (iHeight - iH) \ 2, iW, iH)
            End Using
            Return bmp
        End Function

        Public Function ConvertToByte(img As Image, fmt As ImageFormat) As Byte()
            Using ms As New MemoryStream
                img.Save(ms, fmt)
                Dim bytes() As Byte = ms.ToArray()
                Dim uCRC As UInteger = &HFFFFFFFFUI
                For Each b As Byte In bytes
                    uCRC = uCRCTable(CInt((uCRC Xor b) And &HFFUI)) Xor (uCRC >> 8)
                Next
                _LastCRC32 = (uCRC Xor &HFFFFFFFFUI).ToString("X8")
                Return bytes
            End Using
        End Function

        Public Function ConvertToImage(bytes() As Byte) As Image
            Using ms As New MemoryStream(bytes)
                Using img As Image = Image.FromStream(ms)
                    Return New Bitmap(img)
                End Using
            End Using
        End Function

        Private Shared Function priCRCTable() As UInteger()
            Dim tab(255) As UInteger
            For n As UInteger = 0 To 255
                Dim c As UInteger = n
                For k As Integer = 1 To 8
                    c = If((c And 1UI) <> 0, &HEDB88320UI Xor (c >> 1), c >> 1)
                Next
                tab(CInt(n)) = c
            Next
            Return tab
        End Function
    End Class

End Namespace
