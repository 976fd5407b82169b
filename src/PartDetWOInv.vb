' Shows one part movement tied to a work order, together with that work order and its linked
' invoice. Load opens the INADJ table and then calls LoadWOInvPart. That method queries INADJ for
' an adjustment id matching the padded part number and the work order. It seeks that id in the
' open table to fill the part, vendor, date, quantity and cost fields, then looks up the work
' order and, if it carries a positive invoice number, the invoice. FormClosing closes the table
' that Load opened, so Load must run first.
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class PartDetWOInv
    ''' <summary>
    ''' Trimmed and uppercased in the constructor, then padded to 20 characters in LoadWOInvPart
    ''' before it is used as the query parameter.
    ''' </summary>
    Private cPartNo As String
    Private nWorderNum As Long
    ''' <summary>
    ''' Opened in Load, read by LoadWOInvPart and closed and disposed in FormClosing.
    ''' </summary>
    Private TADJUSTTable As IVistaDBTable
    Public Sub New(ByVal cPart As String, ByVal nWo As Long)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cPartNo = cPart.ToString.Trim.ToUpper
        nWorderNum = nWo
    End Sub
    Private Sub LoadWOInvPart()
        Dim nRetry As Boolean = True
        Dim cField As String
        Dim nAdjid As Long = 0
        Dim nInvoice As Long = 0
        Dim VMDataSet As New DataSet
        Dim VMDataAdapter As VistaDBDataAdapter
        Dim cSQLCmd As String
        Dim cPrepPartNo As String

        cPartNo = Trim(cPartNo.ToString)
        ' The padded value, not the trimmed one, becomes @PARTNO, so the equality test in the
        ' query compares 20-character values.
        cPartNo = FillInSpace(cPartNo.ToString, 20)

        'First at the parts movement - get invoice # and work order #
        cField = "PARTNO, WORDERNUM, ADJID"
        cSQLCmd = "SELECT " + cField.ToString + " FROM INADJ WHERE PARTNO = @PARTNO"
        ' The work order number is appended as text rather than passed as a parameter; CStr of a
        ' Long yields only digits and an optional minus sign.
        cSQLCmd = cSQLCmd.ToString + " AND WORDERNUM = " + CStr(nWorderNum)
        ' A successful fill or Cancel ends this loop. Every exception shows the message and on
        ' Retry runs the same query again; on Cancel nAdjid stays 0.
        Do While nRetry
            Try
                VMDataAdapter = New VistaDBDataAdapter
                VMDataAdapter.SelectCommand = New VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                VMDataAdapter.SelectCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                VMDataAdapter.Fill(VMDataSet, "INADJ")
                Dim i As Integer = 0
                ' Exit For keeps only the first row's ADJID; with no rows nAdjid stays 0.
                For i = 0 To VMDataSet.Tables("INADJ").Rows.Count - 1
                    nAdjid = CLng(VMDataSet.Tables("INADJ").Rows(i).Item("ADJID"))
                    Exit For
                Next i
                i = 0
                nRetry = False
            Catch myerror As Exception
                If MsgBox(myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Inventory Receive Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    nRetry = False
                End If
            Finally
                VMDataAdapter.SelectCommand.Dispose() : VMDataAdapter.Dispose()
            End Try
        Loop
        VMDataSet.Dispose()
        ' When nothing matched, this seeks ADJID 0; if that is not found, the part and vendor
        ' fields stay as they were.
        If TADJUSTTable.Find("ADJID:" + CStr(nAdjid), "INADJ_ADJID", False, False) Then
            cPrepPartNo = GetStrData(TADJUSTTable, "PartNo").ToString.Trim
            TxtPartNo.Text = cPrepPartNo.ToString.Trim
            TxtVendor.Text = GetStrData(TADJUSTTable, "Vendor").ToString.Trim
            If TADJUSTTable.Get("DateRec").IsNull Then
                C1DDateRec.Clear()
            Else
                C1DDateRec.Value = TADJUSTTable.Get("DateRec").Value

            End If
            C1NQty.Value = GetInt64Data(TADJUSTTable, "Qty")
            C1NCost.Value = GetDoubleData(TADJUSTTable, "Cost")
            TxtInvoiceNum.Text = GetStrData(TADJUSTTable, "PayableInvoice").ToString.Trim
            ' The part number read back is padded again so the PARTS lookup gets the same
            ' 20-character form.
            cPrepPartNo = FillInSpace(cPrepPartNo.ToString, 20)
            LblPart.Text = ReturnNameOrDecription("PARTS", "PARTNO", cPrepPartNo.ToString, "DESCRIPT", "").ToString.Trim
            ' The variable is reused to pad the vendor code for the VENDOR name lookup.
            cPrepPartNo = GetStrData(TADJUSTTable, "Vendor").ToString.Trim
            cPrepPartNo = FillInSpace(cPrepPartNo.ToString, 20)
            LblVendor.Text = ReturnNameOrDecription("VENDOR", "VENDOR", cPrepPartNo.ToString, "NAME", "").ToString.Trim
        End If
        ' This lookup runs whether or not the INADJ record was found, since it uses only
        ' nWorderNum.
        If SysVar.TWOrderTable.Find("ORDERNUM:" + CStr(nWorderNum), "WORDER_ORDERNUM", False, False) Then
            LblWOCustId.Text = GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
            LblWOCompany.Text = GetStrData(SysVar.TWOrderTable, "Company").ToString.Trim
            If SysVar.TWOrderTable.Get("OrdDate").IsNull Then
                LblWoDate.Text = "Work Order Date: "
            Else
                LblWoDate.Text = "Work Order Date: " + Format(SysVar.TWOrderTable.Get("OrdDate").Value, "MMM dd, yyyy")
            End If
            LblWorkOrderNum.Text = "WORK ORDER #: " + CStr(nWorderNum)
            ' nInvoice is set only when the work order is found; otherwise it stays 0 and the
            ' invoice block is skipped.
            nInvoice = GetInt64Data(SysVar.TWOrderTable, "Invoice")
        End If
        If nInvoice > 0 Then
            If SysVar.TInvoiceTable.Find("INVOICE:" + CStr(nInvoice), "INVOICE_INVOICE", False, False) Then
                LblInvCustId.Text = GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim
                LblInvCompany.Text = GetStrData(SysVar.TInvoiceTable, "Company").ToString.Trim
                If SysVar.TInvoiceTable.Get("InvDate").IsNull Then
                    LblInvDate.Text = "Invoice Date: "
                Else
                    LblInvDate.Text = "Invoice Date: " + Format(SysVar.TInvoiceTable.Get("InvDate").Value, "MMM dd, yyyy")
                End If
                LblInvoice.Text = "Invoice #: " + CStr(nInvoice)
            End If
        End If

    End Sub

    Private Sub PartDetWOInv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cPartNo = Nothing
        ' Assigning Nothing to a Long stores 0.
        nWorderNum = Nothing
        TADJUSTTable.Close()
        TADJUSTTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub PartDetWOInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a Tab so focus moves to the next control, and suppressing the key
        ' stops any default Enter action.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PartDetWOInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TADJUSTTable = OpenOneFile("INADJ")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Parts - Moved from to Work Order / Invoice Screen")
        LoadWOInvPart()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult on a modal form closes it, which raises FormClosing and releases
        ' TADJUSTTable.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
