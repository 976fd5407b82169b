' Stand-in for ComponentOne's print document model (C1.C1Preview), part 3: RenderTable with its
' cells, rows, columns and row groups. The table keeps each cell's text (or a render object) in
' its row and column and gives the table back as text lines: one line per row (more where a cell
' holds several lines), columns padded to their widest text, two spaces between columns, spanned
' cells across their columns, right and centre alignment as the cell, row, column or table says.
Namespace C1.C1Preview

    Public Class TableCell
        Private _text As String = ""
        Friend ReadOnly Row As Integer
        Friend ReadOnly Col As Integer
        Friend Sub New(ByVal row As Integer, ByVal col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
            End Set
        End Property
        Public Property RenderObject As RenderObject
        Public Property SpanCols As Integer = 1
        Public Property SpanRows As Integer = 1
        Public ReadOnly Property Style As New Style
        Public ReadOnly Property CellStyle As Style
            Get
                Return Style
            End Get
        End Property
        Public Property Image As Image
        Friend Function ContentLines() As List(Of String)
            If RenderObject IsNot Nothing Then Return RenderObject.GetLines()
            If _text.Length = 0 Then Return New List(Of String)
            Return RenderObject.SplitLines(_text)
        End Function
    End Class

    ''' <summary>A row or a column of a table.</summary>
    Public Class TableVector
        Public ReadOnly Property Style As New Style
        Public ReadOnly Property CellStyle As New Style
        Public Property SizingMode As TableSizingModeEnum = TableSizingModeEnum.Auto
        Public Property Visible As Boolean = True
        Public Property PageBreakBehavior As PageBreakBehaviorEnum = PageBreakBehaviorEnum.Default
        Public Property CanSplit As Boolean = True
        Public Property Size As Unit = Unit.Auto
    End Class

    Public Class TableRow
        Inherits TableVector
        Public Property Height As Unit
            Get
                Return Size
            End Get
            Set(ByVal value As Unit)
                Size = value
            End Set
        End Property
    End Class

    Public Class TableCol
        Inherits TableVector
        Public Property Width As Unit
            Get
                Return Size
            End Get
            Set(ByVal value As Unit)
                Size = value
            End Set
        End Property
    End Class

    Public Class TableVectorCollection(Of T As {TableVector, New})
        Friend ReadOnly Items As New Dictionary(Of Integer, T)
        Friend Highest As Integer = -1
        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Dim v As T = Nothing
                If Not Items.TryGetValue(index, v) Then
                    v = New T
                    Items(index) = v
                    If index > Highest Then Highest = index
                End If
                Return v
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Highest + 1
            End Get
        End Property
        Public Function Add() As T
            Return Item(Highest + 1)
        End Function
        Friend Function Find(ByVal index As Integer) As T
            Dim v As T = Nothing
            Items.TryGetValue(index, v)
            Return v
        End Function
    End Class

    Public Class TableRowCollection
        Inherits TableVectorCollection(Of TableRow)
    End Class
    Public Class TableColCollection
        Inherits TableVectorCollection(Of TableCol)
    End Class

    ''' <summary>A run of rows (RowGroups(first, count)): marks them as a header that repeats.</summary>
    Public Class TableVectorGroup
        Public Property Header As TableHeaderEnum = TableHeaderEnum.None
        Public ReadOnly Property Style As New Style
        Public Property CanSplit As Boolean = True
        Public Property PageHeader As Boolean
            Get
                Return Header <> TableHeaderEnum.None
            End Get
            Set(ByVal value As Boolean)
                Header = If(value, TableHeaderEnum.Page, TableHeaderEnum.None)
            End Set
        End Property
        Public Property PageFooter As Boolean
    End Class

    Public Class TableVectorGroupCollection
        Private ReadOnly _groups As New Dictionary(Of String, TableVectorGroup)
        Default Public ReadOnly Property Item(ByVal first As Integer, ByVal count As Integer) As TableVectorGroup
            Get
                Dim key As String = first & ":" & count
                If Not _groups.ContainsKey(key) Then _groups(key) = New TableVectorGroup
                Return _groups(key)
            End Get
        End Property
    End Class

    Public Class TableCellCollection
        Friend ReadOnly Items As New Dictionary(Of Long, TableCell)
        Friend Rows As Integer
        Friend Cols As Integer
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal col As Integer) As TableCell
            Get
                Dim key As Long = CLng(row) * 100000L + col
                Dim c As TableCell = Nothing
                If Not Items.TryGetValue(key, c) Then
                    c = New TableCell(row, col)
                    Items(key) = c
                    If row + 1 > Rows Then Rows = row + 1
                    If col + 1 > Cols Then Cols = col + 1
                End If
                Return c
            End Get
        End Property
        Friend Function Find(ByVal row As Integer, ByVal col As Integer) As TableCell
            Dim c As TableCell = Nothing
            Items.TryGetValue(CLng(row) * 100000L + col, c)
            Return c
        End Function
    End Class

    Public Class RenderTable
        Inherits RenderObject
        Public ReadOnly Property Cells As New TableCellCollection
        Public ReadOnly Property Rows As New TableRowCollection
        Public ReadOnly Property Cols As New TableColCollection
        Public ReadOnly Property RowGroups As New TableVectorGroupCollection
        Public ReadOnly Property ColGroups As New TableVectorGroupCollection
        Public ReadOnly Property CellStyle As New Style
        Public Property ColumnSizingMode As TableSizingModeEnum = TableSizingModeEnum.Auto
        Public Property RowSizingMode As TableSizingModeEnum = TableSizingModeEnum.Auto
        Public Property RepeatGridLinesHorz As Boolean
        Public Property RepeatGridLinesVert As Boolean
        Public Property SplitHorzBehavior As Integer

        Public Sub New()
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub
        Public Sub New(ByVal doc As C1PrintDocument, ByVal rows As Integer, ByVal cols As Integer)
        End Sub
        Public Sub New(ByVal rows As Integer, ByVal cols As Integer)
        End Sub

        Private Function AlignOf(ByVal cell As TableCell) As AlignHorzEnum
            If cell.Style.HorzSet Then Return cell.Style.TextAlignHorz
            Dim r = Rows.Find(cell.Row)
            If r IsNot Nothing AndAlso r.Style.HorzSet Then Return r.Style.TextAlignHorz
            Dim c = Cols.Find(cell.Col)
            If c IsNot Nothing AndAlso c.Style.HorzSet Then Return c.Style.TextAlignHorz
            If Style.HorzSet Then Return Style.TextAlignHorz
            Return AlignHorzEnum.Left
        End Function

        Private Shared Function Place(ByVal s As String, ByVal width As Integer, ByVal align As AlignHorzEnum) As String
            If s.Length >= width Then Return s
            Select Case align
                Case AlignHorzEnum.Right, AlignHorzEnum.Far
                    Return s.PadLeft(width)
                Case AlignHorzEnum.Center
                    Dim left As Integer = (width - s.Length) \ 2
                    Return (New String(" "c, left) & s).PadRight(width)
                Case Else
                    Return s.PadRight(width)
            End Select
        End Function

        ''' <summary>
        ''' The text lines are this stub's own output; the real RenderTable is laid out and drawn on
        ''' the document's pages, and its result is not plain text.
        ''' </summary>
        Friend Overrides Function GetLines() As List(Of String)
            Const Sep As Integer = 2
            Dim nRows As Integer = Cells.Rows, nCols As Integer = Cells.Cols
            Dim result As New List(Of String)
            If nRows = 0 Then Return result

            ' What each cell holds and which cells a span covers.
            Dim content(nRows - 1, nCols - 1) As List(Of String)
            Dim covered(nRows - 1, nCols - 1) As Boolean
            For r As Integer = 0 To nRows - 1
                For c As Integer = 0 To nCols - 1
                    If covered(r, c) Then Continue For
                    Dim cell = Cells.Find(r, c)
                    If cell Is Nothing Then Continue For
                    content(r, c) = cell.ContentLines()
                    For rr As Integer = r To Math.Min(nRows - 1, r + Math.Max(1, cell.SpanRows) - 1)
                        For cc As Integer = c To Math.Min(nCols - 1, c + Math.Max(1, cell.SpanCols) - 1)
                            If rr <> r OrElse cc <> c Then covered(rr, cc) = True
                        Next
                    Next
                Next
            Next
            Dim spanOf = Function(r As Integer, c As Integer) As Integer
                             Dim cell = Cells.Find(r, c)
                             If cell Is Nothing Then Return 1
                             Return Math.Max(1, Math.Min(cell.SpanCols, nCols - c))
                         End Function

            ' Column widths: the widest single-column text; then spanned cells widen their last column.
            Dim widths(nCols - 1) As Integer
            For r As Integer = 0 To nRows - 1
                For c As Integer = 0 To nCols - 1
                    If covered(r, c) OrElse content(r, c) Is Nothing OrElse spanOf(r, c) > 1 Then Continue For
                    For Each s As String In content(r, c)
                        widths(c) = Math.Max(widths(c), s.Length)
                    Next
                Next
            Next
            Dim spanWidth = Function(c As Integer, span As Integer) As Integer
                                Dim w As Integer = 0, n As Integer = 0
                                For cc As Integer = c To c + span - 1
                                    If widths(cc) > 0 Then
                                        w += widths(cc)
                                        n += 1
                                    End If
                                Next
                                Return w + Math.Max(0, n - 1) * Sep
                            End Function
            For r As Integer = 0 To nRows - 1
                For c As Integer = 0 To nCols - 1
                    If covered(r, c) OrElse content(r, c) Is Nothing Then Continue For
                    Dim span As Integer = spanOf(r, c)
                    If span = 1 Then Continue For
                    Dim need As Integer = 0
                    For Each s As String In content(r, c)
                        need = Math.Max(need, s.Length)
                    Next
                    Dim have As Integer = spanWidth(c, span)
                    If need > have Then
                        Dim last As Integer = c + span - 1
                        If widths(last) = 0 AndAlso have > 0 Then
                            widths(last) = need - have - Sep
                            If widths(last) <= 0 Then widths(last) = 1
                        Else
                            widths(last) += need - have
                        End If
                    End If
                Next
            Next

            ' The lines, row by row.
            For r As Integer = 0 To nRows - 1
                Dim height As Integer = 1
                For c As Integer = 0 To nCols - 1
                    If Not covered(r, c) AndAlso content(r, c) IsNot Nothing Then height = Math.Max(height, content(r, c).Count)
                Next
                For i As Integer = 0 To height - 1
                    Dim sb As New System.Text.StringBuilder
                    Dim c As Integer = 0
                    While c < nCols
                        Dim span As Integer = 1
                        Dim piece As String = ""
                        Dim align As AlignHorzEnum = AlignHorzEnum.Left
                        If Not covered(r, c) Then
                            span = spanOf(r, c)
                            If content(r, c) IsNot Nothing AndAlso i < content(r, c).Count Then piece = content(r, c)(i)
                            Dim cell = Cells.Find(r, c)
                            If cell IsNot Nothing Then align = AlignOf(cell)
                        Else
                            ' A cell under a span from the left is part of that span; under a
                            ' span from above, it is left blank.
                            Dim fromLeft As Boolean = False
                            For cc As Integer = c - 1 To 0 Step -1
                                If Not covered(r, cc) Then
                                    fromLeft = cc + spanOf(r, cc) > c
                                    Exit For
                                End If
                            Next
                            If fromLeft Then
                                c += 1
                                Continue While
                            End If
                        End If
                        Dim w As Integer = spanWidth(c, span)
                        If w > 0 OrElse piece.Length > 0 Then
                            If sb.Length > 0 Then sb.Append(" "c, Sep)
                            sb.Append(Place(piece, w, align))
                        End If
                        c += span
                    End While
                    result.Add(sb.ToString().TrimEnd())
                Next
            Next
            Return result
        End Function
    End Class

End Namespace
