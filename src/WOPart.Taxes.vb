' Prices one work-order part line and loads the order's part list. CheckPstStat reads the work
' order and its customer into shared form fields: order date, PST flag, fleet flags and price
' level. It sets lCalc only after those reads, and CalcTaxes returns at once while lCalc is false,
' so CheckPstStat must run first. CalcTaxes reads quantity, unit price, levy and the charge
' checkboxes from the numeric inputs, then computes price, levy, other taxes, GST, PST and total,
' writing each back rounded to cents. OpenDatabases fills dsWOPart with the order's part rows and
' binds it to the grid.
Option Compare Text

Imports C1.Win.C1Input
Imports VistaDB.Provider

Partial Public Class WOPart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recomputes every amount on the line from the inputs alone, except PST, which keeps the value
    ''' already in C1NPst when lUserPst is true. The two branches differ only in whether quantity
    ''' scales the price and levy.
    ''' </summary>
    Private Sub CalcTaxes()
        If lCalc = False Then
            Return
        End If
        ' 01/26/16
        Dim nPrice As Double
        Dim nTotal As Double
        Dim nGST As Double
        Dim nPst As Double
        Dim nSubTot As Double
        Dim nOtherTax1 As Double = 0
        Dim nOtherTax2 As Double = 0
        Dim nOtherTax3 As Double = 0
        Dim nOtherTax4 As Double = 0
        Dim nLevy As Double
        Dim nLevyEach As Double
        Dim nTaxPer As Double
        Dim nEach As Double
        Dim nPSTOrig As Double

        ' Example with qty 2, each 12.50, levy each 1.00: price 25.00, levy 2.00, subtotal 27.00.
        If C1NQty.Value <> 0 Then
            ' 01/26/16
            C1NPrice.Value = Math.Round(C1NQty.Value * C1NEach.Value, 2)
            nEach = C1NQty.Value * C1NEach.Value
            nEach = Math.Round(nEach, 2)
            nPrice = CDbl(C1NPrice.Value)

            ' The PST base is the extended price alone; levy and other taxes are added to PST only
            ' through their own flags below.
            nPSTOrig = nEach
            nLevy = C1NQty.Value * C1NLevyEach.Value
            nLevy = Math.Round(nLevy, 2)
            C1NLevy.Value = nLevy
            nSubTot = Math.Round(nLevy + nEach, 2)
            C1NSubTot.Value = nSubTot

            ' Re-reads the rounded extended price, which is the base for GST and for the percent
            ' part of each other tax.
            nEach = CDbl(C1NPrice.Value)

            ' Each other tax is a fixed per-unit amount times quantity plus a rate times the
            ' extended price. With nCalOTax1 0.50, nCalOPer1 0 and qty 2 it gives 1.00. An
            ' unchecked box leaves it 0, so it drops out of GST, PST and the total.
            If ChkChgOtherTax1.Checked = True Then
                nOtherTax1 = nCalOTax1 * C1NQty.Value + nCalOPer1 * nEach
            End If
            If ChkChgOtherTax2.Checked = True Then
                nOtherTax2 = nCalOTax2 * C1NQty.Value + nCalOPer2 * nEach
            End If
            If ChkChgOtherTax3.Checked = True Then
                nOtherTax3 = nCalOTax3 * C1NQty.Value + nCalOPer3 * nEach
            End If
            If ChkChgOtherTax4.Checked = True Then
                nOtherTax4 = nCalOTax4 * C1NQty.Value + nCalOPer4 * nEach
            End If

            ' Rates are multiplied directly, so with nGstPer 0.05 a 25.00 price gives 1.25 GST.
            ' The flags add GST on each other tax and on the levy. An unchecked box leaves GST at
            ' 0.
            If ChkChgGST.Checked = True Then
                nTaxPer = nGstPer
                nGST = nEach * nTaxPer
                'EHF
                If lEHFGstTax1 Then nGST += nOtherTax1 * nTaxPer
                If lEHFGstTax2 Then nGST += nOtherTax2 * nTaxPer
                If lEHFGstTax3 Then nGST += nOtherTax3 * nTaxPer
                If lEHFGstTax4 Then nGST += nOtherTax4 * nTaxPer

                If lGstOnLevy Then nGST += nLevy * nTaxPer
            End If

            ' When lUserPst is true the amount already in C1NPst is kept and only rounded.
            ' Otherwise it is recomputed, or set to 0 when the box is unchecked.
            nPst = CDbl(C1NPst.Value)
            If lUserPst = False Then
                nTaxPer = nPstPer
                If ChkChgPst.Checked = True Then
                    nPst = nPSTOrig * nTaxPer
                    'EHF
                    If lEHFPstTax1 Then nPst += nOtherTax1 * nTaxPer
                    If lEHFPstTax2 Then nPst += nOtherTax2 * nTaxPer
                    If lEHFPstTax3 Then nPst += nOtherTax3 * nTaxPer
                    If lEHFPstTax4 Then nPst += nOtherTax4 * nTaxPer
                    If lPstOnLevy Then nPst += nLevy * nTaxPer
                Else
                    nPst = 0
                End If
            End If
            ' Each part is rounded to cents before summing, so the total equals the sum of the
            ' displayed figures.
            nPst = Math.Round(nPst, 2)
            nGST = Math.Round(nGST, 2)
            nPrice = Math.Round(nPrice, 2)
            nOtherTax1 = Math.Round(nOtherTax1, 2)
            nOtherTax2 = Math.Round(nOtherTax2, 2)
            nOtherTax3 = Math.Round(nOtherTax3, 2)
            nOtherTax4 = Math.Round(nOtherTax4, 2)

            C1NPst.Value = nPst
            C1NGST.Value = nGST
            C1NOtherTax1.Value = nOtherTax1
            C1NOtherTax2.Value = nOtherTax2
            C1NOtherTax3.Value = nOtherTax3
            C1NOtherTax4.Value = nOtherTax4
            ' With 25.00 price, 1.35 GST (levy taxed), 1.75 PST at 0.07 and 2.00 levy, the total
            ' is 30.10.
            nTotal = nPrice + nOtherTax1 + nOtherTax2 + nOtherTax3 + nOtherTax4 + nPst + nGST + (nLevy)
            C1NTotal.Value = Math.Round(nTotal, 2)
            C1NTotal.Refresh()
            C1NGST.Refresh()
            C1NPst.Refresh()
            C1NOtherTax1.Refresh()
            C1NOtherTax2.Refresh()
        Else
            ' Quantity zero is priced as one unit: price and levy are the single-unit amounts,
            ' while per-unit other taxes, multiplied by quantity, come out zero (a percent one is
            ' charged on the single-unit price).
            C1NPrice.Value = C1NEach.Value
            ' nPSTOrig takes the unit price rounded to cents, while nEach is then re-read
            ' unrounded from C1NPrice as the GST and percent base.
            nEach = C1NEach.Value
            nEach = Math.Round(nEach, 2)
            nPSTOrig = nEach

            nPrice = C1NPrice.Value
            nEach = C1NPrice.Value

            ' The single-unit levy is used unrounded for C1NLevy, the tax additions and the total.
            nLevyEach = C1NLevyEach.Value
            nSubTot = nLevyEach + nEach
            C1NSubTot.Value = Math.Round(nSubTot, 2)
            C1NLevy.Value = nLevyEach

            ' Quantity is zero here, so only the percent part of each other tax can be nonzero.
            If ChkChgOtherTax1.Checked = True Then
                nOtherTax1 = nCalOTax1 * C1NQty.Value + nCalOPer1 * nEach
            End If
            If ChkChgOtherTax2.Checked = True Then
                nOtherTax2 = nCalOTax2 * C1NQty.Value + nCalOPer2 * nEach
            End If
            If ChkChgOtherTax3.Checked = True Then
                nOtherTax3 = nCalOTax3 * C1NQty.Value + nCalOPer3 * nEach
            End If
            If ChkChgOtherTax4.Checked = True Then
                nOtherTax4 = nCalOTax4 * C1NQty.Value + nCalOPer4 * nEach
            End If

            If ChkChgGST.Checked = True Then
                nTaxPer = nGstPer
                nGST = nEach * nTaxPer
                'EHF
                If lEHFGstTax1 Then nGST += nOtherTax1 * nTaxPer
                If lEHFGstTax2 Then nGST += nOtherTax2 * nTaxPer
                If lEHFGstTax3 Then nGST += nOtherTax3 * nTaxPer
                If lEHFGstTax4 Then nGST += nOtherTax4 * nTaxPer
                If lGstOnLevy Then nGST += nLevyEach * nTaxPer
            End If

            nPst = CDbl(C1NPst.Value)
            If lUserPst = False Then
                nTaxPer = nPstPer
                If ChkChgPst.Checked = True Then
                    nPst = nPSTOrig * nTaxPer
                    'EHF
                    If lEHFPstTax1 Then nPst += nOtherTax1 * nTaxPer
                    If lEHFPstTax2 Then nPst += nOtherTax2 * nTaxPer
                    If lEHFPstTax3 Then nPst += nOtherTax3 * nTaxPer
                    If lEHFPstTax4 Then nPst += nOtherTax4 * nTaxPer
                    If lPstOnLevy Then nPst += nLevyEach * nTaxPer
                Else
                    nPst = 0
                End If
            End If

            ' A zero unit price forces PST to zero, including an amount the user entered under
            ' lUserPst.
            If nEach = 0 Then
                nPst = 0
            End If

            nPst = Math.Round(nPst, 2)
            nGST = Math.Round(nGST, 2)
            nPrice = Math.Round(nPrice, 2)
            nOtherTax1 = Math.Round(nOtherTax1, 2)
            nOtherTax2 = Math.Round(nOtherTax2, 2)
            nOtherTax3 = Math.Round(nOtherTax3, 2)
            nOtherTax4 = Math.Round(nOtherTax4, 2)

            C1NPst.Value = nPst
            C1NGST.Value = nGST
            C1NOtherTax1.Value = nOtherTax1
            C1NOtherTax2.Value = nOtherTax2
            C1NOtherTax3.Value = nOtherTax3
            C1NOtherTax4.Value = nOtherTax4
            ' The total adds the single-unit levy, matching the one-unit pricing of this branch.
            nTotal = nPrice + nOtherTax1 + nOtherTax2 + nOtherTax3 + nOtherTax4 + nPst + nGST + (nLevyEach)
            C1NTotal.Value = Math.Round(nTotal, 2)
            C1NTotal.Refresh()
            C1NGST.Refresh()
            C1NPst.Refresh()
            C1NOtherTax1.Refresh()
            C1NOtherTax2.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Loads order-level and customer-level pricing settings into form fields, resetting them to
    ''' defaults first. Ends by enabling CalcTaxes.
    ''' </summary>
    Private Sub CheckPstStat()
        Dim cCust As String = ""
        ' Blocks CalcTaxes while the settings are being reloaded.
        lCalc = False
        dOrdDate = CDate("MARCH 1, 1980")
        cSetPrice = "PRICE 1"
        lInvPst = False
        lFleet = False
        lFleetGST = False
        lFleetPST = False
        Dim lLoopAgain As Boolean = True
        Dim iCount As Integer
        Dim ds As DataSet = New DataSet
        ' The order number is concatenated into the SQL text, unlike the customer query, which
        ' uses a parameter.
        Dim SQLSel = "SELECT ORDERNUM, ORDDATE, CHGPST, FLEETCUST, CUST_ID FROM WORDER " &
            "WHERE ORDERNUM = " & nOrdNum

        ' After each error message the query runs again; the loop ends once Fill succeeds or the
        ' user cancels, and lCalc stays false until then.
        Do While lLoopAgain = True
            Dim da As New VistaDBDataAdapter
            Try
                da.SelectCommand = New VistaDBCommand(SQLSel.ToString, SysVar.TConn)
                da.Fill(ds, "WORDER")
                lLoopAgain = False
            Catch ex As System.Exception
                If MsgBox(ex.Message, vbRetryCancel + MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lLoopAgain = False
                    ' An empty table is added on cancel so the row loop below finds zero rows and
                    ' the defaults stay in place.
                    ds.Tables.Add("WORDER")
                End If
            Finally
                If da.SelectCommand IsNot Nothing Then da.SelectCommand.Dispose()
                da.Dispose()
            End Try
        Loop
        ' If several rows come back, the last row's values win. A null ORDDATE falls back to
        ' today's date.
        For iCount = 0 To ds.Tables("WORDER").Rows.Count - 1
            If IsDBNull(ds.Tables("WORDER").Rows(iCount).Item("ORDDATE")) = False Then
                dOrdDate = CDate(ds.Tables("WORDER").Rows(iCount).Item("ORDDATE")).Date
            Else
                dOrdDate = Now.Date
            End If
            ' CHGPST and FLEETCUST are assigned straight into the Boolean fields, so a null in
            ' either column would throw here.
            lInvPst = ds.Tables("WORDER").Rows(iCount).Item("CHGPST")
            lFleet = ds.Tables("WORDER").Rows(iCount).Item("FLEETCUST")
            cCust = ds.Tables("WORDER").Rows(iCount).Item("CUST_ID").ToString.Trim
        Next
        ds.Dispose()

        ' The customer lookup runs only when the order carries a customer id. Otherwise the fleet
        ' and price-level defaults remain.
        If cCust.ToString.Trim.Length > 0 Then
            ' The trimmed id is passed through FillInSpace with width 20 before it is bound as
            ' @CUSTID.
            cCust = FillInSpace(cCust.ToString, 20)
            lLoopAgain = True
            Dim ds2 As DataSet = New DataSet
            SQLSel = "SELECT CUST_ID, FLEETCUST, FLEETGST, FLEETPST, SETPRICE, FLEETLABRATE FROM CUSTOMER " &
                "WHERE CUST_ID = @CUSTID"

            Do While lLoopAgain = True
                Dim da2 As New VistaDBDataAdapter
                Try
                    da2.SelectCommand = New VistaDBCommand(SQLSel.ToString, SysVar.TConn)
                    da2.SelectCommand.Parameters.AddWithValue("@CUSTID", cCust.ToString)
                    da2.Fill(ds2, "CUSTOMER")
                    lLoopAgain = False
                Catch ex As System.Exception
                    If MsgBox(ex.Message, vbRetryCancel + MsgBoxStyle.Critical, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lLoopAgain = False
                        ds2.Tables.Add("CUSTOMER")
                    End If
                Finally
                    If da2.SelectCommand IsNot Nothing Then da2.SelectCommand.Dispose()
                    da2.Dispose()
                End Try
            Loop
            ' The customer's FLEETCUST overrides the value read from the order. Fleet GST and PST
            ' are read only for fleet customers and otherwise stay false.
            For iCount = 0 To ds2.Tables("CUSTOMER").Rows.Count - 1
                lFleet = ds2.Tables("CUSTOMER").Rows(iCount).Item("FLEETCUST")
                If lFleet = True Then
                    lFleetGST = ds2.Tables("CUSTOMER").Rows(iCount).Item("FLEETGST")
                    lFleetPST = ds2.Tables("CUSTOMER").Rows(iCount).Item("FLEETPST")
                End If
                ' cSetPrice stays at the default "PRICE 1" unless a customer row supplies
                ' SETPRICE.
                cSetPrice = ds2.Tables("CUSTOMER").Rows(iCount).Item("SETPRICE").ToString.Trim
            Next
            ds2.Dispose()
        End If

        ' Set even when a query was cancelled, so later calculations run with whatever defaults
        ' remain.
        lCalc = True

    End Sub

    ''' <summary>
    ''' Loads the current order's part rows into a fresh dsWOPart and binds the grid to its WOPART
    ''' table, retrying on error until it succeeds or the user cancels.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lLoopAgain As Boolean = True
        Dim cField As String = ""
        cField = "DETID, ORDERNUM, DESCRIPT, " &
            "PARTNO, EACH, TOTAL, QTY, PARTGROUP"

        Do While lLoopAgain = True
            Dim da As New VistaDBDataAdapter
            Try
                da.SelectCommand = New VistaDBCommand("SELECT " & cField.ToString &
                    " FROM WOPART WHERE ORDERNUM = " & nOrdNum &
                    " ORDER BY PARTGROUP, DETID", SysVar.TConn)

                With da
                    ' A new DataSet is created on every attempt. Rows are ordered by PARTGROUP and
                    ' then DETID.
                    dsWOPart = New DataSet
                    .Fill(dsWOPart, "WOPART")
                    Me.DbGWOPart.SetDataBinding(dsWOPart, "WOPART", True)

                End With
                lLoopAgain = False
            Catch ex As System.Exception
                ' The error dialog shows the stack trace along with the message.
                If MsgBox(ex.Message + " " + ex.StackTrace, vbRetryCancel + MsgBoxStyle.Critical, "Work Order Detail - Part Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' On cancel the grid is not rebound, and dsWOPart may hold no WOPART table.
                    lLoopAgain = False
                End If
            Finally
                If da.SelectCommand IsNot Nothing Then da.SelectCommand.Dispose()
                da.Dispose()
            End Try
        Loop

    End Sub

End Class
