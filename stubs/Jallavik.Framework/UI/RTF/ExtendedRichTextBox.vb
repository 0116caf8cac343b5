' Stand-in for the maker's framework Jallavik.Framework (not available): rich text box with paragraph alignment and bullet settings.

Namespace Jallavik.Framework.UI.RTF

    ''' <summary>Paragraph alignment (values as in the Win32 PARAFORMAT structure).</summary>
    Public Enum TextAlign
        Left = 1
        Right = 2
        Center = 3
        Justify = 4
    End Enum

    Public Class ExtendedRichTextBox
        Inherits RichTextBox

        Public Enum AdvRichTextBulletStyle
            Standard
        End Enum

        Public Enum AdvRichTextBulletType
            Circle
        End Enum

        ''' <summary>Bullet style setting; the box itself draws the standard round bullet (the only one used).</summary>
        Public Property BulletStyle As AdvRichTextBulletStyle
        ''' <summary>Bullet type setting; the box itself draws the standard round bullet (the only one used).</summary>
        Public Property BulletType As AdvRichTextBulletType

        ''' <summary>Alignment of the selected paragraphs; Justify is shown left-aligned.</summary>
        Public Shadows Property SelectionAlignment As TextAlign
            Get
                Select Case MyBase.SelectionAlignment
                    Case HorizontalAlignment.Right : Return TextAlign.Right
                    Case HorizontalAlignment.Center : Return TextAlign.Center
                    Case Else : Return TextAlign.Left
                End Select
            End Get
            Set(value As TextAlign)
                Select Case value
                    Case TextAlign.Right : MyBase.SelectionAlignment = HorizontalAlignment.Right
                    Case TextAlign.Center : MyBase.SelectionAlignment = HorizontalAlignment.Center
                    Case Else : MyBase.SelectionAlignment = HorizontalAlignment.Left
                End Select
            End Set
        End Property
    End Class

End Namespace
