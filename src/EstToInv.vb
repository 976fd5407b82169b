' Creates parts and invoice lines from two sources: the parts attached to a labour code, and a
' whole estimate. LabourPartToInvWo reads the LABPART rows for a labour number and skips parts
' already on the target document. It passes each new part to PartToInvoicePart or PartToWOPart,
' which price and tax it from the document header, the customer and the PARTS record, insert a
' detail row, and take the quantity out of stock through UpdatePartsRec. EstimateToInvoice posts a
' new invoice header, copies the estimate's labour and part lines through TrLabour and TrParts,
' totals the invoice, and then stamps the invoice number back on the estimate. Every step works
' through the shared SysVar tables and connection, and header Find calls position those tables
' before their fields are read.
Option Compare Text

Module EstToInv
    ''' <summary>
    ''' Returns True only when at least one part line was inserted. When cWhich equals "INVOICE", nW
    ''' is an invoice number; any other value makes nW a work order number. Option Compare Text
    ''' makes that test, and the price set tests further down, case-insensitive, so "invoice" also
    ''' selects the invoice path. The detail totals are recalculated only when something was added.
    ''' </summary>
    Public Function LabourPartToInvWo(ByVal nW As Long, ByVal cLabNo As String, ByVal cWhich As String) As Boolean
        Dim lOK As Boolean
        Dim cPno As String
        Dim lAdd As Boolean
        Dim lspot As Boolean = True
        Dim cnt As Integer

        lOK = False
        ' The labour number is trimmed and then passed through FillInSpace to width 20. Part
        ' numbers and customer ids get the same treatment before each lookup in this module, so
        ' the query parameter takes the same form as those keys.
        cLabNo = cLabNo.ToString.Trim
        cLabNo = FillInSpace(cLabNo.ToString, 20)

        Dim ds As New DataSet
        Dim strselstmt As String = "SELECT LABNO, PARTNO, PRICEINCLUDED, QTY FROM LABPART WHERE LABNO = @LABNO ORDER BY LABNO"
        ' The loop makes only one pass. A successful fill clears lspot. Any exception shows the
        ' message and returns False before the loop, so no parts are added and no totals are run.
        While lspot
            Dim adp As New VistaDB.Provider.VistaDBDataAdapter
            Try
                adp.SelectCommand = New VistaDB.Provider.VistaDBCommand(strselstmt.ToString, SysVar.TConn)
                adp.SelectCommand.Parameters.AddWithValue("@LABNO", cLabNo.ToString)
                adp.Fill(ds, "LABPART")
                lspot = False
                adp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Labor Parts Database Connection - SQL Error")
                adp.Dispose()
                ds.Dispose()
                Return False
            End Try
        End While

        ' When the labour code has no LABPART rows, the loop does nothing, lOK stays False and no
        ' totals are recalculated.
        For cnt = 0 To ds.Tables("LABPART").Rows.Count - 1
            cPno = ds.Tables("LABPART").Rows(cnt).Item("PARTNO").ToString.Trim
            lAdd = True

            ' Both branches follow the same rule. A blank part number is skipped. A part that
            ' ReturnStrSch64 reports as already present on this document is also skipped, so
            ' running the same labour code twice does not add the parts again.
            If cWhich = "INVOICE" Then
                If cPno.ToString.Trim.Length > 0 Then
                    cPno = FillInSpace(cPno.ToString, 20)
                    If ReturnStrSch64("INVPART", "INVOICE", "PARTNO", nW, cPno.ToString, "PARTNO").ToString.Trim.Length > 0 Then
                        lAdd = False
                    End If
                Else
                    lAdd = False
                End If

                If lAdd Then
                    lOK = True
                    ' PRICEINCLUDED becomes the lZero flag. When it is true, the part is written
                    ' with every money field zeroed, because its price is covered by the labour.
                    ' The quantity is still recorded and still taken out of stock.
                    PartToInvoicePart(CBool(ds.Tables("LABPART").Rows(cnt).Item("PRICEINCLUDED")), nW, cPno.ToString, cLabNo.ToString, CLng(ds.Tables("LABPART").Rows(cnt).Item("QTY")))
                End If
            Else
                If cPno.ToString.Trim.Length > 0 Then
                    cPno = FillInSpace(cPno.ToString, 20)
                    If ReturnStrSch64("WOPART", "ORDERNUM", "PARTNO", nW, cPno.ToString, "PARTNO").ToString.Trim.Length > 0 Then
                        lAdd = False
                    End If
                Else
                    lAdd = False
                End If

                If lAdd Then
                    lOK = True
                    PartToWOPart(CBool(ds.Tables("LABPART").Rows(cnt).Item("PRICEINCLUDED")), nW, cPno.ToString, cLabNo.ToString, CLng(ds.Tables("LABPART").Rows(cnt).Item("QTY")))
                End If
            End If
        Next cnt

        ds.Dispose()

        ' The header totals are rebuilt only after every new detail row has been posted, so they
        ' include all of the lines just added.
        If lOK Then
            If cWhich = "INVOICE" Then
                TotalInvoiceDetailRecords(nW)
            Else
                TotalWorkOrderDetailRecords(nW)
            End If
        End If

        LabourPartToInvWo = lOK

    End Function

    ''' <summary>
    ''' Prices one part for invoice nInvoice and appends it as an INVPART row tagged with the labour
    ''' number. If the part number is not in PARTS, or the invoice header is not found, nothing is
    ''' inserted and stock is not touched. The price date starts as today and is replaced by the
    ''' invoice's InvDate when that field is set, and it picks the GST and PST rates.
    ''' </summary>
    Private Sub PartToInvoicePart(ByVal lZero As Boolean, ByVal nInvoice As Long, ByVal cPartNo As String, ByVal cLabNo As String, ByVal nQty As Long)

        Dim dPriceDate As Date = Now.Date

        Dim nNextDetId As Long
        Dim dPrice As Double
        Dim dDisPer As Double
        Dim lFleetCust As Boolean
        Dim lFleetGst As Boolean
        Dim lFleetPst As Boolean
        Dim lChgPst As Boolean
        Dim cPriceSet As String = "PRICE 1"
        Dim cCustId As String
        Dim lChgPartPst As Boolean = False
        Dim lChgPartGst As Boolean = True
        Dim lChgOtherTax1 As Boolean = False
        Dim lChgOtherTax2 As Boolean = False
        Dim lChgOtherTax3 As Boolean = False
        Dim lChgOtherTax4 As Boolean = False
        Dim dCost As Double

        cPartNo = cPartNo.ToString.Trim
        cPartNo = FillInSpace(cPartNo.ToString, 20)

        Dim tTable As VistaDB.DDA.IVistaDBTable
        tTable = DBFOpen.OpenOneFile("PARTS")
        If tTable.Find("PARTNO:" & PrepareStr(cPartNo.ToString), "PARTS_PARTNO") Then

            ' What is the price date?
            If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE") Then
                ' A null InvDate leaves dPriceDate at today's date. The same date is later stored
                ' on the line and used for the stored tax rates.
                If Not SysVar.TInvoiceTable.Get("InvDate").IsNull Then
                    dPriceDate = CDate(SysVar.TInvoiceTable.Get("InvDate").Value)
                End If

                ' Get Account Info 
                dDisPer = GetDoubleData(SysVar.TInvoiceTable, "DisPPer")

                ' DisPPer can be stored as a whole percent or as a fraction. Any value of 1 or
                ' more is divided by 100, so 10 becomes 0.10. A value such as 0.25 is used as is,
                ' meaning 25 percent. A stored 1 becomes 0.01.
                If dDisPer >= 1 Then
                    dDisPer = dDisPer / 100
                End If

                ' The invoice's ChgPst flag gates PST on the part. When the part has no tax
                ' override, PST is charged only if both this flag and the part's own ChgPst are
                ' set.
                lChgPst = GetBooleanData(SysVar.TInvoiceTable, "ChgPst")
                cCustId = GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim
                cCustId = FillInSpace(cCustId.ToString, 20)
                ' If the customer id is blank or not found, the customer is treated as non-fleet
                ' and the price set stays "PRICE 1", so the part's standard Price is used.
                If SysVar.TCustomerTable.Find("CUST_ID:" & PrepareStr(cCustId.ToString), "CUSTOMER_CUSTID") Then
                    lFleetCust = GetBooleanData(SysVar.TCustomerTable, "FleetCust")
                    If lFleetCust Then
                        lFleetGst = GetBooleanData(SysVar.TCustomerTable, "FLEETGST")
                        lFleetPst = GetBooleanData(SysVar.TCustomerTable, "FLEETPST")
                    End If
                    cPriceSet = GetStrData(SysVar.TCustomerTable, "SetPrice").ToString.Trim
                End If

                ' GST starts as charged (lChgPartGst = True). The four other taxes come from the
                ' part's flags alone, with no gate from the invoice.
                If GetBooleanData(tTable, "ChgPst") And lChgPst Then lChgPartPst = True
                If GetBooleanData(tTable, "ChgOtherTax1") Then lChgOtherTax1 = True
                If GetBooleanData(tTable, "ChgOtherTax2") Then lChgOtherTax2 = True
                If GetBooleanData(tTable, "ChgOtherTax3") Then lChgOtherTax3 = True
                If GetBooleanData(tTable, "ChgOtherTax4") Then lChgOtherTax4 = True

                dCost = GetDoubleData(tTable, "Cost")

                Dim dEach As Double
                Dim dDisc As Double
                Dim dLevyEach As Double

                dLevyEach = GetDoubleData(tTable, "Levy")

                ' Fleet customers pay FleetPrice, and the customer's FLEETPST and FLEETGST flags
                ' replace the PST and GST decisions, unless the part overrides tax. Other
                ' customers pay Price, Price2 or Price3 according to SetPrice. Any other SetPrice
                ' value keeps Price.
                If lFleetCust Then
                    dEach = GetDoubleData(tTable, "FleetPrice")
                    If Not GetBooleanData(tTable, "OVERRIDETAX") Then
                        lChgPartPst = lFleetPst
                        lChgPartGst = lFleetGst
                    End If
                Else
                    dEach = GetDoubleData(tTable, "Price")
                    If cPriceSet = "PRICE 2" Then
                        dEach = GetDoubleData(tTable, "Price2")
                    End If

                    If cPriceSet = "PRICE 3" Then
                        dEach = GetDoubleData(tTable, "Price3")
                    End If
                End If

                ' With OVERRIDETAX set, the part's own six flags win over everything else,
                ' including the invoice's ChgPst gate and the fleet flags.
                If GetBooleanData(tTable, "OVERRIDETAX") Then
                    lChgPartPst = GetBooleanData(tTable, "ChgPst")
                    lChgPartGst = GetBooleanData(tTable, "ChgGst")
                    lChgOtherTax1 = GetBooleanData(tTable, "ChgOtherTax1")
                    lChgOtherTax2 = GetBooleanData(tTable, "ChgOtherTax2")
                    lChgOtherTax3 = GetBooleanData(tTable, "ChgOtherTax3")
                    lChgOtherTax4 = GetBooleanData(tTable, "ChgOtherTax4")
                End If

                Dim dTax As Double
                Dim dTot As Double
                Dim dPstAmt As Double
                Dim dNewPrice As Double
                Dim dOtherTax1 As Double = 0
                Dim dOtherTax2 As Double = 0
                Dim dOtherTax3 As Double = 0
                Dim dOtherTax4 As Double = 0
                Dim dGst As Double
                Dim dLineTotal As Double
                Dim dLevy As Double

                ' dTax is the extended price rounded to cents, for example 2 x 9.13 = 18.26.
                ' dPrice keeps this undiscounted amount, and it becomes the stored Price and the
                ' base of the line total.
                dTax = Math.Round(nQty * dEach, 2)
                dPrice = dTax

                ' dNewPrice is the base for PST, while the reduced dTax is the base for GST and
                ' the other taxes. Both end up as the same discounted amount.
                dNewPrice = dTax

                dLevy = Math.Round(nQty * dLevyEach, 2)

                dDisc = 0

                ' The discount applies only when the PARTS discount setting is on and the invoice
                ' has a positive percent. Example: 18.26 at 10 percent gives dDisc 1.826, so dTax
                ' and dNewPrice both become 16.434.
                If GetDiscountSettings("PARTS") Then
                    If dDisPer > 0 Then
                        dDisc = dTax * dDisPer
                        dNewPrice = dNewPrice - (dNewPrice * dDisPer)
                    End If
                End If

                dTax = dTax - dDisc

                ' A per-unit other tax comes from the quantity alone; a percent one is charged on
                ' the discounted line amount, as GST is.
                If lChgOtherTax1 Then
                    dOtherTax1 = CalcOtherTax("TAX1", nQty, dTax)
                End If

                If lChgOtherTax2 Then
                    dOtherTax2 = CalcOtherTax("TAX2", nQty, dTax)
                End If

                If lChgOtherTax3 Then
                    dOtherTax3 = CalcOtherTax("TAX3", nQty, dTax)
                End If

                If lChgOtherTax4 Then
                    dOtherTax4 = CalcOtherTax("TAX4", nQty, dTax)
                End If

                ' Calculate the Tax
                If lChgPartGst Then

                    ' Get the current GST Tax percent   
                    Dim dTaxPer As Double = GetGSTPercent(dPriceDate)

                    ' GST is the discounted amount times the rate for the price date. Each other
                    ' tax and the levy add their own GST only when the matching ChgTaxOnEHF
                    ' setting or GSTONLEVY is on. Example: 16.434 x 0.05 = 0.8217, which rounds to
                    ' 0.82 later.
                    dGst = dTax * dTaxPer

                    If ChgTaxOnEHF("GSTTAX1") Then
                        dGst += dOtherTax1 * dTaxPer
                    End If

                    If ChgTaxOnEHF("GSTTAX2") Then
                        dGst += dOtherTax2 * dTaxPer
                    End If

                    If ChgTaxOnEHF("GSTTAX3") Then
                        dGst += dOtherTax3 * dTaxPer
                    End If

                    If ChgTaxOnEHF("GSTTAX4") Then
                        dGst += dOtherTax4 * dTaxPer
                    End If

                    If ReturnSysValueBoolean("GSTONLEVY") Then
                        dGst += dLevy * dTaxPer
                    End If
                End If

                Dim dPstPer As Double = 0

                ' The PST rate is fetched whether or not PST is charged. It is used below only
                ' when lChgPartPst is set.
                dPstPer = GetPSTPercent(dPriceDate)

                If lChgPartPst Then

                    ' PST on the discounted amount, plus PST on each other tax and on the levy
                    ' according to the PSTTAXn and PSTONLEVY settings. Example: 16.434 x 0.07 =
                    ' 1.15038, which rounds to 1.15.
                    dPstAmt = dNewPrice * dPstPer

                    If ChgTaxOnEHF("PSTTAX1") Then
                        dPstAmt += dOtherTax1 * dPstPer
                    End If

                    If ChgTaxOnEHF("PSTTAX2") Then
                        dPstAmt += dOtherTax2 * dPstPer
                    End If

                    If ChgTaxOnEHF("PSTTAX3") Then
                        dPstAmt += dOtherTax3 * dPstPer
                    End If

                    If ChgTaxOnEHF("PSTTAX4") Then
                        dPstAmt += dOtherTax4 * dPstPer
                    End If

                    If ReturnSysValueBoolean("PSTONLEVY") Then
                        dPstAmt += dLevy * dPstPer
                    End If

                Else
                    dPstAmt = 0
                End If

                ' When the discounted amount is zero, PST is cleared even if the levy or an other
                ' tax would have carried PST. GST has no such reset.
                If dTax = 0 Then dPstAmt = 0

                ' Work with the rounded values EG:  $9.13 x 2 = $18.26.   The PST on 18.26 is .91, while the PST on 9.13 is .45, two times .45 = .91
                'NOT  9.13 x 1.0975 x 2 =  20.03 x 2 = .90   

                dPstAmt = Math.Round(dPstAmt, 2)  ' PST on the amount of the invoice
                dGst = Math.Round(dGst, 2)    ' GST on the amount of the invoice
                ' The stored Price and the line total start from the undiscounted amount, while
                ' the taxes were worked out on the discounted one. In the running example, 18.26 +
                ' 0.82 GST + 1.15 PST with no levy or other tax gives a Total of 20.23.
                dLineTotal = Math.Round(dPrice, 2)  ' Amount of the invoice
                dOtherTax1 = Math.Round(dOtherTax1, 2)
                dOtherTax2 = Math.Round(dOtherTax2, 2)
                dOtherTax3 = Math.Round(dOtherTax3, 2)
                dOtherTax4 = Math.Round(dOtherTax4, 2)
                ' The line Total is the sum of the already rounded Price, the four other taxes,
                ' PST, GST and the levy.
                dTot = Math.Round(dLineTotal + dOtherTax1 + dOtherTax2 + dOtherTax3 + dOtherTax4 + dPstAmt + dGst + dLevy, 2)

                ' For parts included in the labour price, every money field is zeroed after the
                ' calculation. Qty, Cost, the tax flags and the stored rates are still written
                ' normally.
                If lZero Then
                    dPstAmt = 0
                    dTot = 0
                    dGst = 0
                    dOtherTax1 = 0
                    dOtherTax2 = 0
                    dOtherTax3 = 0
                    dOtherTax4 = 0
                    dLineTotal = 0
                    dEach = 0
                    dLevy = 0
                    dLevyEach = 0
                End If

                ' Put Part Record
                nNextDetId = ReturnNextInt64Id3("INVPART", "DETPARTID", "DETID")

                ' DetId comes from ReturnNextInt64Id3 for the INVPART table. The computed PST goes
                ' into Pst, and PSTAmt is always written as 0. After Post, the new row is unlocked
                ' so other users can edit it.
                SysVar.TInvPartTable.Insert()
                SysVar.TInvPartTable.PutInt64("DetId", nNextDetId)
                SysVar.TInvPartTable.PutDouble("PSTAmt", 0)
                SysVar.TInvPartTable.PutInt64("Invoice", nInvoice)
                SysVar.TInvPartTable.PutInt64("WarrantyInvoice", 0)
                SysVar.TInvPartTable.PutString("PartNo", cPartNo.ToString.Trim)
                SysVar.TInvPartTable.PutString("Descript", GetStrData(tTable, "Descript").ToString.Trim)
                SysVar.TInvPartTable.PutDouble("Each", dEach)
                SysVar.TInvPartTable.PutInt64("Qty", nQty)
                SysVar.TInvPartTable.PutInt64("CoreQty", 0)
                SysVar.TInvPartTable.PutDouble("Price", dLineTotal)
                SysVar.TInvPartTable.PutDouble("Total", dTot)
                SysVar.TInvPartTable.PutDouble("Gst", dGst)
                SysVar.TInvPartTable.PutDouble("Pst", dPstAmt)
                SysVar.TInvPartTable.PutDouble("OtherTax1", dOtherTax1)
                SysVar.TInvPartTable.PutDouble("OtherTax2", dOtherTax2)
                SysVar.TInvPartTable.PutDouble("OtherTax3", dOtherTax3)
                SysVar.TInvPartTable.PutDouble("OtherTax4", dOtherTax4)
                SysVar.TInvPartTable.PutDouble("Cost", dCost)
                SysVar.TInvPartTable.PutDouble("LevyEach", dLevyEach)
                SysVar.TInvPartTable.PutDouble("Levy", dLevy)
                SysVar.TInvPartTable.PutBoolean("ChgPst", lChgPartPst)
                SysVar.TInvPartTable.PutBoolean("ChgGst", lChgPartGst)
                SysVar.TInvPartTable.PutBoolean("ChgOtherTax1", lChgOtherTax1)
                SysVar.TInvPartTable.PutBoolean("ChgOtherTax2", lChgOtherTax2)
                SysVar.TInvPartTable.PutBoolean("ChgOtherTax3", lChgOtherTax3)
                SysVar.TInvPartTable.PutBoolean("ChgOtherTax4", lChgOtherTax4)
                ' InvDate is the price date, and PstPer and GstPer are read again for that same
                ' date, so the stored rates match the ones applied above.
                SysVar.TInvPartTable.PutDateTime("InvDate", dPriceDate.Date)
                SysVar.TInvPartTable.PutDouble("PstPer", GetPSTPercent(dPriceDate))
                SysVar.TInvPartTable.PutDouble("GstPer", GetGSTPercent(dPriceDate))
                ' PartGroup records the trimmed labour number, which ties this part line to the
                ' labour code that brought it in.
                SysVar.TInvPartTable.PutString("PartGroup", cLabNo.ToString.Trim)

                SysVar.TInvPartTable.PutBoolean("WarrantyReplacement", False)
                SysVar.TInvPartTable.PutNull("WarrantyToDate")
                SysVar.TInvPartTable.PutDouble("WarrantyCost", 0)

                SysVar.TInvPartTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                SysVar.TInvPartTable.PutDateTime("ChgDate", Now)
                SysVar.TInvPartTable.Post()
                SysVar.TInvPartTable.Unlock(SysVar.TInvPartTable.CurrentRow.RowId)

                ' Stock is reduced by the full quantity after the row is posted, including for
                ' zero-priced included parts.
                UpdatePartsRec(cPartNo.ToString, nQty)

            End If
        End If
        ' The PARTS table is opened before the lookup, so it is closed and disposed on every path,
        ' including when the part or the invoice is not found.
        tTable.Close()
        tTable.Dispose()
    End Sub

    ''' <summary>
    ''' Mirrors PartToInvoicePart for a work order. It positions TWOrderTable by ORDERNUM, prices
    ''' from OrdDate, and writes a WOPART row with OrdernUm and WODate. No CoreQty field is written.
    ''' The same rule applies: nothing is written unless both the part and the work order are found.
    ''' </summary>
    Private Sub PartToWOPart(ByVal lZero As Boolean, ByVal nWONum As Long, ByVal cPartNo As String, ByVal cLabNo As String, ByVal nQty As Long)

        Dim dPriceDate As Date = Now.Date

        Dim nNextDetId As Long
        Dim dPrice As Double
        Dim dDisPer As Double
        Dim lFleetCust As Boolean
        Dim lFleetGst As Boolean
        Dim lFleetPst As Boolean
        Dim lChgPst As Boolean
        Dim PriceSet As String = "PRICE 1"
        Dim cCustId As String
        Dim lChgPartPst As Boolean = False
        Dim lChgPartGst As Boolean = True
        Dim lChgOtherTax1 As Boolean = False
        Dim lChgOtherTax2 As Boolean = False
        Dim lChgOtherTax3 As Boolean = False
        Dim lChgOtherTax4 As Boolean = False
        Dim dCost As Double

        cPartNo = cPartNo.ToString.Trim
        cPartNo = FillInSpace(cPartNo.ToString, 20)

        Dim tTable As VistaDB.DDA.IVistaDBTable
        tTable = DBFOpen.OpenOneFile("PARTS")
        If tTable.Find("PARTNO:" & PrepareStr(cPartNo.ToString), "PARTS_PARTNO") Then

            ' What is the price date?
            If SysVar.TWOrderTable.Find("ORDERNUM:" & nWONum, "WORDER_ORDERNUM") Then
                ' A null OrdDate leaves the price date at today. That date picks the tax rates and
                ' is stored as WODate.
                If Not SysVar.TWOrderTable.Get("OrdDate").IsNull Then
                    dPriceDate = CDate(SysVar.TWOrderTable.Get("OrdDate").Value)
                End If

                ' Get Account Info 
                dDisPer = GetDoubleData(SysVar.TWOrderTable, "DisPPer")
                ' Same percent rule as on the invoice: values of 1 or more are divided by 100, so
                ' 15 becomes 0.15 and 0.15 stays 0.15.
                If dDisPer >= 1 Then
                    dDisPer = dDisPer / 100
                End If

                lChgPst = GetBooleanData(SysVar.TWOrderTable, "ChgPst")

                cCustId = GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
                cCustId = FillInSpace(cCustId.ToString, 20)
                If SysVar.TCustomerTable.Find("CUST_ID:" & PrepareStr(cCustId.ToString), "CUSTOMER_CUSTID") Then
                    lFleetCust = GetBooleanData(SysVar.TCustomerTable, "FleetCust")
                    If lFleetCust Then
                        lFleetGst = GetBooleanData(SysVar.TCustomerTable, "FLEETGST")
                        lFleetPst = GetBooleanData(SysVar.TCustomerTable, "FLEETPST")
                    End If
                    PriceSet = GetStrData(SysVar.TCustomerTable, "SetPrice").ToString.Trim
                End If

                ' PST needs both the part's ChgPst flag and the work order's ChgPst flag, unless
                ' OVERRIDETAX replaces the decision below. The other taxes follow the part's
                ' flags.
                If GetBooleanData(tTable, "ChgPst") And lChgPst Then lChgPartPst = True

                If GetBooleanData(tTable, "ChgOtherTax1") Then lChgOtherTax1 = True
                If GetBooleanData(tTable, "ChgOtherTax2") Then lChgOtherTax2 = True
                If GetBooleanData(tTable, "ChgOtherTax3") Then lChgOtherTax3 = True
                If GetBooleanData(tTable, "ChgOtherTax4") Then lChgOtherTax4 = True

                dCost = GetDoubleData(tTable, "Cost")

                Dim dEach As Double
                Dim dDisc As Double
                Dim dLevyEach As Double

                dLevyEach = GetDoubleData(tTable, "Levy")

                ' Fleet customers pay FleetPrice and take the customer's fleet PST and GST flags.
                ' Other customers choose among Price, Price2 and Price3 by SetPrice, and an
                ' unknown set falls back to Price.
                If lFleetCust Then
                    dEach = GetDoubleData(tTable, "FleetPrice")
                    If Not GetBooleanData(tTable, "OVERRIDETAX") Then
                        lChgPartPst = lFleetPst
                        lChgPartGst = lFleetGst
                    End If
                Else
                    dEach = GetDoubleData(tTable, "Price")
                    If PriceSet = "PRICE 2" Then
                        dEach = GetDoubleData(tTable, "Price2")
                    End If

                    If PriceSet = "PRICE 3" Then
                        dEach = GetDoubleData(tTable, "Price3")
                    End If
                End If

                ' The part's override flags replace both the fleet decisions and the work order
                ' PST gate.
                If GetBooleanData(tTable, "OVERRIDETAX") Then
                    lChgPartPst = GetBooleanData(tTable, "ChgPst")
                    lChgPartGst = GetBooleanData(tTable, "ChgGst")
                    lChgOtherTax1 = GetBooleanData(tTable, "ChgOtherTax1")
                    lChgOtherTax2 = GetBooleanData(tTable, "ChgOtherTax2")
                    lChgOtherTax3 = GetBooleanData(tTable, "ChgOtherTax3")
                    lChgOtherTax4 = GetBooleanData(tTable, "ChgOtherTax4")
                End If

                Dim dTax As Double
                Dim dTot As Double
                Dim dPstAmt As Double
                Dim dNewPrice As Double
                Dim dOtherTax1 As Double = 0
                Dim dOtherTax2 As Double = 0
                Dim dOtherTax3 As Double = 0
                Dim dOtherTax4 As Double = 0
                Dim dGst As Double
                Dim dLineTotal As Double
                Dim dLevy As Double

                ' Extended price rounded to cents, for example 3 x 4.99 = 14.97. dPrice holds the
                ' undiscounted amount that is stored as Price.
                dTax = Math.Round(nQty * dEach, 2)
                dPrice = dTax

                dNewPrice = dTax

                dLevy = Math.Round(dLevyEach * nQty, 2)

                dDisc = 0

                ' A discount is taken only when the PARTS discount setting is on and the percent
                ' is positive. At 10 percent, 14.97 gives dDisc 1.497 and a base of 13.473.
                If GetDiscountSettings("PARTS") Then
                    If dDisPer > 0 Then
                        dDisc = dTax * dDisPer

                        ' UNDISCOUNTED prices are used in the CALCULTAIONS.
                        ' The discount is sought from the user, and the difference is INPUT and discounted 
                        dNewPrice = dNewPrice - (dNewPrice * dDisPer)
                    End If

                End If

                ' GST and the other taxes are computed on this discounted amount. The line's Price
                ' stays undiscounted.
                dTax = dTax - dDisc

                ' The other taxes go through CalcOtherTax with the quantity and the discounted
                ' amount, exactly as on the invoice path.
                If lChgOtherTax1 Then
                    dOtherTax1 = CalcOtherTax("TAX1", nQty, dTax)
                End If

                If lChgOtherTax2 Then
                    dOtherTax2 = CalcOtherTax("TAX2", nQty, dTax)
                End If

                If lChgOtherTax3 Then
                    dOtherTax3 = CalcOtherTax("TAX3", nQty, dTax)
                End If

                If lChgOtherTax4 Then
                    dOtherTax4 = CalcOtherTax("TAX4", nQty, dTax)
                End If

                ' Calculate the Tax
                If lChgPartGst Then

                    ' Get the current GST Tax percent   
                    Dim dTaxPer As Double = GetGSTPercent(dPriceDate)

                    ' GST on the discounted amount, for example 13.473 x 0.05 = 0.67365. GST on
                    ' the other taxes and on the levy is added according to the ChgTaxOnEHF and
                    ' GSTONLEVY settings.
                    dGst = dTax * dTaxPer

                    If ChgTaxOnEHF("GSTTAX1") Then
                        dGst += dOtherTax1 * dTaxPer
                    End If

                    If ChgTaxOnEHF("GSTTAX2") Then
                        dGst += dOtherTax2 * dTaxPer
                    End If

                    If ChgTaxOnEHF("GSTTAX3") Then
                        dGst += dOtherTax3 * dTaxPer
                    End If

                    If ChgTaxOnEHF("GSTTAX4") Then
                        dGst += dOtherTax4 * dTaxPer
                    End If

                    If ReturnSysValueBoolean("GSTONLEVY") Then
                        dGst += dLevy * dTaxPer
                    End If

                End If

                Dim dPstPer As Double = 0

                dPstPer = GetPSTPercent(dPriceDate)

                If lChgPartPst Then

                    ' PST uses dNewPrice, the same discounted figure. PST on the other taxes and
                    ' on the levy is added according to the PSTTAXn and PSTONLEVY settings.
                    dPstAmt = dNewPrice * dPstPer

                    If ChgTaxOnEHF("PSTTAX1") Then
                        dPstAmt += dOtherTax1 * dPstPer
                    End If

                    If ChgTaxOnEHF("PSTTAX2") Then
                        dPstAmt += dOtherTax2 * dPstPer
                    End If

                    If ChgTaxOnEHF("PSTTAX3") Then
                        dPstAmt += dOtherTax3 * dPstPer
                    End If

                    If ChgTaxOnEHF("PSTTAX4") Then
                        dPstAmt += dOtherTax4 * dPstPer
                    End If

                    If ReturnSysValueBoolean("PSTONLEVY") Then
                        dPstAmt += dLevy * dPstPer
                    End If

                Else
                    dPstAmt = 0
                End If

                ' A zero discounted amount clears PST even when the levy or an other tax would
                ' carry it.
                If dTax = 0 Then dPstAmt = 0

                ' Work with the rounded values EG:  $9.13 x 2 = $18.26.   The PST on 18.26 is .91, while the PST on 9.13 is .45, two times .45 = .91
                'NOT  9.13 x 1.0975 x 2 =  20.03 x 2 = .90   

                dPstAmt = Math.Round(dPstAmt, 2)  ' PST on the amount of the invoice
                dGst = Math.Round(dGst, 2)    ' GST on the amount of the invoice
                dLineTotal = Math.Round(dPrice, 2)  ' Amount of the invoice
                dOtherTax1 = Math.Round(dOtherTax1, 2)
                dOtherTax2 = Math.Round(dOtherTax2, 2)
                dOtherTax3 = Math.Round(dOtherTax3, 2)
                dOtherTax4 = Math.Round(dOtherTax4, 2)
                ' The total adds the already rounded pieces: undiscounted price, the four other
                ' taxes, PST, GST and levy. In the example, 14.97 + 0.67 GST gives 15.64 when no
                ' other amount applies.
                dTot = Math.Round(dLineTotal + dOtherTax1 + dOtherTax2 + dOtherTax3 + dOtherTax4 + dPstAmt + dGst + dLevy, 2)

                ' For parts included in the labour, all money fields are zeroed. The quantity,
                ' cost and flags are still saved, and stock is still reduced.
                If lZero Then
                    dPstAmt = 0
                    dTot = 0
                    dGst = 0
                    dOtherTax1 = 0
                    dOtherTax2 = 0
                    dOtherTax3 = 0
                    dOtherTax4 = 0
                    dLineTotal = 0
                    dEach = 0
                    dLevy = 0
                    dLevyEach = 0
                End If

                ' Put Part Record
                nNextDetId = ReturnNextInt64Id3("WOPART", "DETPARTID", "DETID")

                ' DetId comes from ReturnNextInt64Id3 for WOPART. Post is followed by Unlock of
                ' the new row, and PSTAmt is written as 0 while Pst holds the computed amount.
                SysVar.TWOPartTable.Insert()
                SysVar.TWOPartTable.PutInt64("DetId", nNextDetId)
                SysVar.TWOPartTable.PutInt64("WarrantyInvoice", 0)
                SysVar.TWOPartTable.PutInt64("OrdernUm", nWONum)
                SysVar.TWOPartTable.PutDouble("PSTAmt", 0)
                SysVar.TWOPartTable.PutString("PartNo", cPartNo.ToString.Trim)
                SysVar.TWOPartTable.PutString("Descript", GetStrData(tTable, "Descript").ToString.Trim)
                SysVar.TWOPartTable.PutDouble("Each", dEach)
                SysVar.TWOPartTable.PutInt64("Qty", nQty)
                SysVar.TWOPartTable.PutDouble("Price", dLineTotal)
                SysVar.TWOPartTable.PutDouble("Total", dTot)
                SysVar.TWOPartTable.PutDouble("Gst", dGst)
                SysVar.TWOPartTable.PutDouble("Pst", dPstAmt)
                SysVar.TWOPartTable.PutDouble("OtherTax1", dOtherTax1)
                SysVar.TWOPartTable.PutDouble("OtherTax2", dOtherTax2)
                SysVar.TWOPartTable.PutDouble("OtherTax3", dOtherTax3)
                SysVar.TWOPartTable.PutDouble("OtherTax4", dOtherTax4)
                SysVar.TWOPartTable.PutDouble("Levy", dLevy)
                SysVar.TWOPartTable.PutDouble("LevyEach", dLevyEach)
                SysVar.TWOPartTable.PutDouble("Cost", dCost)
                SysVar.TWOPartTable.PutBoolean("ChgPst", lChgPartPst)
                SysVar.TWOPartTable.PutBoolean("ChgGst", lChgPartGst)
                SysVar.TWOPartTable.PutBoolean("ChgOtherTax1", lChgOtherTax1)
                SysVar.TWOPartTable.PutBoolean("ChgOtherTax2", lChgOtherTax2)
                SysVar.TWOPartTable.PutBoolean("ChgOtherTax3", lChgOtherTax3)
                SysVar.TWOPartTable.PutBoolean("ChgOtherTax4", lChgOtherTax4)
                ' WODate and the stored rates all come from the price date, so the line shows the
                ' rates that were applied.
                SysVar.TWOPartTable.PutDateTime("WODate", dPriceDate.Date)
                SysVar.TWOPartTable.PutDouble("PstPer", GetPSTPercent(dPriceDate))
                SysVar.TWOPartTable.PutDouble("GstPer", GetGSTPercent(dPriceDate))
                SysVar.TWOPartTable.PutString("PartGroup", cLabNo.ToString.Trim)

                SysVar.TWOPartTable.PutBoolean("WarrantyReplacement", False)
                SysVar.TWOPartTable.PutNull("WarrantyToDate")
                SysVar.TWOPartTable.PutDouble("WarrantyCost", 0)

                SysVar.TWOPartTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                SysVar.TWOPartTable.PutDateTime("ChgDate", Now)
                SysVar.TWOPartTable.Post()
                SysVar.TWOPartTable.Unlock(SysVar.TWOPartTable.CurrentRow.RowId)

                ' The work order line takes stock out of inventory at the moment it is created.
                UpdatePartsRec(cPartNo.ToString, nQty)

            End If
        End If
        ' Closes the PARTS table on every path, because it is opened before the part lookup.
        tTable.Close()
        tTable.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the new invoice number, or 0 when estimate nEst does not exist. Steps run in this
    ''' order: post the header with zero totals, copy the labour lines, copy the part lines, total
    ''' the invoice, then write the invoice number onto the estimate. The details need the posted
    ''' invoice number, and the totals need the details.
    ''' </summary>
    Public Function EstimateToInvoice(ByVal nEst As Long) As Long
        ' Store everything in the TInvoice Table
        Dim EstTable As VistaDB.DDA.IVistaDBTable
        EstTable = DBFOpen.OpenOneFile("ESTIMATE")
        Dim EstLabTable As VistaDB.DDA.IVistaDBTable
        EstLabTable = DBFOpen.OpenOneFile("ESTLAB")
        Dim EstPartTable As VistaDB.DDA.IVistaDBTable
        EstPartTable = DBFOpen.OpenOneFile("ESTPART")

        Dim nInvoice As Long = 0
        If EstTable.Find("ESTNUM:" & nEst, "ESTIMATE_ESTNUM") Then


            Dim nNextInvoice As Long
            ' The next free invoice number is taken before the insert and reused for every detail
            ' row and for the estimate back-reference.
            nNextInvoice = ReturnNextInt64Id("INVOICE", "INVOICE")

            ' Money fields start at zero and are filled by TotalInvoiceDetailRecords after the
            ' lines are copied. DispPer is 0, so later part additions through LabourPartToInvWo
            ' get no discount on this invoice.
            SysVar.TInvoiceTable.Insert()
            SysVar.TInvoiceTable.PutInt64("Invoice", nNextInvoice)
            SysVar.TInvoiceTable.PutInt64("LeinId", 0)
            SysVar.TInvoiceTable.PutString("InvStat", "OPEN")
            SysVar.TInvoiceTable.PutString("Status", "DUE")
            SysVar.TInvoiceTable.PutBoolean("Void", False)
            SysVar.TInvoiceTable.PutBoolean("BadDebt", False)
            SysVar.TInvoiceTable.PutDouble("OutStand", 0)
            SysVar.TInvoiceTable.PutDouble("Parts", 0)
            SysVar.TInvoiceTable.PutDouble("Labour", 0)
            SysVar.TInvoiceTable.PutDouble("DispPer", 0)
            SysVar.TInvoiceTable.PutDouble("Discount", 0)
            SysVar.TInvoiceTable.PutDouble("SubTot", 0)
            SysVar.TInvoiceTable.PutDouble("Pst", 0)
            SysVar.TInvoiceTable.PutDouble("Gst", 0)
            SysVar.TInvoiceTable.PutDouble("OtherTax1", 0)
            SysVar.TInvoiceTable.PutDouble("OtherTax2", 0)
            SysVar.TInvoiceTable.PutDouble("OtherTax3", 0)
            SysVar.TInvoiceTable.PutDouble("OtherTax4", 0)
            SysVar.TInvoiceTable.PutDouble("Interest", 0)
            SysVar.TInvoiceTable.PutDouble("Total", 0)
            SysVar.TInvoiceTable.PutInt64("OrderNum", 0)
            SysVar.TInvoiceTable.PutDouble("Amt_Paid", 0)
            SysVar.TInvoiceTable.PutInt64("TruckId", GetInt64Data(EstTable, "TruckId"))
            SysVar.TInvoiceTable.PutString("Phone", GetStrData(EstTable, "Phone").ToString)
            SysVar.TInvoiceTable.PutString("Cust_Id", GetStrData(EstTable, "Cust_Id").ToString)
            SysVar.TInvoiceTable.PutString("Company", GetStrData(EstTable, "Company").ToString)
            SysVar.TInvoiceTable.PutString("Addr1", GetStrData(EstTable, "Addr1").ToString)
            SysVar.TInvoiceTable.PutString("Addr2", GetStrData(EstTable, "Addr2").ToString)
            SysVar.TInvoiceTable.PutString("City", GetStrData(EstTable, "City").ToString)
            SysVar.TInvoiceTable.PutString("Province", GetStrData(EstTable, "Province").ToString)
            SysVar.TInvoiceTable.PutString("PostalCode", GetStrData(EstTable, "PostalCode").ToString)
            SysVar.TInvoiceTable.PutString("PlateNo", GetStrData(EstTable, "PlateNo").ToString)
            SysVar.TInvoiceTable.PutString("UnitNo", GetStrData(EstTable, "UnitNo").ToString)
            SysVar.TInvoiceTable.PutInt32("Year", GetInt32Data(EstTable, "Year"))
            SysVar.TInvoiceTable.PutDouble("Hours", 0)
            ' Remarks are cut to their first 59 characters with Mid. Shorter text passes through
            ' unchanged.
            SysVar.TInvoiceTable.PutString("Remarks", Mid(GetStrData(EstTable, "Remarks").ToString, 1, 59))
            SysVar.TInvoiceTable.PutString("Mech", " ")
            SysVar.TInvoiceTable.PutString("Make", GetStrData(EstTable, "Make").ToString)
            SysVar.TInvoiceTable.PutString("Model", GetStrData(EstTable, "Model").ToString)
            SysVar.TInvoiceTable.PutString("Veh_Id", GetStrData(EstTable, "Veh_Id").ToString)
            SysVar.TInvoiceTable.PutString("RegNo", GetStrData(EstTable, "RegNo").ToString)
            SysVar.TInvoiceTable.PutString("SixId", GetStrData(EstTable, "SixId").ToString)
            SysVar.TInvoiceTable.PutString("PoNum", " ")
            SysVar.TInvoiceTable.PutString("PstNo", " ")
            SysVar.TInvoiceTable.PutString("KmMp", GetStrData(EstTable, "KmMp").ToString)
            SysVar.TInvoiceTable.PutString("EmpId1", " ")
            SysVar.TInvoiceTable.PutString("EmpId2", " ")
            SysVar.TInvoiceTable.PutString("EmpId3", " ")
            SysVar.TInvoiceTable.PutString("ClaimNo", " ")
            SysVar.TInvoiceTable.PutString("Insured", " ")
            SysVar.TInvoiceTable.PutBoolean("IncGst", False)
            SysVar.TInvoiceTable.PutBoolean("IncPst", False)
            SysVar.TInvoiceTable.PutBoolean("IncOTax1", False)
            SysVar.TInvoiceTable.PutBoolean("IncOTax2", False)
            SysVar.TInvoiceTable.PutBoolean("InsInv", False)
            SysVar.TInvoiceTable.PutString("InsAddr1", " ")
            SysVar.TInvoiceTable.PutString("InsAddr2", " ")
            SysVar.TInvoiceTable.PutString("InsCity", " ")
            SysVar.TInvoiceTable.PutString("InsPostalCode", " ")
            SysVar.TInvoiceTable.PutString("InsPhone", " ")
            SysVar.TInvoiceTable.PutString("InsProvince", " ")
            SysVar.TInvoiceTable.PutDouble("HoursDue", 0)
            SysVar.TInvoiceTable.PutDouble("MileageDue", 0)
            SysVar.TInvoiceTable.PutString("KmmpDue", " ")
            SysVar.TInvoiceTable.PutDouble("Mileage", GetDoubleData(EstTable, "Mileage"))
            ' InvDate is the current date and time. Parts added to this invoice later take their
            ' price date and tax rates from it.
            SysVar.TInvoiceTable.PutDateTime("InvDate", Now)
            SysVar.TInvoiceTable.PutNull("MvDate")
            SysVar.TInvoiceTable.PutNull("WarrantyDate")
            SysVar.TInvoiceTable.PutNull("ServiceDue")

            ' Acct is set exactly when the estimate carries a non-blank customer id.
            If GetStrData(EstTable, "Cust_Id").ToString.Trim.Length > 0 Then
                SysVar.TInvoiceTable.PutBoolean("Acct", True)
            Else
                SysVar.TInvoiceTable.PutBoolean("Acct", False)
            End If

            SysVar.TInvoiceTable.PutBoolean("ChgPst", GetBooleanData(EstTable, "ChgPst"))
            SysVar.TInvoiceTable.PutBoolean("SupYn", GetBooleanData(EstTable, "SupYn"))
            SysVar.TInvoiceTable.PutInt64("OrderNum", 0)
            SysVar.TInvoiceTable.Post()
            ' The new header row is unlocked once posted, so the detail copies and the totalling
            ' can proceed.
            SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)

            ' TrLabour and TrParts each open their own estimate detail table and copy its rows
            ' under nNextInvoice.
            TrLabour(nEst, nNextInvoice)

            TrParts(nEst, nNextInvoice)

            TotalInvoiceDetailRecords(nNextInvoice)

            ' The estimate is stamped only if LockRecord succeeds. If the lock fails, the invoice
            ' still exists and its number is still returned.
            If LockRecord(EstTable, "Estimates Header Record") Then
                EstTable.PutInt64("Invoice", nNextInvoice)
                EstTable.Post()
                EstTable.Unlock(EstTable.CurrentRow.RowId)
            End If
            ' Set only on this path, so a missing estimate leaves the return value at 0.
            nInvoice = nNextInvoice

        End If
        EstTable.Close()
        EstTable.Dispose()
        EstLabTable.Close()
        EstLabTable.Dispose()
        EstPartTable.Close()
        EstPartTable.Dispose()
        Return nInvoice
    End Function

    ''' <summary>
    ''' Copies every ESTLAB row of estimate nEst into INVLAB for invoice nInv. Stored amounts and
    ''' tax flags are taken as they are, with no repricing. InvDate is today's date.
    ''' </summary>
    Private Sub TrLabour(ByVal nEst As Long, ByVal nInv As Long)
        Dim EstLabTable As VistaDB.DDA.IVistaDBTable
        EstLabTable = DBFOpen.OpenOneFile("ESTLAB")
        EstLabTable.ActiveIndex = "ESTLAB_ESTNUM"
        ' Find positions the table on the first row for the estimate through the ESTNUM index. The
        ' loop walks forward until EstNum changes or the table ends, so only that estimate's rows
        ' are copied. If there are no rows, nothing is inserted.
        If EstLabTable.Find("ESTNUM:" & nEst, "ESTLAB_ESTNUM") Then
            Do While GetInt64Data(EstLabTable, "EstNum") = nEst And EstLabTable.EndOfTable = False
                Dim nNextDetId As Long

                ' Each labour line gets a fresh DetId from ReturnNextInt64Id3 for INVLAB.
                nNextDetId = ReturnNextInt64Id3("INVLAB", "DETLABID", "DETID")

                SysVar.TInvLabTable.Insert()
                SysVar.TInvLabTable.PutInt64("DetId", nNextDetId)
                SysVar.TInvLabTable.PutInt64("Invoice", nInv)
                SysVar.TInvLabTable.PutString("LabNo", GetStrData(EstLabTable, "LabNo").ToString)
                SysVar.TInvLabTable.PutString("Descript", GetStrData(EstLabTable, "Descript").ToString)
                SysVar.TInvLabTable.PutDouble("Each", GetDoubleData(EstLabTable, "Each"))
                SysVar.TInvLabTable.PutDouble("Hours", GetDoubleData(EstLabTable, "Hours"))
                SysVar.TInvLabTable.PutDouble("Price", GetDoubleData(EstLabTable, "Price"))
                SysVar.TInvLabTable.PutDouble("LineTotal", GetDoubleData(EstLabTable, "LineTotal"))
                SysVar.TInvLabTable.PutDouble("Gst", GetDoubleData(EstLabTable, "GST"))
                SysVar.TInvLabTable.PutDouble("Pst", GetDoubleData(EstLabTable, "Pst"))
                SysVar.TInvLabTable.PutDouble("PstAmt", GetDoubleData(EstLabTable, "PstAmt"))
                SysVar.TInvLabTable.PutDouble("OtherTax1", GetDoubleData(EstLabTable, "OtherTax1"))
                SysVar.TInvLabTable.PutDouble("OtherTax2", GetDoubleData(EstLabTable, "OtherTax2"))
                SysVar.TInvLabTable.PutDouble("OtherTax3", GetDoubleData(EstLabTable, "OtherTax3"))
                SysVar.TInvLabTable.PutDouble("OtherTax4", GetDoubleData(EstLabTable, "OtherTax4"))
                SysVar.TInvLabTable.PutBoolean("ChgPst", GetBooleanData(EstLabTable, "ChgPst"))
                SysVar.TInvLabTable.PutBoolean("ChgGst", GetBooleanData(EstLabTable, "ChgGst"))
                SysVar.TInvLabTable.PutBoolean("ChgOtherTax1", GetBooleanData(EstLabTable, "ChgOtherTax1"))
                SysVar.TInvLabTable.PutBoolean("ChgOtherTax2", GetBooleanData(EstLabTable, "ChgOtherTax2"))
                SysVar.TInvLabTable.PutBoolean("ChgOtherTax3", GetBooleanData(EstLabTable, "ChgOtherTax3"))
                SysVar.TInvLabTable.PutBoolean("ChgOtherTax4", GetBooleanData(EstLabTable, "ChgOtherTax4"))
                SysVar.TInvLabTable.PutBoolean("SupYn", GetBooleanData(EstLabTable, "SupYn"))
                SysVar.TInvLabTable.PutDateTime("InvDate", Now.Date)
                SysVar.TInvLabTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                SysVar.TInvLabTable.PutDateTime("ChgDate", Now)
                SysVar.TInvLabTable.Post()
                SysVar.TInvLabTable.Unlock(SysVar.TInvLabTable.CurrentRow.RowId)
                ' Advancing is the last step, so an exception thrown earlier in the body stops the
                ' loop on the current row.
                EstLabTable.Next()
            Loop
        End If
        EstLabTable.Close()
        EstLabTable.Dispose()
    End Sub

    ''' <summary>
    ''' Copies each ESTPART row of estimate nEst into INVPART for invoice nInv, keeping the
    ''' estimate's prices, taxes and flags. Cost is looked up fresh from PARTS, and stock is reduced
    ''' once per copied line.
    ''' </summary>
    Private Sub TrParts(ByVal nEst As Long, ByVal nInv As Long)

        Dim EstPartTable As VistaDB.DDA.IVistaDBTable
        EstPartTable = DBFOpen.OpenOneFile("ESTPART")
        EstPartTable.ActiveIndex = "ESTPART_ESTNUM"
        ' Index scan from the first matching row until EstNum changes or the table ends. An
        ' estimate with no parts inserts nothing.
        If EstPartTable.Find("ESTNUM:" & nEst, "ESTPART_ESTNUM") Then
            Do While GetInt64Data(EstPartTable, "EstNum") = nEst And EstPartTable.EndOfTable = False

                Dim nNextDetId As Long
                nNextDetId = ReturnNextInt64Id3("INVPART", "DETPARTID", "DETID")

                SysVar.TInvPartTable.Insert()
                SysVar.TInvPartTable.PutInt64("DetId", nNextDetId)
                SysVar.TInvPartTable.PutInt64("Invoice", nInv)
                SysVar.TInvPartTable.PutString("PartNo", GetStrData(EstPartTable, "PartNo").ToString)
                SysVar.TInvPartTable.PutString("Descript", GetStrData(EstPartTable, "Descript").ToString)
                SysVar.TInvPartTable.PutDouble("Each", GetDoubleData(EstPartTable, "Each"))
                SysVar.TInvPartTable.PutInt64("Qty", GetInt64Data(EstPartTable, "Qty"))
                SysVar.TInvPartTable.PutDouble("Price", GetDoubleData(EstPartTable, "Price"))
                ' The invoice Total takes the estimate's LineTotal field.
                SysVar.TInvPartTable.PutDouble("Total", GetDoubleData(EstPartTable, "LineTotal"))
                SysVar.TInvPartTable.PutDouble("Gst", GetDoubleData(EstPartTable, "GST"))
                SysVar.TInvPartTable.PutDouble("Pst", GetDoubleData(EstPartTable, "Pst"))
                SysVar.TInvPartTable.PutDouble("OtherTax1", GetDoubleData(EstPartTable, "OtherTax1"))
                SysVar.TInvPartTable.PutDouble("OtherTax2", GetDoubleData(EstPartTable, "OtherTax2"))
                SysVar.TInvPartTable.PutDouble("OtherTax3", GetDoubleData(EstPartTable, "OtherTax3"))
                SysVar.TInvPartTable.PutDouble("OtherTax4", GetDoubleData(EstPartTable, "OtherTax4"))
                SysVar.TInvPartTable.PutDouble("Levy", GetDoubleData(EstPartTable, "Levy"))
                SysVar.TInvPartTable.PutDouble("LevyEach", GetDoubleData(EstPartTable, "LevyEach"))
                ' Cost comes from the current PARTS record and not from the estimate. A part not
                ' found in PARTS, or a failed query, gives 0.
                SysVar.TInvPartTable.PutDouble("Cost", ReturnPartCost(GetStrData(EstPartTable, "PartNo").ToString))
                SysVar.TInvPartTable.PutBoolean("ChgPst", GetBooleanData(EstPartTable, "ChgPst"))
                SysVar.TInvPartTable.PutBoolean("ChgGst", GetBooleanData(EstPartTable, "ChgGst"))
                SysVar.TInvPartTable.PutBoolean("ChgOtherTax1", GetBooleanData(EstPartTable, "ChgOtherTax1"))
                SysVar.TInvPartTable.PutBoolean("ChgOtherTax2", GetBooleanData(EstPartTable, "ChgOtherTax2"))
                SysVar.TInvPartTable.PutBoolean("ChgOtherTax3", GetBooleanData(EstPartTable, "ChgOtherTax3"))
                SysVar.TInvPartTable.PutBoolean("ChgOtherTax4", GetBooleanData(EstPartTable, "ChgOtherTax4"))
                SysVar.TInvPartTable.PutDateTime("InvDate", Now.Date)

                SysVar.TInvPartTable.PutBoolean("WarrantyReplacement", False)
                SysVar.TInvPartTable.PutNull("WarrantyToDate")
                SysVar.TInvPartTable.PutDouble("WarrantyCost", 0)

                ' PSTAmt and WarrantyInvoice are zeroed as on the other part paths, and the PST
                ' itself stays in Pst.
                SysVar.TInvPartTable.PutDouble("PSTAmt", 0)
                SysVar.TInvPartTable.PutInt64("WarrantyInvoice", 0)
                SysVar.TInvPartTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                SysVar.TInvPartTable.PutDateTime("ChgDate", Now)
                SysVar.TInvPartTable.Post()
                SysVar.TInvPartTable.Unlock(SysVar.TInvPartTable.CurrentRow.RowId)

                ' Update the Parts Inventory.
                UpdatePartsRec(GetStrData(EstPartTable, "PartNo").ToString, GetInt64Data(EstPartTable, "Qty"))
                ' Moves to the next estimate part once the stock update for this line is done.
                EstPartTable.Next()
            Loop
        End If
        EstPartTable.Close()
        EstPartTable.Dispose()
    End Sub

    ''' <summary>
    ''' Subtracts nQty from QTY and adds it to QTYOUT for the part. A blank part number does
    ''' nothing. A negative nQty moves stock the other way. When no PARTS row matches, no row
    ''' changes and no error is raised.
    ''' </summary>
    Private Sub UpdatePartsRec(ByVal cPartNo As String, ByVal nQty As Long)
        If cPartNo.ToString.Trim.Length > 0 Then

            cPartNo = cPartNo.ToString.Trim
            cPartNo = FillInSpace(cPartNo.ToString, 20)

            ' The Hand cursor shows while the update runs and is restored to Default afterwards,
            ' whether or not the update failed.
            Cursor.Current = Cursors.Hand
            Try
                Dim Adp As New VistaDB.Provider.VistaDBDataAdapter
                ' nQty is a Long, so its digits are concatenated straight into the statement,
                ' while the padded part number goes in as the @PARTNO parameter.
                Adp.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET QTY = QTY - " & nQty & ", QTYOUT = QTYOUT + " & nQty & " WHERE PARTNO = @PARTNO", SysVar.TConn)
                Adp.UpdateCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                With Adp
                    .UpdateCommand.ExecuteNonQuery()
                    .Dispose()
                End With

            Catch ex As Exception
                ' A failure only shows the error. The detail row posted before this call stays in
                ' place.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "P/O Database Connection - SQL Error")
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Returns the COST of the part, or 0 when the part is not found or the query fails. The part
    ''' number is padded with FillInSpace to width 20 before it is matched.
    ''' </summary>
    Private Function ReturnPartCost(ByVal cPartNo As String) As Double


        Dim dsParts As New DataSet
        Dim lPspot As Boolean = True
        Dim dCost As Double = 0

        cPartNo = FillInSpace(cPartNo.ToString, 20)
        Dim cselstmt As String = "SELECT PARTNO, COST " &
                                 "FROM PARTS WHERE PARTNO = @PARTNO"

        ' One pass only. Success clears lPspot, and an exception returns 0 after showing the
        ' message.
        While lPspot
            Try
                Dim adp As New VistaDB.Provider.VistaDBDataAdapter
                adp.SelectCommand = New VistaDB.Provider.VistaDBCommand(cselstmt.ToString, SysVar.TConn)
                adp.SelectCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                adp.Fill(dsParts, "PARTS")
                lPspot = False
                adp.Dispose()

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Parts Inventory Database Connection - SQL Error")
                dsParts.Dispose()
                Return dCost
            End Try
        End While

        Dim cnt As Integer
        ' If several rows matched, the last row's cost is the one returned. No rows leaves dCost
        ' at 0.
        For cnt = 0 To dsParts.Tables("PARTS").Rows.Count - 1
            dCost = CDbl(dsParts.Tables("PARTS").Rows(cnt).Item("COST"))
        Next cnt

        dsParts.Dispose()
        Return dCost
    End Function

End Module
