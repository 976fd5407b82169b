' Stand-in for ComponentOne's print document model (C1.C1Preview), part 2: the enums, Unit,
' LineDef, Style (with its offsets, borders and grid lines), PageLayout and PageNumberingChange.
' They keep what the program sets; only the text alignment is read back (by RenderTable).
Namespace C1.C1Preview

    Public Enum AlignHorzEnum
        Left = 0
        Center = 1
        Right = 2
        Justify = 3
        Near = 4
        Far = 5
    End Enum
    Public Enum AlignVertEnum
        Top = 0
        Center = 1
        Bottom = 2
        Justify = 3
    End Enum
    Public Enum BreakEnum
        None = 0
        Line = 1
        Column = 2
        Page = 3
    End Enum
    Public Enum PageBreakBehaviorEnum
        [Default] = 0
        MustBreak = 1
        NeverBreak = 2
    End Enum
    Public Enum TableHeaderEnum
        None = 0
        Page = 1
        Column = 2
        All = 3
        Repeat = 4
    End Enum
    Public Enum TableSizingModeEnum
        Auto = 0
        Fixed = 1
        Proportional = 2
        Star = 3
        Stretch = 4
        Compound = 5
        Weighted = 6
    End Enum
    Public Enum UnitTypeEnum
        Document = 0
        Inch = 1
        Mm = 2
        Cm = 3
        Point = 4
        Pixel = 5
        Twips = 6
        Percent = 7
        Auto = 8
    End Enum
    Public Enum PageNumberingChangeModeEnum
        None = 0
        [Set] = 1
        SetValue = 2
        Restart = 3
        PageIndex = 4
        FirstPage = 5
        ChangeFromThisPage = 6
        AtBreak = 7
    End Enum

    ''' <summary>A length: a number and its unit ("1pt", ".3in", "2mm", 1.5 = inches).</summary>
    Public Class Unit
        Public ReadOnly Property Value As Double
        Public ReadOnly Property Units As UnitTypeEnum

        Public Shared ReadOnly Property Auto As New Unit(0, UnitTypeEnum.Auto)
        Public Shared ReadOnly Property Empty As New Unit(0, UnitTypeEnum.Document)

        Public Sub New(ByVal value As Double, ByVal units As UnitTypeEnum)
            Me.Value = value
            Me.Units = units
        End Sub
        Public Sub New(ByVal value As Double)
            Me.New(value, UnitTypeEnum.Document)
        End Sub
        Public Sub New(ByVal text As String)
            Dim s As String = If(text, "").Trim().ToLowerInvariant()
            If s = "" OrElse s = "auto" Then
                Units = UnitTypeEnum.Auto
                Return
            End If
            Dim suffixes As String() = {"twips", "twip", "in", "mm", "cm", "pt", "px", "%", "doc"}
            Dim kinds As UnitTypeEnum() = {UnitTypeEnum.Twips, UnitTypeEnum.Twips, UnitTypeEnum.Inch, UnitTypeEnum.Mm,
                UnitTypeEnum.Cm, UnitTypeEnum.Point, UnitTypeEnum.Pixel, UnitTypeEnum.Percent, UnitTypeEnum.Document}
            Units = UnitTypeEnum.Document
            For i As Integer = 0 To suffixes.Length - 1
                If s.EndsWith(suffixes(i)) Then
                    Units = kinds(i)
                    s = s.Substring(0, s.Length - suffixes(i).Length).Trim()
                    Exit For
                End If
            Next
            Dim v As Double
            Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, v)
            Value = v
        End Sub

        ''' <summary>The length in inches (the document's own unit is the inch).</summary>
        Public Function ToInches() As Double
            Select Case Units
                Case UnitTypeEnum.Mm : Return Value / 25.4
                Case UnitTypeEnum.Cm : Return Value / 2.54
                Case UnitTypeEnum.Point : Return Value / 72
                Case UnitTypeEnum.Pixel : Return Value / 96
                Case UnitTypeEnum.Twips : Return Value / 1440
                Case UnitTypeEnum.Auto, UnitTypeEnum.Percent : Return 0
                Case Else : Return Value
            End Select
        End Function

        Friend Shared Function FromObject(ByVal o As Object) As Unit
            If o Is Nothing Then Return Nothing
            If TypeOf o Is Unit Then Return DirectCast(o, Unit)
            If TypeOf o Is String Then Return New Unit(DirectCast(o, String))
            Return New Unit(Convert.ToDouble(o, Globalization.CultureInfo.InvariantCulture))
        End Function

        Public Shared Widening Operator CType(ByVal text As String) As Unit
            Return New Unit(text)
        End Operator
        Public Shared Widening Operator CType(ByVal value As Double) As Unit
            Return New Unit(value)
        End Operator

        Public Overrides Function ToString() As String
            Select Case Units
                Case UnitTypeEnum.Auto : Return "auto"
                Case UnitTypeEnum.Inch : Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & "in"
                Case UnitTypeEnum.Mm : Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & "mm"
                Case UnitTypeEnum.Cm : Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & "cm"
                Case UnitTypeEnum.Point : Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & "pt"
                Case UnitTypeEnum.Pixel : Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & "px"
                Case UnitTypeEnum.Twips : Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & "twips"
                Case UnitTypeEnum.Percent : Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & "%"
                Case Else : Return Value.ToString(Globalization.CultureInfo.InvariantCulture)
            End Select
        End Function
    End Class

    ''' <summary>A line's width and colour (borders, grid lines, drawn lines).</summary>
    Public Class LineDef
        Public ReadOnly Property Width As Unit
        Public ReadOnly Property Color As Color

        Public Shared ReadOnly Property [Default] As New LineDef("1pt", Color.Black)
        Public Shared ReadOnly Property DefaultBold As New LineDef("2pt", Color.Black)
        Public Shared ReadOnly Property Empty As New LineDef("0pt", Color.Transparent)

        Public Sub New()
            Me.New("1pt", Color.Black)
        End Sub
        Public Sub New(ByVal width As Unit, ByVal color As Color)
            Me.Width = width
            Me.Color = color
        End Sub
        Public Sub New(ByVal color As Color, ByVal width As Unit)
            Me.New(width, color)
        End Sub
        ''' <summary>
        ''' The dash style is ignored here and the line keeps only its width and colour, whereas a
        ''' ComponentOne LineDef keeps the dash style it is given.
        ''' </summary>
        Public Sub New(ByVal width As Unit, ByVal color As Color, ByVal dashStyle As Drawing2D.DashStyle)
            Me.New(width, color)
        End Sub
    End Class

    ''' <summary>Four sides of spacing or padding.</summary>
    Public Class Offsets
        Public Property Left As Unit = Unit.Empty
        Public Property Top As Unit = Unit.Empty
        Public Property Right As Unit = Unit.Empty
        Public Property Bottom As Unit = Unit.Empty
        Public Property All As Unit
            Get
                Return Left
            End Get
            Set(ByVal value As Unit)
                Left = value : Top = value : Right = value : Bottom = value
            End Set
        End Property
    End Class

    Public Class Borders
        Public Property Left As LineDef
        Public Property Top As LineDef
        Public Property Right As LineDef
        Public Property Bottom As LineDef
        Public Property All As LineDef
            Get
                Return Left
            End Get
            Set(ByVal value As LineDef)
                Left = value : Top = value : Right = value : Bottom = value
            End Set
        End Property
    End Class

    Public Class GridLines
        Inherits Borders
        Public Property Horz As LineDef
        Public Property Vert As LineDef
        Public Shadows Property All As LineDef
            Get
                Return Left
            End Get
            Set(ByVal value As LineDef)
                MyBase.All = value
                Horz = value : Vert = value
            End Set
        End Property
    End Class

    Public Class StyleCollection
        Inherits System.Collections.ObjectModel.Collection(Of Style)
        Public Shadows Function Add() As Style
            Dim s As New Style
            MyBase.Add(s)
            Return s
        End Function
    End Class

    ''' <summary>How an object looks. The text alignment is remembered with whether it was set,
    ''' so a cell, row, column and table can be asked in turn.</summary>
    Public Class Style
        Private _horz As AlignHorzEnum = AlignHorzEnum.Left
        Friend HorzSet As Boolean

        Public Property FontName As String = "Arial"
        Public Property FontSize As Single = 10
        Public Property FontBold As Boolean
        Public Property FontItalic As Boolean
        Public Property FontUnderline As Boolean
        Public Property FontStrikeout As Boolean
        Public Property TextColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property TextAlignVert As AlignVertEnum = AlignVertEnum.Top
        Public Property WordWrap As Boolean = True
        Public Property LineSpacing As Single = 100
        Public Property MeasureTrailingSpaces As Boolean
        Public Property BackgroundImage As Image
        Public ReadOnly Property Spacing As New Offsets
        Public ReadOnly Property Padding As New Offsets
        Public ReadOnly Property Borders As New Borders
        Public ReadOnly Property GridLines As New GridLines
        Public ReadOnly Property Children As New StyleCollection

        Public Property TextAlignHorz As AlignHorzEnum
            Get
                Return _horz
            End Get
            Set(ByVal value As AlignHorzEnum)
                _horz = value
                HorzSet = True
            End Set
        End Property

        Public Property Font As Font
            Get
                Dim fs As FontStyle = FontStyle.Regular
                If FontBold Then fs = fs Or FontStyle.Bold
                If FontItalic Then fs = fs Or FontStyle.Italic
                If FontUnderline Then fs = fs Or FontStyle.Underline
                If FontStrikeout Then fs = fs Or FontStyle.Strikeout
                Return New Font(FontName, If(FontSize > 0, FontSize, 10), fs)
            End Get
            Set(ByVal value As Font)
                If value Is Nothing Then Return
                FontName = value.Name
                FontSize = value.SizeInPoints
                FontBold = value.Bold
                FontItalic = value.Italic
                FontUnderline = value.Underline
                FontStrikeout = value.Strikeout
            End Set
        End Property
    End Class

    Public Class PageNumberingChange
        Public Property Mode As PageNumberingChangeModeEnum
        Public Property Value As Integer
        Public Sub New()
        End Sub
        Public Sub New(ByVal mode As PageNumberingChangeModeEnum, ByVal value As Integer)
            Me.Mode = mode
            Me.Value = value
        End Sub
    End Class

    Public Class PageSettings
        Public Property LeftMargin As Unit = New Unit("1in")
        Public Property TopMargin As Unit = New Unit("1in")
        Public Property RightMargin As Unit = New Unit("1in")
        Public Property BottomMargin As Unit = New Unit("1in")
        Public Property Landscape As Boolean
        Public Property Width As Unit = New Unit("8.5in")
        Public Property Height As Unit = New Unit("11in")
        Public Property PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.Letter
    End Class

    ''' <summary>Page settings and what repeats on every page: header, footer, watermark.</summary>
    Public Class PageLayout
        Public Property PageSettings As New PageSettings
        Public Property PageHeader As RenderObject
        Public Property PageFooter As RenderObject
        Public Property Watermark As RenderObject
        Public Property Overlay As RenderObject
    End Class

End Namespace
