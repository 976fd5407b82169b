' Stand-in for ComponentOne's print document model (C1.C1Preview): C1PrintDocument and its render
' objects (RenderTable, RenderText, RenderArea, RenderImage, RenderParagraph, RenderRichText),
' Style, LineDef, Unit, PageLayout and the enums. It is not a renderer: it keeps what the program
' puts into the document, in order, and gives it back as plain text lines (GetText / GetLines).
' Print draws those lines through System.Drawing.Printing; Export writes them to the file given.
' The enums and PageLayout are in PreviewTypes.vb, the table in PreviewTable.vb.
Namespace C1.C1Preview

    ''' <summary>What C1PrintDocument.Body is: the list of render objects that flow down the pages.</summary>
    Public Class RenderBody
        Public ReadOnly Property Children As New RenderObjectCollection
    End Class

    Public Class DocumentInfo
        Public Property Creator As String = ""
        Public Property Author As String = ""
        Public Property Title As String = ""
        Public Property Subject As String = ""
        Public Property Keywords As String = ""
    End Class

    Public Class C1PrintDocument
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        ' The text of the last document sent to Print, for whoever checks what went to the printer.
        Public Shared Property LastPrintedText As String = ""

        Private _inDoc As Boolean
        Private _body As New RenderBody
        Private _style As New Style
        Private _layout As New PageLayout

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Body As RenderBody
            Get
                Return _body
            End Get
        End Property
        Public ReadOnly Property Style As Style
            Get
                Return _style
            End Get
        End Property
        Public Property PageLayout As PageLayout
            Get
                Return _layout
            End Get
            Set(ByVal value As PageLayout)
                _layout = If(value, New PageLayout)
            End Set
        End Property
        Public ReadOnly Property DocumentInfo As New DocumentInfo
        Public Property AllowNonReflowableDocs As Boolean
        Public ReadOnly Property IsGenerating As Boolean
            Get
                Return _inDoc
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Empties the document: body, directly placed objects, page header, footer and
        ''' watermark. The style and the page settings stay.</summary>
        Public Sub Clear()
            _body = New RenderBody
            _layout.PageHeader = Nothing
            _layout.PageFooter = Nothing
            _layout.Watermark = Nothing
            _layout.Overlay = Nothing
            _inDoc = False
        End Sub

        ' Raised when the document is finished (Generate, EndDoc), so a preview showing it reads it again.
        Friend Event Generated As EventHandler

        ''' <summary>Nothing to lay out: the text is read from the content when asked for.</summary>
        Public Sub Generate()
            ' Only raises Generated; nothing is laid out here, whereas the real Generate lays the
            ' content out into pages.
            RaiseEvent Generated(Me, EventArgs.Empty)
        End Sub

        Public Sub StartDoc()
            _inDoc = True
        End Sub
        Public Sub EndDoc()
            _inDoc = False
            RaiseEvent Generated(Me, EventArgs.Empty)
        End Sub

        Public Sub RenderBlock(ByVal ro As RenderObject)
            If ro IsNot Nothing Then _body.Children.Add(ro)
        End Sub
        Public Sub RenderBlockText(ByVal text As String)
            _body.Children.Add(New RenderText(text))
        End Sub

        Private Sub AddDirect(ByVal x As Object, ByVal y As Object, ByVal ro As RenderObject)
            ' Directly placed objects are kept in the body, in the order they came, with their place.
            _body.Children.Add(New DirectMark(Unit.FromObject(x), Unit.FromObject(y), ro))
        End Sub

        Public Sub RenderDirect(ByVal x As Object, ByVal y As Object, ByVal ro As RenderObject)
            AddDirect(x, y, ro)
        End Sub
        Public Sub RenderDirect(ByVal x As Object, ByVal y As Object, ByVal ro As RenderObject, ByVal width As Object)
            ' The width is ignored here, so the object is not sized to it as the real overload
            ' does; only its place and content are kept.
            AddDirect(x, y, ro)
        End Sub
        Public Sub RenderDirect(ByVal x As Object, ByVal y As Object, ByVal ro As RenderObject, ByVal width As Object, ByVal height As Object)
            ' Width and height are both ignored here, unlike the real overload, which renders the
            ' object in that box.
            AddDirect(x, y, ro)
        End Sub

        ''' <summary>
        ''' The style and width are ignored here; the real method draws the text in the given width
        ''' with that style.
        ''' </summary>
        Public Sub RenderDirectText(ByVal x As Object, ByVal y As Object, ByVal text As String, ByVal width As Object, Optional ByVal style As Style = Nothing)
            AddDirect(x, y, New RenderText(text))
        End Sub
        ''' <summary>
        ''' Width, height and style are ignored here, where the real method lays the text out in
        ''' that box with that style.
        ''' </summary>
        Public Sub RenderDirectText(ByVal x As Object, ByVal y As Object, ByVal text As String, ByVal width As Object, ByVal height As Object, ByVal style As Style)
            AddDirect(x, y, New RenderText(text))
        End Sub
        ''' <summary>
        ''' Font, colour and alignment are dropped here, unlike the real method, which draws the
        ''' text with them.
        ''' </summary>
        Public Sub RenderDirectText(ByVal x As Object, ByVal y As Object, ByVal text As String, ByVal width As Object, ByVal font As Font, ByVal textColor As Color, ByVal horzAlign As AlignHorzEnum)
            AddDirect(x, y, New RenderText(text))
        End Sub

        Public Sub RenderDirectRichText(ByVal x As Object, ByVal y As Object, ByVal rtf As String, ByVal width As Object, Optional ByVal height As Object = Nothing)
            AddDirect(x, y, New RenderRichText(rtf))
        End Sub

        ''' <summary>Lines and images carry no text: they are kept out of the text lines.</summary>
        Public Sub RenderDirectLine(ByVal x1 As Object, ByVal y1 As Object, ByVal x2 As Object, ByVal y2 As Object, Optional ByVal line As LineDef = Nothing)
        End Sub
        Public Sub RenderDirectImage(ByVal x As Object, ByVal y As Object, ByVal img As Image, Optional ByVal width As Object = Nothing, Optional ByVal height As Object = Nothing, Optional ByVal style As Style = Nothing)
            AddDirect(x, y, New RenderImage(img))
        End Sub

        ''' <summary>The document's text, one line per line of print, pages one after another.</summary>
        Public Function GetText() As String
            Return String.Join(Environment.NewLine, GetLines())
        End Function

        Public Function GetLines() As String()
            ' Pages break where a body object asks for a page break before (or after) itself.
            Dim pages As New List(Of List(Of String))
            Dim cur As New List(Of String)
            Dim directRun As New List(Of DirectMark)
            Dim flushDirect = Sub()
                                  If directRun.Count > 0 Then
                                      cur.AddRange(DirectMark.LinesOf(directRun))
                                      directRun.Clear()
                                  End If
                              End Sub
            For Each ro As RenderObject In _body.Children
                If TypeOf ro Is DirectMark Then
                    directRun.Add(DirectCast(ro, DirectMark))
                    Continue For
                End If
                flushDirect()
                If ro.BreakBefore = BreakEnum.Page AndAlso (cur.Count > 0 OrElse pages.Count > 0) Then
                    pages.Add(cur)
                    cur = New List(Of String)
                End If
                cur.AddRange(ro.GetLines())
                If ro.BreakAfter = BreakEnum.Page Then
                    pages.Add(cur)
                    cur = New List(Of String)
                End If
            Next
            flushDirect()
            If cur.Count > 0 OrElse pages.Count = 0 Then pages.Add(cur)

            Dim result As New List(Of String)
            Dim pageCount As Integer = pages.Count
            For p As Integer = 0 To pageCount - 1
                Dim one As New List(Of String)
                If _layout.Watermark IsNot Nothing Then one.AddRange(_layout.Watermark.GetLines())
                If _layout.PageHeader IsNot Nothing Then one.AddRange(_layout.PageHeader.GetLines())
                one.AddRange(pages(p))
                If _layout.PageFooter IsNot Nothing Then one.AddRange(_layout.PageFooter.GetLines())
                For Each s As String In one
                    result.Add(s.Replace("[PageNo]", CStr(p + 1)).Replace("[PageCount]", CStr(pageCount)))
                Next
            Next
            Return result.ToArray()
        End Function

        ''' <summary>Writes the document's text lines to the file named (whatever its extension).</summary>
        Public Sub Export(ByVal fileName As String, Optional ByVal showOptions As Boolean = False)
            ' Plain text lines are written whatever the extension, where the real Export chooses
            ' the format (such as PDF) from the file's extension; showOptions is ignored.
            System.IO.File.WriteAllText(fileName, GetText() & Environment.NewLine)
        End Sub
        Public Sub Export(ByVal fileName As String, ByVal showOptions As Boolean, ByVal showProgress As Boolean)
            ' showProgress is ignored here.
            Export(fileName, showOptions)
        End Sub

        ''' <summary>Prints the text lines with System.Drawing.Printing. With no printer (Mono) the
        ''' failure is ignored.</summary>
        Public Sub Print()
            Dim lines As String() = GetLines()
            LastPrintedText = String.Join(Environment.NewLine, lines)
            ' Draws monospace text lines, not the laid-out pages the real class prints; only the
            ' orientation and the title are taken from the document.
            TextPrinter.PrintLines(lines, _layout.PageSettings.Landscape, DocumentInfo.Title)
        End Sub
        Public Sub Print(ByVal settings As System.Drawing.Printing.PrinterSettings)
            ' The settings passed in are ignored and the default printer is used, unlike the real
            ' overload, which prints with them.
            Print()
        End Sub
    End Class

    ''' <summary>Draws text lines page after page on the default printer.</summary>
    Friend NotInheritable Class TextPrinter
        Public Shared Sub PrintLines(ByVal lines As String(), ByVal landscape As Boolean, ByVal title As String)
            Try
                Using pd As New System.Drawing.Printing.PrintDocument
                    If Not String.IsNullOrEmpty(title) Then pd.DocumentName = title
                    pd.DefaultPageSettings.Landscape = landscape
                    Dim index As Integer = 0
                    AddHandler pd.PrintPage, Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
                                                 Using f As New Font(FontFamily.GenericMonospace, 9)
                                                     Dim y As Single = e.MarginBounds.Top
                                                     Dim h As Single = f.GetHeight(e.Graphics)
                                                     While index < lines.Length AndAlso y + h <= e.MarginBounds.Bottom
                                                         e.Graphics.DrawString(lines(index), f, Brushes.Black, e.MarginBounds.Left, y)
                                                         y += h
                                                         index += 1
                                                     End While
                                                 End Using
                                                 e.HasMorePages = index < lines.Length
                                             End Sub
                    pd.Print()
                End Using
            Catch ex As Exception
                ' No printer to be had (as under Mono on a server): nothing is printed.
            End Try
        End Sub
    End Class

    ''' <summary>Marks where a directly placed object came in the body.</summary>
    Friend Class DirectMark
        Inherits RenderObject
        Public ReadOnly PosX As Double
        Public ReadOnly PosY As Double
        Public ReadOnly Obj As RenderObject
        Public Sub New(ByVal x As Unit, ByVal y As Unit, ByVal ro As RenderObject)
            PosX = If(x Is Nothing, 0, x.ToInches())
            PosY = If(y Is Nothing, 0, y.ToInches())
            Obj = ro
        End Sub
        Friend Overrides Function GetLines() As List(Of String)
            Return Obj.GetLines()
        End Function

        ''' <summary>A run of directly placed objects, top to bottom: objects on the same line
        ''' (within 0.05in) share one text line, set out by their distance from the left (ten
        ''' characters to the inch).</summary>
        Public Shared Function LinesOf(ByVal marks As List(Of DirectMark)) As List(Of String)
            ' Top to bottom, then left to right; equal places keep the order they came in.
            Dim order As New List(Of Integer)
            For i As Integer = 0 To marks.Count - 1
                order.Add(i)
            Next
            order.Sort(Function(a, b)
                           Dim c As Integer = Math.Round(marks(a).PosY * 20).CompareTo(Math.Round(marks(b).PosY * 20))
                           If c = 0 Then c = marks(a).PosX.CompareTo(marks(b).PosX)
                           If c = 0 Then c = a.CompareTo(b)
                           Return c
                       End Function)
            Dim sorted As New List(Of DirectMark)
            For Each i As Integer In order
                sorted.Add(marks(i))
            Next
            Dim result As New List(Of String)
            Dim k As Integer = 0
            While k < sorted.Count
                Dim rowY As Double = Math.Round(sorted(k).PosY * 20)
                Dim group As New List(Of DirectMark)
                While k < sorted.Count AndAlso Math.Round(sorted(k).PosY * 20) = rowY
                    group.Add(sorted(k))
                    k += 1
                End While
                Dim groupLines As New List(Of List(Of String))
                Dim multi As Boolean = False
                For Each m As DirectMark In group
                    Dim ls = m.GetLines()
                    groupLines.Add(ls)
                    If ls.Count > 1 Then multi = True
                Next
                If multi Then
                    For Each ls In groupLines
                        result.AddRange(ls)
                    Next
                Else
                    Dim sb As New System.Text.StringBuilder
                    For g As Integer = 0 To group.Count - 1
                        If groupLines(g).Count = 0 Then Continue For
                        Dim col As Integer = CInt(Math.Max(0, group(g).PosX) * 10)
                        If sb.Length > 0 AndAlso col <= sb.Length Then col = sb.Length + 1
                        sb.Append(" "c, col - sb.Length)
                        sb.Append(groupLines(g)(0))
                    Next
                    Dim any As Boolean = False
                    For Each ls In groupLines
                        If ls.Count > 0 Then any = True
                    Next
                    If any Then result.Add(sb.ToString().TrimEnd())
                End If
            End While
            Return result
        End Function
    End Class

    Public Class RenderObjectCollection
        Inherits System.Collections.ObjectModel.Collection(Of RenderObject)
        Public Shadows Function Add(ByVal ro As RenderObject) As Integer
            MyBase.Add(ro)
            Return Count - 1
        End Function
    End Class

    ''' <summary>Base of everything that goes into a document; each kind gives its text lines.</summary>
    Public MustInherit Class RenderObject
        Public Property Style As New Style
        Public Property Name As String = ""
        Public Property X As Unit
        Public Property Y As Unit
        Public Property Width As Unit
        Public Property Height As Unit
        Public Property BreakBefore As BreakEnum = BreakEnum.None
        Public Property BreakAfter As BreakEnum = BreakEnum.None
        Public Property PageNumberingChange As PageNumberingChange
        Public Property CanSplitHorz As Boolean = True
        Public Property CanSplitVert As Boolean = True
        Public ReadOnly Property Children As New RenderObjectCollection

        Friend MustOverride Function GetLines() As List(Of String)

        Friend Shared Function SplitLines(ByVal text As String) As List(Of String)
            Dim result As New List(Of String)
            If text Is Nothing Then Return result
            result.AddRange(text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf)))
            Return result
        End Function
        Friend Function ChildLines() As List(Of String)
            Dim result As New List(Of String)
            For Each ro As RenderObject In Children
                result.AddRange(ro.GetLines())
            Next
            Return result
        End Function
    End Class

    Public Class RenderText
        Inherits RenderObject
        Public Property Text As String = ""
        Public Sub New()
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument, ByVal text As String)
            Me.Text = text
        End Sub
        Public Sub New(ByVal text As String, ByVal style As Style)
            Me.Text = text
            If style IsNot Nothing Then Me.Style = style
        End Sub
        Public Sub New(ByVal text As String, ByVal font As Font)
            Me.Text = text
            Style.Font = font
        End Sub
        Public Sub New(ByVal text As String, ByVal font As Font, ByVal textColor As Color, ByVal horzAlign As AlignHorzEnum)
            Me.Text = text
            Style.Font = font
            Style.TextColor = textColor
            Style.TextAlignHorz = horzAlign
        End Sub
        Friend Overrides Function GetLines() As List(Of String)
            Return SplitLines(Text)
        End Function
    End Class

    Public Class RenderArea
        Inherits RenderObject
        Public Sub New()
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Friend Overrides Function GetLines() As List(Of String)
            Return ChildLines()
        End Function
    End Class

    Public Class RenderImage
        Inherits RenderObject
        Public Property Image As Image
        Public Sub New()
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Public Sub New(ByVal image As Image)
            Me.Image = image
        End Sub
        ''' <summary>A picture has no text.</summary>
        Friend Overrides Function GetLines() As List(Of String)
            Return New List(Of String)
        End Function
    End Class

    Public Class RenderRichText
        Inherits RenderObject
        Public Property Rtf As String = ""
        Public Sub New()
        End Sub
        Public Sub New(ByVal rtf As String)
            Me.Rtf = rtf
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Public Property Text As String
            Get
                Return PlainText(Rtf)
            End Get
            Set(ByVal value As String)
                Rtf = value
            End Set
        End Property
        ''' <summary>RTF is read through a RichTextBox; anything else is taken as plain text.</summary>
        Friend Shared Function PlainText(ByVal rtf As String) As String
            If rtf Is Nothing Then Return ""
            If Not rtf.TrimStart().StartsWith("{\rtf") Then Return rtf
            Try
                Using box As New RichTextBox
                    box.Rtf = rtf
                    Return box.Text
                End Using
            Catch ex As Exception
                Return rtf
            End Try
        End Function
        Friend Overrides Function GetLines() As List(Of String)
            Return SplitLines(Text)
        End Function
    End Class

    ''' <summary>One piece of a paragraph's content.</summary>
    Public Class ParagraphText
        Public Property Text As String = ""
        Public Property Style As Style
    End Class

    Public Class ParagraphContent
        Inherits System.Collections.ObjectModel.Collection(Of ParagraphText)
        Public Function AddText(ByVal text As String) As ParagraphText
            Dim p As New ParagraphText With {.Text = text}
            Add(p)
            Return p
        End Function
        Public Function AddText(ByVal text As String, ByVal style As Style) As ParagraphText
            Dim p As New ParagraphText With {.Text = text, .Style = style}
            Add(p)
            Return p
        End Function
        Public Function AddText(ByVal text As String, ByVal font As Font) As ParagraphText
            ' The font is dropped, so the piece carries no style, unlike the real AddText, which
            ' applies it.
            Return AddText(text)
        End Function
        Public Function AddText(ByVal text As String, ByVal font As Font, ByVal textColor As Color) As ParagraphText
            ' Font and colour are dropped here; the real AddText applies both.
            Return AddText(text)
        End Function
        Public Function AddText(ByVal text As String, ByVal textColor As Color) As ParagraphText
            ' The colour is dropped here; the real AddText applies it.
            Return AddText(text)
        End Function
    End Class

    Public Class RenderParagraph
        Inherits RenderObject
        Public ReadOnly Property Content As New ParagraphContent
        Public Sub New()
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Friend Overrides Function GetLines() As List(Of String)
            Dim sb As New System.Text.StringBuilder
            For Each p As ParagraphText In Content
                sb.Append(p.Text)
            Next
            Dim ls = SplitLines(sb.ToString())
            ' A paragraph that ends with a line break has no empty last line.
            If ls.Count > 1 AndAlso ls(ls.Count - 1).Length = 0 Then ls.RemoveAt(ls.Count - 1)
            Return ls
        End Function
    End Class

End Namespace
