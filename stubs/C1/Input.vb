' Stand-in for the ComponentOne input controls (C1.Win.C1Input): C1TextBox, C1DropDownControl,
' C1NumericEdit and C1DateEdit, on the Windows Forms TextBox. Each keeps a typed Value beside its
' text: typing changes Value, setting Value shows it formatted (DisplayFormat when the control is
' not focused, a plain edit text while it is). C1DateEdit drops down a MonthCalendar (F4,
' Alt+Down or its button).
Namespace C1.Win.C1Input

    Public Enum FormatTypeEnum
        DefaultFormat = 0
        UseEvent = 1
        CustomFormat = 2
        GeneralNumber = 3
        Currency = 4
        StandardNumber = 5
        NumericFixed = 6
        Percent = 7
        PercentFull = 8
        [Integer] = 10
        NonNegativeInteger = 11
        NumericInt = 12
        Numeric = 13
        NumericEdit = 14
        NumericRange = 15
        DoubleFloat = 16
        CustomFloat = 17
        ShortDate = 18
        LongDate = 19
        YearMonthDay = 20
        LongDateShort = 21
        LongDateDayOfWeek = 22
        ShortDateLongTime = 23
        LongTime = 24
        LongDateShortTime = 25
        ShortMonthShortYearString = 26
        CustomFormattingFromValue = 27
        UserDefined = 28
        UserDefinedFormat = 29
    End Enum

    <Flags>
    Public Enum FormatInfoInheritFlags
        None = 0
        FormatType = 1
        CustomFormat = 2
        NullText = 4
        EmptyAsNull = 8
        TrimStart = 16
        TrimEnd = 32
        All = 63
    End Enum

    <Flags>
    Public Enum PreValidationInheritFlags
        None = 0
        CaseSensitive = 1
        ErrorMessage = 2
        TrimStart = 4
        TrimEnd = 8
        All = 15
    End Enum

    Public Enum VerticalAlignEnum
        Top = 0
        Middle = 1
        Bottom = 2
    End Enum

    <Flags>
    Public Enum DropDownControlButtonFlags
        None = 0
        DropDown = 1
        UpDown = 2
        Modal = 4
        Custom = 8
    End Enum

    ''' <summary>How a value is shown: DisplayFormat and EditFormat of a C1TextBox.</summary>
    <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))>
    Public Class FormatInfo
        Public Property FormatType As FormatTypeEnum = FormatTypeEnum.DefaultFormat
        Public Property CustomFormat As String = ""
        Public Property NullText As String = ""
        Public Property EmptyAsNull As Boolean
        ''' <summary>
        ''' TrimStart and TrimEnd are stored but never read in this stub. In C1Input they remove
        ''' leading or trailing spaces from the text.
        ''' </summary>
        Public Property TrimStart As Boolean
        Public Property TrimEnd As Boolean
        Public Property Inherit As FormatInfoInheritFlags = FormatInfoInheritFlags.All
    End Class

    <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))>
    Public Class MaskInfo
        ''' <summary>False: Value keeps only what was typed in the mask's places, not its literals.</summary>
        Public Property SaveLiterals As Boolean = True
    End Class

    <System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))>
    Public Class PreValidation
        ''' <summary>
        ''' Only Inherit is kept here, and typed text is never checked against anything. C1Input's
        ''' PreValidation can test the text, for example against a list of values or a pattern,
        ''' before it becomes Value.
        ''' </summary>
        Public Property Inherit As PreValidationInheritFlags = PreValidationInheritFlags.All
    End Class

    ''' <summary>A text box holding a Value. Plain: the text (digits only with an EditMask and
    ''' SaveLiterals False). Subclasses parse and format numbers and dates.</summary>
    Public Class C1TextBox
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize

        Private _value As Object = DBNull.Value
        Private _dirty As Boolean
        Private _syncing As Boolean
        Private _editMask As String = ""
        Private _formatType As FormatTypeEnum = FormatTypeEnum.DefaultFormat
        Private _customFormat As String = ""
        Private _dataType As Type = GetType(String)

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            ShowValue()
        End Sub

        Public Property FormatType As FormatTypeEnum
            Get
                Return _formatType
            End Get
            Set(value As FormatTypeEnum)
                _formatType = value
                ShowValue()
            End Set
        End Property

        Public Property CustomFormat As String
            Get
                Return _customFormat
            End Get
            Set(value As String)
                _customFormat = If(value, "")
                ShowValue()
            End Set
        End Property

        Public Property EditMask As String
            Get
                Return _editMask
            End Get
            Set(value As String)
                _editMask = If(value, "")
                ShowValue()
            End Set
        End Property

        Public Property DataType As Type
            Get
                Return _dataType
            End Get
            Set(value As Type)
                If value Is Nothing Then value = GetType(String)
                _dataType = value
                _value = Normalize(_value)
                ShowValue()
            End Set
        End Property

        Public Property NullText As String = ""
        Public Property EmptyAsNull As Boolean
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property EditFormat As New FormatInfo()
        Public ReadOnly Property MaskInfo As New MaskInfo()
        Public ReadOnly Property PreValidation As New PreValidation()
        ''' <summary>The label that names this box on the form.</summary>
        Public Property Label As Control
        ''' <summary>
        ''' DisabledForeColor and VerticalAlign are only stored here: the TextBox draws its text as
        ''' usual. C1TextBox uses them to colour disabled text and to place the text vertically.
        ''' </summary>
        Public Property DisabledForeColor As Color = SystemColors.GrayText
        Public Property VerticalAlign As VerticalAlignEnum = VerticalAlignEnum.Top

        ''' <summary>The value: typed by DataType, DBNull when empty (see EmptyAsNull).</summary>
        <System.ComponentModel.Browsable(False),
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property Value As Object
            Get
                Commit()
                Return _value
            End Get
            Set(v As Object)
                _value = Normalize(v)
                _dirty = False
                ShowValue()
            End Set
        End Property

        <System.ComponentModel.Browsable(False),
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property ValueIsDbNull As Boolean
            Get
                Return Convert.IsDBNull(Value)
            End Get
            Set(v As Boolean)
                If v Then
                    Value = DBNull.Value
                ElseIf Convert.IsDBNull(Value) Then
                    Value = EmptyValue()
                End If
            End Set
        End Property

        ''' <summary>Value as kept, without reading the typed text.</summary>
        Protected ReadOnly Property StoredValue As Object
            Get
                Return _value
            End Get
        End Property

        ''' <summary>True while the text was typed and not yet read into Value.</summary>
        Protected ReadOnly Property TextIsDirty As Boolean
            Get
                Return _dirty
            End Get
        End Property

        ' ---- what subclasses change ----

        ''' <summary>The value an empty box has when EmptyAsNull is off.</summary>
        Protected Overridable Function EmptyValue() As Object
            Return ""
        End Function

        ''' <summary>Turns what is assigned to Value into the kept value.</summary>
        Protected Overridable Function Normalize(v As Object) As Object
            If v Is Nothing OrElse Convert.IsDBNull(v) Then Return DBNull.Value
            Dim s As String = v.ToString()
            If HasMask() AndAlso Not MaskInfo.SaveLiterals Then s = StripMask(s, _editMask)
            Return s
        End Function

        ''' <summary>Reads the typed text; False when it is not a valid value.</summary>
        Protected Overridable Function ParseText(text As String, ByRef result As Object) As Boolean
            Dim s As String = text
            If HasMask() AndAlso Not MaskInfo.SaveLiterals Then s = StripMask(s, _editMask)
            If s.Length = 0 AndAlso NullAllowed() Then
                result = DBNull.Value
            Else
                result = s
            End If
            Return True
        End Function

        Protected Overridable Function FormatDisplay(v As Object) As String
            If Convert.IsDBNull(v) Then Return EffectiveNullText(DisplayFormat)
            Dim s As String = v.ToString()
            If HasMask() Then Return ApplyMask(StripMask(s, _editMask), _editMask)
            Dim ft As FormatTypeEnum = EffectiveFormatType(DisplayFormat)
            Dim cf As String = EffectiveCustomFormat(DisplayFormat)
            If cf.Length > 0 AndAlso (ft = FormatTypeEnum.CustomFormat OrElse ft = FormatTypeEnum.UserDefined OrElse ft = FormatTypeEnum.UserDefinedFormat) Then
                Return ApplyMask(StripMask(s, cf), cf)
            End If
            Return s
        End Function

        Protected Overridable Function FormatEdit(v As Object) As String
            If Convert.IsDBNull(v) Then Return ""
            Dim s As String = v.ToString()
            If HasMask() Then Return ApplyMask(StripMask(s, _editMask), _editMask)
            Return s
        End Function

        ' ---- helpers ----

        Protected Function NullAllowed() As Boolean
            Return EmptyAsNull OrElse DisplayFormat.EmptyAsNull OrElse EditFormat.EmptyAsNull
        End Function

        Protected Function EffectiveFormatType(fi As FormatInfo) As FormatTypeEnum
            If (fi.Inherit And FormatInfoInheritFlags.FormatType) <> 0 OrElse fi.FormatType = FormatTypeEnum.DefaultFormat Then Return _formatType
            Return fi.FormatType
        End Function

        Protected Function EffectiveCustomFormat(fi As FormatInfo) As String
            If (fi.Inherit And FormatInfoInheritFlags.CustomFormat) <> 0 OrElse String.IsNullOrEmpty(fi.CustomFormat) Then Return _customFormat
            Return fi.CustomFormat
        End Function

        Protected Function EffectiveNullText(fi As FormatInfo) As String
            If (fi.Inherit And FormatInfoInheritFlags.NullText) <> 0 OrElse String.IsNullOrEmpty(fi.NullText) Then Return If(NullText, "")
            Return fi.NullText
        End Function

        Protected Function HasMask() As Boolean
            Return _editMask.Length > 0
        End Function

        Private Shared Function IsMaskPlace(c As Char) As Boolean
            Return "09#L?Aa&C".IndexOf(c) >= 0
        End Function

        ''' <summary>Keeps what stands in the mask's places: the text without the mask's literals.</summary>
        Protected Shared Function StripMask(s As String, mask As String) As String
            Dim lits As New System.Text.StringBuilder()
            For Each c As Char In mask
                If Not IsMaskPlace(c) Then lits.Append(c)
            Next
            Dim sb As New System.Text.StringBuilder()
            For Each c As Char In s
                If lits.ToString().IndexOf(c) < 0 AndAlso c <> "_"c Then sb.Append(c)
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Puts raw characters into the places of a mask such as "(999) 999-9999".</summary>
        Protected Shared Function ApplyMask(raw As String, mask As String) As String
            If raw.Length = 0 Then Return ""
            Dim places As Integer = 0
            For Each c As Char In mask
                If IsMaskPlace(c) Then places += 1
            Next
            If raw.Length > places Then Return raw
            Dim sb As New System.Text.StringBuilder()
            Dim i As Integer = 0
            For Each c As Char In mask
                If IsMaskPlace(c) Then
                    If i >= raw.Length Then Exit For
                    sb.Append(raw(i))
                    i += 1
                Else
                    If i >= raw.Length Then Exit For
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Reads typed text into Value; a text that is not valid leaves Value as it was.</summary>
        Protected Function Commit() As Boolean
            If Not _dirty Then Return True
            Dim r As Object = Nothing
            If ParseText(MyBase.Text, r) Then
                _value = r
                _dirty = False
                Return True
            End If
            Return False
        End Function

        ''' <summary>Shows Value: the edit text while focused, the display text otherwise.</summary>
        Protected Sub ShowValue()
            If _dirty Then Return
            Dim s As String = If(Focused, FormatEdit(_value), FormatDisplay(_value))
            If s Is Nothing Then s = ""
            If s = MyBase.Text Then Return
            _syncing = True
            Try
                MyBase.Text = s
            Finally
                _syncing = False
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _syncing Then _dirty = True
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            ' A mask of digit places only takes digits (its literals may be typed too).
            If e.Handled OrElse Not HasMask() OrElse Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
            If _editMask.IndexOfAny("L?Aa&C".ToCharArray()) < 0 AndAlso StripMask(e.KeyChar.ToString(), _editMask).Length > 0 Then e.Handled = True
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If Commit() Then ShowValue()
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
            If Not Commit() Then
                ' Not a valid value: the box goes back to the value it had.
                _dirty = False
                ShowValue()
            End If
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            If Not Commit() Then _dirty = False
            ShowValue()
            MyBase.OnLostFocus(e)
        End Sub
    End Class

    ''' <summary>A C1TextBox with buttons: the base of C1NumericEdit and C1DateEdit.</summary>
    Public Class C1DropDownControl
        Inherits C1TextBox

        Private _buttons As DropDownControlButtonFlags
        Private _button As Button

        Public Property ImagePadding As Padding

        Public Property VisibleButtons As DropDownControlButtonFlags
            Get
                Return _buttons
            End Get
            Set(value As DropDownControlButtonFlags)
                _buttons = value
                ShowButton()
            End Set
        End Property

        Private Sub ShowButton()
            ' Only the DropDown flag gets a button in this stub. UpDown works through the arrow
            ' keys alone, and Modal and Custom have no effect, while C1Input's drop-down controls
            ' show a button for each flag that is set.
            Dim want As Boolean = (_buttons And DropDownControlButtonFlags.DropDown) <> 0 AndAlso HasDropDown()
            If want AndAlso _button Is Nothing Then
                _button = New Button With {.Dock = DockStyle.Right, .Width = 16, .TabStop = False,
                    .Text = "", .Cursor = Cursors.Default, .FlatStyle = FlatStyle.Flat}
                _button.FlatAppearance.BorderSize = 0
                AddHandler _button.Paint, AddressOf PaintArrow
                AddHandler _button.Click, Sub() OpenDropDown()
                Controls.Add(_button)
            ElseIf Not want AndAlso _button IsNot Nothing Then
                Controls.Remove(_button)
                _button.Dispose()
                _button = Nothing
            End If
        End Sub

        Private Sub PaintArrow(sender As Object, e As PaintEventArgs)
            Dim b As Button = DirectCast(sender, Button)
            Dim cx As Integer = b.Width \ 2, cy As Integer = b.Height \ 2
            e.Graphics.FillPolygon(SystemBrushes.ControlText, New Point() {
                New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 2)})
        End Sub

        ''' <summary>True for controls that have something to drop down.</summary>
        Protected Overridable Function HasDropDown() As Boolean
            ' A C1NumericEdit inherits this False, so in this stub it has no drop-down and F4 does
            ' nothing. In C1Input it drops down a calculator.
            Return False
        End Function

        Protected Overridable Sub OpenDropDown()
        End Sub

        Protected Overridable Sub StepValue(direction As Integer)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Me.ReadOnly Then Return
            If HasDropDown() AndAlso (_buttons And DropDownControlButtonFlags.DropDown) <> 0 AndAlso
               (e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down)) Then
                e.Handled = True
                OpenDropDown()
            ElseIf (_buttons And DropDownControlButtonFlags.UpDown) <> 0 AndAlso
                   (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then
                e.Handled = True
                StepValue(If(e.KeyCode = Keys.Up, 1, -1))
            End If
        End Sub
    End Class

    ''' <summary>A number box. Value is of DataType (Decimal unless set); Percent formats show
    ''' the value times 100.</summary>
    Public Class C1NumericEdit
        Inherits C1DropDownControl

        Public Sub New()
            MyBase.New()
            DataType = GetType(Decimal)
            Value = 0D
        End Sub

        Private Function IsPercent() As Boolean
            Dim ft As FormatTypeEnum = EffectiveFormatType(DisplayFormat)
            Return ft = FormatTypeEnum.Percent OrElse ft = FormatTypeEnum.PercentFull
        End Function

        Protected Overrides Function EmptyValue() As Object
            Return ToDataType(0D)
        End Function

        Private Function ToDataType(d As Object) As Object
            Try
                Dim t As Type = DataType
                If t Is GetType(String) OrElse t Is GetType(Object) Then t = GetType(Decimal)
                Return Convert.ChangeType(d, t, System.Globalization.CultureInfo.CurrentCulture)
            Catch ex As Exception
                Return d
            End Try
        End Function

        Protected Overrides Function Normalize(v As Object) As Object
            If v Is Nothing OrElse Convert.IsDBNull(v) Then Return DBNull.Value
            If TypeOf v Is String Then
                Dim r As Object = Nothing
                If ParseNumber(DirectCast(v, String), False, r) Then Return r
                Return DBNull.Value
            End If
            Return ToDataType(v)
        End Function

        Private Function ParseNumber(text As String, percent As Boolean, ByRef result As Object) As Boolean
            Dim s As String = text.Replace("$", "").Replace("%", "").Trim()
            If s.Length = 0 Then
                result = If(NullAllowed(), DBNull.Value, EmptyValue())
                Return True
            End If
            Dim d As Decimal
            If Not Decimal.TryParse(s, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CurrentCulture, d) Then
                Dim dbl As Double
                If Not Double.TryParse(s, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CurrentCulture, dbl) Then Return False
                d = CDec(dbl)
            End If
            If percent Then d /= 100D
            result = ToDataType(d)
            Return True
        End Function

        Protected Overrides Function ParseText(text As String, ByRef result As Object) As Boolean
            Return ParseNumber(text, IsPercent(), result)
        End Function

        Protected Overrides Function FormatDisplay(v As Object) As String
            If Convert.IsDBNull(v) Then Return EffectiveNullText(DisplayFormat)
            Dim d As Double
            Try
                d = Convert.ToDouble(v)
            Catch ex As Exception
                Return v.ToString()
            End Try
            Dim cf As String = EffectiveCustomFormat(DisplayFormat)
            Select Case EffectiveFormatType(DisplayFormat)
                Case FormatTypeEnum.Currency
                    ' Currency always uses a dollar sign and these fixed separators here, whatever
                    ' the culture, while C1Input takes the currency format from the current
                    ' culture.
                    Return d.ToString("$#,##0.00;-$#,##0.00")
                Case FormatTypeEnum.StandardNumber
                    Return d.ToString("#,##0.00")
                Case FormatTypeEnum.NumericFixed
                    Return d.ToString("0.00")
                Case FormatTypeEnum.Percent
                    Return d.ToString("0.00%")
                Case FormatTypeEnum.PercentFull
                    Return d.ToString("0.00##%")
                Case FormatTypeEnum.Integer, FormatTypeEnum.NonNegativeInteger, FormatTypeEnum.NumericInt
                    Return d.ToString("0")
                Case FormatTypeEnum.CustomFormat, FormatTypeEnum.CustomFloat, FormatTypeEnum.UserDefined, FormatTypeEnum.UserDefinedFormat
                    If cf.Length > 0 Then Return d.ToString(cf)
                    Return v.ToString()
                Case Else
                    Return v.ToString()
            End Select
        End Function

        Protected Overrides Function FormatEdit(v As Object) As String
            If Convert.IsDBNull(v) Then Return ""
            If IsPercent() Then
                Try
                    Return (Convert.ToDecimal(v) * 100D).ToString("0.####")
                Catch ex As Exception
                End Try
            End If
            Return v.ToString()
        End Function

        Protected Overrides Sub StepValue(direction As Integer)
            Commit()
            Dim cur As Object = Value
            Dim d As Decimal = If(Convert.IsDBNull(cur), 0D, Convert.ToDecimal(cur))
            Value = d + direction
            SelectAll()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            SelectAll()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled Then Return
            Dim c As Char = e.KeyChar
            If Char.IsControl(c) OrElse Char.IsDigit(c) OrElse "-.,$%() ".IndexOf(c) >= 0 Then Return
            e.Handled = True
        End Sub
    End Class

    ''' <summary>The calendar a C1DateEdit drops down.</summary>
    Public Class DropDownCalendar
        Inherits MonthCalendar
        ''' <summary>
        ''' DayNameLength is stored but does not change the MonthCalendar's day names in this stub.
        ''' </summary>
        Public Property DayNameLength As Integer
        Private _minDate As Date = Date.MinValue
        Public Sub New()
            MyBase.New()
            MaxSelectionCount = 1
        End Sub

        ''' <summary>As C1's calendar: any date, DateTime.MinValue by default. The MonthCalendar
        ''' below it starts no earlier than its own first date (1753).</summary>
        Public Shadows Property MinDate As Date
            Get
                Return _minDate
            End Get
            Set(value As Date)
                _minDate = value
                MyBase.MinDate = If(value < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, value)
            End Set
        End Property
    End Class

    ''' <summary>A date box. Value is a Date, or DBNull when empty.</summary>
    Public Class C1DateEdit
        Inherits C1DropDownControl

        Private _calendar As DropDownCalendar
        Private _popup As ToolStripDropDown

        Public Sub New()
            MyBase.New()
            DataType = GetType(Date)
            FormatType = FormatTypeEnum.ShortDate
            VisibleButtons = DropDownControlButtonFlags.DropDown
        End Sub

        Public ReadOnly Property Calendar As DropDownCalendar
            Get
                If _calendar Is Nothing Then
                    _calendar = New DropDownCalendar()
                    AddHandler _calendar.DateSelected, AddressOf CalendarDateSelected
                End If
                Return _calendar
            End Get
        End Property

        Protected Overrides Function HasDropDown() As Boolean
            Return True
        End Function

        Protected Overrides Function EmptyValue() As Object
            Return Date.Today
        End Function

        Private Function IsTimeOnly(ft As FormatTypeEnum) As Boolean
            Return ft = FormatTypeEnum.LongTime
        End Function

        ''' <summary>The .NET format string for a date format type.</summary>
        Private Function Pattern(fi As FormatInfo) As String
            Dim cf As String = EffectiveCustomFormat(fi)
            Select Case EffectiveFormatType(fi)
                Case FormatTypeEnum.LongDate, FormatTypeEnum.LongDateDayOfWeek, FormatTypeEnum.LongDateShort
                    Return "D"
                Case FormatTypeEnum.YearMonthDay
                    Return "yyyy/MM/dd"
                Case FormatTypeEnum.ShortDateLongTime
                    Return "G"
                Case FormatTypeEnum.LongDateShortTime
                    Return "f"
                Case FormatTypeEnum.LongTime
                    Return "T"
                Case FormatTypeEnum.ShortMonthShortYearString
                    Return "MMM yy"
                Case FormatTypeEnum.CustomFormat, FormatTypeEnum.UserDefined, FormatTypeEnum.UserDefinedFormat
                    If cf.Length > 0 Then Return cf
                    Return "d"
                Case Else
                    Return "d"
            End Select
        End Function

        Protected Overrides Function Normalize(v As Object) As Object
            If v Is Nothing OrElse Convert.IsDBNull(v) Then Return DBNull.Value
            If TypeOf v Is Date Then Return v
            If TypeOf v Is String Then
                Dim r As Object = Nothing
                If ParseText(DirectCast(v, String), r) Then Return r
                Return DBNull.Value
            End If
            Try
                Return Convert.ToDateTime(v)
            Catch ex As Exception
                Return DBNull.Value
            End Try
        End Function

        Protected Overrides Function ParseText(text As String, ByRef result As Object) As Boolean
            Dim s As String = text.Trim()
            If s.Length = 0 OrElse s = EffectiveNullText(DisplayFormat).Trim() Then
                result = DBNull.Value
                Return True
            End If
            Dim cul As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
            Dim d As Date
            Dim ok As Boolean = Date.TryParseExact(s, Pattern(DisplayFormat), cul, System.Globalization.DateTimeStyles.AllowWhiteSpaces, d) OrElse
                Date.TryParseExact(s, Pattern(EditFormat), cul, System.Globalization.DateTimeStyles.AllowWhiteSpaces, d) OrElse
                Date.TryParse(s, cul, System.Globalization.DateTimeStyles.AllowWhiteSpaces, d) OrElse
                Date.TryParse(s, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.AllowWhiteSpaces, d)
            If Not ok Then
                ' Digits only: MMddyyyy or MMddyy as typed in a short date.
                Dim digits As String = s.Replace("/", "").Replace("-", "")
                If digits.Length = 8 OrElse digits.Length = 6 Then
                    ok = Date.TryParseExact(digits, If(digits.Length = 8, "MMddyyyy", "MMddyy"), cul, System.Globalization.DateTimeStyles.None, d)
                End If
            End If
            If Not ok Then Return False
            If IsTimeOnly(EffectiveFormatType(DisplayFormat)) Then
                ' A time alone keeps the date the value had.
                Dim old As Object = StoredValue
                Dim day As Date = If(TypeOf old Is Date, DirectCast(old, Date).Date, Date.Today)
                d = day.Add(d.TimeOfDay)
            End If
            result = d
            Return True
        End Function

        Protected Overrides Function FormatDisplay(v As Object) As String
            If Convert.IsDBNull(v) Then Return EffectiveNullText(DisplayFormat)
            Return DirectCast(v, Date).ToString(Pattern(DisplayFormat))
        End Function

        Protected Overrides Function FormatEdit(v As Object) As String
            If Convert.IsDBNull(v) Then Return ""
            Return DirectCast(v, Date).ToString(Pattern(EditFormat))
        End Function

        Protected Overrides Sub StepValue(direction As Integer)
            Dim cur As Object = Value
            Value = If(TypeOf cur Is Date, DirectCast(cur, Date), Date.Today).AddDays(direction)
        End Sub

        Protected Overrides Sub OpenDropDown()
            Commit()
            Dim cur As Object = Value
            Dim cal As DropDownCalendar = Calendar
            Dim d As Date = If(TypeOf cur Is Date, DirectCast(cur, Date).Date, Date.Today)
            If d < DirectCast(cal, MonthCalendar).MinDate Then d = DirectCast(cal, MonthCalendar).MinDate
            If d > cal.MaxDate Then d = cal.MaxDate
            cal.SetDate(d)
            If _popup Is Nothing Then
                _popup = New ToolStripDropDown()
                Dim host As New ToolStripControlHost(cal) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = True}
                _popup.Padding = Padding.Empty
                _popup.Items.Add(host)
            End If
            _popup.Show(Me, New Point(0, Height))
            cal.Focus()
        End Sub

        Private Sub CalendarDateSelected(sender As Object, e As DateRangeEventArgs)
            Dim cur As Object = Value
            Dim t As TimeSpan = If(TypeOf cur Is Date, DirectCast(cur, Date).TimeOfDay, TimeSpan.Zero)
            Value = e.Start.Date.Add(t)
            If _popup IsNot Nothing Then _popup.Close()
            Focus()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _popup IsNot Nothing Then
                _popup.Dispose()
                _popup = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
