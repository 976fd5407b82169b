' Shows one stored document image in a print preview, for either a truck or a customer record.
' Load opens the matching table, finds the record by its id, writes its image field to a bitmap
' file in the user data folder, and then calls ViewRepDoc. ViewRepDoc uses MakeHeader to build a
' page whose header holds the record's description and the image read back from that file. The
' table stays open from Load until FormClosing, so MakeHeader can read the current record.
Option Compare Text
Imports System
Imports C1.C1Report
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports C1.C1Preview
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.DDA
Public Class PrDocView
    Inherits System.Windows.Forms.Form
    Private ReadOnly nDocId As Long
    Private ReadOnly cWhich As String
    ''' <summary>
    ''' Opened in Load and closed in FormClosing; MakeHeader reads the record that Find made
    ''' current.
    ''' </summary>
    Private TDOCTable As IVistaDBTable

    Private Sub PrDocView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TDOCTable.Close()
        TDOCTable.Dispose()
    End Sub

    Private Sub PrDocView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' "TRUCK" selects the TRDOC table and DOC.Bmp; any other value selects CUSTDOC and
        ' DOC2.Bmp.
        If cWhich.ToString.Trim.ToUpper = "TRUCK" Then
            TDOCTable = DBFOpen.OpenOneFile("TRDOC")
            ' The key is given as "DOCID:" plus the id; for id 42 it is "DOCID:42", looked up
            ' through the TRDOC_DOCID index. If no record matches, no preview is shown.
            If TDOCTable.Find("DOCID:" & nDocId, "TRDOC_DOCID", False, False) = True Then
                ' The old bitmap is deleted before the field is written, so a leftover file cannot
                ' be shown instead.
                If System.IO.File.Exists(SysFunc.ReturnUserDataPath().ToString + "DOC.Bmp") = True Then
                    System.IO.File.Delete(SysFunc.ReturnUserDataPath().ToString + "DOC.Bmp")
                End If
                ' The file must exist before ViewRepDoc, because MakeHeader loads the image from
                ' this path.
                TDOCTable.GetToFile("DocImage", SysFunc.ReturnUserDataPath().ToString + "DOC.Bmp")
                ViewRepDoc()

            End If
        Else
            TDOCTable = DBFOpen.OpenOneFile("CUSTDOC")
            If TDOCTable.Find("DOCID:" & nDocId, "CUSTDOC_DOCID", False, False) = True Then
                If System.IO.File.Exists(SysFunc.ReturnUserDataPath().ToString + "DOC2.Bmp") = True Then
                    System.IO.File.Delete(SysFunc.ReturnUserDataPath().ToString + "DOC2.Bmp")
                End If
                TDOCTable.GetToFile("DocImage", SysFunc.ReturnUserDataPath().ToString + "DOC2.Bmp")
                ViewRepDoc()

            End If
        End If

        ' Set whether or not the record was found; on a form shown with ShowDialog, this closes
        ' the form after Load.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' The preview is modal, so Pdoc is cleared only after the user closes it.
    ''' </summary>
    Private Sub ViewRepDoc()

        Cursor.Current = Cursors.WaitCursor
        MakeHeader()
        Pdoc.Generate()
        Dim Prvw As New PreviewNew(Pdoc, "Print Document", False)
        Prvw.ShowDialog(Me)
        Prvw.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Cursor.Current = Cursors.Default

    End Sub
    Private Sub MakeHeader()
        Pdoc.Clear()
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".35in"

        Dim RndTab As New RenderTable(Pdoc)

        Pdoc.PageLayout.PageHeader = RndTab
        RndTab.Style.Borders.Bottom = LineDef.Default
        RndTab.Style.Spacing.Bottom = ".5mm"
        RndTab.Cols(0).SizingMode = TableSizingModeEnum.Proportional

        RndTab.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Center
        RndTab.Style.MeasureTrailingSpaces = True
        ' The table's first row repeats at the top of each page.
        RndTab.RowGroups(0, 1).Header = TableHeaderEnum.Page
        If cWhich.ToString.Trim.ToUpper = "TRUCK" Then
            RndTab.Cells(0, 0).Text = DBFOpen.GetStrData(TDOCTable, "DocDesc").ToString.Trim
        Else
            RndTab.Cells(0, 0).Text = DBFOpen.GetStrData(TDOCTable, "DocDesc").ToString.Trim
        End If

        RndTab.Cells(0, 0).Style.FontSize = 12
        RndTab.Cells(0, 0).Style.FontBold = True
        RndTab.Cells(0, 0).SpanRows = 2
        RndTab.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left

        Dim cTmpPath As String = SysFunc.ReturnUserDataPath().ToString
        Dim RndImg As New RenderImage
        If cWhich.ToString.Trim.ToUpper = "TRUCK" Then
            ' The image is copied into a new Bitmap and the loaded one disposed, so the file is
            ' not left locked for the next delete.
            Using img As Image = Image.FromFile(cTmpPath.ToString + "DOC.Bmp")
                RndImg.Image = New Bitmap(img)
            End Using
        Else
            Using img As Image = Image.FromFile(cTmpPath.ToString + "DOC2.Bmp")
                RndImg.Image = New Bitmap(img)
            End Using
        End If
        RndImg.Height = "25cm"
        RndImg.Width = "19cm"
        ' The image starts at row 4, below the description, which spans rows 0 and 1.
        RndTab.Cells(4, 0).RenderObject = RndImg
        RndTab.Cells(4, 0).SpanRows = 15
    End Sub


    Sub New(ByVal nD As Long, ByVal cW As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        nDocId = nD
        ' Stored trimmed and upper-cased, so a value such as " truck " still selects the truck
        ' table.
        cWhich = cW.ToString.Trim.ToUpper
        ' Add any initialization after the InitializeComponent() call.
    End Sub
End Class
