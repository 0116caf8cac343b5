' Grid column that hosts DataGridViewPannelloCell. The constructor installs a plain header cell
' and a pannello cell template, and makes the column read-only. The CellTemplate setter limits
' which cells may be used. The column also keeps a lazily created font and string format, plus the
' ONU and Kemler strings, which every cell reads while it paints.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace UI
    Public Class DataGridViewPannelloColumn
        Inherits DataGridViewColumn

        Private fntPannello As Font
        Private fmtFormat As StringFormat
        Private sONU As String
        Private sKemler As String

        Sub New()
            Dim oHCell As New DataGridViewColumnHeaderCell()
            Dim oCell As New DataGridViewPannelloCell()
            HeaderCell = oHCell
            CellTemplate = oCell
            ' Marks the column read-only, so users cannot edit its cells.
            Me.ReadOnly = True
        End Sub

        Public Overrides Property CellTemplate() As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As DataGridViewCell)
                ' Accepts Nothing, a DataGridViewPannelloCell, or an object whose type is a base
                ' type of it. Any other type raises InvalidCastException, including a subclass of
                ' DataGridViewPannelloCell, because the check runs from value's type toward the
                ' pannello cell.
                If value IsNot Nothing AndAlso _
                    Not value.GetType().IsAssignableFrom(GetType(DataGridViewPannelloCell)) Then
                    Throw New InvalidCastException("Must be a DataGridViewPannelloCell")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property

        Public ReadOnly Property FontPannello() As Font
            Get
                ' The font is created on first access and the same instance is reused after that:
                ' 27.75-point bold Courier New.
                If fntPannello Is Nothing Then
                    fntPannello = New Font("Courier New", 27.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                End If
                Return fntPannello
            End Get
        End Property

        Public ReadOnly Property FormatPannello() As StringFormat
            Get
                ' The format is built once. It centres text horizontally on the given x, and Near
                ' makes the given y the top of the text.
                If fmtFormat Is Nothing Then
                    fmtFormat = New StringFormat
                    fmtFormat.Alignment = StringAlignment.Center
                    fmtFormat.LineAlignment = StringAlignment.Near
                End If
                Return fmtFormat
            End Get
        End Property

        ''' <summary>
        ''' ONU and Kemler are only stored here. Cells read them when painting value 2, and setting
        ''' them does not repaint the grid by itself.
        ''' </summary>
        Public Property ONU() As String
            Get
                Return sONU
            End Get
            Set(ByVal value As String)
                sONU = value
            End Set
        End Property

        Public Property Kemler() As String
            Get
                Return sKemler
            End Get
            Set(ByVal value As String)
                sKemler = value
            End Set
        End Property
    End Class
End Namespace
