' Stand-in for the maker's framework Jallavik.Framework (not available): the plain HTML renderer behind HtmlPanel and HtmlToolTip.
Imports System.Text.RegularExpressions

Namespace Jallavik.Framework.UI.Html

    ''' <summary>An element ("" Tag: a text node) of the parsed document.</summary>
    Friend Class HtmlNode
        Public Tag As String = String.Empty
        Public Text As String = String.Empty
        Public ReadOnly Attributes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Children As New List(Of HtmlNode)
        Public Parent As HtmlNode

        Public Function Attr(sName As String) As String
            Dim s As String = Nothing
            Attributes.TryGetValue(sName, s)
            Return s
        End Function
    End Class

    ''' <summary>Computed style of an element: font and colour inherited, box values its own (pixels).</summary>
    Friend Class HtmlStyle
        Public FontFamily As String
        Public FontSize As Single ' points
        Public FontStyle As FontStyle
        Public Color As Color
        Public TextAlign As String = "left"
        Public BackColor As Color = Color.Empty
        Public BorderColor As Color = Color.Black
        Public Margin(3) As Single ' top, right, bottom, left
        Public Padding(3) As Single
        Public Border(3) As Single

        Public Function Inherit() As HtmlStyle
            Return New HtmlStyle With {.FontFamily = FontFamily, .FontSize = FontSize, .FontStyle = FontStyle, .Color = Color, .TextAlign = TextAlign}
        End Function
    End Class

    ''' <summary>One thing to paint: a background/border box, a run of text or an image; Href when it is a link.</summary>
    Friend Class HtmlDrawItem
        Public Bounds As RectangleF
        Public Text As String
        Public Font As Font
        Public Color As Color
        Public Underline As Boolean
        Public Image As Image
        Public BackColor As Color = Color.Empty
        Public Border() As Single
        Public BorderColor As Color
        Public Href As String
    End Class

    ''' <summary>
    ''' Parses the HTML subset the program writes (html, head with link/style sheets, body with bgcolor, p with align,
    ''' br, b, strong, i, em, u, blockquote, div, span, a href, img src) and CSS rules with simple selectors (tag,
    ''' .class, tag.class): colour, background, font, text-decoration, text-align, margin, padding, border.
    ''' "property:Type.Property" URLs are read by reflection from the HtmlRenderer.References assemblies.
    ''' Lays the document out at a width into a list of items and paints them.
    ''' </summary>
    Friend Class HtmlLayout

        Private Shared ReadOnly BLOCKS As New HashSet(Of String) From {"#root", "html", "body", "p", "blockquote", "div"}
        Private Shared ReadOnly VOIDS As New HashSet(Of String) From {"br", "img", "link", "meta", "hr", "input"}
        Private Const DEFAULT_CSS As String =
            "body{margin:8px} p{margin:6px 0} blockquote{margin:6px 20px} b,strong{font-weight:bold} " &
            "i,em{font-style:italic} u{text-decoration:underline} a{color:#0000ee;text-decoration:underline}"
        Private Shared ReadOnly rxToken As New Regex("<!--.*?-->|<(/?)([a-zA-Z][a-zA-Z0-9]*)([^>]*)>|[^<]+|<", RegexOptions.Singleline)
        Private Shared ReadOnly rxAttribute As New Regex("([a-zA-Z_:][-a-zA-Z0-9_:]*)\s*(?:=\s*(?:""([^""]*)""|'([^']*)'|([^\s""'>]+)))?")

        Private ReadOnly nodRoot As New HtmlNode With {.Tag = "#root"}
        Private ReadOnly lstRules As New List(Of Tuple(Of String, String, Integer, String)) ' tag, class, specificity, declarations
        Private ReadOnly dicFonts As New Dictionary(Of String, Font)
        Private ReadOnly dicImages As New Dictionary(Of String, Image)

        ''' <summary>The CSS text the document linked or held (so a tool-tip shown over it can use the same classes).</summary>
        Public ReadOnly Property StyleSheet As String = String.Empty
        Public ReadOnly Property Items As New List(Of HtmlDrawItem)
        ''' <summary>Background colour the body asks for (Color.Empty: none).</summary>
        Public Property BackColor As Color = Color.Empty
        Public Property Height As Single

        Public Sub New(sHtml As String, sBaseStyleSheet As String)
            priParse(If(sHtml, String.Empty))
            priAddRules(DEFAULT_CSS)
            Dim sbCss As New Text.StringBuilder(sBaseStyleSheet)
            priCollectStyleSheets(nodRoot, sbCss)
            _StyleSheet = sbCss.ToString
            priAddRules(_StyleSheet)
        End Sub

#Region " Parsing "

        Private Sub priParse(sHtml As String)
            Dim nodCur As HtmlNode = nodRoot
            For Each m As Match In rxToken.Matches(sHtml)
                If m.Value.StartsWith("<!--") Then Continue For
                If Not m.Groups(2).Success Then
                    Dim sText As String = Net.WebUtility.HtmlDecode(m.Value)
                    If nodCur.Tag <> "style" AndAlso nodCur.Tag <> "title" Then sText = sText.Replace(ChrW(160), " "c) ' nbsp drawn as space
                    nodCur.Children.Add(New HtmlNode With {.Text = sText, .Parent = nodCur})
                    Continue For
                End If
                Dim sTag As String = m.Groups(2).Value.ToLowerInvariant
                If m.Groups(1).Value = "/" Then
                    ' close up to the matching open element; a stray end tag is ignored
                    Dim nod As HtmlNode = nodCur
                    While nod IsNot Nothing AndAlso nod.Tag <> sTag
                        nod = nod.Parent
                    End While
                    If nod IsNot Nothing AndAlso nod IsNot nodRoot Then nodCur = nod.Parent
                    Continue For
                End If
                ' a block element ends an open paragraph, as in HTML
                If BLOCKS.Contains(sTag) AndAlso nodCur.Tag = "p" Then nodCur = nodCur.Parent
                Dim nodNew As New HtmlNode With {.Tag = sTag, .Parent = nodCur}
                For Each a As Match In rxAttribute.Matches(m.Groups(3).Value)
                    nodNew.Attributes(a.Groups(1).Value) = Net.WebUtility.HtmlDecode(a.Groups(2).Value & a.Groups(3).Value & a.Groups(4).Value)
                Next
                nodCur.Children.Add(nodNew)
                If Not VOIDS.Contains(sTag) AndAlso Not m.Groups(3).Value.TrimEnd.EndsWith("/") Then nodCur = nodNew
            Next
        End Sub

        Private Sub priCollectStyleSheets(nod As HtmlNode, sb As Text.StringBuilder)
            For Each c As HtmlNode In nod.Children
                If c.Tag = "link" AndAlso String.Equals(c.Attr("rel"), "stylesheet", StringComparison.OrdinalIgnoreCase) Then
                    sb.AppendLine(TryCast(ResolveProperty(c.Attr("href")), String))
                ElseIf c.Tag = "style" Then
                    For Each t As HtmlNode In c.Children
                        sb.AppendLine(t.Text)
                    Next
                Else
                    priCollectStyleSheets(c, sb)
                End If
            Next
        End Sub

        ''' <summary>Value of a "property:Namespace.Type.Property" URL: a public Shared property found by reflection.</summary>
        Public Shared Function ResolveProperty(sUrl As String) As Object
            If sUrl Is Nothing OrElse Not sUrl.StartsWith("property:", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim sName As String = sUrl.Substring(9).Trim
            Dim iDot As Integer = sName.LastIndexOf("."c)
            If iDot <= 0 Then Return Nothing
            For Each asm As Reflection.Assembly In HtmlRenderer.References
                Dim t As Type = asm.GetType(sName.Substring(0, iDot), False, True)
                Dim pi = t?.GetProperty(sName.Substring(iDot + 1), Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase)
                If pi IsNot Nothing Then Return pi.GetValue(Nothing, Nothing)
            Next
            Return Nothing
        End Function

#End Region

#Region " CSS "

        Private Sub priAddRules(sCss As String)
            sCss = Regex.Replace(If(sCss, String.Empty), "/\*.*?\*/", String.Empty, RegexOptions.Singleline)
            For Each m As Match In Regex.Matches(sCss, "([^{}]+)\{([^}]*)\}")
                For Each sSelector As String In m.Groups(1).Value.Split(","c)
                    Dim sel As Match = Regex.Match(sSelector.Trim.ToLowerInvariant, "^([a-z0-9]*|\*)(?:\.([-_a-z0-9]+))?$")
                    If Not sel.Success Then Continue For ' only simple selectors
                    Dim sTag As String = sel.Groups(1).Value.Replace("*", String.Empty)
                    Dim sClass As String = sel.Groups(2).Value
                    lstRules.Add(Tuple.Create(sTag, sClass, If(sClass <> String.Empty, 10, 0) + If(sTag <> String.Empty, 1, 0), m.Groups(2).Value))
                Next
            Next
        End Sub

        Private Function priStyleOf(nod As HtmlNode, styParent As HtmlStyle) As HtmlStyle
            Dim sty As HtmlStyle = styParent.Inherit
            Dim setClasses As New HashSet(Of String)((If(nod.Attr("class"), String.Empty)).ToLowerInvariant.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
            ' by specificity; OrderBy is stable, so equal ones keep their order in the sheets
            For Each r In lstRules.Where(Function(x) (x.Item1 = String.Empty OrElse x.Item1 = nod.Tag) AndAlso
                                                     (x.Item2 = String.Empty OrElse setClasses.Contains(x.Item2))).OrderBy(Function(x) x.Item3)
                priApply(sty, r.Item4, styParent)
            Next
            If nod.Attr("bgcolor") IsNot Nothing Then sty.BackColor = priColor(nod.Attr("bgcolor"))
            If nod.Attr("align") IsNot Nothing Then sty.TextAlign = nod.Attr("align").ToLowerInvariant
            If nod.Attr("style") IsNot Nothing Then priApply(sty, nod.Attr("style"), styParent)
            Return sty
        End Function

        Private Sub priApply(sty As HtmlStyle, sDeclarations As String, styParent As HtmlStyle)
            For Each sDecl As String In sDeclarations.Split(";"c)
                Dim iColon As Integer = sDecl.IndexOf(":"c)
                If iColon < 0 Then Continue For
                Dim sProp As String = sDecl.Substring(0, iColon).Trim.ToLowerInvariant
                Dim sValue As String = sDecl.Substring(iColon + 1).Replace("!important", String.Empty).Trim
                Dim sLower As String = sValue.ToLowerInvariant
                Dim arrParts() As String = sValue.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Select Case sProp
                    Case "color"
                        Dim c As Color = priColor(sValue)
                        If Not c.IsEmpty Then sty.Color = c
                    Case "background-color", "background"
                        For Each s As String In arrParts
                            Dim c As Color = priColor(s)
                            If Not c.IsEmpty OrElse s.ToLowerInvariant = "transparent" Then sty.BackColor = c
                        Next
                    Case "font-family"
                        sty.FontFamily = sValue.Split(","c)(0).Trim(" "c, """"c, "'"c)
                    Case "font-size"
                        Dim sz As Single = priFontSize(sLower, styParent.FontSize)
                        If sz > 0 Then sty.FontSize = sz
                    Case "font-weight"
                        Dim boBold As Boolean = sLower = "bold" OrElse sLower = "bolder" OrElse (IsNumeric(sLower) AndAlso Val(sLower) >= 600)
                        sty.FontStyle = If(boBold, sty.FontStyle Or FontStyle.Bold, sty.FontStyle And Not FontStyle.Bold)
                    Case "font-style"
                        sty.FontStyle = If(sLower = "italic" OrElse sLower = "oblique", sty.FontStyle Or FontStyle.Italic, sty.FontStyle And Not FontStyle.Italic)
                    Case "text-decoration"
                        sty.FontStyle = If(sLower.Contains("underline"), sty.FontStyle Or FontStyle.Underline, sty.FontStyle And Not FontStyle.Underline)
                    Case "text-align"
                        sty.TextAlign = sLower
                    Case "margin", "padding", "border-width"
                        priSides(If(sProp = "margin", sty.Margin, If(sProp = "padding", sty.Padding, sty.Border)), arrParts, sty.FontSize)
                    Case "margin-top", "margin-right", "margin-bottom", "margin-left", "padding-top", "padding-right", "padding-bottom", "padding-left"
                        Dim iSide As Integer = Array.IndexOf({"top", "right", "bottom", "left"}, sProp.Substring(sProp.IndexOf("-"c) + 1))
                        If sProp.StartsWith("m") Then sty.Margin(iSide) = priLength(sLower, sty.FontSize) Else sty.Padding(iSide) = priLength(sLower, sty.FontSize)
                    Case "border-color"
                        Dim c As Color = priColor(sValue)
                        If Not c.IsEmpty Then sty.BorderColor = c
                    Case "border", "border-style"
                        For Each s As String In arrParts
                            Dim sl As String = s.ToLowerInvariant
                            Dim c As Color = priColor(s)
                            If sl = "none" OrElse sl = "hidden" Then
                                sty.Border = New Single(3) {}
                            ElseIf Not c.IsEmpty Then
                                sty.BorderColor = c
                            ElseIf sProp = "border" AndAlso (Char.IsDigit(sl(0)) OrElse sl = "thin" OrElse sl = "medium" OrElse sl = "thick") Then
                                Dim w As Single = If(sl = "thin", 1, If(sl = "medium", 3, If(sl = "thick", 5, priLength(sl, sty.FontSize))))
                                sty.Border = New Single() {w, w, w, w}
                            ElseIf sty.Border.All(Function(w) w = 0) Then
                                sty.Border = New Single() {1, 1, 1, 1} ' a style alone: medium border, drawn thin
                            End If
                        Next
                End Select
            Next
        End Sub

        Private Shared Sub priSides(arrSides() As Single, arrParts() As String, sngFontSize As Single)
            If arrParts.Length = 0 Then Exit Sub
            Dim v = arrParts.Select(Function(s) priLength(s.ToLowerInvariant, sngFontSize)).ToArray
            Select Case v.Length
                Case 1 : arrSides(0) = v(0) : arrSides(1) = v(0) : arrSides(2) = v(0) : arrSides(3) = v(0)
                Case 2 : arrSides(0) = v(0) : arrSides(1) = v(1) : arrSides(2) = v(0) : arrSides(3) = v(1)
                Case 3 : arrSides(0) = v(0) : arrSides(1) = v(1) : arrSides(2) = v(2) : arrSides(3) = v(1)
                Case Else : arrSides(0) = v(0) : arrSides(1) = v(1) : arrSides(2) = v(2) : arrSides(3) = v(3)
            End Select
        End Sub

        ''' <summary>A CSS length in pixels (96 per inch); em refers to the font size in points.</summary>
        Private Shared Function priLength(s As String, sngFontSize As Single) As Single
            Dim m As Match = Regex.Match(s, "^(-?[0-9.]+)(px|pt|em|)$")
            If Not m.Success Then Return 0
            Dim v As Single = CSng(Val(m.Groups(1).Value))
            Select Case m.Groups(2).Value
                Case "pt" : Return v * 96 / 72
                Case "em" : Return v * sngFontSize * 96 / 72
                Case Else : Return v
            End Select
        End Function

        Private Shared Function priFontSize(s As String, sngParent As Single) As Single
            Select Case s
                Case "xx-small" : Return 7
                Case "x-small" : Return 7.5
                Case "small" : Return 10
                Case "medium" : Return 12
                Case "large" : Return 13.5
                Case "x-large" : Return 18
                Case "xx-large" : Return 24
            End Select
            If s.EndsWith("%") Then Return sngParent * CSng(Val(s)) / 100
            If s.EndsWith("em") Then Return sngParent * CSng(Val(s))
            Return priLength(s, sngParent) * 72 / 96
        End Function

        Private Shared Function priColor(s As String) As Color
            s = s.Trim
            Dim m As Match = Regex.Match(s, "^rgb\(\s*(\d+)\s*,\s*(\d+)\s*,\s*(\d+)\s*\)$", RegexOptions.IgnoreCase)
            If m.Success Then Return Color.FromArgb(CInt(m.Groups(1).Value) And 255, CInt(m.Groups(2).Value) And 255, CInt(m.Groups(3).Value) And 255)
            If Regex.IsMatch(s, "^#([0-9a-fA-F]{3}|[0-9a-fA-F]{6})$") Then Return ColorTranslator.FromHtml(s)
            If Regex.IsMatch(s, "^[a-zA-Z]+$") Then
                Dim c As Color = Color.FromName(s)
                If c.IsKnownColor Then Return c
            End If
            Return Color.Empty
        End Function

#End Region

#Region " Layout and painting "

        Private g As Graphics
        ' the line being filled: its left edge, width, alignment, top, and the x reached so far
        Private sngLineLeft As Single, sngLineWidth As Single, sLineAlign As String, sngLineTop As Single, sngLineX As Single
        Private ReadOnly lstLine As New List(Of HtmlDrawItem)
        Private boPendingSpace As Boolean

        ''' <summary>Lays the document out at the given width, measuring with gMeasure; fills Items and Height.</summary>
        Public Sub Layout(gMeasure As Graphics, fntDefault As Font, colDefault As Color, sngWidth As Single)
            g = gMeasure
            Items.Clear()
            BackColor = Color.Empty
            Dim styRoot As New HtmlStyle With {.FontFamily = fntDefault.FontFamily.Name, .FontSize = fntDefault.SizeInPoints, .Color = colDefault}
            Height = priBlock(nodRoot, styRoot, 0, 0, sngWidth)
            g = Nothing
        End Sub

        Private Function priBlock(nod As HtmlNode, sty As HtmlStyle, x As Single, y As Single, sngWidth As Single) As Single
            Dim sngTop As Single = y + sty.Margin(0)
            Dim sngLeft As Single = x + sty.Margin(3)
            Dim sngOuter As Single = Math.Max(0, sngWidth - sty.Margin(1) - sty.Margin(3))
            Dim iBackIndex As Integer = Items.Count
            Dim sngContentX As Single = sngLeft + sty.Border(3) + sty.Padding(3)
            Dim sngContentW As Single = Math.Max(0, sngOuter - sty.Border(1) - sty.Padding(1) - sty.Border(3) - sty.Padding(3))
            priStartLine(sngContentX, sngContentW, sty.TextAlign, sngTop + sty.Border(0) + sty.Padding(0))
            For Each c As HtmlNode In nod.Children
                If c.Tag = "head" OrElse c.Tag = "style" OrElse c.Tag = "title" Then Continue For
                If BLOCKS.Contains(c.Tag) Then
                    Dim styChild As HtmlStyle = priStyleOf(c, sty)
                    If c.Tag = "body" AndAlso Not styChild.BackColor.IsEmpty Then
                        BackColor = styChild.BackColor ' the body colours the whole view
                        styChild.BackColor = Color.Empty
                    End If
                    Dim cy As Single = priBlock(c, styChild, sngContentX, priEndLine(Nothing), sngContentW)
                    priStartLine(sngContentX, sngContentW, sty.TextAlign, cy)
                Else
                    priInline(c, sty, Nothing)
                End If
            Next
            Dim sngBottom As Single = priEndLine(Nothing) + sty.Padding(2) + sty.Border(2)
            If Not sty.BackColor.IsEmpty OrElse sty.Border.Any(Function(w) w > 0) Then
                Items.Insert(iBackIndex, New HtmlDrawItem With {.Bounds = New RectangleF(sngLeft, sngTop, sngOuter, sngBottom - sngTop),
                             .BackColor = sty.BackColor, .Border = sty.Border, .BorderColor = sty.BorderColor})
            End If
            Return sngBottom + sty.Margin(2)
        End Function

        Private Sub priInline(nod As HtmlNode, styParent As HtmlStyle, sHref As String)
            If nod.Tag = String.Empty Then
                Dim fnt As Font = priFont(styParent)
                Dim words() As String = Regex.Split(nod.Text, "\s+")
                For i As Integer = 0 To words.Length - 1
                    If i > 0 Then boPendingSpace = True
                    If words(i) <> String.Empty Then
                        Dim sz As SizeF = g.MeasureString(words(i), fnt, PointF.Empty, StringFormat.GenericTypographic)
                        priAddItem(New HtmlDrawItem With {.Text = words(i), .Font = fnt, .Color = styParent.Color, .Href = sHref,
                                   .Underline = (styParent.FontStyle And FontStyle.Underline) <> 0,
                                   .Bounds = New RectangleF(0, 0, sz.Width, CSng(Math.Ceiling(fnt.GetHeight(g))))})
                    End If
                Next
                Exit Sub
            End If
            Dim sty As HtmlStyle = priStyleOf(nod, styParent)
            Select Case nod.Tag
                Case "br"
                    priEndLine(priFont(sty))
                Case "img"
                    Dim img As Image = priImage(nod.Attr("src"))
                    If img IsNot Nothing Then priAddItem(New HtmlDrawItem With {.Image = img, .Href = sHref, .Bounds = New RectangleF(0, 0, img.Width, img.Height)})
                Case Else
                    If nod.Tag = "a" AndAlso nod.Attr("href") IsNot Nothing Then sHref = nod.Attr("href")
                    For Each c As HtmlNode In nod.Children
                        priInline(c, sty, sHref)
                    Next
            End Select
        End Sub

        Private Function priImage(sSrc As String) As Image
            Dim img As Image = Nothing
            If sSrc Is Nothing Then Return Nothing
            If Not dicImages.TryGetValue(sSrc, img) Then
                img = TryCast(ResolveProperty(sSrc), Image)
                dicImages(sSrc) = img
            End If
            Return img
        End Function

        ''' <summary>The font of a style, without underline (Paint draws underlines itself: GDI+ may drop them).</summary>
        Private Function priFont(sty As HtmlStyle) As Font
            Dim fs As FontStyle = sty.FontStyle And Not FontStyle.Underline
            Dim sKey As String = sty.FontFamily & "|" & sty.FontSize & "|" & CInt(fs)
            Dim fnt As Font = Nothing
            If Not dicFonts.TryGetValue(sKey, fnt) Then
                fnt = New Font(sty.FontFamily, Math.Max(1, sty.FontSize), fs, GraphicsUnit.Point)
                dicFonts(sKey) = fnt
            End If
            Return fnt
        End Function

        Private Sub priStartLine(x As Single, sngWidth As Single, sAlign As String, y As Single)
            sngLineLeft = x
            sngLineWidth = sngWidth
            sLineAlign = sAlign
            sngLineTop = y
            sngLineX = 0
            boPendingSpace = False
        End Sub

        ''' <summary>Adds an item to the line, first breaking the line when the item does not fit.</summary>
        Private Sub priAddItem(it As HtmlDrawItem)
            Dim sngSpace As Single = 0
            If boPendingSpace AndAlso lstLine.Count > 0 Then
                Dim fnt As Font = If(it.Font, lstLine(lstLine.Count - 1).Font)
                If fnt IsNot Nothing Then sngSpace = g.MeasureString("a a", fnt, PointF.Empty, StringFormat.GenericTypographic).Width -
                                                     g.MeasureString("aa", fnt, PointF.Empty, StringFormat.GenericTypographic).Width
            End If
            boPendingSpace = False
            If lstLine.Count > 0 AndAlso sngLineX + sngSpace + it.Bounds.Width > sngLineWidth Then
                priEndLine(Nothing)
                sngSpace = 0
            End If
            it.Bounds.X = sngLineX + sngSpace
            sngLineX = it.Bounds.Right
            lstLine.Add(it)
        End Sub

        ''' <summary>
        ''' Places the pending line (items bottom-aligned, then aligned left/centre/right) and starts the next one below;
        ''' an empty line takes room only when fntEmptyLine is given (a br). Returns the new line top.
        ''' </summary>
        Private Function priEndLine(fntEmptyLine As Font) As Single
            If lstLine.Count = 0 Then
                If fntEmptyLine IsNot Nothing Then sngLineTop += CSng(Math.Ceiling(fntEmptyLine.GetHeight(g)))
            Else
                Dim sngHeight As Single = CSng(Math.Ceiling(lstLine.Max(Function(it) it.Bounds.Height)))
                Dim sngShift As Single = 0
                If sLineAlign = "center" Then sngShift = (sngLineWidth - sngLineX) / 2
                If sLineAlign = "right" Then sngShift = sngLineWidth - sngLineX
                For Each it As HtmlDrawItem In lstLine
                    it.Bounds.X = CSng(Math.Round(it.Bounds.X + sngLineLeft + Math.Max(0, sngShift)))
                    it.Bounds.Y = CSng(Math.Round(sngLineTop + sngHeight - it.Bounds.Height))
                    Items.Add(it)
                Next
                lstLine.Clear()
                sngLineTop += sngHeight
            End If
            sngLineX = 0
            boPendingSpace = False
            Return sngLineTop
        End Function

        ''' <summary>Paints the laid-out items, shifted by the offset (scrolling).</summary>
        Public Sub Paint(gPaint As Graphics, ptOffset As Point)
            Dim st As Drawing2D.GraphicsState = gPaint.Save
            gPaint.TranslateTransform(ptOffset.X, ptOffset.Y)
            For Each it As HtmlDrawItem In Items
                Dim rc As RectangleF = it.Bounds
                If it.Image IsNot Nothing Then
                    gPaint.DrawImage(it.Image, rc)
                ElseIf it.Text IsNot Nothing Then
                    Using br As New SolidBrush(it.Color)
                        gPaint.DrawString(it.Text, it.Font, br, rc.Location, StringFormat.GenericTypographic)
                        If it.Underline Then
                            Dim ff As FontFamily = it.Font.FontFamily
                            Dim sngPixels As Single = it.Font.SizeInPoints * gPaint.DpiY / 72
                            Dim sngAscent As Single = sngPixels * ff.GetCellAscent(it.Font.Style) / ff.GetEmHeight(it.Font.Style)
                            gPaint.FillRectangle(br, rc.X, CSng(Math.Round(rc.Y + sngAscent + 1)), rc.Width, Math.Max(1, CSng(Math.Round(sngPixels / 14))))
                        End If
                    End Using
                Else
                    If Not it.BackColor.IsEmpty Then
                        Using br As New SolidBrush(it.BackColor)
                            gPaint.FillRectangle(br, rc)
                        End Using
                    End If
                    Using br As New SolidBrush(it.BorderColor)
                        If it.Border(0) > 0 Then gPaint.FillRectangle(br, rc.X, rc.Y, rc.Width, it.Border(0))
                        If it.Border(1) > 0 Then gPaint.FillRectangle(br, rc.Right - it.Border(1), rc.Y, it.Border(1), rc.Height)
                        If it.Border(2) > 0 Then gPaint.FillRectangle(br, rc.X, rc.Bottom - it.Border(2), rc.Width, it.Border(2))
                        If it.Border(3) > 0 Then gPaint.FillRectangle(br, rc.X, rc.Y, it.Border(3), rc.Height)
                    End Using
                End If
            Next
            gPaint.Restore(st)
        End Sub

        ''' <summary>The link under a point of the document, or Nothing.</summary>
        Public Function HrefAt(pt As PointF) As String
            For Each it As HtmlDrawItem In Items
                If it.Href IsNot Nothing AndAlso it.Bounds.Contains(pt) Then Return it.Href
            Next
            Return Nothing
        End Function

#End Region

    End Class

End Namespace
