' A lookup dialog lists the open purchase-order detail lines for one part and vendor in a grid and
' returns the chosen row's first column through SysVar.iStrData. Load opens the PO table, restores
' any saved grid layout, then builds and runs the query. The grid's FormatText reads that open
' table to show each order's date. A MouseUp in the data area arms double-click selection, column
' moves or resizes set a flag that makes closing offer to save the layout, and closing releases
' the PO table opened on Load.
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports System.String
Imports System.Data
Imports System.Convert

Public Class LookPo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private cPartNo As String
    Private cVendor As String
    Private nPoNum As Long
    Private lDClick As Boolean
    Private lColChg As Boolean
    Private TPOTable As IVistaDBTable

    ''' <summary>
    ''' Stores the lookup keys for OpenDatabases; a PO number of zero or less means no PO filter is
    ''' applied.
    ''' </summary>
    Friend Sub New(ByVal cPart As String,
                   ByVal cVend As String, ByVal nPo As Long)
        Me.New()

        Me.cPartNo = cPart.ToString()
        Me.cVendor = cVend.ToString()
        Me.nPoNum = nPo

    End Sub

    Private Sub OpenDatabases()
        Dim lLoop As Boolean = True
        Dim nDataSet As DataSet = New DataSet()
        Dim [cStr] As String

        ' Both keys are trimmed and passed through FillInSpace with width 20 before PrepareStr
        ' quotes them into the SQL.
        cPartNo = cPartNo.ToString.Trim
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        cVendor = cVendor.ToString.Trim
        cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)

        ' The PONUM condition is added only when nPoNum is positive and some PODET row carries
        ' that number. For example, nPo = 0, or a number with no detail rows, lists every open
        ' line for the part and vendor.
        If nPoNum > 0 Then

            If DBFOpen.CheckIfRecordExistsInt64("PODET", "PONUM", nPoNum) Then
                [cStr] = "SELECT * FROM PODET WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString) &
                                    " AND VENDOR = " & SysFunc.PrepareStr(cVendor.ToString) &
                                    " AND PONUM = " & nPoNum &
                                    " AND COMPLETE = False ORDER BY PARTNO"
            Else
                [cStr] = "SELECT * FROM PODET WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString) &
                                    " AND VENDOR = " & SysFunc.PrepareStr(cVendor.ToString) &
                                    " AND COMPLETE = False ORDER BY PARTNO"
            End If

        Else
                [cStr] = "SELECT * FROM PODET WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString) &
                                " AND VENDOR = " & SysFunc.PrepareStr(cVendor.ToString) &
                                " AND COMPLETE = False ORDER BY PARTNO"

        End If

        ' The loop ends after Fill and binding succeed or on Cancel. Each failure shows the message
        ' and on Retry runs the same query again.
        Do While lLoop
            Try

                Dim cAdapter As New VistaDBDataAdapter With {
                        .SelectCommand = New VistaDBCommand([cStr].ToString, SysVar.TConn)
                        }
                ' The adapter fills a table named PODET in the same DataSet that the grid binds to
                ' on the next line.
                cAdapter.Fill(nDataSet, "PODET")

                DbGLkPo.SetDataBinding(nDataSet, "PODET", True)
                lLoop = False
                cAdapter.Dispose()

            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Purchase Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lLoop = False
                End If
            End Try

        Loop


    End Sub

    Private Sub LookPo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The layout file POLook.txt and the POLOOK marker written here are what Load checks and
        ' reloads on the next open.
        If lColChg Then

            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") _
                = MsgBoxResult.Yes Then
                DbGLkPo.SaveLayout(SysFunc.ReturnUserDataPath().ToString & "POLook.txt")
                SysFunc.SaveGridLayOut("POLOOK")
            End If

        End If

        lDClick = False
        lColChg = False

        cPartNo = Nothing
        cVendor = Nothing
        nPoNum = 0

        ' TPOTable is opened in Load and is used by FormatText while the grid is shown, so it is
        ' closed only here.
        TPOTable.Close()
        TPOTable.Dispose()

        GC.Collect()

    End Sub

    Private Sub LookPo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter outside the grid moves focus as Tab does; inside the grid, the grid's own KeyDown
        ' treats Enter as selection.
        If e.KeyCode = Keys.Return AndAlso Not DbGLkPo.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    Private Sub LookPo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TPOTable = DBFOpen.OpenOneFile("PO")

        ToolTip.SetToolTip(BtnSelect, "Select Parts Purchase Order Record Highlighted and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search / Browse Parts Purchase Order Screen")

        lDClick = False
        lColChg = False

        If SysFunc.ExistGridLayout("POLOOK") Then

            DbGLkPo.LoadLayout(SysFunc.ReturnUserDataPath().ToString & "POLook.txt")

        End If

        Call OpenDatabases()
        DbGLkPo.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGLkPo)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click

        ' A single space together with DialogResult.No tells the caller that no record was chosen.
        SysVar.iStrData = " "
        DialogResult = DialogResult.No

    End Sub

    Private Sub BtnSelect_Click(sender As Object, e As EventArgs) Handles BtnSelect.Click

        ' A negative Bookmark means there is no current row; iStrData then keeps its earlier
        ' value, yet OK is still returned.
        If DbGLkPo.Bookmark >= 0 Then
            SysVar.iStrData = DbGLkPo(DbGLkPo.Bookmark, 0).ToString.ToString.Trim
        End If

        DialogResult = DialogResult.OK

    End Sub

    Private Sub DbGLkPo_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGLkPo.ColMove

        lColChg = True

    End Sub

    Private Sub DbGLkPo_DoubleClick(sender As Object, e As EventArgs) Handles DbGLkPo.DoubleClick

        ' Selection fires only if the preceding MouseUp landed in the data area, so
        ' double-clicking a header or the filter bar does nothing. The flag is cleared either way.
        If lDClick Then
            Call BtnSelect_Click(sender, e)
        End If

        lDClick = False

    End Sub

    Private Sub DbGLkPo_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGLkPo.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Call BtnSelect_Click(sender, e)
        End If

    End Sub

    Private Sub DbGLkPo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGLkPo.MouseUp

        If DbGLkPo.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub

    Private Sub DbGLkPo_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGLkPo.FormatText
        ' This local shadows the field of the same name, so formatting never changes the form's PO
        ' filter.
        Dim nPoNum As Long

        ' Column 6 holds the PO number; its text is replaced by that order's PoDate, looked up
        ' through the PO_PONUM index. A null date shows blanks, and a number not found in PO is
        ' left as is.
        If e.ColIndex = 6 Then
            nPoNum = CLng(e.Value)
            If TPOTable.Find("PONUM:" & nPoNum, "PO_PONUM", False, False) Then

                If Not (TPOTable.Get("PoDate").IsNull) Then
                    e.Value = TPOTable.Get("PoDate").Value
                Else
                    e.Value = "         "
                End If

            End If

        End If

        If e.ColIndex = 8 Then
            ' Column 8 shows a 1-based row count, so row 0 displays 1.
            e.Value = e.Row + 1
        End If

    End Sub

    Private Sub DbGLkPo_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGLkPo.ColResize

        lColChg = True

    End Sub

End Class
