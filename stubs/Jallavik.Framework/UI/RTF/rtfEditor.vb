' Stand-in for the maker's framework Jallavik.Framework (not available): RTF editor (formatting toolbar over a rich text box).

Namespace Jallavik.Framework.UI.RTF

    Public Class rtfEditor
        Inherits UserControl

        Private ReadOnly tbrFormat As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}
        Private ReadOnly rtfText As New ExtendedRichTextBox With {.Dock = DockStyle.Fill, .HideSelection = False}

        Public Sub New()
            priAddStyleButton("B", FontStyle.Bold)
            priAddStyleButton("I", FontStyle.Italic)
            priAddStyleButton("U", FontStyle.Underline)
            tbrFormat.Items.Add(New ToolStripSeparator)
            priAddAlignButton("|<", TextAlign.Left)
            priAddAlignButton("><", TextAlign.Center)
            priAddAlignButton(">|", TextAlign.Right)
            tbrFormat.Items.Add(New ToolStripSeparator)
            tbrFormat.Items.Add("•", Nothing, Sub() rtfText.SelectionBullet = Not rtfText.SelectionBullet)
            Controls.Add(rtfText)
            Controls.Add(tbrFormat)
        End Sub

        Private Sub priAddStyleButton(sText As String, fs As FontStyle)
            Dim bu As New ToolStripButton(sText) With {.Font = New Font(tbrFormat.Font, fs)}
            AddHandler bu.Click, Sub()
                                     Dim fCur As Font = If(rtfText.SelectionFont, rtfText.Font)
                                     rtfText.SelectionFont = New Font(fCur, fCur.Style Xor fs)
                                 End Sub
            tbrFormat.Items.Add(bu)
        End Sub

        Private Sub priAddAlignButton(sText As String, ta As TextAlign)
            tbrFormat.Items.Add(sText, Nothing, Sub() rtfText.SelectionAlignment = ta)
        End Sub

        Public WriteOnly Property VisibleToolbar As Boolean
            Set(value As Boolean)
                tbrFormat.Visible = value
            End Set
        End Property

        Public Property Rtf As String
            Get
                Return rtfText.Rtf
            End Get
            Set(value As String)
                rtfText.Rtf = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return rtfText.Text
            End Get
            Set(value As String)
                rtfText.Text = value
            End Set
        End Property
    End Class

End Namespace
