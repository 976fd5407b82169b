' Stand-in for the ComponentOne C1Editor (C1.Win.C1Editor), the XHTML document editor, on the
' Windows Forms RichTextBox. The document is kept as XHTML: each line a <p>, bold, italic and
' underline as <b>, <i>, <u>, an inserted picture as <img>. What SaveXml writes, LoadXml and Xml
' read back. C1EditorToolStripStyle (C1.Win.C1Editor.ToolStrips) is a ToolStrip with the
' bold/italic/underline buttons for its Editor.
Namespace C1.Win.C1Editor

    Public Enum DialogType
        Image = 0
    End Enum

    Public Class C1Editor
        Inherits RichTextBox
        Implements System.ComponentModel.ISupportInitialize

        Private Const XhtmlNs As String = "http://www.w3.org/1999/xhtml"
        Private Shared ReadOnly ImageLine As New System.Text.RegularExpressions.Regex("^\[Image: (.+)\]$")

        Public Sub New()
            MyBase.New()
            AcceptsTab = True
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>True when the text was changed since it was loaded or saved.</summary>
        <System.ComponentModel.Browsable(False)>
        Public ReadOnly Property IsDirty As Boolean
            Get
                Return _dirty OrElse Modified
            End Get
        End Property

        Private _dirty As Boolean
        Private _loading As Boolean

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _loading Then _dirty = True
            MyBase.OnTextChanged(e)
        End Sub

        Private Sub MarkClean()
            _dirty = False
            Modified = False
        End Sub

        ''' <summary>The document as XHTML text.</summary>
        Public Property Xml As String
            Get
                Return BuildXhtml()
            End Get
            Set(value As String)
                LoadXhtml(value)
            End Set
        End Property

        ''' <summary>The document as an XmlDocument; an empty one clears the editor.</summary>
        <System.ComponentModel.Browsable(False),
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property Document As System.Xml.XmlDocument
            Get
                Dim d As New System.Xml.XmlDocument With {.PreserveWhitespace = True}
                d.LoadXml(BuildXhtml())
                Return d
            End Get
            Set(value As System.Xml.XmlDocument)
                If value Is Nothing OrElse value.DocumentElement Is Nothing Then
                    LoadXhtml("")
                Else
                    LoadXhtml(value.OuterXml)
                End If
            End Set
        End Property

        ''' <summary>The editor object that live spell checking works on.</summary>
        Public Function GetActiveXInstance() As Object
            Return Me
        End Function

        ''' <summary>Loads the document from an XHTML file.</summary>
        Public Sub LoadXml(fileName As String)
            LoadXhtml(System.IO.File.ReadAllText(fileName))
        End Sub

        ''' <summary>The document as XHTML text.</summary>
        Public Function SaveXml() As String
            Dim s As String = BuildXhtml()
            MarkClean()
            Return s
        End Function

        ''' <summary>Writes the document to an XHTML file.</summary>
        Public Sub SaveXml(fileName As String)
            System.IO.File.WriteAllText(fileName, BuildXhtml(), System.Text.Encoding.UTF8)
            MarkClean()
        End Sub

        Public Sub ShowDialog(type As DialogType)
            Select Case type
                Case DialogType.Image
                    Using dlg As New OpenFileDialog With {.Title = "Insert Image",
                        .Filter = "Images|*.bmp;*.gif;*.jpg;*.jpeg;*.png|All files|*.*"}
                        If dlg.ShowDialog(FindForm()) = DialogResult.OK Then
                            ' A picture stands on a line of its own as [Image: path].
                            Dim pre As String = If(SelectionStart > 0 AndAlso Text(SelectionStart - 1) <> vbLf, vbLf, "")
                            SelectedText = pre & "[Image: " & dlg.FileName & "]" & vbLf
                        End If
                    End Using
            End Select
        End Sub

        ''' <summary>Shows the text as printed pages: in the print preview where a printer is
        ''' installed, else as page pictures in a window of its own.</summary>
        Public Sub PrintPreview()
            ' Pages here are the plain text in the control's single Font, with no bold, italic,
            ' underline or pictures (an image line prints as its [Image: path] text). The
            ' library's editor previews the formatted document.
            Dim lines As String() = Text.Replace(vbCr, "").Split(ControlChars.Lf)
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then
                Dim lineNo As Integer = 0
                Using doc As New System.Drawing.Printing.PrintDocument()
                    AddHandler doc.BeginPrint, Sub() lineNo = 0
                    AddHandler doc.PrintPage, Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
                                                  e.HasMorePages = DrawPage(e.Graphics, e.MarginBounds, lines, lineNo)
                                              End Sub
                    Using dlg As New PrintPreviewDialog With {.Document = doc}
                        dlg.ShowDialog(FindForm())
                    End Using
                End Using
                Return
            End If
            ' Letter-size pages at 100 dots an inch, one-inch margins.
            Using frm As New Form With {.Text = "Print Preview", .Size = New Size(900, 700), .StartPosition = FormStartPosition.CenterScreen}
                Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown,
                    .WrapContents = False, .BackColor = SystemColors.AppWorkspace}
                frm.Controls.Add(panel)
                Dim n As Integer = 0
                Dim more As Boolean = True
                While more AndAlso panel.Controls.Count < 500
                    Dim bmp As New Bitmap(850, 1100)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        more = DrawPage(g, New Rectangle(100, 100, 650, 900), lines, n)
                    End Using
                    panel.Controls.Add(New PictureBox With {.Image = bmp, .Size = bmp.Size, .Margin = New Padding(10)})
                End While
                frm.ShowDialog(FindForm())
                For Each c As Control In panel.Controls
                    DirectCast(c, PictureBox).Image.Dispose()
                Next
            End Using
        End Sub

        ''' <summary>Draws lines from lineNo on until the page is full; True when more remain.</summary>
        Private Function DrawPage(g As Graphics, area As Rectangle, lines As String(), ByRef lineNo As Integer) As Boolean
            Dim y As Single = area.Top
            While lineNo < lines.Length
                Dim s As String = If(lines(lineNo).Length = 0, " ", lines(lineNo))
                Dim h As Single = g.MeasureString(s, Font, area.Width).Height
                If y + h > area.Bottom AndAlso y > area.Top Then Return True
                g.DrawString(s, Font, Brushes.Black, New RectangleF(area.Left, y, area.Width, h))
                y += h
                lineNo += 1
            End While
            Return False
        End Function

        ' ---- XHTML out ----

        Private Function BuildXhtml() As String
            Dim sb As New System.Text.StringBuilder()
            sb.Append("<html xmlns=""" & XhtmlNs & """><head><title></title></head><body style=""white-space:pre-wrap"">")
            Dim lines As String() = Text.Replace(vbCr, "").Split(ControlChars.Lf)
            Dim pos As Integer = 0
            Dim keepStart As Integer = SelectionStart, keepLength As Integer = SelectionLength
            For Each line As String In lines
                Dim m As System.Text.RegularExpressions.Match = ImageLine.Match(line)
                If m.Success Then
                    sb.Append("<p><img src=""").Append(System.Security.SecurityElement.Escape(m.Groups(1).Value)).Append(""" /></p>")
                ElseIf line.Length = 0 Then
                    sb.Append("<p>&#160;</p>")
                Else
                    sb.Append("<p>")
                    AppendRuns(sb, line, pos)
                    sb.Append("</p>")
                End If
                pos += line.Length + 1
            Next
            If TextLength > 0 Then [Select](keepStart, keepLength)
            sb.Append("</body></html>")
            Return sb.ToString()
        End Function

        ''' <summary>Writes a line as runs of the same bold/italic/underline style.</summary>
        Private Sub AppendRuns(sb As System.Text.StringBuilder, line As String, start As Integer)
            Dim runStart As Integer = 0
            Dim runStyle As FontStyle = StyleAt(start)
            For i As Integer = 1 To line.Length
                Dim st As FontStyle = If(i < line.Length, StyleAt(start + i), runStyle)
                If i = line.Length OrElse st <> runStyle Then
                    Dim t As String = System.Security.SecurityElement.Escape(line.Substring(runStart, i - runStart))
                    If (runStyle And FontStyle.Bold) <> 0 Then t = "<b>" & t & "</b>"
                    If (runStyle And FontStyle.Italic) <> 0 Then t = "<i>" & t & "</i>"
                    If (runStyle And FontStyle.Underline) <> 0 Then t = "<u>" & t & "</u>"
                    sb.Append(t)
                    runStart = i
                    runStyle = st
                End If
            Next
        End Sub

        Private Function StyleAt(index As Integer) As FontStyle
            [Select](index, 1)
            Dim f As Font = SelectionFont
            If f Is Nothing Then Return FontStyle.Regular
            Return f.Style And (FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
        End Function

        ' ---- XHTML in ----

        Private Class Run
            Public Text As String
            Public Style As FontStyle
        End Class

        ''' <summary>
        ''' Only text, line breaks, bold, italic, underline and img sources survive a load here.
        ''' Other markup such as fonts, colours, links and table layout is dropped: headings become
        ''' bold lines and table cells become tab-separated text. The library's C1Editor keeps the
        ''' whole XHTML document, but here Xml or Document read back after a load can differ from
        ''' what was set.
        ''' </summary>
        Private Sub LoadXhtml(xhtml As String)
            Dim runs As New List(Of Run)
            If Not String.IsNullOrEmpty(xhtml) Then
                Dim d As New System.Xml.XmlDocument With {.PreserveWhitespace = True, .XmlResolver = Nothing}
                Try
                    d.LoadXml(xhtml)
                    Dim body As System.Xml.XmlNode = Nothing
                    For Each n As System.Xml.XmlNode In d.GetElementsByTagName("*")
                        If n.LocalName.ToLowerInvariant() = "body" Then body = n : Exit For
                    Next
                    Walk(If(body, d.DocumentElement), FontStyle.Regular, runs)
                Catch ex As System.Xml.XmlException
                    ' Not well-formed: the text without its tags.
                    Dim t As String = System.Text.RegularExpressions.Regex.Replace(xhtml, "<(br|/p|/div)[^>]*>", vbLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    t = System.Text.RegularExpressions.Regex.Replace(t, "<[^>]*>", "")
                    runs.Add(New Run With {.Text = System.Net.WebUtility.HtmlDecode(t)})
                End Try
            End If
            Dim all As New System.Text.StringBuilder()
            For Each r As Run In runs
                all.Append(r.Text)
            Next
            Dim s As String = all.ToString()
            If s.EndsWith(vbLf) Then s = s.Substring(0, s.Length - 1)
            _loading = True
            Text = s
            Dim pos As Integer = 0
            For Each r As Run In runs
                If r.Style <> FontStyle.Regular AndAlso r.Text.Length > 0 AndAlso pos < TextLength Then
                    [Select](pos, Math.Min(r.Text.Length, TextLength - pos))
                    SelectionFont = New Font(Font, r.Style)
                End If
                pos += r.Text.Length
            Next
            If TextLength > 0 Then [Select](0, 0)
            _loading = False
            ClearUndo()
            MarkClean()
        End Sub

        Private Shared Sub NewLine(runs As List(Of Run))
            If runs.Count = 0 Then Return
            If runs(runs.Count - 1).Text.EndsWith(vbLf) Then Return
            runs.Add(New Run With {.Text = vbLf})
        End Sub

        Private Shared Sub Walk(node As System.Xml.XmlNode, style As FontStyle, runs As List(Of Run))
            For Each n As System.Xml.XmlNode In node.ChildNodes
                Select Case n.NodeType
                    Case System.Xml.XmlNodeType.Text, System.Xml.XmlNodeType.CDATA,
                         System.Xml.XmlNodeType.Whitespace, System.Xml.XmlNodeType.SignificantWhitespace
                        Dim t As String = n.Value.Replace(vbCr, "").Replace(vbLf, If(n.NodeType = System.Xml.XmlNodeType.Text, " ", ""))
                        If t.Length > 0 Then runs.Add(New Run With {.Text = t, .Style = style})
                    Case System.Xml.XmlNodeType.Element
                        Dim tag As String = n.LocalName.ToLowerInvariant()
                        Select Case tag
                            Case "head", "script", "style", "title"
                            Case "br"
                                runs.Add(New Run With {.Text = vbLf})
                            Case "img"
                                Dim src As System.Xml.XmlAttribute = n.Attributes("src")
                                NewLine(runs)
                                runs.Add(New Run With {.Text = "[Image: " & If(src Is Nothing, "", src.Value) & "]" & vbLf})
                            Case "p", "div", "h1", "h2", "h3", "h4", "h5", "h6", "li", "tr", "table", "ul", "ol", "blockquote", "pre"
                                NewLine(runs)
                                Dim first As Integer = runs.Count
                                Walk(n, If(tag.StartsWith("h") AndAlso tag.Length = 2, style Or FontStyle.Bold, style), runs)
                                ' A paragraph holding only a no-break space is an empty line.
                                If runs.Count = first + 1 AndAlso runs(first).Text = ChrW(160) Then runs(first).Text = ""
                                If tag <> "table" AndAlso tag <> "ul" AndAlso tag <> "ol" Then runs.Add(New Run With {.Text = vbLf})
                            Case "td", "th"
                                Walk(n, style, runs)
                                runs.Add(New Run With {.Text = vbTab, .Style = style})
                            Case "b", "strong"
                                Walk(n, style Or FontStyle.Bold, runs)
                            Case "i", "em"
                                Walk(n, style Or FontStyle.Italic, runs)
                            Case "u"
                                Walk(n, style Or FontStyle.Underline, runs)
                            Case Else
                                Walk(n, style, runs)
                        End Select
                End Select
            Next
        End Sub
    End Class

End Namespace

Namespace C1.Win.C1Editor.ToolStrips

    ''' <summary>A tool strip with the bold, italic and underline buttons for its Editor.</summary>
    Public Class C1EditorToolStripStyle
        Inherits ToolStrip

        Public Property Editor As C1.Win.C1Editor.C1Editor

        Public Sub New()
            MyBase.New()
            AddButton("B", "Bold", FontStyle.Bold)
            AddButton("I", "Italic", FontStyle.Italic)
            AddButton("U", "Underline", FontStyle.Underline)
        End Sub

        Private Sub AddButton(caption As String, tip As String, style As FontStyle)
            Dim b As New ToolStripButton(caption) With {.ToolTipText = tip, .Font = New Font(Font, style),
                .DisplayStyle = ToolStripItemDisplayStyle.Text, .Name = "TsStyle" & tip}
            AddHandler b.Click, Sub() ToggleStyle(style)
            Items.Add(b)
        End Sub

        Private Sub ToggleStyle(style As FontStyle)
            If Editor Is Nothing Then Return
            Dim f As Font = If(Editor.SelectionFont, Editor.Font)
            Editor.SelectionFont = New Font(f, f.Style Xor style)
            Editor.Focus()
        End Sub
    End Class

End Namespace
