''' <summary>
''' Shows a captured bitmap under a given caption and lays it out as one landscape page with
''' 0.3-inch margins. In print mode, Load hides the form, builds the page, clicks the viewer's Print
''' button and closes the form; otherwise the page is only built for viewing. Closing releases the
''' document.
''' </summary>
Public Class PrScreen
    Dim cHeader As String
    Dim gForm As Bitmap
    Dim lPrint As Boolean
    Public Sub New(ByVal gScr As Bitmap, cHead As String, lP As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        gForm = gScr
        cHeader = cHead.ToString()
        lPrint = lP
    End Sub

    Private Sub PrScreen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Pdoc.Clear()
        Pdoc.Dispose()
        Pdoc = Nothing
        gForm = Nothing
        cHeader = Nothing
        lPrint = False
    End Sub

    Private Sub PrScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = cHeader.ToString()
        PBox.Image = gForm
        If lPrint Then
            Me.Hide()
            ' Lets the hide be processed before the page is built and printed.
            System.Windows.Forms.Application.DoEvents()
            PrintScreen()
            ' Relies on PrintScreen having built the page before the button is clicked.
            C1PInv.ToolBars.File.Print.PerformClick()
            Me.Close()

        Else
            PrintScreen()
        End If
    End Sub


    Private Sub PrintScreen()
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.StartDoc()
        ' Places the image 0.3 in from the left and top, in a 9 by 7.8 inch box.
        Pdoc.RenderDirectImage(0.3, 0.3, PBox.Image, 9, 7.8, Pdoc.Style)
        Pdoc.EndDoc()
    End Sub

End Class
