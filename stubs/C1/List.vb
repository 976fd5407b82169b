' Stand-in for the ComponentOne list controls (C1.Win.C1List): C1Combo on the Windows Forms
' ComboBox and C1List on the ListBox, both holding rows of columns. In AddItem mode a row is a
' ';'-separated string split into the columns named by AddItemTitles; bound to a DataSource, the
' rows are the source's rows and the columns its fields. Rows are drawn in columns.
Namespace C1.Win.C1List

    Public Enum ComboStyleEnum
        DropdownCombo = 0
        SimpleCombo = 1
        DropdownList = 2
    End Enum

    Public Enum DataModeEnum
        Normal = 0
        AddItem = 1
    End Enum

    Public Enum MatchEntryEnum
        None = 0
        Standard = 1
        Extended = 2
    End Enum

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
        Office2007Black = 3
        Office2007Silver = 4
        Office2010Blue = 5
        Office2010Black = 6
        Office2010Silver = 7
    End Enum

    ''' <summary>One row of an AddItem list; it shows as its first column.</summary>
    Public Class ListRow
        Public ReadOnly Cells As String()
        Public Sub New(cells As String())
            Me.Cells = cells
        End Sub
        Public Function Cell(i As Integer) As String
            If i < 0 OrElse i >= Cells.Length Then Return ""
            Return Cells(i)
        End Function
        Public Overrides Function ToString() As String
            Return Cell(0)
        End Function
    End Class

    ''' <summary>A column: its caption and field, and its cell in a given row or the selected one.</summary>
    Public Class C1DataColumn
        Friend Owner As IListColumns
        Friend Index As Integer
        Public Property Caption As String = ""
        Public Property DataField As String = ""
        ''' <summary>
        ''' NumberFormat is stored but never applied in this stub: CellText and the drawn cells use
        ''' the value's plain ToString, while ComponentOne formats a column's displayed text with
        ''' it.
        ''' </summary>
        Public Property NumberFormat As String = ""

        ''' <summary>The cell of this column in the selected row.</summary>
        Public Property Value As Object
            Get
                Return Owner.CellValue(Owner.CurrentRow, Index)
            End Get
            Set(v As Object)
            End Set
        End Property

        ''' <summary>
        ''' In this stub, both Text and Value ignore any value set to them. In ComponentOne, setting
        ''' either writes the column's cell in the current row.
        ''' </summary>
        Public Property Text As String
            Get
                Return CellText(Owner.CurrentRow)
            End Get
            Set(v As String)
            End Set
        End Property

        Public Function CellValue(row As Integer) As Object
            Return Owner.CellValue(row, Index)
        End Function

        Public Function CellText(row As Integer) As String
            Dim v As Object = Owner.CellValue(row, Index)
            If v Is Nothing OrElse Convert.IsDBNull(v) Then Return ""
            Return v.ToString()
        End Function
    End Class

    Public Interface IListColumns
        ReadOnly Property CurrentRow As Integer
        Function CellValue(row As Integer, col As Integer) As Object
    End Interface

    Public Class C1DataColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of C1DataColumn)
        Private ReadOnly _owner As IListColumns

        Friend Sub New(owner As IListColumns)
            _owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As C1DataColumn
            Get
                For Each c As C1DataColumn In Me
                    If String.Equals(c.DataField, name, StringComparison.OrdinalIgnoreCase) OrElse
                       String.Equals(c.Caption, name, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Overloads Function IndexOf(name As String) As Integer
            Dim c As C1DataColumn = Item(name)
            Return If(c Is Nothing, -1, c.Index)
        End Function

        Friend Overloads Function Add(caption As String, field As String) As C1DataColumn
            Dim c As New C1DataColumn With {.Owner = _owner, .Index = Count, .Caption = caption, .DataField = field}
            MyBase.Add(c)
            Return c
        End Function
    End Class

    Public Class C1DisplayColumn
        Public Property Width As Integer = 100
        Public Property Visible As Boolean = True
    End Class

    Public Class C1DisplayColumnCollection
        Private ReadOnly _cols As New List(Of C1DisplayColumn)
        Default Public ReadOnly Property Item(index As Integer) As C1DisplayColumn
            Get
                While _cols.Count <= index
                    _cols.Add(New C1DisplayColumn())
                End While
                Return _cols(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _cols.Count
            End Get
        End Property
        Friend Sub SetDefaultWidth(w As Integer)
            For Each c As C1DisplayColumn In _cols
                c.Width = w
            Next
        End Sub
    End Class

    Public Class Split
        Public ReadOnly Property DisplayColumns As New C1DisplayColumnCollection()
    End Class

    Public Class SplitCollection
        Private ReadOnly _splits As New List(Of Split) From {New Split()}
        Default Public ReadOnly Property Item(index As Integer) As Split
            Get
                Return _splits(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _splits.Count
            End Get
        End Property
    End Class

    Public Class PreviewInfo
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double = 75
    End Class

    ''' <summary>The rows and columns shared by C1Combo and C1List.</summary>
    Friend Class ListData
        Public ReadOnly Columns As C1DataColumnCollection
        Public ReadOnly Splits As New SplitCollection()
        Public DefaultWidth As Integer = 100

        Public Sub New(owner As IListColumns)
            Columns = New C1DataColumnCollection(owner)
        End Sub

        Public Sub SetTitles(titles As String)
            Dim parts As String() = If(titles, "").Split(";"c)
            For i As Integer = 0 To parts.Length - 1
                If i < Columns.Count Then
                    Columns(i).Caption = parts(i)
                    Columns(i).DataField = parts(i)
                Else
                    Columns.Add(parts(i), parts(i))
                End If
                Dim w As C1DisplayColumn = Splits(0).DisplayColumns(i)
            Next
        End Sub

        Public Function MakeRow(item As String) As ListRow
            Dim parts As String() = If(item, "").Split(";"c)
            While Columns.Count < parts.Length
                Columns.Add("", "")
            End While
            Return New ListRow(parts)
        End Function

        ''' <summary>Columns for a bound source: its fields.</summary>
        Public Sub BindColumns(props As System.ComponentModel.PropertyDescriptorCollection)
            Columns.Clear()
            If props Is Nothing Then Return
            For Each p As System.ComponentModel.PropertyDescriptor In props
                Columns.Add(p.Name, p.Name)
            Next
        End Sub

        ''' <summary>The fields of a DataTable, DataView, DataSet table or list.</summary>
        Public Shared Function FieldsOf(source As Object, member As String) As System.ComponentModel.PropertyDescriptorCollection
            If source Is Nothing Then Return Nothing
            If TypeOf source Is DataSet AndAlso Not String.IsNullOrEmpty(member) Then source = DirectCast(source, DataSet).Tables(member)
            If TypeOf source Is System.ComponentModel.IListSource Then source = DirectCast(source, System.ComponentModel.IListSource).GetList()
            If TypeOf source Is System.ComponentModel.ITypedList Then Return DirectCast(source, System.ComponentModel.ITypedList).GetItemProperties(Nothing)
            Dim l As System.Collections.IList = TryCast(source, System.Collections.IList)
            If l IsNot Nothing AndAlso l.Count > 0 Then Return System.ComponentModel.TypeDescriptor.GetProperties(l(0))
            Return Nothing
        End Function

        Public Function Value(item As Object, col As Integer) As Object
            If item Is Nothing OrElse col < 0 Then Return ""
            If TypeOf item Is ListRow Then Return DirectCast(item, ListRow).Cell(col)
            If col >= Columns.Count Then Return ""
            Dim props As System.ComponentModel.PropertyDescriptorCollection = System.ComponentModel.TypeDescriptor.GetProperties(item)
            Dim p As System.ComponentModel.PropertyDescriptor = props.Find(Columns(col).DataField, True)
            If p Is Nothing Then Return ""
            Return p.GetValue(item)
        End Function

        Public Function TotalWidth() As Integer
            Dim w As Integer = 0
            For i As Integer = 0 To Math.Max(Columns.Count, 1) - 1
                Dim dc As C1DisplayColumn = Splits(0).DisplayColumns(i)
                If dc.Visible Then w += dc.Width
            Next
            Return w
        End Function

        ''' <summary>Draws a row's cells side by side in the display columns' widths.</summary>
        Public Sub DrawRow(e As DrawItemEventArgs, item As Object, font As Font, lastFills As Boolean)
            e.DrawBackground()
            If item Is Nothing Then Return
            Dim fore As Color = If((e.State And DrawItemState.Selected) <> 0, SystemColors.HighlightText, e.ForeColor)
            Dim x As Integer = e.Bounds.X
            Dim n As Integer = Math.Max(Columns.Count, 1)
            For i As Integer = 0 To n - 1
                Dim dc As C1DisplayColumn = Splits(0).DisplayColumns(i)
                If Not dc.Visible Then Continue For
                Dim w As Integer = If(i = n - 1 AndAlso lastFills, Math.Max(dc.Width, e.Bounds.Right - x), dc.Width)
                Dim v As Object = Value(item, i)
                Dim s As String = If(v Is Nothing OrElse Convert.IsDBNull(v), "", v.ToString())
                TextRenderer.DrawText(e.Graphics, s, font, New Rectangle(x + 2, e.Bounds.Y, w - 4, e.Bounds.Height), fore,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                x += w
            Next
            e.DrawFocusRectangle()
        End Sub
    End Class

    ''' <summary>A drop-down list of rows with columns; its text is the selected row's first column.</summary>
    Public Class C1Combo
        Inherits ComboBox
        Implements System.ComponentModel.ISupportInitialize, IListColumns

        Private ReadOnly _data As ListData
        Private _comboStyle As ComboStyleEnum = ComboStyleEnum.DropdownCombo
        Private _dataMode As DataModeEnum = DataModeEnum.Normal
        Private _typed As String = ""
        Private _typedAt As Date = Date.MinValue

        Public Sub New()
            MyBase.New()
            _data = New ListData(Me)
            DrawMode = DrawMode.OwnerDrawFixed
            DropDownStyle = ComboBoxStyle.DropDown
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Columns As C1DataColumnCollection
            Get
                Return _data.Columns
            End Get
        End Property

        Public ReadOnly Property Splits As SplitCollection
            Get
                Return _data.Splits
            End Get
        End Property

        Public ReadOnly Property Images As New List(Of Image)
        Public Property Caption As String = ""
        Public Property CaptionHeight As Integer = 17
        Public Property ColumnCaptionHeight As Integer = 17
        Public Property ColumnFooterHeight As Integer = 17
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property DeadAreaBackColor As Color
        Public Property EditorFont As Font
        Public Property EditorBackColor As Color = SystemColors.Window
        Public Property ExtendRightColumn As Boolean
        Public Property MatchEntry As MatchEntryEnum = MatchEntryEnum.Standard
        Public Property MatchEntryTimeout As Long = 2000
        Public Property MouseCursor As Cursor = Cursors.Default
        Public Property PropBag As String = ""
        Public Property RowSubDividerColor As Color
        Public Property VisualStyle As VisualStyle = VisualStyle.System

        ''' <summary>Width of each column in the drop-down.</summary>
        Public Property ColumnWidth As Integer
            Get
                Return _data.DefaultWidth
            End Get
            Set(value As Integer)
                _data.DefaultWidth = value
                Splits(0).DisplayColumns.SetDefaultWidth(value)
                FitDropDown()
            End Set
        End Property

        Public Property ComboStyle As ComboStyleEnum
            Get
                Return _comboStyle
            End Get
            Set(value As ComboStyleEnum)
                _comboStyle = value
                Select Case value
                    Case ComboStyleEnum.DropdownList : DropDownStyle = ComboBoxStyle.DropDownList
                    Case ComboStyleEnum.SimpleCombo : DropDownStyle = ComboBoxStyle.Simple
                    Case Else : DropDownStyle = ComboBoxStyle.DropDown
                End Select
            End Set
        End Property

        Public Property DataMode As DataModeEnum
            Get
                Return _dataMode
            End Get
            Set(value As DataModeEnum)
                _dataMode = value
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>Names the columns: "TITLE1;TITLE2".</summary>
        Public Sub AddItemTitles(titles As String)
            _data.SetTitles(titles)
            FitDropDown()
        End Sub

        ''' <summary>Adds a row: "cell1;cell2".</summary>
        Public Sub AddItem(item As String)
            Items.Add(_data.MakeRow(item))
            FitDropDown()
        End Sub

        Public Sub ClearItems()
            Items.Clear()
            Text = ""
        End Sub

        ''' <summary>The table of a DataSet source.</summary>
        Public Property DataMember As String = ""

        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(value As Object)
                MyBase.DataSource = value
                _data.BindColumns(ListData.FieldsOf(value, DataMember))
                If _data.Columns.Count > 0 AndAlso String.IsNullOrEmpty(DisplayMember) Then DisplayMember = _data.Columns(0).DataField
                FitDropDown()
            End Set
        End Property

        Private ReadOnly Property CurrentRow As Integer Implements IListColumns.CurrentRow
            Get
                Return SelectedIndex
            End Get
        End Property

        Private Function CellValue(row As Integer, col As Integer) As Object Implements IListColumns.CellValue
            If row < 0 OrElse row >= Items.Count Then Return ""
            Return _data.Value(Items(row), col)
        End Function

        Private Sub FitDropDown()
            Dim w As Integer = _data.TotalWidth()
            DropDownWidth = Math.Max(Width, w + SystemInformation.VerticalScrollBarWidth)
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            If e.Index < 0 OrElse e.Index >= Items.Count Then
                e.DrawBackground()
            ElseIf (e.State And DrawItemState.ComboBoxEdit) <> 0 Then
                ' The box itself shows the first column only.
                e.DrawBackground()
                Dim fore As Color = If((e.State And DrawItemState.Selected) <> 0, SystemColors.HighlightText, e.ForeColor)
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), If(EditorFont, Font), e.Bounds, fore,
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
            Else
                _data.DrawRow(e, Items(e.Index), Font, ExtendRightColumn)
            End If
            MyBase.OnDrawItem(e)
        End Sub

        ''' <summary>
        ''' A DropdownList's text is the row's first column: picking a row changes the row first, then
        ''' raises TextChanged when the text differs (Mono's ComboBox raises none in this style).
        ''' </summary>
        Private _shownText As String = ""
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If DropDownStyle = ComboBoxStyle.DropDownList AndAlso Text <> _shownText Then OnTextChanged(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            _shownText = Text
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If CharacterCasing = CharacterCasing.Upper Then e.KeyChar = Char.ToUpper(e.KeyChar)
            If CharacterCasing = CharacterCasing.Lower Then e.KeyChar = Char.ToLower(e.KeyChar)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse MatchEntry <> MatchEntryEnum.Extended OrElse Char.IsControl(e.KeyChar) Then Return
            If DropDownStyle <> ComboBoxStyle.DropDownList Then Return
            ' Extended match: the keys typed within the timeout find the row that starts with them.
            If (Date.Now - _typedAt).TotalMilliseconds > MatchEntryTimeout Then _typed = ""
            _typed &= e.KeyChar
            _typedAt = Date.Now
            Dim i As Integer = FindString(_typed)
            If i >= 0 Then SelectedIndex = i
            e.Handled = True
        End Sub
    End Class

    ''' <summary>A list of rows with columns.</summary>
    Public Class C1List
        Inherits ListBox
        Implements System.ComponentModel.ISupportInitialize, IListColumns

        Private ReadOnly _data As ListData

        Public Sub New()
            MyBase.New()
            _data = New ListData(Me)
            DrawMode = DrawMode.OwnerDrawFixed
            IntegralHeight = False
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Columns As C1DataColumnCollection
            Get
                Return _data.Columns
            End Get
        End Property

        Public ReadOnly Property Splits As SplitCollection
            Get
                Return _data.Splits
            End Get
        End Property

        Public ReadOnly Property Images As New List(Of Image)
        Public ReadOnly Property PreviewInfo As New PreviewInfo()
        Public Property Caption As String = ""
        Public Property DataMode As DataModeEnum = DataModeEnum.Normal
        Public Property DeadAreaBackColor As Color
        Public Property MatchEntryTimeout As Long = 2000
        Public Property PropBag As String = ""
        Public Property RowSubDividerColor As Color

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Sub AddItemTitles(titles As String)
            _data.SetTitles(titles)
        End Sub

        Public Sub AddItem(item As String)
            Items.Add(_data.MakeRow(item))
        End Sub

        Public Sub ClearItems()
            Items.Clear()
        End Sub

        ''' <summary>The text of a cell: row, column.</summary>
        Public Overloads Function GetItemText(row As Integer, col As Integer) As String
            Dim v As Object = CellValue(row, col)
            If v Is Nothing OrElse Convert.IsDBNull(v) Then Return ""
            Return v.ToString()
        End Function

        Private ReadOnly Property CurrentRow As Integer Implements IListColumns.CurrentRow
            Get
                Return SelectedIndex
            End Get
        End Property

        Private Function CellValue(row As Integer, col As Integer) As Object Implements IListColumns.CellValue
            If row < 0 OrElse row >= Items.Count Then Return ""
            Return _data.Value(Items(row), col)
        End Function

        ''' <summary>The table of a DataSet source.</summary>
        Public Property DataMember As String = ""

        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(value As Object)
                MyBase.DataSource = value
                _data.BindColumns(ListData.FieldsOf(value, DataMember))
                If _data.Columns.Count > 0 AndAlso String.IsNullOrEmpty(DisplayMember) Then DisplayMember = _data.Columns(0).DataField
            End Set
        End Property

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                _data.DrawRow(e, Items(e.Index), Font, True)
            Else
                e.DrawBackground()
            End If
            MyBase.OnDrawItem(e)
        End Sub
    End Class

End Namespace
