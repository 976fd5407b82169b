' Lists trucks whose MVDATE falls within a chosen date range in the DbGTruck grid, optionally
' limited to one customer. Load sets a default range and runs the query at once, and BtnLoad runs
' it again. The customer code is checked and looked up through the shared SysVar.TCustomerTable,
' both in the text box and for each grid cell in columns 7 to 10. Moving or resizing grid columns
' sets lColChg, which makes closing the form offer to save the "RDECAL" layout.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports VistaDB.Provider
Public Class FrmDispDecal
    ' DISPLAY/PRINT DECAL EXPIRY BY CERTIFICATION EXPIRY DATE RANGE
    Dim lColChg As Boolean

    ''' <summary>
    ''' SysVar.iStrData is reset before the dialog opens and copied into the text box only when the
    ''' dialog returns OK, so Cancel leaves the code unchanged. Both the double-click and F5
    ''' handlers call this.
    ''' </summary>
    Private Sub LookCustomer()

        '************ LOOK UP CUSTOMER CODE *****************************************

        SysVar.iStrData = " "
        Dim iSelect As New LookCust(TxtCust_Code.Text.ToString(), "CUSTID")
        If iSelect.ShowDialog() = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString()
        End If
        iSelect.Dispose()

    End Sub

    ''' <summary>
    ''' Checks the range, builds the query and fills the grid; on a bad range it returns without
    ''' touching the grid's current data.
    ''' </summary>
    Private Sub OpenDecalDatabases()

        '*************** LOAD TRUCK DATABASE FILE ********************************

        Dim d1, d2 As Date
        ' Both dates must be set and From must not be after To. Equal dates give Compare = 0 and
        ' pass, while From later than To gives a positive result and shows the message.
        If (Not C1DFromDate.ValueIsDbNull) And (Not C1DToDate.ValueIsDbNull) Then
            d1 = CDate(C1DFromDate.Value)
            d2 = CDate(C1DToDate.Value)
            Dim ComparisonResult As Integer = DateTime.Compare(d1.Date, d2.Date)
            If ComparisonResult > 0 Then
                MsgBox("Error in MVI Decal Expiry Date Range!", , "MVI Decal Date Range Validation")
                Exit Sub
            End If
        Else
            MsgBox("Error in MVI Decal Expiry Date Range!", , "MVI Decal Date Range Validation")
            Exit Sub
        End If

        Dim iCustID As String = TxtCust_Code.Text.ToString().Trim
        Dim iSql As String = "SELECT CUST_ID, UNITNO, VEH_ID, MODELYEAR, PLATENO, DECAL, MVDATE, TRUCKID FROM TRUCK WHERE "
        d1 = CDate(C1DFromDate.Text.ToString())
        d2 = CDate(C1DToDate.Text.ToString())
        ' The dates are written into the SQL text as strings, formatted by two different SysFunc
        ' helpers for the start and end, while the customer code goes in as the @CustID parameter.
        iSql = iSql.ToString & " (MVDATE BETWEEN " & "'" & SysFunc.RetDBFromDateFormatTime(d1.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(d2.Date) & "')"
        If iCustID.ToString.Length > 0 Then
            ' The code goes through FillInSpace with width 20, the same step used in Validating
            ' and FormatText, so all three compare the same form of the code.
            If iCustID.ToString.Length < 20 Then
                iCustID = SysFunc.FillInSpace(iCustID.ToString, 20)
            End If
            iSql = iSql.ToString & " AND CUST_ID = @CustID"
        End If
        iSql = iSql.ToString & " ORDER BY MVDATE"

        Dim bOpen As Boolean = True
        Dim iData As New DataSet
        ' The query is run again after each error message, and the loop ends once Fill and the
        ' grid binding have both succeeded, or on Cancel.
        While bOpen = True
            Try
                ' The command and its parameter are rebuilt on each pass of the retry loop.
                Dim SqlCmd As VistaDBCommand = New VistaDBCommand(iSql.ToString, SysVar.TConn)
                If iCustID.ToString.Length > 0 Then
                    SqlCmd.Parameters.AddWithValue("@CustID", iCustID.ToString)
                End If
                Dim SqlDa As VistaDBDataAdapter = New VistaDBDataAdapter With {.SelectCommand = SqlCmd}
                SqlDa.Fill(iData, "TRUCK")
                DbGTruck.SetDataBinding(iData, "TRUCK", True)
                bOpen = False
                ' Reached only when Fill and SetDataBinding both succeed; a failed pass leaves the
                ' adapter undisposed.
                SqlDa.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "MVI Decal Expiry Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOpen = False
                End If
            End Try
        End While

    End Sub

    ''' <summary>
    ''' The layout is saved both to RDECAL.txt in the user data path and through SaveGridLayOut, but
    ''' only on Yes; lColChg is cleared whatever the answer.
    ''' </summary>
    Private Sub FrmDispDecal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '************************* SAVE GRID CONFIGURATION FILE *********************************

        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", vbYesNo, "Save Changes To Grid Layout") = vbYes Then
                DbGTruck.SaveLayout((SysFunc.ReturnUserDataPath().ToString & "RDECAL.txt"))
                SysFunc.SaveGridLayOut("RDECAL")
            End If
        End If
        lColChg = False
        GC.Collect()

    End Sub

    Private Sub FrmDispDecal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab so it moves focus to the next control, and SuppressKeyPress
        ' keeps the Enter key from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmDispDecal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '********************* INITIALIZE DMVI EXPIRATION PARAMETERS *************************************

        ToolTip.SetToolTip(BtnLoad, "Load Data based on search data entered")
        ToolTip.SetToolTip(C1DFromDate, "Enter From MVI Expiry Date to display MVI Decal List")
        ToolTip.SetToolTip(C1DToDate, "Enter TO MVI Expiry Date to Display MVI Decal List")
        ToolTip.SetToolTip(BtnExit, "Close and Exit MVI Decal Expiry by MVI Expiry Date Range Screen")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        TxtCust_Code.Clear()
        ' The default range runs from thirty days before today through today, so the first query
        ' always has a valid range.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        OpenDecalDatabases()

        lColChg = False
        ' The saved layout is applied only when one exists; otherwise the grid keeps its
        ' design-time columns.
        If SysFunc.ExistGridLayout("RDECAL") = True Then
            DbGTruck.LoadLayout((SysFunc.ReturnUserDataPath().ToString & "RDECAL.txt"))
        End If

        DbGTruck.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGTruck)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub BtnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoad.Click
        OpenDecalDatabases()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally, which then runs
        ' FormClosing.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DbGTruck_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGTruck.ColMove
        lColChg = True
    End Sub

    Private Sub DbGTruck_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGTruck.ColResize
        lColChg = True
    End Sub

    Private Sub DbGTruck_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTruck.FormatText
        ' For columns 7 to 10, the cell value is treated as a customer code and the displayed text
        ' is replaced with company, contact or a formatted phone number. An empty code or one not
        ' found leaves the raw value shown.
        If e.ColIndex >= 7 And e.ColIndex <= 10 Then
            Dim iCustID As String = e.Value.ToString().Trim()
            If iCustID.ToString.Trim.Length > 0 Then
                iCustID = SysFunc.FillInSpace(iCustID.ToString, 20)
                ' GetStrData reads from SysVar.TCustomerTable with no key, so it depends on the
                ' record this Find located. The same shared table is also used in Validating.
                If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(iCustID.ToString), "CUSTOMER_CUSTID", False, False) Then
                    Select Case e.ColIndex
                        Case 7 'CUST_ID
                            e.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString()
                        Case 8 'CONTACT NAME
                            e.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString()
                        Case 9 'CUSTOMER PHONE #
                            e.Value = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString())
                        Case 10 'CUSTOMER CELL #
                            e.Value = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "CellNo").ToString())
                        Case Else
                    End Select
                End If
            End If
        End If
        ' Column 12 shows a 1-based row number: row 0 displays "1".
        If e.ColIndex = 12 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        ' F5 opens the same customer lookup as a double-click, and Handled keeps the key from
        ' going further.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        ' The code is upper-cased and trimmed before the lookup. An empty box skips validation,
        ' leaving the label cleared and the query unfiltered.
        Dim iCustID As String = TxtCust_Code.Text.ToString.ToUpper().Trim

        '*************************** CUSTOMER CODE VALIDATION *********************************************

        LblCustName.ResetText()
        If iCustID.ToString.Trim.Length > 0 Then
            If iCustID.ToString.Length < 20 Then
                iCustID = SysFunc.FillInSpace(iCustID.ToString, 20)
            End If
            ' When the code is unknown, the box is cleared and the Validating event is canceled,
            ' so focus stays in the box. Validating again then passes because the box is now
            ' empty.
            If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(iCustID.ToString), "CUSTOMER_CUSTID", False, False) Then
                LblCustName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

End Class
