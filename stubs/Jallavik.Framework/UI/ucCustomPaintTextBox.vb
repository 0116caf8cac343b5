' Stand-in for the maker's framework Jallavik.Framework (not available): a grey hint inside an empty text box
' that is not being edited (where the system has no cue banner).
Namespace Jallavik.Framework.UI

    Public Class ucCustomPaintTextBox

        Private ReadOnly txtBox As TextBox
        Private ReadOnly labShadow As New Label With {.AutoSize = False, .ForeColor = SystemColors.GrayText, .Cursor = Cursors.IBeam,
                                                       .TextAlign = ContentAlignment.MiddleLeft, .Dock = DockStyle.Fill}

        Public Sub New(tb As TextBox)
            txtBox = tb
            labShadow.BackColor = tb.BackColor
            labShadow.Font = tb.Font
            tb.Controls.Add(labShadow)
            AddHandler tb.TextChanged, AddressOf priUpdate
            AddHandler tb.GotFocus, AddressOf priUpdate
            AddHandler tb.LostFocus, AddressOf priUpdate
            AddHandler labShadow.Click, Sub() txtBox.Focus()
            priUpdate(Nothing, EventArgs.Empty)
        End Sub

        ''' <summary>The hint text.</summary>
        Public WriteOnly Property ShadowText As String
            Set(value As String)
                labShadow.Text = value
            End Set
        End Property

        Private Sub priUpdate(sender As Object, e As EventArgs)
            labShadow.Visible = txtBox.TextLength = 0 AndAlso Not txtBox.Focused
        End Sub

    End Class

End Namespace
