' Runs the work order form's menu commands against the shared work-order table cursor
' SysVar.TWOrderTable and the order number in nOrderNum. Invoicing first checks the order, then
' stamps a new invoice number on the work order. Only after that does it build the INVOICE header,
' copy WOPART and WOLAB lines into INVPART and INVLAB, and push the invoice number into PODET,
' EMPHOURS, TRUCK and DECINV by SQL. Cancelling marks the order cancelled only when it is neither
' invoiced nor holding part or labour lines. The remaining items check access rights and open
' modal dialogs, disposing each one when it closes. Any step that writes a work order calls Find
' again first, because the shared cursor must sit on the right record.
Imports VistaDB.Provider
Imports VistaDB.DDA
Imports VistaDB

Partial Public Class FrmWO
	Inherits Form


#Region " Windows Form Designer generated code "

#End Region
	''' <summary>
	''' Invoices the work order now loaded in the form. It does nothing without write access or when
	''' nOrderNum is not above 0. Cancelled or already invoiced orders are rejected, and the user
	''' must confirm. The invoice number is written to the work order before any invoice rows exist,
	''' so from then on the Invoice &gt; 0 check blocks a repeat even if a later step fails. The
	''' order's part and labour lines are then copied, linked tables are updated, the form is
	''' reloaded and the new invoice is shown.
	''' </summary>
	Private Sub MnuWOToInvoice_Click(sender As Object, e As EventArgs) Handles MnuWOToInvoice.Click
		'	_________________________________________________________________________
		'	Work Order To Invoice 
		'	_________________________________________________________________________

		'   __________________________
		'   Company Security Rights
		'   __________________________
		If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
			'   __________________________
			'   Start Invoice Process
			'   __________________________
			Dim iInvNum As Int64
			' Both values are read trimmed and upper-cased from the work order before anything is
			' written, and are used only for the DECINV update near the end.
			Dim sDecal, sCust_Id As String
			Dim iTruckId As Int64
			' These start as Nothing so the Finally block can hand both to DisposeAdapter, however
			' far the Try block got.
			Dim tDeposit As VistaDBDataAdapter = Nothing
			Dim tPs As VistaDBDataAdapter = Nothing
			Dim tInv As IVistaDBTable
			Dim tInvP As IVistaDBTable
			Dim tInvL As IVistaDBTable
			Dim tWop As IVistaDBTable
			Dim tWol As IVistaDBTable


			'   __________________________
			'   Populate Variables
			'   __________________________
			iTruckId = 0

			'   __________________________
			'   Check if anything in Screen
			'   __________________________
			If nOrderNum > 0 Then
				'   __________________________
				'   Find Work Order Record
				'   __________________________
				If SysVar.TWOrderTable.Find("ORDERNUM:" & nOrderNum, "WORDER_ORDERNUM", False, False) Then
					'   __________________________
					'   Check For Problems
					'   __________________________
					If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "CancelledWo") Then
						' A cancelled order can never be invoiced, and the cancel handler refuses
						' invoiced orders, so the two states stay exclusive.
						MsgBox("Work Order Cancelled. CANNOT Invoice Cancelled Work Order.", vbInformation, "Invoice Work Order")
						Exit Sub
					ElseIf DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice") > 0 Then
						' A nonzero Invoice field means this work order has already produced an
						' invoice.
						MsgBox("Work Order already Invoiced. Cannot Multi-Invoice a single Work Order", vbCritical, "Invoice Work Order")
						Exit Sub
					End If
				Else
					MsgBox("Work Order not found.", vbCritical, "Invoice Work Order")
					Exit Sub
				End If

				'   __________________________
				'   Are you Sure about Invoice Process
				'   __________________________
				If MsgBox("Invoice Work Order Displayed?", vbYesNo, "Invoice Work Order") = vbNo Then Exit Sub

				'   __________________________
				'   Update Work Order With Invoice
				'   __________________________
				If Not SysVar.TWOrderTable.Find("ORDERNUM:" & nOrderNum, "WORDER_ORDERNUM", False, False) Then
					' The record is found again after the confirmation so the cursor is on this
					' work order before it is locked and written; if it is gone, the process ends
					' with nothing changed.
					MsgBox("Work Order not found.", vbCritical, "Invoice Work Order")
					Exit Sub
				End If
				' Trimmed and upper-cased, unlike the Decal copied into the invoice header further
				' down, which is only trimmed.
				sDecal = DBFOpen.GetStrData(SysVar.TWOrderTable, "Decal").ToString.Trim.ToUpper
				sCust_Id = DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.ToUpper
				' If LockRecord returns False the sub exits before any invoice number is taken or
				' written.
				If DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order Header Record") Then
					'   ___________________________
					'   Get Invoice Number
					'   ____________________________
					iInvNum = SysFunc.ReturnNextInt64Id("INVOICE", "INVOICE")
					' The work order becomes invoiced here, ahead of the INVOICE insert, which is
					' what the duplicate check above relies on.
					SysVar.TWOrderTable.PutInt64("Invoice", iInvNum)
					SysVar.TWOrderTable.Post()
					' Releases the lock taken by LockRecord; the cursor stays on this record, so
					' all the header reads below still come from this work order.
					SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)
				Else
					Exit Sub
				End If

				'   __________________________
				'   Get Truck Id
				'   __________________________
				iTruckId = DBFOpen.GetInt64Data(SysVar.TWOrderTable, "TRUCKID")

				'   __________________________
				'   Update Invoice Header
				'   __________________________
				tInv = DBFOpen.OpenOneFile("INVOICE")
				' Insert opens a new row that is filled field by field and is only saved by the
				' Post after the due date is set.
				tInv.Insert()

				' The invoice number is the key that links this header to the INVPART and INVLAB
				' rows created below.
				tInv.PutInt64("Invoice", iInvNum)
				tInv.PutInt64("LeinId", 0)
				' A new invoice always starts open and due, neither void nor bad debt, with zero
				' interest, zero paid and zero deductible.
				tInv.PutString("InvStat", "OPEN")
				tInv.PutString("Status", "DUE")
				tInv.PutBoolean("Void", False)
				tInv.PutBoolean("BadDebt", False)
				tInv.PutDouble("Parts", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Parts"))
				tInv.PutDouble("Labour", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Labour"))
				tInv.PutDouble("DispPer", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "DispPer"))
				tInv.PutDouble("Discount", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Discount"))
				tInv.PutDouble("SubTot", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "SubTot"))
				tInv.PutDouble("Pst", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Pst"))
				tInv.PutDouble("Gst", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Gst"))
				tInv.PutDouble("Levy", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Levy"))
				tInv.PutDouble("OtherTax1", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax1"))
				tInv.PutDouble("OtherTax2", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax2"))
				tInv.PutDouble("OtherTax3", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax3"))
				tInv.PutDouble("OtherTax4", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax4"))
				tInv.PutDouble("Supplies", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Supplies"))
				tInv.PutDouble("Interest", 0.0)
				tInv.PutDouble("Total", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Total"))
				tInv.PutInt64("OrderNum", nOrderNum)
				tInv.PutDouble("Amt_Paid", 0.0)
				' Outstanding starts equal to the work order total, so a work order totalling
				' 250.00 gives an invoice with Amt_Paid 0 and OutStand 250.00.
				tInv.PutDouble("OutStand", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Total"))
				tInv.PutDouble("Deductible", 0.0)
				tInv.PutString("Insured", " ")
				' The tax inclusion flags are carried over unchanged, so the invoice keeps the
				' same tax treatment as the work order.
				tInv.PutBoolean("IncGst", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncGst"))
				tInv.PutBoolean("IncPst", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncPst"))
				tInv.PutBoolean("IncOTax1", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncOTax1"))
				tInv.PutBoolean("IncOTax2", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncOTax2"))
				tInv.PutBoolean("IncOTax3", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncOTax3"))
				tInv.PutBoolean("IncOTax4", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncOTax4"))
				tInv.PutBoolean("InsInv", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "InsInv"))
				tInv.PutString("InsAddr1", DBFOpen.GetStrData(SysVar.TWOrderTable, "InsAddr1"))
				tInv.PutString("InsAddr2", DBFOpen.GetStrData(SysVar.TWOrderTable, "InsAddr2"))
				tInv.PutString("InsCity", DBFOpen.GetStrData(SysVar.TWOrderTable, "InsCity"))
				tInv.PutString("InsPostalCode", DBFOpen.GetStrData(SysVar.TWOrderTable, "InsPostalCode"))
				tInv.PutString("InsPhone", DBFOpen.GetStrData(SysVar.TWOrderTable, "InsPhone"))
				tInv.PutString("InsProvince", DBFOpen.GetStrData(SysVar.TWOrderTable, "InsProvince"))
				tInv.PutString("CustRef", DBFOpen.GetStrData(SysVar.TWOrderTable, "CustRef").ToString.Trim)
				tInv.PutString("UserWo", DBFOpen.GetStrData(SysVar.TWOrderTable, "UserWo").ToString.Trim)
				tInv.PutString("KmMpDue", "KM")
				tInv.PutDouble("HoursDue", 0.0)
				tInv.PutDouble("MileageDue", 0.0)
				tInv.PutString("KmmpDue", " ")
				tInv.PutString("ClaimNo", DBFOpen.GetStrData(SysVar.TWOrderTable, "ClaimNo").ToString.Trim)
				tInv.PutString("GLCode", DBFOpen.GetStrData(SysVar.TWOrderTable, "GlCode").ToString.Trim)
				tInv.PutInt32("Year", DBFOpen.GetInt32Data(SysVar.TWOrderTable, "Year"))
				tInv.PutString("Make", DBFOpen.GetStrData(SysVar.TWOrderTable, "Make").ToString.Trim)
				tInv.PutString("Model", DBFOpen.GetStrData(SysVar.TWOrderTable, "Model").ToString.Trim)
				tInv.PutString("PlateNo", DBFOpen.GetStrData(SysVar.TWOrderTable, "Plateno").ToString.Trim)
				tInv.PutString("UnitNo", DBFOpen.GetStrData(SysVar.TWOrderTable, "UnitNo").ToString.Trim)
				tInv.PutString("Veh_Id", DBFOpen.GetStrData(SysVar.TWOrderTable, "Veh_Id").ToString.Trim)
				tInv.PutString("EngineSerial", DBFOpen.GetStrData(SysVar.TWOrderTable, "EngineSerial").ToString.Trim)
				tInv.PutString("BodyStyle", DBFOpen.GetStrData(SysVar.TWOrderTable, "BodyStyle").ToString.Trim)
				tInv.PutString("Decal", DBFOpen.GetStrData(SysVar.TWOrderTable, "Decal").ToString.Trim)
				' Each date field is copied only when it is not null, so a null date on the work
				' order leaves the invoice field unset rather than writing a value.
				If SysVar.TWOrderTable.Get("MVDate").IsNull = False Then tInv.PutDateTime("MVDate", SysVar.TWOrderTable.Get("MvDate").Value)
				If SysVar.TWOrderTable.Get("Inspection_Date").IsNull = False Then tInv.PutDateTime("Inspection_Date", SysVar.TWOrderTable.Get("Inspection_Date").Value)
				tInv.PutString("Inspection_No", DBFOpen.GetStrData(SysVar.TWOrderTable, "Inspection_No").ToString.Trim)
				If SysVar.TWOrderTable.Get("Ins_From").IsNull = False Then tInv.PutDateTime("Ins_From", SysVar.TWOrderTable.Get("Ins_From").Value)
				If SysVar.TWOrderTable.Get("InsTo").IsNull = False Then tInv.PutDateTime("InsTo", SysVar.TWOrderTable.Get("InsTo").Value)
				tInv.PutString("Ins_Policy", DBFOpen.GetStrData(SysVar.TWOrderTable, "Ins_Policy").ToString.Trim)
				tInv.PutString("CostCenter", DBFOpen.GetStrData(SysVar.TWOrderTable, "CostCenter").ToString.Trim)
				tInv.PutString("PoNum", DBFOpen.GetStrData(SysVar.TWOrderTable, "PoNum").ToString.Trim)
				tInv.PutString("RegNo", DBFOpen.GetStrData(SysVar.TWOrderTable, "RegNo").ToString.Trim)
				tInv.PutString("PstNo", DBFOpen.GetStrData(SysVar.TWOrderTable, "PstNo").ToString.Trim)
				tInv.PutString("SixId", DBFOpen.GetStrData(SysVar.TWOrderTable, "SixId").ToString.Trim)
				' KMMP is copied without Trim, unlike most other text fields here.
				tInv.PutString("KMMP", DBFOpen.GetStrData(SysVar.TWOrderTable, "KmMp").ToString)
				tInv.PutString("Phone", DBFOpen.GetStrData(SysVar.TWOrderTable, "Phone").ToString.Trim)
				tInv.PutString("Cust_Id", DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim)
				tInv.PutString("Company", DBFOpen.GetStrData(SysVar.TWOrderTable, "Company").ToString.Trim)
				tInv.PutString("Comp2", DBFOpen.GetStrData(SysVar.TWOrderTable, "Comp2").ToString.Trim)
				tInv.PutString("Addr1", DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr1").ToString.Trim)
				tInv.PutString("Addr2", DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr2").ToString.Trim)
				tInv.PutString("City", DBFOpen.GetStrData(SysVar.TWOrderTable, "City").ToString.Trim)
				tInv.PutString("Province", DBFOpen.GetStrData(SysVar.TWOrderTable, "Province").ToString.Trim)
				tInv.PutString("PostalCode", DBFOpen.GetStrData(SysVar.TWOrderTable, "PostalCode").ToString.Trim)
				tInv.PutBoolean("Acct", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "Acct"))
				tInv.PutBoolean("ChgPst", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "ChgPst"))
				tInv.PutBoolean("SupYn", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "SupYn"))
				tInv.PutBoolean("FleetCust", DBFOpen.GetBooleanData(SysVar.TWOrderTable, "FleetCust"))
				tInv.PutDouble("Mileage", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Mileage"))
				tInv.PutDouble("Hours", DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Hours"))
				tInv.PutString("Mech", DBFOpen.GetStrData(SysVar.TWOrderTable, "Mech").ToString.Trim)
				tInv.PutString("Remarks", DBFOpen.GetStrData(SysVar.TWOrderTable, "Remarks").ToString.Trim)
				tInv.PutInt64("TruckId", iTruckId)
				' InvDate keeps only today's date, while ChgDate below keeps the full current
				' time.
				tInv.PutDateTime("InvDate", Now.Date)
				tInv.PutString("UserId", SysVar.iUserId.ToString.Trim)
				tInv.PutDateTime("ChgDate", Now())
				' A result of 1 gives a due date of now; any other result is added as days, so 30
				' gives a due date 30 days from now with the time of day kept. The Else branch
				' calls ReturnCustDueDays a second time for the same customer.
				If ReturnCustDueDays(DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim) = 1 Then
					tInv.PutDateTime("DueDate", Now())
				Else
					tInv.PutDateTime("DueDate", Now.AddDays(ReturnCustDueDays(DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim)))
				End If
				' Saves the header; the table is closed and disposed before the detail tables are
				' opened.
				tInv.Post()
				tInv.Unlock(tInv.CurrentRow.RowId)
				tInv.Close()
				tInv.Dispose()

				'   __________________________
				'   Update Invoice Part Details
				'   __________________________
				tInvP = DBFOpen.OpenOneFile("INVPART")
				' The WOPART_ORDERNUM index keeps all part lines of one order next to each other,
				' which the forward scan below depends on.
				tWop = DBFOpen.OpenOneFile("WOPART")
				tWop.ActiveIndex = "WOPART_ORDERNUM"

				' Find positions on the first part line of this order; when there is none, no
				' INVPART rows are written.
				If tWop.Find("ORDERNUM:" & nOrderNum, "WOPART_ORDERNUM", False, False) Then
					' Walks forward while OrderNum still matches and the table end is not reached;
					' each WOPART row becomes one INVPART row with the same DetId and the new
					' invoice number.
					Do While DBFOpen.GetInt64Data(tWop, "OrderNum") = nOrderNum And tWop.EndOfTable = False
						tInvP.Insert()
						tInvP.PutInt64("DetId", DBFOpen.GetInt64Data(tWop, "DetId"))
						' PSTAmt is set to 0 for every part line rather than copied.
						tInvP.PutDouble("PSTAmt", 0.0)
						tInvP.PutInt64("Invoice", iInvNum)
						tInvP.PutString("PartNo", DBFOpen.GetStrData(tWop, "PartNo").ToString.Trim)
						tInvP.PutString("Descript", DBFOpen.GetStrData(tWop, "Descript").ToString.Trim)
						tInvP.PutDouble("Each", DBFOpen.GetDoubleData(tWop, "Each"))
						tInvP.PutInt64("Qty", DBFOpen.GetInt64Data(tWop, "Qty"))
						tInvP.PutDouble("Price", DBFOpen.GetDoubleData(tWop, "Price"))
						tInvP.PutDouble("Total", DBFOpen.GetDoubleData(tWop, "Total"))
						tInvP.PutDouble("Gst", DBFOpen.GetDoubleData(tWop, "Gst"))
						tInvP.PutDouble("Pst", DBFOpen.GetDoubleData(tWop, "Pst"))
						tInvP.PutDouble("Levy", DBFOpen.GetDoubleData(tWop, "Levy"))
						tInvP.PutDouble("LevyEach", DBFOpen.GetDoubleData(tWop, "LevyEach"))
						tInvP.PutDouble("OtherTax1", DBFOpen.GetDoubleData(tWop, "OtherTax1"))
						tInvP.PutDouble("OtherTax2", DBFOpen.GetDoubleData(tWop, "OtherTax2"))
						tInvP.PutDouble("OtherTax3", DBFOpen.GetDoubleData(tWop, "OtherTax3"))
						tInvP.PutDouble("OtherTax4", DBFOpen.GetDoubleData(tWop, "OtherTax4"))
						tInvP.PutDouble("Cost", DBFOpen.GetDoubleData(tWop, "Cost"))
						tInvP.PutBoolean("ChgPst", DBFOpen.GetBooleanData(tWop, "ChgPst"))
						tInvP.PutBoolean("ChgGst", DBFOpen.GetBooleanData(tWop, "ChgGst"))
						tInvP.PutBoolean("ChgOtherTax1", DBFOpen.GetBooleanData(tWop, "ChgOtherTax1"))
						tInvP.PutBoolean("ChgOtherTax2", DBFOpen.GetBooleanData(tWop, "ChgOtherTax2"))
						tInvP.PutBoolean("ChgOtherTax3", DBFOpen.GetBooleanData(tWop, "ChgOtherTax3"))
						tInvP.PutBoolean("ChgOtherTax4", DBFOpen.GetBooleanData(tWop, "ChgOtherTax4"))
						' InvDate is today's date with no time, the same as on the header.
						tInvP.PutDateTime("InvDate", Now.Date)
						tInvP.PutDouble("PstPer", DBFOpen.GetDoubleData(tWop, "PstPer"))
						tInvP.PutDouble("GstPer", DBFOpen.GetDoubleData(tWop, "GstPer"))
						tInvP.PutString("PartGroup", DBFOpen.GetStrData(tWop, "PartGroup").ToString.Trim)
						tInvP.PutBoolean("WarrantyReplacement", DBFOpen.GetBooleanData(tWop, "WarrantyReplacement"))
						' WarrantyCost takes the part's Cost column, the same value written to
						' Cost above.
						tInvP.PutDouble("WarrantyCost", DBFOpen.GetDoubleData(tWop, "Cost"))
						If tWop.Get("WarrantyToDate").IsNull = False Then tInvP.PutDateTime("WarrantyToDate", tWop.Get("WarrantyToDate").Value)
						tInvP.PutString("UserId", SysVar.iUserId.ToString.Trim)
						tInvP.PutDateTime("ChgDate", Now())
						tInvP.Post()
						tInvP.Unlock(tInvP.CurrentRow.RowId)
						' Moves to the next part line; without it the loop would keep inserting
						' the same row.
						tWop.Next()
					Loop
				End If
				' Both part tables are closed and disposed here, on the path with lines and on the
				' path without.
				tInvP.Close()
				tWop.Close()
				tInvP.Dispose()
				tWop.Dispose()

				'   __________________________
				'   Update Invoice Labour Details
				'   __________________________
				tInvL = DBFOpen.OpenOneFile("INVLAB")
				' The WOLAB_ORDERNUM index groups labour lines by order so the scan below can stop
				' at the first different order number.
				tWol = DBFOpen.OpenOneFile("WOLAB")
				tWol.ActiveIndex = "WOLAB_ORDERNUM"

				' Find positions on the first labour line of this order; when there is none, no
				' INVLAB rows are written.
				If tWol.Find("ORDERNUM:" & nOrderNum, "WOLAB_ORDERNUM", False, False) Then
					' Same forward scan as the parts loop: each WOLAB row with this order number
					' becomes one INVLAB row carrying the new invoice number.
					Do While DBFOpen.GetInt64Data(tWol, "OrderNum") = nOrderNum And tWol.EndOfTable = False
						tInvL.Insert()
						tInvL.PutInt64("DetId", DBFOpen.GetInt64Data(tWol, "DetId"))
						' PstAmt is set to 0 here and then set again below from the labour line's
						' PstAmt, so the labour line's value is what gets posted.
						tInvL.PutDouble("PstAmt", 0.0)
						tInvL.PutInt64("Invoice", iInvNum)
						tInvL.PutString("LabNo", DBFOpen.GetStrData(tWol, "LabNo").ToString.Trim)
						tInvL.PutString("Descript", DBFOpen.GetStrData(tWol, "Descript").ToString.Trim)
						tInvL.PutDouble("Each", DBFOpen.GetDoubleData(tWol, "Each"))
						tInvL.PutDouble("Hours", DBFOpen.GetDoubleData(tWol, "Hours"))
						tInvL.PutDouble("Price", DBFOpen.GetDoubleData(tWol, "Price"))
						' Labour uses LineTotal and Hours where parts use Total and Qty.
						tInvL.PutDouble("LineTotal", DBFOpen.GetDoubleData(tWol, "LineTotal"))
						tInvL.PutDouble("Gst", DBFOpen.GetDoubleData(tWol, "Gst"))
						tInvL.PutDouble("Pst", DBFOpen.GetDoubleData(tWol, "Pst"))
						tInvL.PutDouble("PstAmt", DBFOpen.GetDoubleData(tWol, "PstAmt"))
						tInvL.PutDouble("OtherTax1", DBFOpen.GetDoubleData(tWol, "OtherTax1"))
						tInvL.PutDouble("OtherTax2", DBFOpen.GetDoubleData(tWol, "OtherTax2"))
						tInvL.PutDouble("OtherTax3", DBFOpen.GetDoubleData(tWol, "OtherTax3"))
						tInvL.PutDouble("OtherTax4", DBFOpen.GetDoubleData(tWol, "OtherTax4"))
						tInvL.PutBoolean("ChgPst", DBFOpen.GetBooleanData(tWol, "ChgPst"))
						tInvL.PutBoolean("ChgGst", DBFOpen.GetBooleanData(tWol, "ChgGst"))
						tInvL.PutBoolean("ChgOtherTax1", DBFOpen.GetBooleanData(tWol, "ChgOtherTax1"))
						tInvL.PutBoolean("ChgOtherTax2", DBFOpen.GetBooleanData(tWol, "ChgOtherTax2"))
						tInvL.PutBoolean("ChgOtherTax3", DBFOpen.GetBooleanData(tWol, "ChgOtherTax3"))
						tInvL.PutBoolean("ChgOtherTax4", DBFOpen.GetBooleanData(tWol, "ChgOtherTax4"))
						tInvL.PutBoolean("WarrantyLabour", DBFOpen.GetBooleanData(tWol, "WarrantyLabour"))
						tInvL.PutBoolean("SupYn", DBFOpen.GetBooleanData(tWol, "SupYn"))
						tInvL.PutDateTime("InvDate", Now.Date)
						tInvL.PutDouble("PstPer", DBFOpen.GetDoubleData(tWol, "PstPer"))
						tInvL.PutDouble("GstPer", DBFOpen.GetDoubleData(tWol, "GstPer"))
						tInvL.Post()
						tInvL.Unlock(tInvL.CurrentRow.RowId)
						' Moves to the next labour line; without it the loop would not end.
						tWol.Next()
					Loop
				End If
				' Both labour tables are closed and disposed here, whether or not any lines were
				' found.
				tInvL.Close()
				tWol.Close()
				tInvL.Dispose()
				tWol.Dispose()

				' The wait cursor covers the SQL updates and is set back after the Try block,
				' whether they succeed or fail.
				Cursor.Current = Cursors.WaitCursor

				'   ______________________________
				'   Update Purchase Orders
				'   ______________________________
				Try
					' Every PODET row for this order gets the new invoice number; both numbers are
					' Int64 values placed straight into the statement text.
					tPs = New VistaDBDataAdapter()
					tPs.UpdateCommand = New VistaDBCommand("UPDATE PODET SET INVOICE = " & iInvNum & " WHERE ORDERNUM = " & nOrderNum, SysVar.TConn)
					tPs.UpdateCommand.ExecuteNonQuery()

					' The previous adapter and its command are disposed before tPs is replaced, so
					' each statement runs on a fresh adapter.
					DisposeAdapter(tPs)
					tPs = New VistaDBDataAdapter()
					' Every EMPHOURS row for this order gets the new invoice number.
					tPs.UpdateCommand = New VistaDBCommand("UPDATE EMPHOURS SET INVOICE = " & iInvNum & " WHERE ORDERNUM = " & nOrderNum, SysVar.TConn)
					tPs.UpdateCommand.ExecuteNonQuery()

					'   _____________________________
					'   Fill In Truck Record
					'   _____________________________
					If iTruckId > 0 Then
						DisposeAdapter(tPs)
						tPs = New VistaDBDataAdapter()
						' Runs only when the work order has a truck id. The date is written as
						' text with the month name, a two-digit day and a four-digit year, using
						' the invariant culture so it does not follow the user's regional
						' settings.
						tPs.UpdateCommand = New VistaDBCommand("UPDATE TRUCK SET INVDATE = '" + Now.Date.ToString("MMMM dd, yyyy", System.Globalization.CultureInfo.InvariantCulture) + "' WHERE TRUCKID = " & iTruckId, SysVar.TConn)
						tPs.UpdateCommand.ExecuteNonQuery()
					End If

					'   ________________________________
					'   Update Dec Inventory
					'   ________________________________
					If sDecal.ToString.Length > 0 Then
						' Runs only when the work order has a decal. The customer id and decal are
						' passed through FillInSpace with lengths 20 and 15 and bound as
						' parameters, not joined into the SQL text.
						sCust_Id = FillInSpace(sCust_Id.ToString, 20)
						sDecal = FillInSpace(sDecal.ToString, 15)

						DisposeAdapter(tPs)
						tDeposit = New VistaDBDataAdapter()
						tDeposit.UpdateCommand = New VistaDBCommand("UPDATE DECINV SET INVOICE = " & iInvNum & " WHERE DECAL = @Decal AND CUST_ID = @Cust_Id", SysVar.TConn)
						tDeposit.UpdateCommand.Parameters.AddWithValue("@Decal", sDecal.ToString)
						tDeposit.UpdateCommand.Parameters.AddWithValue("@Cust_Id", sCust_Id.ToString)
						' tPs is pointed at tDeposit so the statement runs through it; the Finally
						' block hands both variables to DisposeAdapter.
						tPs = tDeposit
						tPs.UpdateCommand.ExecuteNonQuery()
					End If
				Catch exOuter As Exception
					' An error in any of these updates is shown and then swallowed. The invoice,
					' its lines and the work-order stamp are already posted by this point and are
					' left in place.
					MsgBox(exOuter.Message, vbCritical, "P/O Database Connection - SQL Error")
				Finally
					DisposeAdapter(tPs)
					DisposeAdapter(tDeposit)
				End Try

				Cursor.Current = Cursors.Default

				'   ________________________________
				'   Refresh Screen
				'   ________________________________
				LoadWORec()

				'   ________________________________
				'   Show Invoice
				'   ________________________________
				Dim MnuInv As New FrmInvoice(iInvNum)
				' Shows the new invoice modally and disposes the form when it closes.
				MnuInv.ShowDialog(Me)
				MnuInv.Dispose()
				'   _______________________________
				'   End of Invoice Process
				'   _______________________________
			End If
		End If
	End Sub

	''' <summary>
	''' Disposes the adapter's UpdateCommand and then the adapter itself. A Nothing argument is
	''' ignored, so callers can pass variables that were never assigned. Only UpdateCommand is
	''' disposed.
	''' </summary>
	Private Shared Sub DisposeAdapter(ByVal tAdp As VistaDBDataAdapter)
		If tAdp Is Nothing Then Exit Sub
		If tAdp.UpdateCommand IsNot Nothing Then tAdp.UpdateCommand.Dispose()
		tAdp.Dispose()
	End Sub

	''' <summary>
	''' Opens the service reminder form for the customer in LblCust_Id and the truck on the current
	''' work order. It does nothing when there is no customer id or no write access.
	''' </summary>
	Private Sub MnuWOReminder_Click(sender As Object, e As EventArgs) Handles MnuWOReminder.Click
		'	_________________________________________________________________________
		'	Create Reminder for On-Account Customer Only - Only if Vehicle was ADDED
		'	_________________________________________________________________________
		Dim sCust_ID As String = LblCust_Id.Text.ToString.Trim

		'   __________________________
		'   Check if Customer on-Account
		'   __________________________
		If sCust_ID.ToString.Length > 0 Then
			'   __________________________
			'   Company Security Rights
			'   __________________________
			If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
				' iTruck stays 0 when the Find fails, which leads to the no-vehicle message rather
				' than an error.
				Dim iTruck, iWo As Int64

				'   __________________________
				'   Populate Variables
				'   __________________________
				iTruck = 0
				' The order number comes from nOrderNum, while the customer id comes from the
				' label on the form.
				iWo = nOrderNum

				'   __________________________
				'   Find Work Order Record
				'   __________________________
				If SysVar.TWOrderTable.Find("ORDERNUM:" & iWo, "WORDER_ORDERNUM", False, False) Then iTruck = DBFOpen.GetInt64Data(SysVar.TWOrderTable, "TruckId")

				'   __________________________
				'   Work Order Entered?
				'   __________________________
				If iTruck > 0 Then
					'   __________________________
					'   Enter Service Reminder
					'   __________________________
					Dim MnuMaint As New FrmMaintSch(sCust_ID.ToString, iTruck)
					' The reminder form receives the trimmed customer id and the truck id read
					' from the work order.
					MnuMaint.ShowDialog(Me)
					MnuMaint.Dispose()
				Else
					'   __________________________
					'   No Truck Involved
					'   __________________________
					MsgBox("No Vehicle Information to link service reminder to!", vbCritical, "Service Reminder")
				End If
			End If
			'   __________________________
			'   No Customer
			'   __________________________
		End If
	End Sub

	''' <summary>
	''' Opens employee hours entry for the current order. It checks rights with "WV" rather than the
	''' "W" used by invoicing and cancelling.
	''' </summary>
	Private Sub MnuWOHours_Click(sender As Object, e As EventArgs) Handles MnuWOHours.Click
		'	_________________________________________________________________________
		'	Employee Hours Entry
		'	_________________________________________________________________________

		'   __________________________
		'   Company Security Rights
		'   __________________________
		If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
			'   __________________________
			'   Get Work Order Status
			'   __________________________
			Dim iWo As Int64 = nOrderNum
			' The current status string is looked up and passed to the hours form along with the
			' order number.
			Dim sStatus As String = GetWorkOrderStatus(iWo)

			'   __________________________
			'   Open Form
			'   __________________________
			Dim MnuEmp As New EmpHours(0, 0, sStatus.ToString.Trim, False, 0.0, " ", iWo)
			' The other constructor arguments are fixed values: zeros, False, 0.0 and a single
			' space.
			MnuEmp.ShowDialog(Me)
			MnuEmp.Dispose()
		End If
	End Sub

	''' <summary>
	''' Opens the SMS text form for the customer in LblCust_Id. An empty customer id shows a message
	''' instead, before any rights check.
	''' </summary>
	Private Sub MnuWOSMSText_Click(sender As Object, e As EventArgs) Handles MnuWOSMSText.Click
		'	_________________________________________________________________________
		'	SMS  Text Form
		'	_________________________________________________________________________

		'   __________________________
		'   Check if Customer on-Account
		'   __________________________
		If LblCust_Id.Text.ToString.Trim.Length > 0 Then
			'   __________________________
			'   Company Security Rights
			'   __________________________
			If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
				'   __________________________
				'   Open Form
				'   __________________________
				Dim FSMSMaint As New FrmText(LblCust_Id.Text.ToString.Trim)
				' The form gets the trimmed customer id and is disposed when it closes.
				FSMSMaint.ShowDialog(Me)
				FSMSMaint.Dispose()
			End If
		Else
			'   __________________________
			'   No Customer
			'   __________________________
			MsgBox("SMS Text is for On-Account customers only.", vbInformation, "Send SMS (Text)")
		End If
	End Sub

	''' <summary>
	''' Opens the customer transfer dialog under INVOICE_SUPERVISOR rights. It does not use the
	''' current work order.
	''' </summary>
	Private Sub MnuWOTransferOneTimeCustomer_Click(sender As Object, e As EventArgs) Handles MnuWOTransferOneTimeCustomer.Click
		'	_________________________________________________________________________
		'	Transfer OT Customer Info To Other Customer
		'	_________________________________________________________________________

		'   __________________________
		'   Company Security Rights
		'   __________________________
		If SysFunc.ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
			' The wait cursor is set before the dialog is built and set back after it is disposed.
			Cursor.Current = Cursors.WaitCursor
			Dim CashTransform As New CashCust()
			CashTransform.ShowDialog(Me)
			CashTransform.Dispose()
			Cursor.Current = Cursors.Default
		End If
	End Sub

	''' <summary>
	''' Marks the current work order cancelled. Every check must pass: the order is not cancelled,
	''' not invoiced and has no WOPART or WOLAB rows; the user confirms; the lock succeeds. If the
	''' first Find fails the status checks are skipped, but the final Find also fails, so nothing is
	''' written.
	''' </summary>
	Private Sub MnuWOCancel_Click(sender As Object, e As EventArgs) Handles MnuWOCancel.Click
		'	_________________________________________________________________________
		'	Cancel/Void Work Order - Mark Work Order as Cancelled
		'	_________________________________________________________________________

		'   __________________________
		'   Company Security Rights
		'   __________________________
		If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
			' A zero order number means nothing is on screen, and the sub does nothing.
			Dim iWo As Int64 = nOrderNum

			'   __________________________
			'   Check if you have something on screen
			'   __________________________
			If iWo > 0 Then
				'   __________________________
				'   Find Work Order Record
				'   __________________________
				If SysVar.TWOrderTable.Find("ORDERNUM:" & iWo, "WORDER_ORDERNUM", False, False) Then
					'   __________________________
					'   Cancelled Already
					'   __________________________
					If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "CancelledWo") Then
						' An already cancelled order ends here with an information message only.
						MsgBox("Work Order already Cancelled.", vbInformation, "Cancel / Void Work Order")
						Exit Sub
						'   __________________________
						'   Invoiced Already
						'   __________________________
					ElseIf DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice") > 0 Then
						' Invoiced orders cannot be cancelled, which matches the invoicing rule
						' that refuses cancelled orders.
						MsgBox("Work Order Invoiced. Cannot Cancell/Void Invoiced Work Order", vbCritical, "Cancel / Void Work Order")
						Exit Sub
					End If
				End If

				'   __________________________
				'   Is there a part on the Work Order?
				'   __________________________
				If CheckIfRecordExistsInt64("WOPART", "ORDERNUM", iWo) Then
					' Any part line on the order blocks cancelling, so a cancelled order never has
					' lines that could be billed.
					MsgBox("Parts entered in this Work Order. Remove Parts before you can cancel/void this Work Order", vbCritical, "Cancel / Void Work Order")
					Exit Sub
				End If

				'   __________________________
				'   Is there a Labour Item on the Work Order?
				'   __________________________
				If CheckIfRecordExistsInt64("WOLAB", "ORDERNUM", iWo) Then
					' Labour lines block cancelling in the same way as part lines.
					MsgBox("Labour entered in this Work Order. Remove Labour details before you can cancel/void this Work Order", vbCritical, "Cancel / Void Work Order")
					Exit Sub
				End If

				'   __________________________
				'   Are you Sure about Cancel Process
				'   __________________________
				If MsgBox("Cancel/Void Work Order Displayed?", vbYesNo, "Cancel/Void Work Order") = vbNo Then Exit Sub

				'   __________________________
				'   Mark Work Order as Cancelled
				'   __________________________
				If SysVar.TWOrderTable.Find("ORDERNUM:" & iWo, "WORDER_ORDERNUM", False, False) Then
					' If the lock fails nothing changes; otherwise the cancelled flag, user id and
					' change time are written, posted and unlocked.
					If DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order") Then
						SysVar.TWOrderTable.PutBoolean("CancelledWo", True)
						SysVar.TWOrderTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
						SysVar.TWOrderTable.PutDateTime("ChgDate", Now())
						SysVar.TWOrderTable.Post()
						SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)
						' Reloads the form so the cancelled state is shown.
						LoadWORec()
					End If
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Opens the parts view for the order number shown in LblOrderNum, read with Val rather than
	''' taken from nOrderNum. Text that is not a number gives 0 and nothing opens.
	''' </summary>
	Private Sub MnuWOViewPartsWO_Click(sender As Object, e As EventArgs) Handles MnuWOViewPartsWO.Click
		'	_________________________________________________________________________
		'	Parts and Work Order
		'	_________________________________________________________________________

		'   __________________________
		'   Is there a Work Order?
		'   __________________________
		If Val(LblOrderNum.Text.ToString.Trim) > 0 Then
			'   __________________________
			'   Company Security Rights
			'   __________________________
			If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
				'   __________________________
				'   Open Form
				'   __________________________
				Dim MnuPart As New PartAndWO(Val(LblOrderNum.Text.ToString.Trim))
				' Shown modally and disposed after it closes.
				MnuPart.ShowDialog(Me)
				MnuPart.Dispose()
			End If
		End If
	End Sub

	''' <summary>
	''' Builds the form's controls, then keeps the work order number passed in, in nStartWO.
	''' </summary>
	Public Sub New(ByVal nWo As Int64)
		'   _______________________________
		'   This call is required by the Windows Form Designer.
		'   ________________________________
		InitializeComponent()
		'   __________________________
		'   Setup Local Variable
		'   __________________________
		nStartWO = nWo
	End Sub

End Class
