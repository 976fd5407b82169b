' Stand-in for ComponentOne's report engine C1.Win.FlexReport (C1FlexReport, its fields TextField,
' ImageField and CustomFields.SuperLabel) and the C1.Framework enum the schedule designer sets.
' A report layout (.FLXR) is here a small XML file:
'   <Reports><Report Name="..."><Field Name="..." Type="Text|Image|SuperLabel" Left="" Top=""
'   Width="" Height="" Text="" /></Report></Reports>   (positions in twips, 1440 to the inch)
' Load reads it; Render puts each field's text into a C1PrintDocument at the field's place, so
' the document's text lines show the fields top to bottom; Print prints that document.
Namespace C1.Win.FlexReport

    Public Enum FieldAlignEnum
        LeftTop = 0
        LeftMiddle = 1
        LeftBottom = 2
        CenterTop = 3
        CenterMiddle = 4
        CenterBottom = 5
        RightTop = 6
        RightMiddle = 7
        RightBottom = 8
        General = 9
    End Enum

    Public Enum AutoSizeBehavior
        None = 0
        CanGrow = 1
        CanShrink = 2
        CanGrowAndShrink = 3
    End Enum

    ''' <summary>A field's font, changed in place (Font.Size = 14, Font.Bold = True).</summary>
    Public Class FieldFont
        Public Property Name As String = "Arial"
        Public Property Size As Single = 10
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
    End Class

    Public Class FieldBase
        Public Property Name As String = ""
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property Visible As Boolean = True
        Public Property Section As String = ""
        ''' <summary>What the field shows as text.</summary>
        Friend Overridable Function DisplayText() As String
            Return ""
        End Function
    End Class

    Public Class TextField
        Inherits FieldBase
        Public Property Text As String = ""
        Public Property Font As New FieldFont
        Public Property Align As FieldAlignEnum = FieldAlignEnum.LeftTop
        Public Property ForeColor As Color = Color.Black
        Public Property AutoHeight As AutoSizeBehavior = AutoSizeBehavior.None
        Friend Overrides Function DisplayText() As String
            Return Text
        End Function
    End Class

    ''' <summary>
    ''' Render puts nothing on the page for an ImageField in this stub, because it has no text to
    ''' show, while FlexReport draws the field's Picture.
    ''' </summary>
    Public Class ImageField
        Inherits FieldBase
        Public Property Picture As Object
    End Class

    Public Class FieldCollection
        Inherits System.Collections.ObjectModel.Collection(Of FieldBase)
        ''' <summary>The field of that name (any case), or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As FieldBase
            Get
                For Each f As FieldBase In Me
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Class C1FlexReport
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private _definition As String = ""
        Private _document As Global.C1.C1Preview.C1PrintDocument

        Public Property ReportName As String = ""
        Public ReadOnly Property Fields As New FieldCollection

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>The layout as XML text; setting it (non-empty) reads the report named by ReportName.</summary>
        Public Property ReportDefinition As String
            Get
                Return _definition
            End Get
            Set(ByVal value As String)
                _definition = If(value, "")
                If _definition.Trim().Length > 0 Then
                    Try
                        ReadLayout(System.Xml.Linq.XDocument.Parse(_definition), ReportName)
                    Catch ex As Exception
                        ' Not a layout this stand-in reads: the fields stay as they are.
                    End Try
                End If
            End Set
        End Property

        ''' <summary>Reads the report of that name from a layout file.</summary>
        Public Sub Load(ByVal fileName As String, ByVal reportName As String)
            Dim path As String = fileName
            If Not System.IO.File.Exists(path) Then path = fileName.Replace("\"c, "/"c)
            If Not System.IO.File.Exists(path) Then Throw New System.IO.FileNotFoundException("Report file not found: " & fileName, fileName)
            Dim xml As String = System.IO.File.ReadAllText(path)
            ReadLayout(System.Xml.Linq.XDocument.Parse(xml), reportName)
            _definition = xml
        End Sub

        Private Sub ReadLayout(ByVal doc As System.Xml.Linq.XDocument, ByVal reportName As String)
            Dim rep As System.Xml.Linq.XElement = Nothing
            For Each r In doc.Descendants("Report")
                If rep Is Nothing AndAlso (String.IsNullOrEmpty(reportName) OrElse
                    String.Equals(CStr(r.Attribute("Name")), reportName, StringComparison.OrdinalIgnoreCase)) Then rep = r
            Next
            If rep Is Nothing Then Throw New ArgumentException("Report '" & reportName & "' not found in the layout.")
            Me.ReportName = If(CStr(rep.Attribute("Name")), reportName)
            Fields.Clear()
            _document = Nothing
            For Each f In rep.Elements("Field")
                Dim field As FieldBase
                Select Case If(CStr(f.Attribute("Type")), "Text").ToLowerInvariant()
                    Case "image" : field = New ImageField
                    Case "superlabel" : field = New CustomFields.SuperLabel With {.Text = If(CStr(f.Attribute("Text")), "")}
                    Case Else : field = New TextField With {.Text = If(CStr(f.Attribute("Text")), "")}
                End Select
                field.Name = If(CStr(f.Attribute("Name")), "")
                field.Left = Twips(f, "Left")
                field.Top = Twips(f, "Top")
                field.Width = Twips(f, "Width")
                field.Height = Twips(f, "Height")
                field.Section = If(CStr(f.Attribute("Section")), "")
                Fields.Add(field)
            Next
        End Sub

        Private Shared Function Twips(ByVal f As System.Xml.Linq.XElement, ByVal name As String) As Double
            Dim v As Double
            Double.TryParse(If(CStr(f.Attribute(name)), "0"), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, v)
            Return v
        End Function

        Public ReadOnly Property IsRendered As Boolean
            Get
                Return _document IsNot Nothing
            End Get
        End Property

        ''' <summary>The document that Render made.</summary>
        Public ReadOnly Property Document As Global.C1.C1Preview.C1PrintDocument
            Get
                If _document Is Nothing Then Render()
                Return _document
            End Get
        End Property

        ''' <summary>Puts the visible fields' texts into a new document at their places.</summary>
        Public Sub Render()
            Dim doc As New Global.C1.C1Preview.C1PrintDocument
            doc.StartDoc()
            For Each f As FieldBase In Fields
                If Not f.Visible Then Continue For
                Dim text As String = f.DisplayText()
                If String.IsNullOrEmpty(text) Then Continue For
                ' Only the field's position, width and text reach the document. Font, Align,
                ' ForeColor, AutoHeight and Section have no effect in this stub, while FlexReport
                ' formats and lays out each field by them within its report section.
                doc.RenderDirectText(f.Left / 1440.0, f.Top / 1440.0, text, f.Width / 1440.0)
            Next
            doc.EndDoc()
            _document = doc
        End Sub

        Public Function GetText() As String
            Return Document.GetText()
        End Function
        Public Function GetLines() As String()
            Return Document.GetLines()
        End Function

        Public Sub Print()
            Render()
            _document.Print()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace C1.Win.FlexReport.CustomFields

    ''' <summary>A field showing HTML text; shown here with the tags taken out.</summary>
    Public Class SuperLabel
        Inherits Global.C1.Win.FlexReport.FieldBase
        Public Property Text As String = ""
        Public Property AutoHeight As Global.C1.Win.FlexReport.AutoSizeBehavior = Global.C1.Win.FlexReport.AutoSizeBehavior.None
        Friend Overrides Function DisplayText() As String
            Dim s As String = If(Text, "")
            s = System.Text.RegularExpressions.Regex.Replace(s, "<(head|style|script)[^>]*>.*?</\1>", "",
                System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Singleline)
            s = System.Text.RegularExpressions.Regex.Replace(s, "\r?\n", " ")
            s = System.Text.RegularExpressions.Regex.Replace(s, "<\s*(br|/p|/div|/tr|/h[1-6]|/li)\b[^>]*>", vbLf,
                System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            s = System.Text.RegularExpressions.Regex.Replace(s, "<[^>]*>", "")
            Return System.Net.WebUtility.HtmlDecode(s).Trim()
        End Function
    End Class

End Namespace

Namespace C1.Framework

    Public Enum AutoSizeElement
        None = 0
        Width = 1
        Height = 2
        Both = 3
    End Enum

End Namespace
