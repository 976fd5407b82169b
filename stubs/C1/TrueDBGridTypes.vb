' Stand-in for the ComponentOne C1TrueDBGrid (namespace C1.Win.C1TrueDBGrid): its enums, event
' arguments, columns, splits, styles, value items and print/preview settings, as the program uses them.
Namespace C1.Win.C1TrueDBGrid
    Public Enum MarqueeEnum
        DottedCellBorder
        SolidCellBorder
        HighlightCell
        HighlightRow
        HighlightRowRaiseCell
        NoMarquee
        FloatingEditor
        DottedRowBorder
    End Enum
    Public Enum PointAtEnum
        NotInGrid
        AtCaption
        AtSplitHeader
        AtSplitSizeBox
        AtRowSelect
        AtRowSize
        AtColumnHeader
        AtColumnFooter
        AtColumnSize
        AtDataArea
        AtGroupArea
        AtGroupHeader
        AtFilterBar
    End Enum
    Public Enum PresentationEnum
        Normal
        RadioButton
        ComboBox
        SortedComboBox
        CheckBox
    End Enum
    Public Enum SortDirEnum
        None
        Ascending
        Descending
    End Enum
    Public Enum TextWrapping
        Inherit
        Wrap
        NoWrap
    End Enum
    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
        Office2007Black
        Office2007Silver
        Office2010Blue
        Office2010Black
        Office2010Silver
    End Enum

    ' ---- event arguments ----
    Public Class FormatTextEventArgs
        Inherits EventArgs
        Public Sub New(col As Integer, row As Integer, value As String, column As C1DataColumn)
            ColIndex = col : Me.Row = row : Me.Value = value : Me.Column = column
        End Sub
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As C1DataColumn
        ''' <summary>The text the cell shows; a handler may replace it.</summary>
        Public Property Value As String
    End Class
    Public Class FilterEventArgs
        Inherits EventArgs
        Public Sub New(condition As String)
            Me.Condition = condition
        End Sub
        Public ReadOnly Property Condition As String
    End Class
    Public Class ColResizeEventArgs
        Inherits EventArgs
        Public Sub New(col As Integer)
            ColIndex = col
        End Sub
        Public ReadOnly Property ColIndex As Integer
        Public Property Cancel As Boolean
    End Class
    Public Class ColMoveEventArgs
        Inherits EventArgs
        Public Sub New(col As Integer, position As Integer)
            ColIndex = col : Me.Position = position
        End Sub
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property Position As Integer
        Public Property Cancel As Boolean
    End Class
    Public Class RowColChangeEventArgs
        Inherits EventArgs
        Public Sub New(lastRow As Integer, lastCol As Integer)
            Me.LastRow = lastRow : Me.LastCol = lastCol
        End Sub
        Public ReadOnly Property LastRow As Integer
        Public ReadOnly Property LastCol As Integer
    End Class
    Public Class FetchCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, col As Integer, column As C1DisplayColumn, style As Style)
            Me.Row = row : Me.Col = col : Me.Column = column : CellStyle = style
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public ReadOnly Property Column As C1DisplayColumn
        Public ReadOnly Property CellStyle As Style
    End Class
    Public Class BeforeColUpdateEventArgs
        Inherits EventArgs
        Public Sub New(col As Integer, column As C1DisplayColumn, oldValue As Object)
            ColIndex = col : Me.Column = column : Me.OldValue = oldValue
        End Sub
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property Column As C1DisplayColumn
        Public ReadOnly Property OldValue As Object
        Public Property Cancel As Boolean
    End Class
    Public Class ErrorEventArgs
        Inherits EventArgs
        Public Sub New(ex As Exception)
            Exception = ex
        End Sub
        Public ReadOnly Property Exception As Exception
        Public Property Handled As Boolean
    End Class
    Public Class ColEventArgs
        Inherits EventArgs
        Public Sub New(col As Integer, column As C1DisplayColumn)
            ColIndex = col : Me.Column = column
        End Sub
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property Column As C1DisplayColumn
    End Class
    Public Class BeforeColEditEventArgs
        Inherits EventArgs
        Public Sub New(col As Integer, column As C1DisplayColumn)
            ColIndex = col : Me.Column = column
        End Sub
        Public ReadOnly Property ColIndex As Integer
        Public ReadOnly Property Column As C1DisplayColumn
        Public Property Cancel As Boolean
    End Class

    ' ---- styles and value items ----
    Public Class Style
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property Locked As Boolean
        Public Property Wrap As TextWrapping = TextWrapping.Inherit
    End Class
    Public Class ValueItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, displayValue As Object)
            Me.Value = value : Me.DisplayValue = displayValue
        End Sub
        Public Property Value As Object
        Public Property DisplayValue As Object
    End Class
    Public Class ValueItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueItem)
    End Class
    Public Class ValueItems
        Public Property Values As New ValueItemCollection
        Public Property Translate As Boolean
        Public Property Presentation As PresentationEnum = PresentationEnum.Normal
        ''' <summary>The display text for a value when Translate is on, else Nothing.</summary>
        Friend Function DisplayFor(value As Object) As String
            If Not Translate OrElse Values Is Nothing Then Return Nothing
            Dim s As String = If(value Is Nothing, "", value.ToString)
            For Each v In Values
                If v.Value IsNot Nothing AndAlso String.Equals(v.Value.ToString, s, StringComparison.OrdinalIgnoreCase) Then
                    Return If(v.DisplayValue Is Nothing, "", v.DisplayValue.ToString)
                End If
            Next
            Return Nothing
        End Function
    End Class

    ' ---- columns ----
    ''' <summary>A data column of the grid: one DataGridView column and what the program keeps on it.</summary>
    Public Class C1DataColumn
        Private ReadOnly mGrid As C1TrueDBGrid
        Friend Col As DataGridViewColumn
        Private mFilterText As String = ""
        Private mSort As SortDirEnum = SortDirEnum.None
        Friend HasPending As Boolean
        Friend PendingValue As Object
        Friend Sub New(grid As C1TrueDBGrid, col As DataGridViewColumn)
            mGrid = grid : Me.Col = col
            DisplayColumn = New C1DisplayColumn(Me)
        End Sub
        Friend ReadOnly Property Grid As C1TrueDBGrid
            Get
                Return mGrid
            End Get
        End Property
        Friend ReadOnly Property DisplayColumn As C1DisplayColumn
        Public ReadOnly Property Index As Integer
            Get
                Return Col.Index
            End Get
        End Property
        Public Property Caption As String
            Get
                Return Col.HeaderText
            End Get
            Set(value As String)
                Col.HeaderText = value
            End Set
        End Property
        Public Property DataField As String
            Get
                Return Col.DataPropertyName
            End Get
            Set(value As String)
                Col.DataPropertyName = value
            End Set
        End Property
        Public Property NumberFormat As String = ""
        Public Property FilterEscape As String = ""
        Public Property FooterText As String = ""
        Public Property ValueItems As New ValueItems
        Public Property FilterText As String
            Get
                Return mFilterText
            End Get
            Set(value As String)
                mFilterText = If(value, "")
                mGrid.FilterTextChanged(Me)
            End Set
        End Property
        Public Property SortDirection As SortDirEnum
            Get
                Return mSort
            End Get
            Set(value As SortDirEnum)
                mSort = value
                mGrid.SortBy(Me, value)
            End Set
        End Property
        ''' <summary>The value in the current row (while an edit is checked, the value being entered).</summary>
        Public Property Value As Object
            Get
                If HasPending Then Return PendingValue
                Return CellValue(mGrid.Bookmark)
            End Get
            Set(value As Object)
                mGrid.SetCellValue(mGrid.Bookmark, Col.Index, value)
            End Set
        End Property
        Public Function CellValue(row As Integer) As Object
            Return mGrid.GetCellValue(row, Col.Index)
        End Function
        Public Function CellText(row As Integer) As String
            Dim v = CellValue(row)
            Return mGrid.FormatCell(Me, row, v)
        End Function
        Public Property Text As String
            Get
                Return CellText(mGrid.Bookmark)
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property
    End Class

    ''' <summary>How a column shows in a split.</summary>
    Public Class C1DisplayColumn
        Private ReadOnly mData As C1DataColumn
        Private ReadOnly mStyle As New Style
        Friend Sub New(data As C1DataColumn)
            mData = data
        End Sub
        Public ReadOnly Property DataColumn As C1DataColumn
            Get
                Return mData
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return If(String.IsNullOrEmpty(mData.DataField), mData.Col.Name, mData.DataField)
            End Get
        End Property
        Public Property Visible As Boolean
            Get
                Return mData.Col.Visible
            End Get
            Set(value As Boolean)
                mData.Col.Visible = value
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return mData.Col.Width
            End Get
            Set(value As Integer)
                mData.Col.Width = Math.Max(value, 2)
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return mData.Col.ReadOnly
            End Get
            Set(value As Boolean)
                mData.Col.ReadOnly = value
            End Set
        End Property
        Public Property FetchStyle As Boolean
        Public ReadOnly Property Style As Style
            Get
                Return mStyle
            End Get
        End Property
        ''' <summary>Puts the kept style on the DataGridView column.</summary>
        Friend Sub ApplyStyle(cs As DataGridViewCellStyle)
            If mStyle.Wrap = TextWrapping.Wrap Then cs.WrapMode = DataGridViewTriState.True
            If mStyle.Wrap = TextWrapping.NoWrap Then cs.WrapMode = DataGridViewTriState.False
            If Not mStyle.BackColor.IsEmpty Then cs.BackColor = mStyle.BackColor
            If Not mStyle.ForeColor.IsEmpty Then cs.ForeColor = mStyle.ForeColor
            If mStyle.Font IsNot Nothing Then cs.Font = mStyle.Font
        End Sub
    End Class

    Public Class C1DataColumnCollection
        Implements System.Collections.IEnumerable
        Private ReadOnly mGrid As C1TrueDBGrid
        Friend Sub New(grid As C1TrueDBGrid)
            mGrid = grid
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return mGrid.GridColumns.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As C1DataColumn
            Get
                Return mGrid.DataColumnOf(mGrid.GridColumns(index))
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As C1DataColumn
            Get
                Dim i = IndexOf(name)
                If i < 0 Then Throw New ArgumentException("No column named " & name)
                Return Item(i)
            End Get
        End Property
        Public Function IndexOf(name As String) As Integer
            Dim cols = mGrid.GridColumns
            For Each c As DataGridViewColumn In cols
                If String.Equals(c.DataPropertyName, name, StringComparison.OrdinalIgnoreCase) Then Return c.Index
            Next
            For Each c As DataGridViewColumn In cols
                If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) OrElse
                   String.Equals(c.HeaderText, name, StringComparison.OrdinalIgnoreCase) Then Return c.Index
            Next
            Return -1
        End Function
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Dim l As New List(Of C1DataColumn)
            For i = 0 To Count - 1
                l.Add(Item(i))
            Next
            Return l.GetEnumerator
        End Function
    End Class

    Public Class C1DisplayColumnCollection
        Implements System.Collections.IEnumerable
        Private ReadOnly mGrid As C1TrueDBGrid
        Friend Sub New(grid As C1TrueDBGrid)
            mGrid = grid
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return mGrid.GridColumns.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As C1DisplayColumn
            Get
                Return mGrid.Columns(index).DisplayColumn
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As C1DisplayColumn
            Get
                Return mGrid.Columns(name).DisplayColumn
            End Get
        End Property
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Dim l As New List(Of C1DisplayColumn)
            For i = 0 To Count - 1
                l.Add(Item(i))
            Next
            Return l.GetEnumerator
        End Function
    End Class

    ' ---- splits and rows ----
    ''' <summary>The rows a split shows: one entry (the row index) per row of the bound list.</summary>
    Public Class ViewRowCollection
        Inherits System.Collections.CollectionBase
        Friend Sub Sync(n As Integer)
            While InnerList.Count > n
                InnerList.RemoveAt(InnerList.Count - 1)
            End While
            While InnerList.Count < n
                InnerList.Add(InnerList.Count)
            End While
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Integer
            Get
                Return CInt(InnerList(index))
            End Get
        End Property
    End Class
    Public Class Split
        Private ReadOnly mGrid As C1TrueDBGrid
        Private ReadOnly mRows As New ViewRowCollection
        Private ReadOnly mDisplay As C1DisplayColumnCollection
        Friend Sub New(grid As C1TrueDBGrid)
            mGrid = grid
            mDisplay = New C1DisplayColumnCollection(grid)
        End Sub
        Public ReadOnly Property Rows As ViewRowCollection
            Get
                mRows.Sync(mGrid.RowCountData)
                Return mRows
            End Get
        End Property
        Public ReadOnly Property DisplayColumns As C1DisplayColumnCollection
            Get
                Return mDisplay
            End Get
        End Property
    End Class
    Public Class SplitCollection
        Private ReadOnly mSplit As Split
        Friend Sub New(grid As C1TrueDBGrid)
            ' This stub holds exactly one split, so Count is fixed at 1 and any index other than 0
            ' throws. The real C1TrueDBGrid can hold several splits, added by the user or in code,
            ' and its split collection grows with them.
            mSplit = New Split(grid)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return 1
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Split
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return mSplit
            End Get
        End Property
    End Class

    ''' <summary>The selected rows (row indexes of the bound list), kept apart from the current row.</summary>
    Public Class SelectedRowCollection
        Implements System.Collections.IEnumerable
        Private ReadOnly mGrid As C1TrueDBGrid
        Private ReadOnly mRows As New List(Of Integer)
        Friend Sub New(grid As C1TrueDBGrid)
            mGrid = grid
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return mRows.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Integer
            Get
                Return mRows(index)
            End Get
        End Property
        Public Function Add(row As Integer) As Integer
            If mRows.Contains(row) Then Return mRows.IndexOf(row)
            If Not mGrid.AllowSelChange() Then Return -1
            mRows.Add(row)
            mGrid.Invalidate()
            Return mRows.Count - 1
        End Function
        Public Function IndexOf(row As Integer) As Integer
            Return mRows.IndexOf(row)
        End Function
        Public Function Contains(row As Integer) As Boolean
            Return mRows.Contains(row)
        End Function
        Public Sub RemoveAt(index As Integer)
            If Not mGrid.AllowSelChange() Then Return
            mRows.RemoveAt(index)
            mGrid.Invalidate()
        End Sub
        Public Sub Clear()
            If mRows.Count = 0 Then Return
            mRows.Clear()
            mGrid.Invalidate()
        End Sub
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return mRows.GetEnumerator
        End Function
    End Class

    ' ---- print and preview settings ----
    Public Class PreviewInfo
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double = 100
        Public Property Caption As String = ""
    End Class
    ''' <summary>The page settings the program sets (orientation, margins), kept without asking a
    ''' printer: System.Drawing's PageSettings needs an installed printer under Mono.</summary>
    Public Class PrintPageSettings
        Public Property Landscape As Boolean
        Public Property Margins As New System.Drawing.Printing.Margins(100, 100, 100, 100)
    End Class
    Public Class PrintInfo
        Public Enum MeasurementDeviceEnum
            Screen
            Printer
        End Enum
        Public Enum FillEmptyEnum
            None
            ExtendAll
            FillEmptyBands
        End Enum
        Private ReadOnly mGrid As C1TrueDBGrid
        Private ReadOnly mPage As New PrintPageSettings
        Friend Sub New(grid As C1TrueDBGrid)
            mGrid = grid
        End Sub
        Public Property MeasurementDevice As MeasurementDeviceEnum = MeasurementDeviceEnum.Screen
        Public Property MeasurementPrinterName As String
        Public Property FillAreaWidth As FillEmptyEnum = FillEmptyEnum.None
        Public Property PageHeader As String = ""
        Public ReadOnly Property PageSettings As PrintPageSettings
            Get
                Return mPage
            End Get
        End Property
        ''' <summary>Shows the grid's visible rows and columns as text in a preview window.</summary>
        Public Sub PrintPreview()
            ' In this stub the preview is only a read-only, monospaced text box filled with the
            ' grid's text in a plain dialog. The library's PrintPreview instead lays the grid out
            ' into pages and shows them in its own print preview window.
            Dim title As String = If(String.IsNullOrEmpty(mGrid.Caption), mGrid.Name, mGrid.Caption)
            Using f As New Form, tb As New TextBox
                f.Text = "Print Preview - " & title
                f.Size = New Size(900, 600)
                f.StartPosition = FormStartPosition.CenterParent
                tb.Multiline = True : tb.ReadOnly = True : tb.WordWrap = False
                tb.ScrollBars = ScrollBars.Both : tb.Dock = DockStyle.Fill
                tb.Font = New Font(FontFamily.GenericMonospace, 9.0!)
                tb.Text = mGrid.AsText(title)
                f.Controls.Add(tb)
                f.ShowDialog()
            End Using
        End Sub
    End Class
End Namespace
