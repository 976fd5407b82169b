' Builds and shows a landscape Work Order List report for a chosen work order date range,
' optionally narrowed to one customer and one of its unit numbers. The form validates its inputs,
' disables its controls while the report is built, and then hands the document to PreviewNew for
' on-screen preview or printing. PrWorkOrderList queries WORDER through TConn and fills a
' page-header table and a body table in the shared Pdoc. Pdoc is cleared after each run so the
' next run starts from an empty document. The customer code is padded with FillInSpace to width 20
' wherever it is looked up or used as a filter.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports VistaDB
Imports VistaDB.Provider
Imports C1.C1Preview
Imports System.ComponentModel
Public Class PrWoList
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Opens the customer lookup dialog and exchanges the result through the shared SysVar.iStrData.
   ''' The field is reset first so a stale value is never copied back. The text box changes only
   ''' when the dialog returns OK.
   ''' </summary>
   Private Sub LookCustomer()
      SysVar.iStrData = " "
      Dim ReturnCustomer As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
      If ReturnCustomer.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
         TxtCust_Code.Text = SysVar.iStrData.ToString
      End If
      ReturnCustomer.Dispose()
   End Sub
   ''' <summary>
   ''' Releases the report document when the form closes; the preview and print handlers only clear
   ''' it between runs.
   ''' </summary>
   Private Sub PrWoList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      Pdoc.Dispose()
      System.GC.Collect()
   End Sub

   ''' <summary>
   ''' Turns Enter into Tab so Enter moves to the next field. Suppressing the key stops the Enter
   ''' itself from reaching the focused control.
   ''' </summary>
   Private Sub PrWoList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
      If e.KeyCode = Windows.Forms.Keys.Enter Then
         SendKeys.Send("{Tab}")
         e.SuppressKeyPress = True
         e.Handled = True
      End If
   End Sub

   ''' <summary>
   ''' Starts with a blank, upper-cased customer code and a disabled unit number. The unit number is
   ''' enabled only after TxtCust_Code_Validating accepts a customer.
   ''' </summary>
   Private Sub PrWoList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ToolTip.SetToolTip(BtnExit, "Close and Exit Print Work Order List")
      ToolTip.SetToolTip(BtnPrint, "Print Work Order List directly to Printer")
      ToolTip.SetToolTip(BtnPreview, "Preview Work Order List")
      ToolTip.SetToolTip(C1DFromDate, "Enter From Work Order Date to Select Work Orders from")
      ToolTip.SetToolTip(C1DToDate, "Enter TO Work Order Date to Select Work Orders to")
      ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
      ToolTip.SetToolTip(TxtUnitNo, "Enter Customer Unit Number to print for.")

      TxtCust_Code.Clear()
      TxtUnitNo.Clear()
      TxtCust_Code.CharacterCasing = CharacterCasing.Upper
      TxtUnitNo.CharacterCasing = CharacterCasing.Upper
      TxtUnitNo.Enabled = False

      ' The default range runs from 30 days before today up to today, both without a time part.
      C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
      C1DToDate.Value = Now.Date
      Cursor.Current = Cursors.Default
   End Sub
   ''' <summary>
   ''' Shows at most one message: the To date is checked first, then the From date, then their
   ''' order. Later checks are skipped once one has failed.
   ''' </summary>
   Private Function ValidateRepDataInput() As Boolean
      'Will validate user input
      Dim mValReturn As Boolean = True
      If C1DToDate.ValueIsDbNull Then
         MsgBox("Error in To Work Order Date!", MsgBoxStyle.OkOnly, "TO Work Order Date Validation")
         mValReturn = False
      End If

      If mValReturn Then
         If C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Work Order Date!", MsgBoxStyle.OkOnly, "From Work Order Date Validation")
            mValReturn = False
         End If
      End If

      If mValReturn Then
         Dim iFromDate As Date = C1DFromDate.Value
         Dim iToDate As Date = C1DToDate.Value

         ' Only the date parts are compared, so equal From and To dates pass and select a single
         ' day.
         If iFromDate.Date > iToDate.Date Then
            MsgBox("Error in Work Order Date Range!", MsgBoxStyle.OkOnly, "Work Order Date Range Validation")
            mValReturn = False
         End If
      End If

      Return mValReturn


   End Function
   ''' <summary>
   ''' Locks or unlocks the inputs while a report is built. The unit number is unlocked only if a
   ''' non-blank customer code is present, which keeps the same rule as the validation handler.
   ''' </summary>
   Private Sub BtnSet(ByVal lSet As Boolean)
      BtnPreview.Enabled = lSet
      BtnExit.Enabled = lSet
      BtnPrint.Enabled = lSet
      C1DFromDate.Enabled = lSet
      C1DToDate.Enabled = lSet
      TxtCust_Code.Enabled = lSet
      TxtUnitNo.Enabled = lSet AndAlso TxtCust_Code.Text.Trim.Length > 0
   End Sub
   Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
      ' Setting DialogResult closes the form when it is shown modally and gives the caller OK.
      Dialogresult = Windows.Forms.DialogResult.OK
   End Sub
   Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
      'Preview Customer Work Order List Report
      If ValidateRepDataInput() Then
         Cursor.Current = Cursors.WaitCursor
         BtnSet(False)
         PrWorkOrderList()
         Pdoc.Generate()
         Dim Pv1 As New PreviewNew(Pdoc, "Print Work Order List", False)
         Pv1.ShowDialog(Me)
         Pv1.Dispose()
         Pdoc.Clear()
         System.GC.Collect()
         BtnSet(True)
         Cursor.Current = Cursors.Default
      End If
   End Sub
   Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
      'Print Work Order List Report
      If ValidateRepDataInput() Then
         Cursor.Current = Cursors.WaitCursor
         BtnSet(False)
         PrWorkOrderList()
         Pdoc.Generate()
         Dim Pv1 As New PreviewNew(Pdoc, "Print Work Order List", True)
         Pv1.Show(Me)
         Pv1.Dispose()
         Pdoc.Clear()
         System.GC.Collect()
         Me.Focus()
         Cursor.Current = Cursors.Default
         BtnSet(True)
      End If
   End Sub

   Private Sub TxtCust_Code_DoubleClick(sender As Object, e As EventArgs) Handles TxtCust_Code.DoubleClick
      LookCustomer()
   End Sub

   Private Sub TxtCust_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCust_Code.KeyDown
      If e.KeyCode = Keys.F5 Then
         e.Handled = True
         LookCustomer()
      End If
   End Sub

   ''' <summary>
   ''' Looks up the company name for the padded code in CUSTOMER. On a match, the name is shown and
   ''' the unit number is enabled and emptied. An unknown code is cleared and e.Cancel keeps focus
   ''' in the box. A blank code disables the unit number without an error.
   ''' </summary>
   Private Sub TxtCust_Code_Validating(sender As Object, e As CancelEventArgs) Handles TxtCust_Code.Validating
      Dim iOption As String = TxtCust_Code.Text.ToString.ToUpper.Trim
      LblCustName.ResetText()
      If iOption.ToString.Trim.Length > 0 Then
         iOption = FillInSpace(iOption.ToString, 20)
         Dim iName As String = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", iOption.ToString, "COMPANY", "")
         iName = iName.ToString.Trim

         If iName.ToString.Trim.Length > 0 Then
            LblCustName.Text = iName.ToString.Trim
            TxtUnitNo.Enabled = True
            TxtUnitNo.Clear()
         Else
            MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
            TxtCust_Code.Clear()
            TxtUnitNo.Enabled = False
            TxtUnitNo.Clear()
            e.Cancel = True
         End If
      Else
         TxtUnitNo.Enabled = False
      End If
   End Sub
   ''' <summary>
   ''' Builds both report tables in Pdoc; the caller must call Pdoc.Generate afterwards. Codes that
   ''' are already 20 characters long, or unit numbers already 15, skip the FillInSpace call.
   ''' </summary>
   Private Sub PrWorkOrderList()
      'Produce Work Order List
      Dim mRow As Integer
      Dim iCustName As String
      Dim iCustCode As String
      Dim iCustUnit As String

      iCustCode = TxtCust_Code.Text.ToString.Trim
      If iCustCode.ToString.Length > 0 AndAlso iCustCode.ToString.Length < 20 Then
         iCustCode = FillInSpace(iCustCode.ToString, 20)
      End If

      iCustUnit = TxtUnitNo.Text.ToString.Trim
      If iCustUnit.ToString.Length > 0 AndAlso iCustUnit.ToString.Length < 15 Then
         iCustUnit = FillInSpace(iCustUnit.ToString, 15)
      End If


      'Declare two render tables.
      Dim rth As New RenderTable(Pdoc)
      Dim rt As New RenderTable(Pdoc)

      Pdoc.PageLayout.PageSettings.Landscape = True
      Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
      Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
      Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
      Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
      Pdoc.Style.FontName = "Times New Roman"
      'Move the table to the page header.
      Pdoc.PageLayout.PageHeader = rth

      rth.Cols(0).SizingMode = TableSizingModeEnum.Auto
      rth.Cols(1).SizingMode = TableSizingModeEnum.Auto
      rth.Cols(2).SizingMode = TableSizingModeEnum.Auto
      rth.Style.Spacing.Bottom = "2mm"

      'Align the text.
      rth.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
      rth.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
      rth.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

      'Merge the first row.
      rth.Cells(0, 0).SpanCols = 3
      rth.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
      ' Row 0 spans all three columns and shows iClientName. Row 1 shows the date, the title and
      ' the page number, and row 2 shows the selected date range.
      rth.Cells(0, 0).Text = iClientName.ToString.Trim

      rth.Cells(0, 0).Style.FontSize = 12.0F
      rth.Cells(0, 0).Style.FontBold = True
      rth.Cells(0, 0).Style.FontUnderline = True

      rth.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
      rth.Cells(1, 0).Style.FontSize = 10.0F
      rth.Cells(1, 0).Style.FontBold = True

      rth.Cells(1, 1).Text = "WORK ORDER LIST"
      rth.Cells(1, 1).Style.FontSize = 10.0F
      rth.Cells(1, 1).Style.FontBold = True

      ' [PageNo] and [PageCount] are tags that C1 preview fills in when the document is rendered.
      rth.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
      rth.Cells(1, 2).Style.FontSize = 10.0F
      rth.Cells(1, 2).Style.FontBold = True

      ' Merge Range for Report Selection Criteria
      rth.Cells(2, 0).SpanCols = 3
      rth.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
      rth.Cells(2, 0).Text = "From Work Order Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")

      rth.Cells(2, 0).Style.FontSize = 10.0F
      rth.Cells(2, 0).Style.FontBold = True

      ' Marks row 0 of rt as a header that repeats at the top of each page the table spans.
      rt.RowGroups(0, 1).PageHeader = True

      rt.Cells(0, 0).Text = "CUSTOMER"
      rt.Cells(0, 1).Text = "INVOICE #"
      rt.Cells(0, 2).Text = "COST CENTER"
      rt.Cells(0, 3).Text = "W/O DATE"
      rt.Cells(0, 4).Text = "WORK ORDER"
      rt.Cells(0, 5).Text = "UNIT #"
      rt.Cells(0, 6).Text = "TOTAL"
      rt.Cells(0, 7).Text = "GL CODE"
      rt.Cells(0, 8).Text = "PO #"

      rt.Cols(0).Width = 3.3
      rt.Cols(1).Width = 0.9
      rt.Cols(2).Width = 1
      rt.Cols(3).Width = 1
      rt.Cols(4).Width = 0.9
      rt.Cols(5).Width = 1.2
      rt.Cols(6).Width = 1
      rt.Cols(7).Width = 1
      rt.Cols(8).Width = 0.9

      rt.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10.0F, FontStyle.Bold)
      rt.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
      rt.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
      rt.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

      rt.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right

      ' Data rows start at 1 because row 0 holds the column headings.
      mRow = 1


      Dim lOrderNum As Long

      Dim iUserName As String = iUserId.ToString.Trim.ToUpper
      Dim iFromDate As Date = C1DFromDate.Value
      Dim iToDate As Date = C1DToDate.Value

      LblMsg.Visible = True
      LblMsg.Text = "Processing Work Order List..."
      LblMsg.Refresh()

      Dim ds1 As New DataSet
      Dim SqlStr1 As String = "CUST_ID, ORDERNUM, INVOICE, ORDDATE, ASSIGNEDUSER, UNITNO, COMPANY, CANCELLEDWO, COSTCENTER, TOTAL, GLCODE, PONUM"

      Dim iCmd As String = "SELECT " & SqlStr1.ToString & " FROM WORDER WHERE"
      ' Selects only work orders that are not cancelled, with ORDDATE between the start of the
      ' From day and the end of the To day, using the project's two date-format helpers.
      iCmd = iCmd.ToString & " (ORDDATE >= '" & RetDBFromDateFormatTime(iFromDate.Date) & "' AND ORDDATE <= '" & RetDBDateFormatTime(iToDate.Date) & "') AND CANCELLEDWO = False"

      ' A unit number filters only when a customer code is also given; on its own it is ignored.
      If iCustCode.ToString.Trim.Length > 0 Then
         iCmd = iCmd.ToString & " AND CUST_ID = " & PrepareStr(iCustCode.ToString)
         If iCustUnit.ToString.Length > 0 Then
            iCmd = iCmd.ToString & " AND UNITNO = " & PrepareStr(iCustUnit.ToString)
         End If
      End If

      ' When AssignedWOUser returns False, the list is limited to orders assigned to the current
      ' user id. That id is upper-cased and padded to width 10 to match ASSIGNEDUSER.
      If Not AssignedWOUser() Then
         iUserName = FillInSpace(iUserName.ToString, 10)
         iCmd = iCmd.ToString & " AND ASSIGNEDUSER = " & PrepareStr(iUserName.ToString)
      End If

      ' Sorting by COMPANY first groups each customer's orders together, in order-number order.
      iCmd = iCmd.ToString & " ORDER BY COMPANY, CUST_ID, ORDERNUM"

      Try
         Dim da1 As New VistaDBDataAdapter
         da1.SelectCommand = New VistaDBCommand(iCmd.ToString, TConn)
         da1.Fill(ds1, "WORDER")
         da1.Dispose()
      Catch ex As Exception
         MsgBox(ex.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
         If Not ds1.Tables.Contains("WORDER") Then ds1.Tables.Add("WORDER")
      End Try

      For mCount As Integer = 0 To ds1.Tables("WORDER").Rows.Count - 1
         lOrderNum = ds1.Tables("WORDER").Rows(mCount).Item("ORDERNUM")
         ' The code is trimmed for the progress label, then padded again for the CUSTOMER lookup.
         ' The displayed name is the looked-up company followed by two spaces and the code. Rows
         ' with a blank CUST_ID fall back to the COMPANY stored on the work order.
         iCustCode = ds1.Tables("WORDER").Rows(mCount).Item("CUST_ID").ToString.Trim
         LblMsg.Text = "Processing Customer: " & iCustCode.ToString.Trim
         LblMsg.Refresh()
         iCustCode = FillInSpace(iCustCode.ToString, 20)
         If iCustCode.ToString.Trim.Length > 0 Then
            iCustName = ReturnNameOrDecription("CUSTOMER", "CUST_ID", iCustCode.ToString, "COMPANY", "")
            iCustName = iCustName.ToString.Trim & "  " & iCustCode.ToString.Trim
         Else
            iCustName = ds1.Tables("WORDER").Rows(mCount).Item("COMPANY").ToString.Trim
         End If
         rt.Cells(mRow, 0).Text = iCustName.ToString.Trim
         ' The all-# mask drops leading zeros and decimals, so an INVOICE of 0 prints as an empty
         ' cell.
         rt.Cells(mRow, 1).Text = Format(ds1.Tables("WORDER").Rows(mCount).Item("INVOICE"), "#########")
         rt.Cells(mRow, 2).Text = ds1.Tables("WORDER").Rows(mCount).Item("COSTCENTER").ToString.Trim

         ' A null ORDDATE leaves the date cell blank instead of formatting it.
         If Not IsDBNull(ds1.Tables("WORDER").Rows(mCount).Item("ORDDATE")) Then
            rt.Cells(mRow, 3).Text = Format(ds1.Tables("WORDER").Rows(mCount).Item("ORDDATE"), "MMM dd, yyyy")
         End If
         rt.Cells(mRow, 4).Text = lOrderNum
         rt.Cells(mRow, 5).Text = ds1.Tables("WORDER").Rows(mCount).Item("UNITNO").ToString.Trim
         ' The mask always shows two decimals and groups thousands, so 1234.5 prints as $1,234.50.
         rt.Cells(mRow, 6).Text = Format(ds1.Tables("WORDER").Rows(mCount).Item("TOTAL"), "$###,###,##0.00")
         rt.Cells(mRow, 7).Text = ds1.Tables("WORDER").Rows(mCount).Item("GLCODE").ToString.Trim
         rt.Cells(mRow, 8).Text = ds1.Tables("WORDER").Rows(mCount).Item("PONUM").ToString.Trim

         rt.Rows(mRow).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9.0F, FontStyle.Regular)

         mRow += 1
      Next mCount


      ' Fonts, padding and grid lines are applied after all rows exist, so they cover every filled
      ' cell.
      rt.CellStyle.FontSize = 9.0F
      rt.CellStyle.Padding.All = "1mm"
      rt.Style.Borders.All = New LineDef("1pt", Color.Black)

      rt.Style.GridLines.All = New LineDef("1pt", Color.Black)
      rt.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
      rt.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

      ' The finished table is the only child added to the body. Pdoc.Clear in the click handlers
      ' removes it before the next build.
      Pdoc.Body.Children.Add(rt)
      ds1.Dispose()
      lblMsg.Visible = False
      System.GC.Collect()
   End Sub

End Class
