' Stand-in for the ComponentOne C1TrueDBGrid control (C1.Win.C1TrueDBGrid.C1TrueDBGrid), on the
' Windows Forms DataGridView: data binding, current row (Bookmark/Row), cell access by (row, col),
' filter bar (RowFilter on the bound DataView), per-user layouts, and the grid's events.
Namespace C1.Win.C1TrueDBGrid
    ''' <summary>
    ''' Derives from the Windows Forms DataGridView, so every DataGridView member and event is
    ''' reachable on this grid as well, unlike the real C1TrueDBGrid, which is not a DataGridView.
    ''' </summary>
    Public Class C1TrueDBGrid
        Inherits DataGridView
        Public Event FormatText As EventHandler(Of FormatTextEventArgs)
        Public Event AfterFilter As EventHandler(Of FilterEventArgs)
        Public Event AfterSort As EventHandler(Of FilterEventArgs)
        Public Event AfterColUpdate As EventHandler(Of ColEventArgs)
        Public Event BeforeColEdit As EventHandler(Of BeforeColEditEventArgs)
        Public Event BeforeColUpdate As EventHandler(Of BeforeColUpdateEventArgs)
        Public Event ColMove As EventHandler(Of ColMoveEventArgs)
        Public Event ColResize As EventHandler(Of ColResizeEventArgs)
        Public Shadows Event [Error] As EventHandler(Of ErrorEventArgs)
        Public Event FetchCellStyle As EventHandler(Of FetchCellStyleEventArgs)
        Public Event RowColChange As EventHandler(Of RowColChangeEventArgs)
        Public Event SelChange As EventHandler(Of System.ComponentModel.CancelEventArgs)

        Private mView As DataView
        Private ReadOnly mColumns As C1DataColumnCollection
        Private ReadOnly mSplits As SplitCollection
        Private ReadOnly mSelected As SelectedRowCollection
        Private ReadOnly mPrintInfo As PrintInfo
        Private ReadOnly mPreviewInfo As New PreviewInfo
        Private ReadOnly mImages As New List(Of Image)
        Private mPending As GridLayout
        Private mBinding As Boolean
        Private mApplying As Boolean
        Private mMouseDown As Boolean
        Private mUserEdit As Boolean
        Private mLastRow As Integer = -1
        Private mLastCol As Integer = -1
        Private mFilterBar As Boolean
        Private mFilterSync As Boolean
        Private ReadOnly mFilterBoxes As New List(Of TextBox)
        Private mHeaderBase As Integer = -1
        Private mMarquee As MarqueeEnum = MarqueeEnum.DottedCellBorder
        Private mPropBag As String = ""

        Public Sub New()
            MyBase.New()
            mColumns = New C1DataColumnCollection(Me)
            mSplits = New SplitCollection(Me)
            mSelected = New SelectedRowCollection(Me)
            mPrintInfo = New PrintInfo(Me)
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToOrderColumns = True
            AllowUserToResizeRows = False
            MultiSelect = False
            RowHeadersWidth = 24
            SelectionMode = DataGridViewSelectionMode.CellSelect
            BackgroundColor = SystemColors.Window
        End Sub

        ' ---- look-only settings, taken and kept ----
        Public Property Caption As String = ""
        ''' <summary>
        ''' CaptionHeight, GroupByCaption, RowSubDividerColor and VisualStyle are only kept, and
        ''' Caption and ColumnFooters draw nothing on the grid either. The real grid shows a caption
        ''' bar above the headers and a footer row when these are set, and restyles itself by
        ''' VisualStyle.
        ''' </summary>
        Public Property CaptionHeight As Integer = 17
        Public Property GroupByCaption As String = ""
        Public Property RowSubDividerColor As Color = Color.Empty
        Public Property UseCompatibleTextRendering As Boolean
        Public Property VisualStyle As VisualStyle = VisualStyle.Custom
        Public Property ColumnFooters As Boolean
        Public ReadOnly Property Images As List(Of Image)
            Get
                Return mImages
            End Get
        End Property
        Public ReadOnly Property PreviewInfo As PreviewInfo
            Get
                Return mPreviewInfo
            End Get
        End Property
        Public ReadOnly Property PrintInfo As PrintInfo
            Get
                Return mPrintInfo
            End Get
        End Property
        Public Property DoubleBuffer As Boolean
            Get
                Return DoubleBuffered
            End Get
            Set(value As Boolean)
                DoubleBuffered = value
            End Set
        End Property
        Public Property RowHeight As Integer
            Get
                Return RowTemplate.Height
            End Get
            Set(value As Integer)
                If value < 2 Then Return
                ' Under Mono a text cell draws nothing in a row lower than a whole line of its font
                ' and 4 pixels of border and padding; the real grid draws its text in such a row.
                value = Math.Max(value, DefaultCellStyle.Font.Height + 5)
                RowTemplate.Height = value
                For Each r As DataGridViewRow In MyBase.Rows
                    r.Height = value
                Next
            End Set
        End Property
        Public Property AllowUpdate As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property
        Public Property MarqueeStyle As MarqueeEnum
            Get
                Return mMarquee
            End Get
            Set(value As MarqueeEnum)
                mMarquee = value
                ' Only the selection mode follows MarqueeStyle here: row styles select whole rows
                ' and every other style selects cells. The dotted, solid or raised borders that
                ' the real grid draws for the current cell or row are not drawn.
                If value = MarqueeEnum.HighlightRow OrElse value = MarqueeEnum.HighlightRowRaiseCell OrElse value = MarqueeEnum.DottedRowBorder Then
                    SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Else
                    SelectionMode = DataGridViewSelectionMode.CellSelect
                End If
            End Set
        End Property
        ''' <summary>The designer's layout string. One of this stand-in's own layouts makes the
        ''' designer's columns, in its order (the order the code's column numbers count), which a
        ''' binding with holdFields keeps; any other text is kept only, and the columns then come
        ''' from the bound data.</summary>
        Public Property PropBag As String
            Get
                Return mPropBag
            End Get
            Set(value As String)
                mPropBag = If(value, "")
                Dim l = GridLayout.Parse(mPropBag)
                If l Is Nothing Then Return
                If MyBase.Columns.Count = 0 Then
                    MyBase.AutoGenerateColumns = False
                    For Each lc In l.Cols
                        MyBase.Columns.Add(New DataGridViewTextBoxColumn With {.Name = lc.Field, .DataPropertyName = lc.Field,
                                           .HeaderText = If(lc.Caption, lc.Field), .Width = If(lc.Width > 0, lc.Width, 100), .Visible = lc.Visible})
                    Next
                End If
                UseLayout(l)
            End Set
        End Property

        ' ---- columns, splits, selection ----
        Friend ReadOnly Property GridColumns As DataGridViewColumnCollection
            Get
                Return MyBase.Columns
            End Get
        End Property
        Public Shadows ReadOnly Property Columns As C1DataColumnCollection
            Get
                Return mColumns
            End Get
        End Property
        Public ReadOnly Property Splits As SplitCollection
            Get
                Return mSplits
            End Get
        End Property
        Public Shadows ReadOnly Property SelectedRows As SelectedRowCollection
            Get
                Return mSelected
            End Get
        End Property
        Friend Function DataColumnOf(col As DataGridViewColumn) As C1DataColumn
            Dim d = TryCast(col.Tag, C1DataColumn)
            If d Is Nothing Then
                d = New C1DataColumn(Me, col)
                col.Tag = d
            End If
            Return d
        End Function
        Friend Function AllowSelChange() As Boolean
            Dim a As New System.ComponentModel.CancelEventArgs
            RaiseEvent SelChange(Me, a)
            Return Not a.Cancel
        End Function

        ' ---- binding ----
        ''' <summary>Binds to a DataSet and table name, a DataTable or a DataView. With holdFields the
        ''' columns keep their captions, widths, order, visibility and filters across the new binding.</summary>
        Public Sub SetDataBinding(dataSource As Object, dataMember As String, Optional holdFields As Boolean = False)
            Dim keep As GridLayout = Nothing
            Dim kept As New Dictionary(Of String, C1DataColumn)(StringComparer.OrdinalIgnoreCase)
            If holdFields AndAlso MyBase.Columns.Count > 0 Then
                keep = GridLayout.FromGrid(Me)
                For Each c As DataGridViewColumn In MyBase.Columns
                    Dim d = TryCast(c.Tag, C1DataColumn)
                    If d IsNot Nothing AndAlso Not String.IsNullOrEmpty(c.DataPropertyName) Then kept(c.DataPropertyName) = d
                Next
            End If
            If keep Is Nothing Then keep = mPending
            mBinding = True
            Try
                If IsCurrentCellInEditMode Then CancelEdit()
                mSelected.Clear()
                mView = ResolveView(dataSource, dataMember)
                MyBase.DataSource = Nothing
                MyBase.DataMember = ""
                If mView IsNot Nothing Then
                    MyBase.DataSource = mView
                ElseIf dataSource IsNot Nothing Then
                    MyBase.DataSource = dataSource
                    MyBase.DataMember = If(dataMember, "")
                End If
                For Each c As DataGridViewColumn In MyBase.Columns
                    Dim d As C1DataColumn = Nothing
                    If c.DataPropertyName IsNot Nothing AndAlso kept.TryGetValue(c.DataPropertyName, d) AndAlso d.Col.DataGridView IsNot Me Then
                        d.Col = c
                        c.Tag = d
                    End If
                Next
                If keep IsNot Nothing Then ApplyLayout(keep)
                For Each r As DataGridViewRow In MyBase.Rows
                    r.Height = RowTemplate.Height
                Next
                ApplyFilter(False)
                BuildFilterBar()
            Finally
                mBinding = False
            End Try
            mLastRow = Bookmark
            mLastCol = CurrentCellAddress.X
        End Sub

        Private Shared Function ResolveView(data As Object, member As String) As DataView
            If TypeOf data Is DataView Then Return DirectCast(data, DataView)
            If TypeOf data Is DataTable Then Return DirectCast(data, DataTable).DefaultView
            Dim ds = TryCast(data, DataSet)
            If ds IsNot Nothing Then
                If Not String.IsNullOrEmpty(member) AndAlso ds.Tables.Contains(member) Then Return ds.Tables(member).DefaultView
                If String.IsNullOrEmpty(member) AndAlso ds.Tables.Count > 0 Then Return ds.Tables(0).DefaultView
            End If
            Return Nothing
        End Function

        Private Function Manager() As CurrencyManager
            If MyBase.DataSource Is Nothing OrElse BindingContext Is Nothing Then Return Nothing
            Try
                Return TryCast(BindingContext(MyBase.DataSource, MyBase.DataMember), CurrencyManager)
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>How many rows the bound list shows (after its filter).</summary>
        Friend Function RowCountData() As Integer
            If mView IsNot Nothing Then Return mView.Count
            Dim cm = Manager()
            If cm IsNot Nothing Then Return cm.Count
            Return MyBase.Rows.Count
        End Function

        Private Function ListItem(row As Integer) As Object
            If row < 0 Then Return Nothing
            If mView IsNot Nothing Then
                If row < mView.Count Then Return mView(row)
                Return Nothing
            End If
            Dim cm = Manager()
            If cm IsNot Nothing AndAlso row < cm.Count Then Return cm.List(row)
            Return Nothing
        End Function

        ' ---- current row ----
        ''' <summary>The current row's index in the bound list, -1 when there is none.</summary>
        Public Property Bookmark As Integer
            Get
                Dim n = RowCountData()
                If n = 0 Then Return -1
                Dim cm = Manager()
                If cm IsNot Nothing Then Return If(cm.Position < n, cm.Position, -1)
                If CurrentCellAddress.Y >= 0 Then Return CurrentCellAddress.Y
                Return 0
            End Get
            Set(value As Integer)
                MoveTo(value)
            End Set
        End Property
        Public Property Row As Integer
            Get
                Return Bookmark
            End Get
            Set(value As Integer)
                MoveTo(value)
            End Set
        End Property
        Private Sub MoveTo(row As Integer)
            If row < 0 OrElse row >= RowCountData() Then Return
            If row < MyBase.Rows.Count Then
                Dim c = CurrentCellAddress.X
                If c < 0 OrElse Not MyBase.Columns(c).Visible Then c = FirstVisibleColumn()
                If c >= 0 Then
                    Try
                        CurrentCell = MyBase.Rows(row).Cells(c)
                    Catch ex As InvalidOperationException
                    End Try
                End If
            End If
            Dim cm = Manager()
            If cm IsNot Nothing AndAlso cm.Position <> row Then cm.Position = row
        End Sub
        Private Function FirstVisibleColumn() As Integer
            Dim c = MyBase.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            Return If(c Is Nothing, -1, c.Index)
        End Function

        ' ---- cells ----
        Default Public Shadows Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetCellValue(row, col)
            End Get
            Set(value As Object)
                SetCellValue(row, col, value)
            End Set
        End Property
        Default Public Shadows Property Item(row As Integer, colName As String) As Object
            Get
                Return GetCellValue(row, mColumns(colName).Index)
            End Get
            Set(value As Object)
                SetCellValue(row, mColumns(colName).Index, value)
            End Set
        End Property
        ''' <summary>
        ''' The stored value of a cell; a row outside the list (an empty grid's Bookmark -1) reads
        ''' as empty text, which the screens pass to Val on loading an empty list.
        ''' </summary>
        Friend Function GetCellValue(row As Integer, col As Integer) As Object
            Dim c = MyBase.Columns(col)
            Dim it = ListItem(row)
            If it Is Nothing Then Return ""
            Dim f = c.DataPropertyName
            If Not String.IsNullOrEmpty(f) Then
                Dim drv = TryCast(it, DataRowView)
                If drv IsNot Nothing Then
                    If drv.Row.Table.Columns.Contains(f) Then Return drv(f)
                Else
                    Dim pd = System.ComponentModel.TypeDescriptor.GetProperties(it).Find(f, True)
                    If pd IsNot Nothing Then Return If(pd.GetValue(it), DBNull.Value)
                End If
            End If
            If row < MyBase.Rows.Count Then Return If(MyBase.Rows(row).Cells(col).Value, DBNull.Value)
            Return DBNull.Value
        End Function
        Friend Sub SetCellValue(row As Integer, col As Integer, value As Object)
            Dim c = MyBase.Columns(col)
            Dim it = ListItem(row)
            If it Is Nothing Then Throw New ArgumentOutOfRangeException(NameOf(row))
            Dim f = c.DataPropertyName
            Dim drv = TryCast(it, DataRowView)
            If drv IsNot Nothing AndAlso Not String.IsNullOrEmpty(f) Then
                Dim dc = drv.Row.Table.Columns(f)
                If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso dc.DataType IsNot GetType(String)) Then
                    drv(f) = DBNull.Value
                ElseIf value Is DBNull.Value OrElse dc.DataType.IsInstanceOfType(value) Then
                    drv(f) = value
                Else
                    drv(f) = Convert.ChangeType(value, dc.DataType)
                End If
            ElseIf row < MyBase.Rows.Count Then
                MyBase.Rows(row).Cells(col).Value = value
            End If
            If row < MyBase.Rows.Count Then InvalidateRow(row)
        End Sub

        ''' <summary>A cell's text as shown: number format, value items, then the FormatText event, which the
        ''' real grid raises only for a column whose NumberFormat is "FormatText Event".</summary>
        Friend Function FormatCell(d As C1DataColumn, row As Integer, value As Object) As String
            Dim txt As String
            Dim tr = d.ValueItems.DisplayFor(value)
            If tr IsNot Nothing Then
                txt = tr
            ElseIf value Is Nothing OrElse value Is DBNull.Value Then
                txt = ""
            ElseIf d.NumberFormat <> "" AndAlso Not d.NumberFormat.Equals("FormatText Event", StringComparison.OrdinalIgnoreCase) Then
                Try
                    txt = Microsoft.VisualBasic.Format(value, d.NumberFormat)
                Catch
                    txt = value.ToString
                End Try
            Else
                txt = value.ToString
            End If
            If Not d.NumberFormat.Equals("FormatText Event", StringComparison.OrdinalIgnoreCase) Then Return txt
            Dim a As New FormatTextEventArgs(d.Index, row, txt, d)
            RaiseEvent FormatText(Me, a)
            Return If(a.Value, "")
        End Function

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse mBinding Then Return
            Dim gc = MyBase.Columns(e.ColumnIndex)
            Dim d = DataColumnOf(gc)
            d.DisplayColumn.ApplyStyle(e.CellStyle)
            If TypeOf gc Is DataGridViewTextBoxColumn Then
                e.Value = FormatCell(d, e.RowIndex, e.Value)
                e.FormattingApplied = True
            End If
            Dim s = CellStyleFor(e.RowIndex, e.ColumnIndex, e.CellStyle)
            If Not s.BackColor.IsEmpty Then e.CellStyle.BackColor = s.BackColor
            If Not s.ForeColor.IsEmpty Then e.CellStyle.ForeColor = s.ForeColor
            If s.Font IsNot Nothing Then e.CellStyle.Font = s.Font
            If mSelected.Contains(e.RowIndex) Then
                e.CellStyle.BackColor = SystemColors.Highlight
                e.CellStyle.ForeColor = SystemColors.HighlightText
            End If
        End Sub
        Private Function CellStyleFor(row As Integer, col As Integer, cs As DataGridViewCellStyle) As Style
            Dim s As New Style With {.BackColor = cs.BackColor, .ForeColor = cs.ForeColor, .Font = cs.Font}
            Dim b = s.BackColor, f = s.ForeColor, fo = s.Font
            ' This is raised for every cell that is formatted, in every column. The real grid
            ' raises FetchCellStyle only for display columns whose FetchStyle is true.
            RaiseEvent FetchCellStyle(Me, New FetchCellStyleEventArgs(row, col, DataColumnOf(MyBase.Columns(col)).DisplayColumn, s))
            Dim r As New Style With {.Locked = s.Locked}
            If s.BackColor <> b Then r.BackColor = s.BackColor
            If s.ForeColor <> f Then r.ForeColor = s.ForeColor
            If s.Font IsNot fo Then r.Font = s.Font
            Return r
        End Function

        ' ---- editing ----
        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                If CellStyleFor(e.RowIndex, e.ColumnIndex, MyBase.Columns(e.ColumnIndex).InheritedStyle).Locked Then
                    e.Cancel = True
                Else
                    Dim a As New BeforeColEditEventArgs(e.ColumnIndex, DataColumnOf(MyBase.Columns(e.ColumnIndex)).DisplayColumn)
                    RaiseEvent BeforeColEdit(Me, a)
                    e.Cancel = a.Cancel
                End If
            End If
            If Not e.Cancel Then mUserEdit = True
            MyBase.OnCellBeginEdit(e)
        End Sub
        Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            mUserEdit = False
        End Sub
        Protected Overrides Sub OnCellValidating(e As DataGridViewCellValidatingEventArgs)
            MyBase.OnCellValidating(e)
            If e.Cancel OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not IsCurrentCellInEditMode Then Return
            ' Mono's text editing control never marks the cell dirty, so a changed text counts too.
            If Not IsCurrentCellDirty AndAlso Convert.ToString(e.FormattedValue) = Convert.ToString(MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex).FormattedValue) Then Return
            Dim gc = MyBase.Columns(e.ColumnIndex)
            Dim d = DataColumnOf(gc)
            d.PendingValue = ParseValue(e.FormattedValue, gc.ValueType)
            d.HasPending = True
            Try
                Dim a As New BeforeColUpdateEventArgs(e.ColumnIndex, d.DisplayColumn, GetCellValue(e.RowIndex, e.ColumnIndex))
                RaiseEvent BeforeColUpdate(Me, a)
                e.Cancel = a.Cancel
            Finally
                d.HasPending = False
            End Try
        End Sub
        Private Shared Function ParseValue(v As Object, t As Type) As Object
            If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v).Trim = "") Then
                If t Is GetType(String) Then Return ""
                Return DBNull.Value
            End If
            If t Is Nothing OrElse t.IsInstanceOfType(v) Then Return v
            Try
                Return Convert.ChangeType(v, If(Nullable.GetUnderlyingType(t), t))
            Catch
                Return v
            End Try
        End Function
        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub
        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If mUserEdit AndAlso Not mBinding AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                RaiseEvent AfterColUpdate(Me, New ColEventArgs(e.ColumnIndex, DataColumnOf(MyBase.Columns(e.ColumnIndex)).DisplayColumn))
            End If
        End Sub
        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            Dim a As New ErrorEventArgs(e.Exception)
            RaiseEvent [Error](Me, a)
            If Not a.Handled AndAlso e.Exception IsNot Nothing Then
                MessageBox.Show(e.Exception.Message, If(Caption <> "", Caption, Name), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Sub

        ' ---- row/column change, sort, resize, move ----
        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If mBinding Then Return
            Dim p = CurrentCellAddress
            If p.Y < 0 Then Return
            If p.Y = mLastRow AndAlso p.X = mLastCol Then Return
            Dim a As New RowColChangeEventArgs(mLastRow, mLastCol)
            mLastRow = p.Y : mLastCol = p.X
            RaiseEvent RowColChange(Me, a)
        End Sub
        Protected Overrides Sub OnSorted(e As EventArgs)
            MyBase.OnSorted(e)
            mLastRow = Bookmark
            RaiseEvent AfterSort(Me, New FilterEventArgs(If(mView Is Nothing, "", mView.Sort)))
        End Sub
        Friend Sub SortBy(d As C1DataColumn, dir As SortDirEnum)
            Try
                If dir = SortDirEnum.None Then
                    If mView IsNot Nothing Then mView.Sort = ""
                Else
                    MyBase.Sort(d.Col, If(dir = SortDirEnum.Descending, System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending))
                End If
            Catch ex As InvalidOperationException
            End Try
        End Sub
        ''' <summary>A key that a KeyDown handler marked Handled (the screens' Enter = edit) is not
        ''' processed further by the grid.</summary>
        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If e.Handled Then Return True
            Return MyBase.ProcessDataGridViewKey(e)
        End Function
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            mMouseDown = True
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Try
                MyBase.OnMouseUp(e)
            Finally
                mMouseDown = False
            End Try
        End Sub
        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            LayoutFilterBar()
            If mMouseDown AndAlso Not mBinding AndAlso Not mApplying Then RaiseEvent ColResize(Me, New ColResizeEventArgs(e.Column.Index))
        End Sub
        Protected Overrides Sub OnColumnDisplayIndexChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnDisplayIndexChanged(e)
            LayoutFilterBar()
            If mMouseDown AndAlso Not mBinding AndAlso Not mApplying Then RaiseEvent ColMove(Me, New ColMoveEventArgs(e.Column.Index, e.Column.DisplayIndex))
        End Sub
        Protected Overrides Sub OnColumnStateChanged(e As DataGridViewColumnStateChangedEventArgs)
            MyBase.OnColumnStateChanged(e)
            LayoutFilterBar()
        End Sub
        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            MyBase.OnScroll(e)
            LayoutFilterBar()
        End Sub
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            LayoutFilterBar()
        End Sub
        Protected Overrides Sub OnRowHeadersWidthChanged(e As EventArgs)
            MyBase.OnRowHeadersWidthChanged(e)
            LayoutFilterBar()
        End Sub

        ' ---- hit testing ----
        Public Function PointAt(x As Integer, y As Integer) As PointAtEnum
            Dim h = HitTest(x, y)
            Select Case h.Type
                Case DataGridViewHitTestType.Cell
                    Return PointAtEnum.AtDataArea
                Case DataGridViewHitTestType.ColumnHeader
                    If mFilterBar AndAlso mHeaderBase > 0 AndAlso y >= mHeaderBase Then Return PointAtEnum.AtFilterBar
                    Return PointAtEnum.AtColumnHeader
                Case DataGridViewHitTestType.RowHeader
                    Return PointAtEnum.AtRowSelect
                Case DataGridViewHitTestType.TopLeftHeader
                    Return PointAtEnum.AtColumnHeader
                Case Else
                    Return PointAtEnum.NotInGrid
            End Select
        End Function
        Public Function PointAt(p As Point) As PointAtEnum
            Return PointAt(p.X, p.Y)
        End Function
        ''' <summary>The row shown at height y, -1 when no row is there.</summary>
        Public Function RowContaining(y As Integer) As Integer
            For i = 0 To MyBase.Rows.Count - 1
                If Not MyBase.Rows(i).Displayed Then Continue For
                Dim r = GetRowDisplayRectangle(i, False)
                If y >= r.Top AndAlso y < r.Bottom Then Return i
            Next
            Return -1
        End Function

        ' ---- filter bar ----
        ''' <summary>Shows a row of filter boxes under the column headers; what is typed in them becomes
        ''' the columns' FilterText and the RowFilter of the bound DataView.</summary>
        Public Property FilterBar As Boolean
            Get
                Return mFilterBar
            End Get
            Set(value As Boolean)
                If value = mFilterBar Then Return
                mFilterBar = value
                BuildFilterBar()
                ApplyFilter(False)
            End Set
        End Property
        Private Sub BuildFilterBar()
            For Each tb In mFilterBoxes
                MyBase.Controls.Remove(tb)
                tb.Dispose()
            Next
            mFilterBoxes.Clear()
            If Not mFilterBar Then
                If mHeaderBase > 0 Then
                    ColumnHeadersHeight = mHeaderBase
                    ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
                    mHeaderBase = -1
                End If
                Return
            End If
            If mHeaderBase < 0 Then
                mHeaderBase = ColumnHeadersHeight
                ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                ColumnHeadersHeight = mHeaderBase + Font.Height + 8
            End If
            For Each c As DataGridViewColumn In MyBase.Columns
                Dim tb As New TextBox With {.BorderStyle = BorderStyle.FixedSingle, .Tag = c, .Text = DataColumnOf(c).FilterText, .Visible = False}
                AddHandler tb.TextChanged, AddressOf FilterBoxChanged
                mFilterBoxes.Add(tb)
                MyBase.Controls.Add(tb)
            Next
            LayoutFilterBar()
        End Sub
        ''' <summary>With the filter bar on, a header's caption is drawn in its upper part, above the box.</summary>
        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.RowIndex <> -1 OrElse e.ColumnIndex < 0 OrElse Not mFilterBar OrElse mHeaderBase <= 0 Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
            Dim r As New Rectangle(e.CellBounds.X + 2, e.CellBounds.Y + 2, e.CellBounds.Width - 4, mHeaderBase - 4)
            TextRenderer.DrawText(e.Graphics, CStr(If(e.FormattedValue, "")), If(e.CellStyle.Font, Font), r, e.CellStyle.ForeColor,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine)
            e.Handled = True
        End Sub
        Private Sub LayoutFilterBar()
            If mFilterBoxes.Count = 0 Then Return
            Dim left = If(RowHeadersVisible, RowHeadersWidth, 0)
            Dim x = left - HorizontalScrollingOffset
            Dim frozenEnd = left
            Dim ordered As New List(Of DataGridViewColumn)
            For Each c As DataGridViewColumn In MyBase.Columns
                ordered.Add(c)
            Next
            ordered.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            Dim pos As New Dictionary(Of DataGridViewColumn, Rectangle)
            For Each c In ordered
                If Not c.Visible Then Continue For
                pos(c) = New Rectangle(x, 0, c.Width, 0)
                x += c.Width
            Next
            Dim boxH = Font.Height + 6
            Dim top = ColumnHeadersHeight - boxH - 1
            Dim maxRight = ClientSize.Width
            For Each tb In mFilterBoxes
                Dim c = DirectCast(tb.Tag, DataGridViewColumn)
                Dim r As Rectangle
                If c.DataGridView Is Nothing OrElse Not pos.TryGetValue(c, r) OrElse r.Right <= left OrElse r.Left >= maxRight Then
                    tb.Visible = False
                    Continue For
                End If
                Dim l = Math.Max(r.Left, left)
                tb.SetBounds(l + 1, top, Math.Max(Math.Min(r.Right, maxRight) - l - 2, 4), boxH)
                tb.Visible = ColumnHeadersVisible
            Next
        End Sub
        Private Sub FilterBoxChanged(sender As Object, e As EventArgs)
            If mFilterSync Then Return
            Dim tb = DirectCast(sender, TextBox)
            Dim c = DirectCast(tb.Tag, DataGridViewColumn)
            mFilterSync = True
            Try
                DataColumnOf(c).FilterText = tb.Text
            Finally
                mFilterSync = False
            End Try
            ApplyFilter(True)
        End Sub
        Friend Sub FilterTextChanged(d As C1DataColumn)
            If mFilterSync Then Return
            mFilterSync = True
            Try
                For Each tb In mFilterBoxes
                    If tb.Tag Is d.Col AndAlso tb.Text <> d.FilterText Then tb.Text = d.FilterText
                Next
            Finally
                mFilterSync = False
            End Try
            ApplyFilter(False)
        End Sub
        ''' <summary>Puts the columns' filter texts on the bound DataView: each is a "begins with" match
        ''' on the column's text; * or % at either end of a text is a wildcard.</summary>
        Private Sub ApplyFilter(raise As Boolean)
            If mView Is Nothing Then Return
            Dim parts As New List(Of String)
            If mFilterBar Then
                For Each c As DataGridViewColumn In MyBase.Columns
                    Dim d = TryCast(c.Tag, C1DataColumn)
                    If d Is Nothing OrElse d.FilterText = "" OrElse String.IsNullOrEmpty(c.DataPropertyName) Then Continue For
                    If Not mView.Table.Columns.Contains(c.DataPropertyName) Then Continue For
                    parts.Add(FilterTerm(c.DataPropertyName, d.FilterText))
                Next
            End If
            Dim expr = String.Join(" AND ", parts)
            If expr = mView.RowFilter Then Return
            Try
                mView.RowFilter = expr
            Catch ex As Exception
                Return
            End Try
            If raise Then RaiseEvent AfterFilter(Me, New FilterEventArgs(expr))
        End Sub
        Private Shared Function FilterTerm(field As String, text As String) As String
            Dim t = text
            Dim lead = ""
            If t.StartsWith("*") OrElse t.StartsWith("%") Then lead = "*" : t = t.Substring(1)
            If t.EndsWith("*") OrElse t.EndsWith("%") Then t = t.Substring(0, t.Length - 1)
            Dim sb As New System.Text.StringBuilder
            For Each ch In t
                Select Case ch
                    Case "*"c, "%"c, "["c, "]"c
                        sb.Append("["c).Append(ch).Append("]"c)
                    Case "'"c
                        sb.Append("''")
                    Case Else
                        sb.Append(ch)
                End Select
            Next
            Return "Convert([" & field.Replace("]", "\]") & "], 'System.String') LIKE '" & lead & sb.ToString & "*'"
        End Function

        ' ---- layouts ----
        ''' <summary>Writes the column layout (order, widths, visibility, captions) as XML to a file
        ''' name or a Stream.</summary>
        Public Sub SaveLayout(target As Object)
            Dim l = If(MyBase.Columns.Count > 0, GridLayout.FromGrid(Me), If(mPending, New GridLayout With {.FilterBar = mFilterBar}))
            Dim s = TryCast(target, System.IO.Stream)
            If s IsNot Nothing Then
                l.ToXml.Save(s)
            Else
                l.ToXml.Save(CStr(target))
            End If
        End Sub
        ''' <summary>Reads a layout written by SaveLayout from a file name or a Stream; it is applied now
        ''' and again after each binding. The file is opened by its name as given, so under MONO_IOMAP
        ''' a name in other case finds it as on Windows (File.Exists would not); a missing file loads nothing.</summary>
        Public Sub LoadLayout(source As Object)
            Dim doc As New System.Xml.XmlDocument
            Try
                Dim s = TryCast(source, System.IO.Stream)
                If s IsNot Nothing Then
                    doc.Load(s)
                Else
                    doc.Load(CStr(source))
                End If
            Catch ex As System.Xml.XmlException
                Return
            Catch ex As System.IO.IOException
                Return
            End Try
            Dim l = GridLayout.FromXml(doc)
            If l IsNot Nothing Then UseLayout(l)
        End Sub
        Private Sub UseLayout(l As GridLayout)
            mPending = l
            If MyBase.Columns.Count > 0 Then ApplyLayout(l)
        End Sub
        Private Sub ApplyLayout(l As GridLayout)
            mApplying = True
            Try
                Dim found As New List(Of KeyValuePair(Of Integer, DataGridViewColumn))
                For Each lc In l.Cols
                    Dim c As DataGridViewColumn = Nothing
                    For Each g As DataGridViewColumn In MyBase.Columns
                        If found.Exists(Function(p) p.Value Is g) Then Continue For
                        If String.Equals(If(g.DataPropertyName, ""), lc.Field, StringComparison.OrdinalIgnoreCase) OrElse
                           (String.IsNullOrEmpty(g.DataPropertyName) AndAlso String.Equals(g.Name, lc.Field, StringComparison.OrdinalIgnoreCase)) Then c = g : Exit For
                    Next
                    If c Is Nothing Then Continue For
                    If lc.Caption IsNot Nothing Then c.HeaderText = lc.Caption
                    If lc.Width > 0 Then c.Width = lc.Width
                    c.Visible = lc.Visible
                    If lc.NumberFormat IsNot Nothing Then DataColumnOf(c).NumberFormat = lc.NumberFormat
                    found.Add(New KeyValuePair(Of Integer, DataGridViewColumn)(lc.Order, c))
                Next
                found.Sort(Function(a, b) a.Key.CompareTo(b.Key))
                ' Mono's setter sorts the columns again with equal indexes in column order (a move onto
                ' a later column's place lands behind it), so each goes past the last one in turn.
                For Each p In found
                    p.Value.DisplayIndex = MyBase.Columns.Count
                Next
            Finally
                mApplying = False
            End Try
            If l.FilterBar <> mFilterBar Then FilterBar = l.FilterBar Else LayoutFilterBar()
        End Sub

        ''' <summary>The visible rows and columns as plain text, for the print preview.</summary>
        Friend Function AsText(title As String) As String
            Dim cols As New List(Of DataGridViewColumn)
            For Each c As DataGridViewColumn In MyBase.Columns
                If c.Visible Then cols.Add(c)
            Next
            cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            Dim n = RowCountData()
            Dim cells(n, cols.Count - 1) As String
            Dim w(cols.Count - 1) As Integer
            For j = 0 To cols.Count - 1
                cells(0, j) = cols(j).HeaderText
                For i = 0 To n - 1
                    cells(i + 1, j) = FormatCell(DataColumnOf(cols(j)), i, GetCellValue(i, cols(j).Index)).Replace(vbCr, " ").Replace(vbLf, " ")
                Next
                For i = 0 To n
                    w(j) = Math.Min(Math.Max(w(j), cells(i, j).Length), 40)
                Next
            Next
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine(title).AppendLine()
            For i = 0 To n
                For j = 0 To cols.Count - 1
                    Dim t = cells(i, j)
                    If t.Length > w(j) Then t = t.Substring(0, w(j))
                    sb.Append(t.PadRight(w(j))).Append("  ")
                Next
                sb.AppendLine()
                If i = 0 Then
                    Dim tot = 0
                    For Each x In w
                        tot += x + 2
                    Next
                    sb.AppendLine(New String("-"c, tot))
                End If
            Next
            For Each c In cols
                Dim f = DataColumnOf(c).FooterText
                If ColumnFooters AndAlso f <> "" Then sb.AppendLine(c.HeaderText & ": " & f)
            Next
            Return sb.ToString
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each tb In mFilterBoxes
                    tb.Dispose()
                Next
                mFilterBoxes.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A saved column layout: per column its field, caption, width, visibility, order and number format.</summary>
    Friend Class GridLayout
        Friend Class Col
            Public Field As String
            Public Caption As String
            Public Width As Integer
            Public Visible As Boolean = True
            Public Order As Integer
            Public NumberFormat As String
        End Class
        Public FilterBar As Boolean
        Public ReadOnly Cols As New List(Of Col)

        Public Shared Function FromGrid(g As C1TrueDBGrid) As GridLayout
            Dim l As New GridLayout With {.FilterBar = g.FilterBar}
            For Each c As DataGridViewColumn In g.GridColumns
                l.Cols.Add(New Col With {.Field = If(String.IsNullOrEmpty(c.DataPropertyName), c.Name, c.DataPropertyName),
                           .Caption = c.HeaderText, .Width = c.Width, .Visible = c.Visible, .Order = c.DisplayIndex})
            Next
            Return l
        End Function
        Public Function ToXml() As System.Xml.XmlDocument
            Dim doc As New System.Xml.XmlDocument
            Dim root = doc.CreateElement("GridLayout")
            root.SetAttribute("FilterBar", If(FilterBar, "1", "0"))
            doc.AppendChild(root)
            For Each c In Cols
                Dim e = doc.CreateElement("Column")
                e.SetAttribute("Field", c.Field)
                e.SetAttribute("Caption", If(c.Caption, ""))
                e.SetAttribute("Width", c.Width.ToString(Globalization.CultureInfo.InvariantCulture))
                e.SetAttribute("Visible", If(c.Visible, "1", "0"))
                e.SetAttribute("Order", c.Order.ToString(Globalization.CultureInfo.InvariantCulture))
                root.AppendChild(e)
            Next
            Return doc
        End Function
        Public Shared Function FromXml(doc As System.Xml.XmlDocument) As GridLayout
            Dim root = doc.DocumentElement
            If root Is Nothing OrElse root.Name <> "GridLayout" Then Return Nothing
            Dim l As New GridLayout With {.FilterBar = root.GetAttribute("FilterBar") = "1"}
            For Each e As System.Xml.XmlElement In root.GetElementsByTagName("Column")
                Dim w, o As Integer
                Integer.TryParse(e.GetAttribute("Width"), w)
                Integer.TryParse(e.GetAttribute("Order"), o)
                l.Cols.Add(New Col With {.Field = e.GetAttribute("Field"),
                           .Caption = If(e.HasAttribute("Caption"), e.GetAttribute("Caption"), Nothing),
                           .Width = w, .Visible = e.GetAttribute("Visible") <> "0", .Order = o,
                           .NumberFormat = If(e.HasAttribute("NumberFormat"), e.GetAttribute("NumberFormat"), Nothing)})
            Next
            Return l
        End Function
        Public Shared Function Parse(text As String) As GridLayout
            If String.IsNullOrEmpty(text) OrElse Not text.TrimStart.StartsWith("<GridLayout") Then Return Nothing
            Try
                Dim doc As New System.Xml.XmlDocument
                doc.LoadXml(text)
                Return FromXml(doc)
            Catch ex As System.Xml.XmlException
                Return Nothing
            End Try
        End Function
    End Class
End Namespace
