' Stand-ins for ComponentOne's preview controls: C1.Win.C1Preview.C1PrintPreviewControl (with its
' PreviewPane and ToolBars) and C1.Win.FlexViewer.C1FlexViewer. Both show the document's text
' lines in a read-only multiline TextBox with a monospace font. The tool bar's File buttons work:
' Print prints the document, Save exports its text to a file.
Namespace C1.Win.C1Preview

    Public Enum ZoomModeEnum
        [Default] = 0
        ActualSize = 1
        PageWidth = 2
        WholePage = 3
        PageLevel = 4
        Custom = 5
    End Enum

    Public Enum ImageSetEnum
        Classic = 0
        XpStyle = 1
        Office2007 = 2
        Office2013 = 3
        Office2016 = 4
    End Enum

    ''' <summary>The page area of the preview control; here it only keeps its settings.</summary>
    Public Class C1PreviewPane
        Implements System.ComponentModel.ISupportInitialize
        Friend Owner As C1PrintPreviewControl
        ''' <summary>
        ''' Zoom mode and factor are only stored and change nothing here, while the real pane scales
        ''' the pages it shows.
        ''' </summary>
        Public Property ZoomMode As ZoomModeEnum = ZoomModeEnum.Default
        Public Property ZoomFactor As Double = 1.0
        Public Property BorderStyle As BorderStyle = BorderStyle.None
        Public Property IntegrateExternalTools As Boolean
        Public Property TabIndex As Integer
        Public Property Document As Object
            Get
                Return Owner.Document
            End Get
            Set(ByVal value As Object)
                Owner.Document = value
            End Set
        End Property
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FileToolBar
        Public ReadOnly Property Open As New ToolStripButton("Open")
        Public ReadOnly Property Save As New ToolStripButton("Save")
        Public ReadOnly Property PageSetup As New ToolStripButton("Page Setup")
        Public ReadOnly Property Print As New ToolStripButton("Print")
        Public ReadOnly Property Reflow As New ToolStripButton("Reflow")
    End Class
    Public Class NavigationToolBar
        Public ReadOnly Property GoFirst As New ToolStripButton
        Public ReadOnly Property GoLast As New ToolStripButton
        Public ReadOnly Property GoNext As New ToolStripButton
        Public ReadOnly Property GoPrev As New ToolStripButton
        Public ReadOnly Property HistoryNext As New ToolStripSplitButton
        Public ReadOnly Property HistoryPrev As New ToolStripSplitButton
        Public Property ToolTipPageNo As String
    End Class
    Public Class PageToolBar
        Public ReadOnly Property [Single] As New ToolStripButton
        Public ReadOnly Property Continuous As New ToolStripButton
        Public ReadOnly Property Facing As New ToolStripButton
        Public ReadOnly Property FacingContinuous As New ToolStripButton
    End Class
    Public Class TextToolBar
        Public ReadOnly Property Find As New ToolStripButton
        Public ReadOnly Property Hand As New ToolStripButton
        Public ReadOnly Property SelectText As New ToolStripButton
    End Class
    Public Class ZoomToolBar
        Public ReadOnly Property ZoomIn As New ToolStripButton
        Public ReadOnly Property ZoomOut As New ToolStripButton
        Public ReadOnly Property ZoomTool As New ToolStripSplitButton
        Public ReadOnly Property ZoomInTool As New ToolStripMenuItem("Zoom In Tool")
        Public ReadOnly Property ZoomOutTool As New ToolStripMenuItem("Zoom Out Tool")
        Public Property ToolTipZoomFactor As String
    End Class
    Public Class PreviewToolBars
        Public ReadOnly Property File As New FileToolBar
        Public ReadOnly Property Navigation As New NavigationToolBar
        Public ReadOnly Property Page As New PageToolBar
        Public ReadOnly Property Text As New TextToolBar
        Public ReadOnly Property Zoom As New ZoomToolBar
    End Class

    ''' <summary>Shows a C1PrintDocument (or a rendered C1FlexReport) as text lines.</summary>
    Public Class C1PrintPreviewControl
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        ' The text the last preview showed, for whoever checks a report after its window closed.
        Public Shared Property LastShownText As String = ""

        Private ReadOnly _box As New TextBox
        Private ReadOnly _strip As New ToolStrip
        Private ReadOnly _pane As New C1PreviewPane
        Private ReadOnly _bars As New PreviewToolBars
        Private _document As Object

        Public Sub New()
            _pane.Owner = Me
            _box.Multiline = True
            _box.ReadOnly = True
            _box.WordWrap = False
            _box.ScrollBars = ScrollBars.Both
            _box.Font = New Font(FontFamily.GenericMonospace, 9)
            _box.BackColor = Color.White
            _box.Dock = DockStyle.Fill
            _box.Name = "PreviewText"
            _strip.Dock = DockStyle.Top
            ' Only Print and Save are put on the strip and wired; the other tool bar buttons exist
            ' as objects but appear nowhere and do nothing, unlike the real control's working
            ' navigation, page, text and zoom tools.
            _strip.Items.AddRange(New ToolStripItem() {_bars.File.Print, _bars.File.Save})
            AddHandler _bars.File.Print.Click, AddressOf PrintClick
            AddHandler _bars.File.Save.Click, AddressOf SaveClick
            ' The text is for reading: entering the box leaves it unselected.
            AddHandler _box.GotFocus, Sub() If _box.IsHandleCreated Then _box.BeginInvoke(New MethodInvoker(Sub() _box.Select(0, 0)))
            Controls.Add(_box)
            Controls.Add(_strip)
        End Sub

        Public ReadOnly Property PreviewPane As C1PreviewPane
            Get
                Return _pane
            End Get
        End Property
        Public ReadOnly Property ToolBars As PreviewToolBars
            Get
                Return _bars
            End Get
        End Property
        Public Property ImageSet As ImageSetEnum = ImageSetEnum.Office2016
        Public Property NavigationPanelVisible As Boolean

        ''' <summary>The text box that shows the document's lines.</summary>
        Public ReadOnly Property TextBox As TextBox
            Get
                Return _box
            End Get
        End Property

        Public Property Document As Object
            Get
                Return _document
            End Get
            Set(ByVal value As Object)
                If TypeOf _document Is Global.C1.C1Preview.C1PrintDocument Then
                    RemoveHandler DirectCast(_document, Global.C1.C1Preview.C1PrintDocument).Generated, AddressOf DocumentGenerated
                End If
                _document = value
                If TypeOf _document Is Global.C1.C1Preview.C1PrintDocument Then
                    AddHandler DirectCast(_document, Global.C1.C1Preview.C1PrintDocument).Generated, AddressOf DocumentGenerated
                End If
                RefreshText()
            End Set
        End Property

        Private Sub DocumentGenerated(ByVal sender As Object, ByVal e As EventArgs)
            If Not IsDisposed Then RefreshText()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso TypeOf _document Is Global.C1.C1Preview.C1PrintDocument Then
                RemoveHandler DirectCast(_document, Global.C1.C1Preview.C1PrintDocument).Generated, AddressOf DocumentGenerated
            End If
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>Reads the document's lines again into the text box.</summary>
        Public Sub RefreshText()
            Dim lines As String() = New String() {}
            If TypeOf _document Is Global.C1.C1Preview.C1PrintDocument Then
                lines = DirectCast(_document, Global.C1.C1Preview.C1PrintDocument).GetLines()
            ElseIf TypeOf _document Is Global.C1.Win.FlexReport.C1FlexReport Then
                lines = DirectCast(_document, Global.C1.Win.FlexReport.C1FlexReport).GetLines()
            End If
            ' The document appears as plain text lines rather than as rendered pages as in the
            ' real preview.
            _box.Lines = lines
            _box.Select(0, 0)
            LastShownText = String.Join(Environment.NewLine, lines)
        End Sub

        Private Sub PrintClick(ByVal sender As Object, ByVal e As EventArgs)
            If TypeOf _document Is Global.C1.C1Preview.C1PrintDocument Then
                DirectCast(_document, Global.C1.C1Preview.C1PrintDocument).Print()
            ElseIf TypeOf _document Is Global.C1.Win.FlexReport.C1FlexReport Then
                DirectCast(_document, Global.C1.Win.FlexReport.C1FlexReport).Print()
            End If
        End Sub

        Private Sub SaveClick(ByVal sender As Object, ByVal e As EventArgs)
            Using dlg As New SaveFileDialog
                dlg.Filter = "Text (*.txt)|*.txt|All files (*.*)|*.*"
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                ' Writes the shown text lines as a plain text file, whereas the real Save button
                ' saves the document itself.
                System.IO.File.WriteAllLines(dlg.FileName, _box.Lines)
            End Using
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace C1.Win.FlexViewer

    ''' <summary>Shows a report (C1FlexReport, rendered here if need be) or a print document as text.</summary>
    Public Class C1FlexViewer
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _view As New Global.C1.Win.C1Preview.C1PrintPreviewControl
        Private _source As Object

        Public Sub New()
            _view.Dock = DockStyle.Fill
            Controls.Add(_view)
        End Sub

        Public Property DocumentSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                If TypeOf value Is Global.C1.Win.FlexReport.C1FlexReport Then
                    Dim rep = DirectCast(value, Global.C1.Win.FlexReport.C1FlexReport)
                    If Not rep.IsRendered Then rep.Render()
                End If
                _view.Document = value
            End Set
        End Property

        ''' <summary>The text box that shows the lines.</summary>
        Public ReadOnly Property TextBox As TextBox
            Get
                Return _view.TextBox
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
