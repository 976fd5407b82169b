' Shows the stored photo of one part in a dialog and can print it. The constructor normalizes the
' part number. Load pads it, looks up the part's description for the label, and then queries
' PARTPIC, decoding the first row's PHOTO bytes into the picture box. Printing builds a page
' header from the label text and the same picture box image, previews it in a modal dialog, and
' then clears the document.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports C1.C1Preview
Imports C1.Win.C1Preview
Imports VistaDB.DDA
Imports VistaDB
Imports VistaDB.Provider
Public Class ViewPartPic
    ''' <summary>
    ''' Holds the part number. It is set by New and padded in Load before LoadPartsImage queries
    ''' with it, so the query sees the padded form.
    ''' </summary>
    Private cPartNo As String

    Public Sub New(ByVal cPart As String)
        Me.InitializeComponent()
        ' Trimming and uppercasing the caller's value means, for example, " ab12 " is stored as
        ' "AB12".
        Me.cPartNo = cPart.ToString.Trim().ToUpper()
    End Sub

    Private Sub LoadPartsImage()
        Dim lFlag As Boolean = True
        Dim oAdapter As VistaDBDataAdapter = Nothing
        Dim ds As New DataSet
        Dim lNoImage As Boolean = False

        Cursor.Current = Cursors.WaitCursor
        ' The query is repeated after each error message until one pass runs without an exception
        ' or the user cancels, because lFlag is cleared only on those paths.
        Do While lFlag = True
            Try
                oAdapter = New VistaDBDataAdapter()
                ' The part number is passed through SysFunc.PrepareStr before being joined into
                ' the SQL text. Only the first returned row is read below.
                oAdapter.SelectCommand = New VistaDBCommand("SELECT * FROM PARTPIC WHERE PARTNO = " & SysFunc.PrepareStr(Me.cPartNo.ToString()), SysVar.TConn)
                oAdapter.Fill(ds, "PARTPIC")
                If ds.Tables("PARTPIC").Rows.Count > 0 Then
                    ' A null PHOTO sets lNoImage and leaves the loop, so the message after the
                    ' loop closes the form. When no row matches, lNoImage stays False and the form
                    ' stays open with an empty picture box.
                    If IsDBNull(ds.Tables("PARTPIC").Rows(0).Item("PHOTO")) = True Then
                        lNoImage = True
                        Exit Do
                    Else
                        Dim arr = CType(ds.Tables("PARTPIC").Rows(0).Item("PHOTO"), Byte())
                        Dim ms As New MemoryStream(arr)
                        Me.PBPart.Image = Nothing
                        ' Image.FromStream needs its stream for the image's lifetime, so the
                        ' picture box gets its own Bitmap copy, letting the decoded image and the
                        ' MemoryStream be disposed.
                        Using Img As Image = Image.FromStream(ms)
                            Me.PBPart.Image = New Bitmap(Img)
                        End Using
                        ms.Dispose()
                        arr = Nothing
                    End If
                End If
                lFlag = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Image Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFlag = False
                End If
            Finally
                ' Finally also runs when Exit Do leaves the loop, so each pass's command and
                ' adapter are disposed.
                If oAdapter IsNot Nothing Then oAdapter.SelectCommand.Dispose() : oAdapter.Dispose()
            End Try
        Loop
        Cursor.Current = Cursors.Default
        ds.Dispose()
        If lNoImage = True Then
            MsgBox("No Image on file for Part Number Selected", MsgBoxStyle.Information, "View Part Image")
            ' On a form shown with ShowDialog, setting DialogResult closes it.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Exit Sub
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Closes the dialog the same way as the no-image path in LoadPartsImage.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Exit Sub
    End Sub

    Private Sub ViewPartPic_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cPartNo = Nothing
        GC.Collect()
    End Sub

    Private Sub ViewPartPic_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter becomes a Tab and moves focus forward. Suppressing the key keeps Enter from
            ' also acting on the form.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub ViewPartPic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.PBPart, "Part Item Image")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit View Parts Image Screen")

        ' The part number is padded through SysFunc.FillInSpace to width 20 before the description
        ' lookup and the image query. The label trims it again.
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        Me.LblPart.Text = cPartNo.ToString.Trim & "    " & DBFOpen.ReturnNameOrDecription("PARTS", "PARTNO", cPartNo.ToString(), "DESCRIPT", "").ToString.Trim

        Me.LoadPartsImage()

        Cursor.Current = Cursors.Default
    End Sub

#Region "Report Objects"

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim PVN As PreviewNew
        Cursor.Current = Cursors.WaitCursor
        ' MakeHeader clears and rebuilds Pdoc on every click, so repeated prints do not stack
        ' content. Pdoc is cleared again after the preview closes.
        Me.MakeHeader()
        Me.Pdoc.Generate()
        PVN = New PreviewNew(Me.Pdoc, "Print Part Image", False)
        PVN.ShowDialog(Me)
        PVN.Dispose()
        Me.Pdoc.Clear()
        GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MakeHeader()
        Dim cDir As String
        Me.Pdoc.Clear()
        Me.Pdoc.AllowNonReflowableDocs = True
        Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".35in"
        ' Create title header
        Dim header As New RenderTable(Me.Pdoc)
        Me.Pdoc.PageLayout.PageHeader = header
        header.Style.Borders.Bottom = LineDef.Default
        header.Style.Spacing.Bottom = ".5mm"
        ' Fill header with data
        header.Cols(0).SizingMode = TableSizingModeEnum.Auto
        header.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Center
        header.Style.MeasureTrailingSpaces = True
        ' Row 0 is marked as a page-level table header.
        header.RowGroups(0, 1).Header = TableHeaderEnum.Page
        'row header
        header.Cells(0, 0).Text = Me.LblPart.Text.ToString.Trim()
        header.Cells(0, 0).Style.FontSize = 10
        header.Cells(0, 0).Style.FontBold = True
        ' The title spans rows 0 to 4. Rows 5 and 6 hold blank text as spacing, and the image goes
        ' in row 7.
        header.Cells(0, 0).SpanRows = 5
        header.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left

        header.Cells(5, 0).Text = "  "
        header.Cells(6, 0).Text = "  "


        cDir = SysFunc.ReturnUserDataPath().ToString()

        ' Uses whatever image the picture box holds at print time, drawn at a fixed 25cm by 19cm
        ' whatever the photo's proportions.
        Dim ImageFile As New RenderImage With {.Image = Me.PBPart.Image}
        ImageFile.Height = "25cm"
        ImageFile.Width = "19cm"


        With header
            .Cells(7, 0).RenderObject = ImageFile
            .Cells(7, 0).SpanRows = 15
        End With

    End Sub
#End Region
End Class
