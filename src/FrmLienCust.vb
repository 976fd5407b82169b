' Shows, read-only, the vehicle lien records stored in TROWN for one customer. Load opens the
' TROWN table directly, disables every detail control and, when a customer id was passed in, runs
' OpenLeinCust to fill the grid. Grid events read the lien id from grid column 1 into nTrOwnId and
' call LoadTrOwnRec. LoadTrOwnRec fills the detail fields from the table, then calls LoadTruckInfo
' and LoadLienInvList. Changing the customer box reruns the grid query, and closing the form
' releases the table handle.
Imports System.ComponentModel
Imports VistaDB
Imports VistaDB.Provider
Imports VistaDB.DDA
Imports DRALEVO.DBFSetFile
Imports DRALEVO.IniFiles
Imports C1.Win.C1Report.C1Report
Public Class FrmLienCust
    ''' <summary>
    ''' Id of the lien record shown in the detail panel; grid handlers set it to 0 when the grid has
    ''' no current row.
    ''' </summary>
    Private nTrOwnId As Long
    Private cCustId As String
    ''' <summary>
    ''' Set True at the start of Load and cleared by OpenLeinCust, or by Load when no id was given;
    ''' TxtCust_Id validation reruns the query only while it is False.
    ''' </summary>
    Private lFirst As Boolean
    ''' <summary>
    ''' Data source bound to the grid; each OpenLeinCust replaces it, and FormClosing disposes the
    ''' last one.
    ''' </summary>
    Private dsTrOwn As DataSet
    ''' <summary>
    ''' Table handle opened in Load and searched by index in LoadTrOwnRec, so Load must run before
    ''' any record is shown.
    ''' </summary>
    Dim TTOWNTable As IVistaDBTable
    Public Sub New(ByVal cCust As String)
        ' This call is required by the designer.
        InitializeComponent()
        cCustId = cCust.ToString.Trim.ToUpper
    End Sub
    ''' <summary>
    ''' Leaves only the customer box and the grid usable; hiding the drop-down and spin buttons
    ''' stops the C1 input controls from being changed through them.
    ''' </summary>
    Private Sub DisAbleAll()
        TxtCompany.Enabled = False
        TxtMake.Enabled = False
        TxtModel.Enabled = False
        TxtNotes.Enabled = False
        TxtPlateNo.Enabled = False
        TxtUnitNo.Enabled = False
        TxtVeh_Id.Enabled = False
        C1DFROMDate.Enabled = False
        C1DFROMDate.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        C1DToDate.Enabled = False
        C1DToDate.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        C1NAmount.Enabled = False
        C1NAmount.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        C1NModelYear.Enabled = False
        C1NModelYear.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
    End Sub
    ''' <summary>
    ''' The dialog returns its choice through the shared SysVar.iStrData. Setting it to a single
    ''' space first means an OK with no pick trims to an empty string instead of reusing an older
    ''' value.
    ''' </summary>
    Private Sub LookCustId()
        SysVar.iStrData = " "
        Dim LookCustDlg As LookCust = New LookCust(TxtCust_Id.Text.ToString, "CUSTID")
        If LookCustDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Id.Text = SysVar.iStrData.ToString.Trim
        End If
        ' Disposed whether or not the user confirmed.
        LookCustDlg.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the invoice list with every INVOICE row whose LEINID equals the given lien id; the
    ''' list is emptied first so a failed query leaves it blank.
    ''' </summary>
    Private Sub LoadLienInvList(ByVal nId As Long)
        LstInvoice.Items.Clear()
        Dim lOK As Boolean = True
        Dim STAFFDTA As DataSet = New DataSet
        Dim cStrAccSql As String = "SELECT INVOICE, LEINID FROM INVOICE WHERE LEINID = " & nId
        ' Runs once, since success and failure both clear lOK.
        While lOK
            Try
                Dim STAFFCmd As VistaDBDataAdapter = New VistaDBDataAdapter
                STAFFCmd.SelectCommand = New VistaDBCommand(cStrAccSql.ToString, SysVar.TConn)
                With STAFFCmd
                    .Fill(STAFFDTA, "INVOICE")
                End With
                lOK = False
                STAFFCmd.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Lien Invoice List Database Connection - SQL Error")
                lOK = False
                ' Adding an empty table on failure lets the loop below read zero rows instead of
                ' failing on a missing table.
                If STAFFDTA.Tables("INVOICE") Is Nothing Then STAFFDTA.Tables.Add("INVOICE")
            End Try
        End While
        For jj As Integer = 0 To STAFFDTA.Tables("INVOICE").Rows.Count - 1 Step 1
            LstInvoice.Items.Add(STAFFDTA.Tables("INVOICE").Rows(jj).Item("INVOICE"))
        Next
        STAFFDTA.Dispose()
    End Sub
    ''' <summary>
    ''' Copies the matching TRUCK row into the vehicle fields; if several rows matched, the last one
    ''' read would win.
    ''' </summary>
    Private Sub LoadTruckInfo(ByVal nTruckId As Long)
        Dim lMatched As Boolean = False
        Dim lOK As Boolean = True
        Dim TRUCKDTA As DataSet = New DataSet
        Dim cStrAccSql As String = "SELECT TRUCKID, UNITNO, MAKE, MODEL, VEH_ID, PLATENO, MODELYEAR FROM TRUCK WHERE TRUCKID = " & nTruckId
        While lOK
            Try
                Dim TRUCKCmd As VistaDBDataAdapter = New VistaDBDataAdapter
                TRUCKCmd.SelectCommand = New VistaDBCommand(cStrAccSql.ToString, SysVar.TConn)
                With TRUCKCmd
                    .Fill(TRUCKDTA, "TRUCK")
                End With
                lOK = False
                TRUCKCmd.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Vehicle Database Connection - SQL Error")
                lOK = False
                If TRUCKDTA.Tables("TRUCK") Is Nothing Then TRUCKDTA.Tables.Add("TRUCK")
            End Try
        End While
        For jj As Integer = 0 To TRUCKDTA.Tables("TRUCK").Rows.Count - 1 Step 1
            lMatched = True
            TxtUnitNo.Text = TRUCKDTA.Tables("TRUCK").Rows(jj).Item("UNITNO").ToString.Trim
            TxtMake.Text = TRUCKDTA.Tables("TRUCK").Rows(jj).Item("MAKE").ToString.Trim.ToUpper
            TxtModel.Text = TRUCKDTA.Tables("TRUCK").Rows(jj).Item("MODEL").ToString.Trim
            TxtVeh_Id.Text = TRUCKDTA.Tables("TRUCK").Rows(jj).Item("VEH_ID").ToString.Trim
            TxtPlateNo.Text = TRUCKDTA.Tables("TRUCK").Rows(jj).Item("PLATENO").ToString.Trim
            ' The raw column value is assigned without conversion.
            C1NModelYear.Value = TRUCKDTA.Tables("TRUCK").Rows(jj).Item("MODELYEAR")
        Next
        TRUCKDTA.Dispose()
        ' No row, for example a TruckId of 0 or a failed query, blanks the vehicle fields so
        ' values from the previous lien do not linger.
        If Not lMatched Then
            TxtMake.Clear()
            TxtPlateNo.Clear()
            TxtModel.Clear()
            TxtUnitNo.Clear()
            TxtVeh_Id.Clear()
            C1NModelYear.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Finds the lien by the TROWN_TROWNID index with a key such as "TROWNID:57" for id 57. When
    ''' found, it fills the lien fields, then the vehicle, then the invoice list; otherwise it
    ''' clears all of them.
    ''' </summary>
    Private Sub LoadTrOwnRec()
        If TTOWNTable.Find("TROWNID:" & nTrOwnId, "TROWN_TROWNID", False, False) Then
            TxtCompany.Text = DBFOpen.GetStrData(TTOWNTable, "Company").ToString.Trim
            TxtNotes.Text = DBFOpen.GetStrData(TTOWNTable, "Notes").ToString.Trim
            ' Null dates set ValueIsDbNull so the control shows empty rather than a default date.
            If TTOWNTable.Get("FromDate").IsNull Then
                C1DFROMDate.ValueIsDbNull = True
            Else
                C1DFROMDate.Value = TTOWNTable.Get("FromDate").Value
            End If
            If TTOWNTable.Get("ToDate").IsNull Then
                C1DToDate.ValueIsDbNull = True
            Else
                C1DToDate.Value = TTOWNTable.Get("ToDate").Value
            End If
            C1NAmount.Value = DBFOpen.GetDoubleData(TTOWNTable, "Amount")
            LoadTruckInfo(DBFOpen.GetInt64Data(TTOWNTable, "TruckId"))
            LoadLienInvList(nTrOwnId)
        Else
            LstInvoice.Items.Clear()
            TxtCompany.Clear()
            TxtNotes.Clear()
            C1DFROMDate.Clear()
            C1DToDate.Clear()
            C1NAmount.Value = 0
            TxtMake.Clear()
            TxtPlateNo.Clear()
            TxtModel.Clear()
            TxtUnitNo.Clear()
            TxtVeh_Id.Clear()
            C1NModelYear.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Reads the customer from the text box rather than cCustId, so the query follows what the user
    ''' last validated.
    ''' </summary>
    Private Sub OpenLeinCust()
        Dim iStrField As String
        Dim lOK As Boolean = True
        Dim cStrCustId As String = TxtCust_Id.Text.ToString.Trim
        If cStrCustId.ToString.Length > 0 Then
            ' An empty id is not passed through FillInSpace, so the query then compares CUST_ID
            ' with the prepared empty string.
            cStrCustId = SysFunc.FillInSpace(cStrCustId.ToString, 20)
        End If
        iStrField = "TRUCKID, TROWNID, CUST_ID, COMPANY, NOTES, FROMDATE, TODATE, AMOUNT"
        ' The query runs once; a failed attempt shows the error and ends the loop.
        While lOK
            Try
                Dim cmd As VistaDBDataAdapter = New VistaDBDataAdapter()
                ' With ORDER BY COMPANY, TODATE, the row first made current after binding is the
                ' first company name in sort order.
                cmd.SelectCommand = New VistaDBCommand("SELECT " & iStrField.ToString & " FROM TROWN WHERE CUST_ID = " & SysFunc.PrepareStr(cStrCustId.ToString) & " ORDER BY COMPANY, TODATE", SysVar.TConn)
                With cmd
                    dsTrOwn = New DataSet
                    .Fill(dsTrOwn, "TROWN")
                    DbGTrOwn.SetDataBinding(dsTrOwn, "TROWN", True)
                    ' A negative Bookmark means the grid has no current row, so no detail record
                    ' is loaded.
                    If DbGTrOwn.Bookmark >= 0 Then
                        ' The lien id is read from grid column 1 (TROWNID) by position, so reordering the
                        ' grid's columns changes which value is loaded.
                        nTrOwnId = Val(DbGTrOwn.Item(DbGTrOwn.Bookmark, 1))
                        LoadTrOwnRec()
                    End If
                End With
                lOK = False
                cmd.Dispose()
            Catch myerror As System.Exception
                MsgBox(myerror.Message & " " & myerror.StackTrace, MsgBoxStyle.Critical, "Vehicle Owners Database Connection - SQL Error")
                lOK = False
            End Try
        End While
        ' Cleared even after a failed query, so later validations always rerun the query.
        lFirst = False
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult on a modal form closes it, which runs FormClosing.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub FrmLienCust_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        nTrOwnId = 0
        cCustId = Nothing
        If dsTrOwn IsNot Nothing Then dsTrOwn.Dispose()
        lFirst = False
        ' Assumes Load opened the table; Load assigns it unconditionally before anything else.
        TTOWNTable.Close()
        TTOWNTable.Dispose()
        GC.Collect()
    End Sub
    Private Sub FrmLienCust_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Turns Enter into Tab so it moves focus; SuppressKeyPress keeps the Enter key from
            ' reaching the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub FrmLienCust_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Opened first because OpenLeinCust, called later in this method, reaches LoadTrOwnRec,
        ' which searches this table.
        TTOWNTable = DBFOpen.OpenOneFile("TROWN")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Customer Vehicle Lien holder or Loan Holders Screen")
        nTrOwnId = 0
        DisAbleAll()
        TxtCust_Id.CharacterCasing = CharacterCasing.Upper
        LblCustomer.ResetText()
        lFirst = True
        cCustId = cCustId.ToString.Trim.ToUpper
        If cCustId.ToString.Length > 0 Then
            TxtCust_Id.Text = cCustId.ToString.Trim
            ' The text box keeps the unpadded id, while the FillInSpace form of the id is used for
            ' the name lookup.
            cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
            LblCustomer.Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "").ToString.Trim
            OpenLeinCust()
            DbGTrOwn.Focus()
        Else
            lFirst = False
        End If
        C1SpellCheck.SetActiveSpellChecking(TxtNotes, True)
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Filtering can change or remove the current row, so the detail panel is reloaded from column
    ''' 1, or cleared through id 0 when no row remains.
    ''' </summary>
    Private Sub DbGTrOwn_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGTrOwn.AfterFilter
        If DbGTrOwn.Bookmark >= 0 Then
            nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1).ToString)
            LoadTrOwnRec()
        Else
            nTrOwnId = 0
            LoadTrOwnRec()
        End If
    End Sub
    ''' <summary>
    ''' Sorting moves rows, so the current row's lien is reloaded in the same way as after a filter.
    ''' </summary>
    Private Sub DbGTrOwn_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGTrOwn.AfterSort
        If DbGTrOwn.Bookmark >= 0 Then
            nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1).ToString)
            LoadTrOwnRec()
        Else
            nTrOwnId = 0
            LoadTrOwnRec()
        End If
    End Sub
    ''' <summary>
    ''' Reloads only when the row itself changed, so moving between columns of one row does not
    ''' query again; with no current row it clears the panel.
    ''' </summary>
    Private Sub DbGTrOwn_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGTrOwn.RowColChange
        Dim nRow1, n_Row2 As Integer
        nRow1 = e.LastRow
        n_Row2 = DbGTrOwn.Row
        If DbGTrOwn.Bookmark >= 0 Then
            If n_Row2 <> nRow1 Then
                nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1))
                LoadTrOwnRec()
            End If
        Else
            nTrOwnId = 0
            LoadTrOwnRec()
        End If
    End Sub
    Private Sub TxtCust_Id_DoubleClick(sender As Object, e As EventArgs) Handles TxtCust_Id.DoubleClick
        LookCustId()
    End Sub
    Private Sub TxtCust_Id_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCust_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustId()
        End If
    End Sub
    ''' <summary>
    ''' The local cCustId hides the field of the same name. For an unknown code the message is shown
    ''' and the box is emptied. The query still runs, and because OpenLeinCust reads the now-empty
    ''' box, it searches for an empty CUST_ID. Validation is never cancelled.
    ''' </summary>
    Private Sub TxtCust_Id_Validating(sender As Object, e As CancelEventArgs) Handles TxtCust_Id.Validating
        Dim cValidate As String
        Dim cCustId As String = TxtCust_Id.Text.ToString.Trim
        LblCustomer.ResetText()
        ' Empty input does nothing beyond resetting the label, so the grid keeps its previous
        ' rows.
        If cCustId.ToString.Length > 0 Then
            cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
            cValidate = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "")
            If cValidate.ToString.Trim.Length > 0 Then
                LblCustomer.Text = cValidate.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File. Press F5 or Double Click to Add New Customer!", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Id.Text = ""
            End If
            If Not lFirst Then
                OpenLeinCust()
            End If
            lFirst = False
        End If
    End Sub
    Private Sub DbGTrOwn_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTrOwn.FormatText
        ' For column index 6 the displayed text becomes the row position plus one, so the third
        ' row (Row 2) shows 3.
        If e.ColIndex = 6 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
