' Edits the labour lines of one estimate and keeps the estimate header totals in step with them.
' On load, CheckPstStat reads the estimate's date, tax, fleet and supplies flags and the
' customer's rate, then fills the rate list. LoadTaxDefaultValues then picks the tax rates for
' that date, and OpenDatabases binds the grid and shows the current line through LoadEstLabRec.
' Edits in the fields and checkboxes run CalcTaxes, which works out price, taxable amount, taxes
' and line total, with nOldHours and nOldRate as the baseline it shares with PstSetAmount and the
' rate list. Saving writes the row through TELABTable, then PostTots rebuilds the header from
' every parts and labour line, and the grid is reloaded and moved to the saved row.
Option Compare Text
Imports System.Data.Common
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class EstLab
    ''' <summary>
    ''' nEstNum is the key used in every query of this form. nDetId is the DETID of the line on
    ''' screen, and 0 makes LoadEstLabRec clear the fields.
    ''' </summary>
    Dim nEstNum, nDetId As Long
    ''' <summary>
    ''' lNewRec is True from Add until the save or cancel. lDClick is set by MouseUp over the grid's
    ''' data area and read by DoubleClick. lEstPst holds the estimate's CHGPST flag.
    ''' </summary>
    Dim lNewRec, lDClick, lEstPst As Boolean
    ''' <summary>
    ''' Rebuilt on every OpenDatabases call and bound to the grid, so it always reflects the rows
    ''' last read for this estimate.
    ''' </summary>
    Dim dsEstLab As DataSet
    ''' <summary>
    ''' cMode is trimmed and upper-cased, and "VIEW" blocks all editing. cOldLabNo is the code
    ''' loaded with the line; TxtLabNo_Validating compares against it. cLabSpell is "Labour" or
    ''' "Labor" for captions.
    ''' </summary>
    Dim cMode, cOldLabNo, cLabSpell As String
    ''' <summary>
    ''' nOldHours and nOldRate hold the loaded line's values, then those of the last CalcTaxes:
    ''' the baseline CalcTaxes and PstSetAmount compare against.
    ''' </summary>
    Dim nCustLabRate, nOldHours, nOldRate As Double
    ''' <summary>
    ''' Set by CheckPstStat to the estimate date, or to today when that date is null. It chooses the
    ''' GST and PST rates in LoadTaxDefaultValues and the percents stored on save.
    ''' </summary>
    Dim dEstDate As Date
    ''' <summary>
    ''' Starts from the estimate's FLEETCUST, then is replaced by the customer's own FLEETCUST when
    ''' a customer is found. It picks fleet prices and fleet tax flags.
    ''' </summary>
    Dim lFleet As Boolean
    ''' <summary>
    ''' Only read from the customer when that customer is a fleet customer; otherwise both stay
    ''' False.
    ''' </summary>
    Dim lFleetGST, lFleetPST As Boolean
    'Below Variables added for Other Taxes
    Dim nCalOTax1, nCalOTax2, nCalOTax3, nCalOTax4 As Double
    ''' <summary>
    ''' A per-hour amount and a percent never both stay set for one tax: a positive percent in
    ''' SYSVALUE zeroes the matching per-hour amount.
    ''' </summary>
    Dim nCalOPer1, nCalOPer2, nCalOPer3, nCalOPer4 As Double    'Other tax percents - charged on the price instead
    ''' <summary>
    ''' When set, GST (or PST in the next row) is also charged on the matching other-tax amount, not
    ''' just on the labour.
    ''' </summary>
    Dim lEHFGstTax1, lEHFGstTax2, lEHFGstTax3, lEHFGstTax4 As Boolean
    Dim lEHFPstTax1, lEHFPstTax2, lEHFPstTax3, lEHFPstTax4 As Boolean
    ''' <summary>
    ''' Used directly as multipliers in CalcTaxes and PostTots, so a 5 percent rate gives 0.05 ×
    ''' amount only if it is stored as 0.05.
    ''' </summary>
    Dim nGstPer, nPstPer As Double
    ''' <summary>
    ''' lSupplyLabour picks the base for shop supplies in PostTots: flagged labour only, or parts
    ''' plus flagged labour.
    ''' </summary>
    Dim lSupplyLabour, lChargeSupply As Boolean
    ''' <summary>
    ''' nSupRate multiplies the supplies base and nMaxSup caps the result, e.g. base 500 × 0.05 = 25
    ''' capped at 20 gives 20.
    ''' </summary>
    Dim nSupRate, nMaxSup As Double
    ''' <summary>
    ''' The estimate's SUPYN. When False, ChkSupYn is kept disabled and labour codes do not change
    ''' it.
    ''' </summary>
    Dim lShopSupplies As Boolean
    ''' <summary>
    ''' One open handle on ESTLAB, opened in Load and closed in FormClosing. LoadEstLabRec and
    ''' BtnSave position it with Find on the ESTLAB_DETID index.
    ''' </summary>
    Dim TELABTable As IVistaDBTable

    ''' <summary>
    ''' nEst is the estimate whose lines are edited. cM is the mode, and "VIEW" in any case opens
    ''' the form read-only.
    ''' </summary>
    Public Sub New(ByVal nEst As Long, ByVal cM As String)
        ' This call is required by the designer.

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nEstNum = nEst
        ' Upper-cased so later tests against "VIEW" match whatever case the caller passed.
        cMode = cM.ToString.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' Shows the labour code lookup, seeded with the current code, and copies the picked code back
    ''' into TxtLabNo only on OK.
    ''' </summary>
    Private Sub LookLabNo()
        ' The lookup returns its pick through the shared iStrData, so it is reset first to keep an
        ' earlier pick from reaching this field.
        iStrData = " "
        Dim LookLabForm As New LookLab(TxtLabNo.Text.ToString)
        If LookLabForm.ShowDialog = DialogResult.OK Then
            TxtLabNo.Text = iStrData.ToString
        End If
        LookLabForm.Dispose()
    End Sub

    ''' <summary>
    ''' Resets every tax, other-tax and supplies setting to zero or False, then loads them from
    ''' SYSVALUE. It reads dEstDate, so CheckPstStat must run first. With no row, or a cancelled
    ''' query, the reset values stay.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()
        ' Load Other Taxes and PST-On-Taxes
        nCalOTax1 = 0
        nCalOTax2 = 0
        nCalOTax3 = 0
        nCalOTax4 = 0
        nCalOPer1 = 0
        nCalOPer2 = 0
        nCalOPer3 = 0
        nCalOPer4 = 0
        lEHFGstTax1 = False
        lEHFGstTax2 = False
        lEHFGstTax3 = False
        lEHFGstTax4 = False
        lEHFPstTax1 = False
        lEHFPstTax2 = False
        lEHFPstTax3 = False
        lEHFPstTax4 = False
        nGstPer = 0
        nPstPer = 0
        lChargeSupply = False
        lSupplyLabour = False
        nMaxSup = 0
        nSupRate = 0
        Dim lResync As Boolean = True
        Dim dsSysValue As New DataSet
        ' One query reads the other-tax amounts and percents, both GST and PST rate pairs with
        ' their change dates, the tax-on-tax flags and the supplies settings.
        Dim cSQL As String = "SELECT OTHERTAX1AMT, OTHERTAX2AMT, OTHERTAX3AMT, OTHERTAX4AMT, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, "
        cSQL += "PSTONTAX1, PSTONTAX2, PSTONTAX3, PSTONTAX4, GSTONTAX1, GSTONTAX2, GSTONTAX3, GSTONTAX4, CHKSUPPLY, SUPPLYLABOUR, SUPRATE, MAXSUP FROM SYSVALUE"

        ' Repeats until the fill succeeds or the user cancels, showing each error in a message box.
        ' Every query in this form uses the same loop.
        While lResync
            Try
                Dim SysValueDA As New VistaDBDataAdapter
                SysValueDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                SysValueDA.Fill(dsSysValue, "SYSVALUE")
                lResync = False
                SysValueDA.Dispose()
            Catch ex As Exception
                ' On Cancel an empty SYSVALUE table is added so the loop below runs zero times and
                ' the reset defaults stand.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lResync = False
                    If Not dsSysValue.Tables.Contains("SYSVALUE") Then dsSysValue.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        ' Every row overwrites the same fields, so with several SYSVALUE rows the last one wins.
        For i = 0 To dsSysValue.Tables("SYSVALUE").Rows.Count - 1
            lSupplyLabour = dsSysValue.Tables("SYSVALUE").Rows(i)("SUPPLYLABOUR")
            nSupRate = dsSysValue.Tables("SYSVALUE").Rows(i)("SUPRATE")
            nMaxSup = dsSysValue.Tables("SYSVALUE").Rows(i)("MAXSUP")
            ' Both statements after Then on the next line run only when the percent is positive.
            ' So OTHERTAX1AMT 2.50 with OTHERTAX1 0.03 ends as nCalOTax1 0 and nCalOPer1 0.03: the
            ' percent wins.
            If dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX1AMT") > 0 Then nCalOTax1 = dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX1AMT")
            If dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX1") > 0 Then nCalOTax1 = 0 : nCalOPer1 = dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX1")

            If dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX2AMT") > 0 Then nCalOTax2 = dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX2AMT")
            If dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX2") > 0 Then nCalOTax2 = 0 : nCalOPer2 = dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX2")

            If dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX3AMT") > 0 Then nCalOTax3 = dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX3AMT")
            If dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX3") > 0 Then nCalOTax3 = 0 : nCalOPer3 = dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX3")

            If dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX4AMT") > 0 Then nCalOTax4 = dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX4AMT")
            If dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX4") > 0 Then nCalOTax4 = 0 : nCalOPer4 = dsSysValue.Tables("SYSVALUE").Rows(i)("OTHERTAX4")

            ' An estimate dated on or after GSTDATE gets GSTRATE, an earlier one gets OLDGSTRATE,
            ' and a null GSTDATE always gives GSTRATE. Only the date part is compared.
            If Not IsDBNull(dsSysValue.Tables("SYSVALUE").Rows(i)("GSTDATE")) Then
                If dEstDate.Date >= CDate(dsSysValue.Tables("SYSVALUE").Rows(i)("GSTDATE")).Date Then
                    nGstPer = dsSysValue.Tables("SYSVALUE").Rows(i)("GSTRATE")
                Else
                    nGstPer = dsSysValue.Tables("SYSVALUE").Rows(i)("OLDGSTRATE")
                End If
            Else
                nGstPer = dsSysValue.Tables("SYSVALUE").Rows(i)("GSTRATE")
            End If

            ' Same rule for PST: on or after PSTDATE uses PSTRATE, before it OLDPSTRATE, and null
            ' PSTDATE uses PSTRATE.
            If Not IsDBNull(dsSysValue.Tables("SYSVALUE").Rows(i)("PSTDATE")) Then
                If dEstDate.Date >= CDate(dsSysValue.Tables("SYSVALUE").Rows(i)("PSTDATE")).Date Then
                    nPstPer = dsSysValue.Tables("SYSVALUE").Rows(i)("PSTRATE")
                Else
                    nPstPer = dsSysValue.Tables("SYSVALUE").Rows(i)("OLDPSTRATE")
                End If
            Else
                nPstPer = dsSysValue.Tables("SYSVALUE").Rows(i)("PSTRATE")
            End If

            ' When set, the matching other tax is added to the PST base in CalcTaxes.
            lEHFPstTax1 = dsSysValue.Tables("SYSVALUE").Rows(i)("PSTONTAX1")
            lEHFPstTax2 = dsSysValue.Tables("SYSVALUE").Rows(i)("PSTONTAX2")
            lEHFPstTax3 = dsSysValue.Tables("SYSVALUE").Rows(i)("PSTONTAX3")
            lEHFPstTax4 = dsSysValue.Tables("SYSVALUE").Rows(i)("PSTONTAX4")

            ' When set, the matching other tax is added to the GST base in CalcTaxes.
            lEHFGstTax1 = dsSysValue.Tables("SYSVALUE").Rows(i)("GSTONTAX1")
            lEHFGstTax2 = dsSysValue.Tables("SYSVALUE").Rows(i)("GSTONTAX2")
            lEHFGstTax3 = dsSysValue.Tables("SYSVALUE").Rows(i)("GSTONTAX3")
            lEHFGstTax4 = dsSysValue.Tables("SYSVALUE").Rows(i)("GSTONTAX4")

            lChargeSupply = dsSysValue.Tables("SYSVALUE").Rows(i)("CHKSUPPLY")
        Next
        dsSysValue.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the estimate header totals from every ESTPART and ESTLAB row of this estimate, so
    ''' it runs after each save and delete. Returns True whether or not the header was found and
    ''' locked, and False, with the header untouched, when a detail query is cancelled.
    ''' </summary>
    Private Function PostTots() As Boolean
        ' Opens its own handle on the header and finds it by estimate number. When it is not
        ' found, nothing is summed or written and the function still returns True.
        Dim EstTable As IVistaDBTable = DBFOpen.OpenOneFile("ESTIMATE")
        If EstTable.Find("ESTNUM:" & nEstNum, "ESTIMATE_ESTNUM", False, False) Then
            Dim nParts, nLabour, nSupplies, nLevy, nSubTot, nGst, nPst, nTotal, nSupGst As Double
            Dim nOtherTax1, nOtherTax2, nOtherTax3, nOtherTax4, nPstOnAmt As Double
            nParts = 0
            nLabour = 0
            nGst = 0
            nPst = 0
            nOtherTax1 = 0
            nOtherTax2 = 0
            nOtherTax3 = 0
            nOtherTax4 = 0
            nLevy = 0
            nPstOnAmt = 0

            Dim lResync As Boolean = True
            Dim dsEstPart As New DataSet
            Dim cSQL As String = "SELECT ESTNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, LEVY, SUPYN"
            ' Parts lines are read only for their money columns; every parts line counts toward
            ' the totals.
            cSQL = cSQL.ToString & " FROM ESTPART WHERE ESTNUM = " & nEstNum
            While lResync
                Try
                    Dim EstParDA As New VistaDBDataAdapter
                    EstParDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                    EstParDA.Fill(dsEstPart, "ESTPART")
                    lResync = False
                    EstParDA.Dispose()
                Catch ex As Exception
                    ' Cancel closes the header handle and returns False before anything is
                    ' written, so the header keeps its old totals.
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Parts Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        dsEstPart.Dispose()
                        EstTable.Close()
                        EstTable.Dispose()
                        Return False
                    End If
                End Try
            End While
            ' Parts PST, GST, other taxes and levy are summed here and the labour amounts are
            ' added to the same sums below, so the header taxes cover both kinds of line.
            For i = 0 To dsEstPart.Tables("ESTPART").Rows.Count - 1
                nParts += dsEstPart.Tables("ESTPART").Rows(i)("PRICE")
                nPst += dsEstPart.Tables("ESTPART").Rows(i)("PST")
                nOtherTax1 += dsEstPart.Tables("ESTPART").Rows(i)("OTHERTAX1")
                nOtherTax2 += dsEstPart.Tables("ESTPART").Rows(i)("OTHERTAX2")
                nOtherTax3 += dsEstPart.Tables("ESTPART").Rows(i)("OTHERTAX3")
                nOtherTax4 += dsEstPart.Tables("ESTPART").Rows(i)("OTHERTAX4")
                nGst += dsEstPart.Tables("ESTPART").Rows(i)("GST")
                nLevy += dsEstPart.Tables("ESTPART").Rows(i)("LEVY")
            Next
            dsEstPart.Dispose()
            'Labour Totals here
            lResync = True
            ' The same variable is reused with a fresh DataSet for the labour query.
            dsEstPart = New DataSet
            cSQL = "SELECT ESTNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, SUPYN"
            cSQL = cSQL.ToString & " FROM ESTLAB WHERE ESTNUM = " & nEstNum
            While lResync
                Try
                    Dim EstParDA As New VistaDBDataAdapter
                    EstParDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                    EstParDA.Fill(dsEstPart, "ESTLAB")
                    lResync = False
                    EstParDA.Dispose()
                Catch ex As Exception
                    ' As with the parts query, Cancel returns False and the header is left
                    ' untouched.
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Detail - Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        dsEstPart.Dispose()
                        EstTable.Close()
                        EstTable.Dispose()
                        Return False
                    End If
                End Try
            End While
            ' Only labour lines flagged SUPYN feed nPstOnAmt, the labour part of the supplies
            ' base. For example, lines of 300 (flagged) and 100 (not) give 300.
            For i = 0 To dsEstPart.Tables("ESTLAB").Rows.Count - 1
                If dsEstPart.Tables("ESTLAB").Rows(i)("SUPYN") = True Then
                    nPstOnAmt += dsEstPart.Tables("ESTLAB").Rows(i)("PRICE")
                End If
                nLabour += dsEstPart.Tables("ESTLAB").Rows(i)("PRICE")
                nPst += dsEstPart.Tables("ESTLAB").Rows(i)("PST")
                nOtherTax1 += dsEstPart.Tables("ESTLAB").Rows(i)("OTHERTAX1")
                nOtherTax2 += dsEstPart.Tables("ESTLAB").Rows(i)("OTHERTAX2")
                nOtherTax3 += dsEstPart.Tables("ESTLAB").Rows(i)("OTHERTAX3")
                nOtherTax4 += dsEstPart.Tables("ESTLAB").Rows(i)("OTHERTAX4")
                nGst += dsEstPart.Tables("ESTLAB").Rows(i)("GST")
            Next
            dsEstPart.Dispose()
            ' Each sum is rounded to cents before it is combined, so the header total is built
            ' from the same rounded figures it stores.
            nParts = Math.Round(nParts, 2)
            nLabour = Math.Round(nLabour, 2)
            nOtherTax1 = Math.Round(nOtherTax1, 2)
            nOtherTax2 = Math.Round(nOtherTax2, 2)
            nOtherTax3 = Math.Round(nOtherTax3, 2)
            nOtherTax4 = Math.Round(nOtherTax4, 2)
            nPst = Math.Round(nPst, 2)
            nGst = Math.Round(nGst, 2)
            nLevy = Math.Round(nLevy, 2)

            ' Before supplies and levy the subtotal is parts plus labour, e.g. 200 + 400 = 600.
            nSubTot = Math.Round(nParts + nLabour, 2)
            'Start calculate supplies here
            nPstOnAmt = Math.Round(nPstOnAmt, 2)
            nSupplies = 0
            ' Supplies are charged only when the header's SupYn is set. With lSupplyLabour the
            ' base is flagged labour only; otherwise it is all parts plus flagged labour. Example:
            ' parts 200, flagged labour 300, rate 0.05 gives 25, and a cap of 20 cuts it to 20.
            If DBFOpen.GetBooleanData(EstTable, "SupYn") Then
                If lSupplyLabour Then
                    nSupplies = nPstOnAmt * nSupRate
                    If nSupplies > nMaxSup Then nSupplies = nMaxSup
                Else
                    nSupplies = (nParts + nPstOnAmt) * nSupRate
                    If nSupplies > nMaxSup Then nSupplies = nMaxSup
                End If
            End If
            nSupplies = Math.Round(nSupplies, 2)

            Dim nPstAmt As Double = 0.0
            ' PST on supplies is added only when the estimate charges PST, at the rate chosen for
            ' the estimate date.
            If lEstPst Then
                nPstAmt = nSupplies * nPstPer
                nPstAmt = Math.Round(nPstAmt, 2)
            End If

            ' Supplies and levy join the subtotal after parts and labour. Levy adds no tax of its
            ' own here.
            nSubTot = nSubTot + nSupplies
            nSubTot = nSubTot + nLevy

            nSubTot = Math.Round(nSubTot, 2)
            ' GST on supplies is worked out with no flag check, so it is 0 only when supplies are
            ' 0.
            nSupGst = nSupplies * nGstPer
            nSupGst = Math.Round(nSupGst, 2)
            ' The header is written only when the lock is granted. If it is refused, the totals
            ' stay as they were but the function still returns True.
            If DBFOpen.LockRecord(EstTable, "Estimate Header Record") Then
                EstTable.PutDouble("Parts", nParts)
                EstTable.PutDouble("Labour", nLabour)
                EstTable.PutDouble("Supplies", nSupplies)
                EstTable.PutDouble("Levy", nLevy)
                EstTable.PutDouble("SubTot", nSubTot)
                ' The stored GST and PST include the tax on supplies, which the line sums do not.
                EstTable.PutDouble("Gst", nGst + nSupGst)
                EstTable.PutDouble("Pst", nPst + nPstAmt)
                EstTable.PutDouble("OtherTax1", nOtherTax1)
                EstTable.PutDouble("OtherTax2", nOtherTax2)
                EstTable.PutDouble("OtherTax3", nOtherTax3)
                EstTable.PutDouble("OtherTax4", nOtherTax4)
                ' For example, subtotal 620 + GST 30 + PST 28 + other taxes 0 + supplies GST 1 +
                ' supplies PST 1.40 = 680.40.
                nTotal = nSubTot + nGst + nPst + nOtherTax1 + nOtherTax2 + nOtherTax3 + nOtherTax4 + nSupGst + nPstAmt
                EstTable.PutDouble("Total", Math.Round(nTotal, 2))
                EstTable.Post()
                ' Releases the row lock taken by LockRecord once the posted values are in.
                EstTable.Unlock(EstTable.CurrentRow.RowId)
            End If

        End If
        EstTable.Close()
        EstTable.Dispose()
        Return True
    End Function

    Private Sub PstSetAmount()
        ' This sub is to set the default Pst amount to a given labour line. It acts only on a new
        ' rate, so the code's or the picked rate's taxable amount is kept.
        If C1NEach.Value = nOldRate Then Exit Sub
        ' A new rate resets the taxable amount to the full hours × rate, e.g. 2.5 × 80 = 200,
        ' replacing any amount typed before.
        Dim nAmt As Double = C1NHours.Value * C1NEach.Value
        C1NPstAmt.Value = Math.Round(nAmt, 2)
    End Sub

    ''' <summary>
    ''' Works out price, taxable amount, the four other taxes, GST, PST and line total from the
    ''' fields, then stores hours and rate as the new baseline. Setting a checkbox in code also
    ''' raises CheckedChanged, so this also runs during LoadEstLabRec and TxtLabNo_Validating.
    ''' </summary>
    Private Sub CalcTaxes()
        Dim nLabCap As Double
        Dim nOTax1 As Double = 0
        Dim nOTax2 As Double = 0
        Dim nOTax3 As Double = 0
        Dim nOTax4 As Double = 0
        Dim nTaxPer As Double
        Dim nApplyGst As Double = 0
        Dim nApplyPst As Double = 0

        ' The price is always hours × rate, so a value typed into C1NPrice is replaced here. For
        ' example, 2.5 × 80 = 200.
        C1NPrice.Value = Math.Round(C1NHours.Value * C1NEach.Value, 2) 'Hours * Each
        Dim nPstBase As Double
        If C1NHours.Value > 0 Then
            ' When the hours differ from the baseline, a nonzero taxable amount is scaled to the
            ' new hours. For example, 150 over 2 h becomes 75 × 3 = 225 at 3 h. A change of rate
            ' alone leaves it to PstSetAmount.
            If C1NHours.Value <> nOldHours OrElse C1NEach.Value <> nOldRate Then
                If C1NPstAmt.Value > 0 Then
                    If C1NHours.Value <> nOldHours Then
                        Dim nAmtEach As Double
                        nAmtEach = C1NPstAmt.Value / nOldHours
                        nAmtEach = nAmtEach * C1NHours.Value
                        C1NPstAmt.Value = Math.Round(nAmtEach, 2)
                        nOldHours = C1NHours.Value
                    End If
                End If
            End If
            ' A zero taxable amount means the whole price is taxable.
            If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = Math.Round(C1NHours.Value * C1NEach.Value, 2)
        Else
            ' Without positive hours, the taxable amount is hours × the per-hour taxable amount
            ' GetLabourPSTAmt returns for the code and fleet flag.
            C1NPstAmt.Value = Math.Round(C1NHours.Value * GetLabourPSTAmt(TxtLabNo.Text.ToString, lFleet), 2)
        End If
        ' The taxable amount never exceeds the price: with price 200, a typed 250 becomes 200.
        If C1NPstAmt.Value > C1NPrice.Value Then C1NPstAmt.Value = C1NPrice.Value
        If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value
        ' nLabCap is the price that GST and the percent-based other taxes are charged on.
        nLabCap = C1NPrice.Value

        ' Other taxes are flat amounts per hour, e.g. 2.50 × 3 h = 7.50, or a percent of the
        ' price, and only when their box is checked.
        If ChkChgOtherTax1.Checked Then nOTax1 = nCalOTax1 * C1NHours.Value + nCalOPer1 * nLabCap
        If ChkChgOtherTax2.Checked Then nOTax2 = nCalOTax2 * C1NHours.Value + nCalOPer2 * nLabCap
        If ChkChgOtherTax3.Checked Then nOTax3 = nCalOTax3 * C1NHours.Value + nCalOPer3 * nLabCap
        If ChkChgOtherTax4.Checked Then nOTax4 = nCalOTax4 * C1NHours.Value + nCalOPer4 * nLabCap

        ' GST is charged on the full price, not the taxable amount, plus any flagged other taxes.
        ' For example, price 200 with an 8.00 flagged tax at 0.05 gives 10 + 0.40 = 10.40.
        If ChkChgGst.Checked Then
            nTaxPer = nGstPer
            nApplyGst = nLabCap * nTaxPer
            If lEHFGstTax1 Then nApplyGst += nOTax1 * nTaxPer
            If lEHFGstTax2 Then nApplyGst += nOTax2 * nTaxPer
            If lEHFGstTax3 Then nApplyGst += nOTax3 * nTaxPer
            If lEHFGstTax4 Then nApplyGst += nOTax4 * nTaxPer
        End If

        ' PST is charged on the taxable amount in C1NPstAmt, so a partly taxable line pays less.
        ' For example, 150 × 0.07 = 10.50.
        nPstBase = C1NPstAmt.Value
        If ChkChgPst.Checked Then
            nTaxPer = nPstPer
            nApplyPst = nPstBase * nTaxPer
            If lEHFPstTax1 Then nApplyPst += nOTax1 * nTaxPer
            If lEHFPstTax2 Then nApplyPst += nOTax2 * nTaxPer
            If lEHFPstTax3 Then nApplyPst += nOTax3 * nTaxPer
            If lEHFPstTax4 Then nApplyPst += nOTax4 * nTaxPer
        End If
        ' The taxes are rounded only after all their parts are added. Math.Round with no mode
        ' rounds exact halves to the even cent.
        nApplyGst = Math.Round(nApplyGst, 2)
        nApplyPst = Math.Round(nApplyPst, 2)

        nOTax1 = Math.Round(nOTax1, 2)
        nOTax2 = Math.Round(nOTax2, 2)
        nOTax3 = Math.Round(nOTax3, 2)
        nOTax4 = Math.Round(nOTax4, 2)

        C1NPst.Value = nApplyPst
        C1NGST.Value = nApplyGst
        C1NOtherTax1.Value = nOTax1
        C1NOtherTax2.Value = nOTax2
        C1NOtherTax3.Value = nOTax3
        C1NOtherTax4.Value = nOTax4
        ' For example, 200 + 8.00 + 10.50 + 10.40 = 228.90.
        C1NLineTotal.Value = Math.Round(nLabCap + nOTax1 + nOTax2 + nOTax3 + nOTax4 + nApplyPst + nApplyGst, 2)
        ' The new baseline: the next change of hours scales the taxable amount from these values,
        ' and PstSetAmount skips an unchanged rate.
        nOldRate = C1NEach.Value
        nOldHours = C1NHours.Value
    End Sub

    Private Sub CheckPstStat()
        ' This sub is to check the current status of the estimate for charging PST
        ' or not. It checks all the full estimate Pst options (For default at screen open)
        Dim cCustId As String = ""
        ' A fixed early date stays in place only if no estimate row is read, and
        ' LoadTaxDefaultValues then chooses the rates against it.
        dEstDate = CDate("MARCH 1, 1980")
        lEstPst = False
        lFleet = False
        lFleetGST = False
        lFleetPST = False
        lShopSupplies = False
        nCustLabRate = 0
        Dim lResync As Boolean = True
        Dim dsEstimate As New DataSet
        ' Reads only the header fields that drive taxes, fleet pricing, supplies and the customer
        ' lookup.
        Dim cSQL As String = "SELECT ESTNUM, ESTDATE, CHGPST, FLEETCUST, CUST_ID, SUPYN FROM ESTIMATE WHERE ESTNUM = " & nEstNum
        While lResync
            Try
                Dim EstDA As New VistaDBDataAdapter
                EstDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                EstDA.Fill(dsEstimate, "ESTIMATE")
                lResync = False
                EstDA.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lResync = False
                    ' On Cancel an empty table lets the code go on with the reset values: no PST,
                    ' no fleet, no supplies and no customer.
                    If Not dsEstimate.Tables.Contains("ESTIMATE") Then dsEstimate.Tables.Add("ESTIMATE")
                End If
            End Try
        End While
        ' A null ESTDATE falls back to today, so the current tax rates apply to undated estimates.
        For i = 0 To dsEstimate.Tables("ESTIMATE").Rows.Count - 1
            If Not IsDBNull(dsEstimate.Tables("ESTIMATE").Rows(i)("ESTDATE")) Then
                dEstDate = CDate(dsEstimate.Tables("ESTIMATE").Rows(i)("ESTDATE")).Date
            Else
                dEstDate = Now.Date
            End If
            lEstPst = dsEstimate.Tables("ESTIMATE").Rows(i)("CHGPST")
            lFleet = dsEstimate.Tables("ESTIMATE").Rows(i)("FLEETCUST")
            lShopSupplies = dsEstimate.Tables("ESTIMATE").Rows(i)("SUPYN")
            cCustId = dsEstimate.Tables("ESTIMATE").Rows(i)("CUST_ID").ToString.Trim
        Next
        dsEstimate.Dispose()
        ' The customer is read only when the estimate names one. The id goes through FillInSpace
        ' with width 20, as the other lookups in this form do.
        If cCustId.ToString.Trim.Length > 0 Then
            cCustId = FillInSpace(cCustId.ToString, 20)
            lResync = True
            Dim dsCustomer As New DataSet
            cSQL = "SELECT CUST_ID, FLEETCUST, FLEETGST, FLEETPST, LABRATE, FLEETLABRATE FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cCustId.ToString)
            While lResync
                Try
                    Dim CustDA As New VistaDBDataAdapter
                    CustDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                    CustDA.Fill(dsCustomer, "CUSTOMER")
                    lResync = False
                    CustDA.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lResync = False
                        If Not dsCustomer.Tables.Contains("CUSTOMER") Then dsCustomer.Tables.Add("CUSTOMER")
                    End If
                End Try
            End While
            For i = 0 To dsCustomer.Tables("CUSTOMER").Rows.Count - 1
                ' The customer's own fleet flag replaces the estimate's FLEETCUST read above.
                lFleet = dsCustomer.Tables("CUSTOMER").Rows(i)("FLEETCUST")
                ' A fleet customer gets FLEETLABRATE and its fleet GST and PST flags. Any other
                ' customer gets LABRATE and leaves both fleet tax flags False.
                If lFleet Then
                    nCustLabRate = dsCustomer.Tables("CUSTOMER").Rows(i)("FLEETLABRATE")
                    lFleetGST = dsCustomer.Tables("CUSTOMER").Rows(i)("FLEETGST")
                    lFleetPST = dsCustomer.Tables("CUSTOMER").Rows(i)("FLEETPST")
                Else
                    nCustLabRate = dsCustomer.Tables("CUSTOMER").Rows(i)("LABRATE")
                End If
            Next
            dsCustomer.Dispose()
        End If

        ' A positive customer rate fills the rate list from the customer's rates; otherwise,
        ' including with no customer, from the SYSVALUE defaults.
        If nCustLabRate > 0 Then
            AddItemToPriceList("CUSTOMER", cCustId.ToString)
        Else
            AddItemToPriceList("DEFAULT", "")
        End If
    End Sub
    Private Sub OpenDatabases()
        ' This sub is opening all the Databases for this screen
        Dim cFields As String
        Dim lResync As Boolean = True
        cFields = "DETID, ESTNUM, DESCRIPT, LABNO, EACH, LINETOTAL, HOURS"
        While lResync
            Try
                Dim EstLabDA As New VistaDBDataAdapter
                ' Lines are read in DETID order, so new lines appear at the end until the grid is
                ' sorted.
                EstLabDA.SelectCommand = New VistaDBCommand("SELECT " & cFields.ToString & " FROM ESTLAB WHERE ESTNUM = " & nEstNum & " ORDER BY DETID", TConn)
                With EstLabDA
                    dsEstLab = New DataSet
                    .Fill(dsEstLab, "ESTLAB")
                    ' The grid shows the fresh DataSet. Column 4 of the grid is read as the line's
                    ' DETID throughout this form.
                    DbGEstLab.SetDataBinding(dsEstLab, "ESTLAB", True)
                End With
                lResync = False
                EstLabDA.Dispose()
                ' An empty estimate gives nDetId 0, which makes LoadEstLabRec clear the fields.
                If DbGEstLab.RowCount <= 0 Then
                    nDetId = 0
                    LoadEstLabRec()
                Else
                    ' Otherwise the line under the grid's bookmark is shown. Because this sits
                    ' inside the Try, an error while loading it also offers Retry, which refills
                    ' and rebinds the grid.
                    nDetId = Val(DbGEstLab(DbGEstLab.Bookmark, 4).ToString)
                    LoadEstLabRec()
                End If
            Catch ex As Exception
                ' This message adds the stack trace, unlike the other queries in this form. Cancel
                ' just stops retrying.
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimates Detail - " & cLabSpell.ToString & " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lResync = False
                End If
            End Try
        End While
    End Sub
    Private Sub AddItemToPriceList(ByVal cWhich As String, ByVal cId As String)
        'using this sub to scan all the price lists and add to the Labour Code Price List for user to view and possible select
        Dim nRate, n2Rate, n3Rate, n4Rate As Double
        Dim nTaxRate, n2TaxRate, n3TaxRate, n4TaxRate As Double
        nRate = 0
        n2Rate = 0
        n3Rate = 0
        n4Rate = 0
        nTaxRate = 0
        n2TaxRate = 0
        n3TaxRate = 0
        n4TaxRate = 0
        ' The list is cleared on every call, so it shows rates from one source only: customer,
        ' labour code or system defaults.
        C1LPrice.ClearItems()
        ' Column 0 holds the rate and column 2 the taxable amount per hour; C1LPrice_DoubleClick
        ' reads them back by those indexes.
        C1LPrice.AddItemTitles("PER HOUR; APPLIES TO;" & "TAXABLE")
        C1LPrice.Splits(0).DisplayColumns(0).Width = 80
        C1LPrice.Splits(0).DisplayColumns(1).Width = 160
        C1LPrice.Splits(0).DisplayColumns(2).Width = 75
        Select Case cWhich.ToString.Trim
            ' For customer rates the whole rate is taxable, so the taxable column repeats each
            ' rate.
            Case "CUSTOMER"
                ' This case to load the rates from the customer file
                cId = FillInSpace(cId.ToString, 20)
                Dim lResync As Boolean = True
                Dim dsCustomer As New DataSet
                Dim cSQL As String = "SELECT CUST_ID, LABRATE, LABRATE2, LABRATE3, FLEETLABRATE FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cId.ToString)
                While lResync
                    Try
                        Dim CustDA As New VistaDBDataAdapter
                        CustDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                        CustDA.Fill(dsCustomer, "CUSTOMER")
                        lResync = False
                        CustDA.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lResync = False
                            If Not dsCustomer.Tables.Contains("CUSTOMER") Then dsCustomer.Tables.Add("CUSTOMER")
                        End If
                    End Try
                End While
                For i = 0 To dsCustomer.Tables("CUSTOMER").Rows.Count - 1
                    nRate = dsCustomer.Tables("CUSTOMER").Rows(i)("LABRATE")
                    n2Rate = dsCustomer.Tables("CUSTOMER").Rows(i)("LABRATE2")
                    n3Rate = dsCustomer.Tables("CUSTOMER").Rows(i)("LABRATE3")
                    n4Rate = dsCustomer.Tables("CUSTOMER").Rows(i)("FLEETLABRATE")
                Next
                dsCustomer.Dispose()
                nTaxRate = nRate
                n2TaxRate = n2Rate
                n3TaxRate = n3Rate
                n4TaxRate = n4Rate
            ' A labour code has its own taxable amount per hour for each of its four prices.
            Case "LABOUR"
                cId = FillInSpace(cId.ToString, 20)
                Dim lResync As Boolean = True
                Dim dsLabour As New DataSet
                Dim cSQL As String = "SELECT LABNO, PRICE, PRICE2, PRICE3, FLEETPRICE, PSTAMT, PSTAMT2, PSTAMT3, FLEETPSTAMT FROM LABOUR WHERE LABNO = " & PrepareStr(cId.ToString)
                While lResync
                    Try
                        Dim LabDA As New VistaDBDataAdapter
                        LabDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                        LabDA.Fill(dsLabour, "LABOUR")
                        lResync = False
                        LabDA.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lResync = False
                            If Not dsLabour.Tables.Contains("LABOUR") Then dsLabour.Tables.Add("LABOUR")
                        End If
                    End Try
                End While
                For i = 0 To dsLabour.Tables("LABOUR").Rows.Count - 1
                    nRate = dsLabour.Tables("LABOUR").Rows(i)("PRICE")
                    n2Rate = dsLabour.Tables("LABOUR").Rows(i)("PRICE2")
                    n3Rate = dsLabour.Tables("LABOUR").Rows(i)("PRICE3")
                    n4Rate = dsLabour.Tables("LABOUR").Rows(i)("FLEETPRICE")
                    nTaxRate = dsLabour.Tables("LABOUR").Rows(i)("PSTAMT")
                    n2TaxRate = dsLabour.Tables("LABOUR").Rows(i)("PSTAMT2")
                    n3TaxRate = dsLabour.Tables("LABOUR").Rows(i)("PSTAMT3")
                    n4TaxRate = dsLabour.Tables("LABOUR").Rows(i)("FLEETPSTAMT")
                Next
                dsLabour.Dispose()
            ' The system default rates, like the customer's, are fully taxable.
            Case "DEFAULT"
                Dim lResync As Boolean = True
                Dim dsSysValue As New DataSet
                Dim cSQL As String = "SELECT LABRATE, LABRATE2, LABRATE3, FLEETLABRATE FROM SYSVALUE"
                While lResync
                    Try
                        Dim SysValueDA As New VistaDBDataAdapter
                        SysValueDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                        SysValueDA.Fill(dsSysValue, "SYSVALUE")
                        lResync = False
                        SysValueDA.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lResync = False
                            If Not dsSysValue.Tables.Contains("SYSVALUE") Then dsSysValue.Tables.Add("SYSVALUE")
                        End If
                    End Try
                End While
                For i = 0 To dsSysValue.Tables("SYSVALUE").Rows.Count - 1
                    nRate = dsSysValue.Tables("SYSVALUE").Rows(i)("LABRATE")
                    n2Rate = dsSysValue.Tables("SYSVALUE").Rows(i)("LABRATE2")
                    n3Rate = dsSysValue.Tables("SYSVALUE").Rows(i)("LABRATE3")
                    n4Rate = dsSysValue.Tables("SYSVALUE").Rows(i)("FLEETLABRATE")
                Next
                dsSysValue.Dispose()
                nTaxRate = nRate
                n2TaxRate = n2Rate
                n3TaxRate = n3Rate
                n4TaxRate = n4Rate
        End Select
        ' Only positive rates are listed. Str puts a leading space before a positive number, e.g.
        ' " 85.5", which Trim removes, and Val reads the text back when a row is picked.
        If nRate > 0 Then C1LPrice.AddItem(Str(nRate).ToString.Trim & ";Regular Per Hour Rate;" & Str(nTaxRate).ToString.Trim)
        If n2Rate > 0 Then C1LPrice.AddItem(Str(n2Rate).ToString.Trim & ";2nd Per Hour Rate;" & Str(n2TaxRate).ToString.Trim)
        If n3Rate > 0 Then C1LPrice.AddItem(Str(n3Rate).ToString.Trim & ";3rd Per Hour Rate;" & Str(n3TaxRate).ToString.Trim)
        If n4Rate > 0 Then C1LPrice.AddItem(Str(n4Rate).ToString.Trim & ";Fleet Per Hour Rate;" & Str(n4TaxRate).ToString.Trim)
    End Sub
    Private Sub SetListVisible(ByVal lSet As Boolean)
        C1LPrice.Visible = lSet
    End Sub
    Private Sub LoadEstLabRec()
        'This sub is used to load the data from the database files into the screen fields
        C1LPrice.Visible = False
        ' Blank tax names from the shared settings leave the designer captions as they are.
        If iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & iPstText.ToString
            LblPst.Text = iPstText.ToString.Trim & ":"
            LblPstAmt.Text = "Charge " & iPstText.ToString.Trim & " on Amount:"
        End If
        ' The GST caption uses the tax name in effect today. It is replaced by the name for the
        ' estimate date when an existing line loads below.
        Dim dTaxDate As Date = Now.Date
        If iGstText.ToString.Trim.Length > 0 Then
            LblGst.Text = iGstText.ToString.Trim & ":"
            ChkChgGst.Text = "Charge " & GetTaxText("GST", dTaxDate).ToString
        End If
        If iOtherTax1Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax1.Text = "Charge " & iOtherTax1Text.ToString
            LblOtherTax1.Text = iOtherTax1Text.ToString.Trim & ":"
        End If
        If iOtherTax2Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax2.Text = "Charge " & iOtherTax2Text.ToString
            LblOtherTax2.Text = iOtherTax2Text.ToString.Trim & ":"
        End If
        If iOtherTax3Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax3.Text = "Charge " & iOtherTax3Text.ToString
            LblOtherTax3.Text = iOtherTax3Text.ToString.Trim & ":"
        End If
        If iOtherTax4Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax4.Text = "Charge " & iOtherTax4Text.ToString
            LblOtherTax4.Text = iOtherTax4Text.ToString.Trim & ":"
        End If
        ' Clearing the baseline and old code makes a new line treat any entered hours, rate or
        ' code as a change.
        nOldHours = 0
        nOldRate = 0
        cOldLabNo = ""
        LblChg.Text = "Updated By: "
        ' A new line starts with no hours, the customer's rate if it has one, else the default for
        ' the fleet flag, and zero amounts.
        If lNewRec Then
            C1NHours.Value = 0
            If nCustLabRate > 0 Then
                C1NEach.Value = nCustLabRate
            Else
                C1NEach.Value = ReturnDefLabDoll(lFleet)
            End If
            C1NLineTotal.Value = 0
            C1NPrice.Value = 0
            C1NPst.Value = 0
            C1NOtherTax1.Value = 0
            C1NOtherTax2.Value = 0
            C1NOtherTax3.Value = 0
            C1NOtherTax4.Value = 0
            C1NPstAmt.Value = 0
            C1NGST.Value = 0
            TxtDesc.Text = ""
            TxtLabNo.Text = ""
            ' GST starts checked except for a fleet customer whose GST flag is off. PST follows
            ' the estimate and supplies follow the estimate's SUPYN.
            ChkChgGst.Checked = True
            ChkChgPst.Checked = lEstPst
            ChkChgOtherTax1.Checked = False
            ChkChgOtherTax2.Checked = False
            ChkChgOtherTax3.Checked = False
            ChkChgOtherTax4.Checked = False
            ChkSupYn.Checked = lShopSupplies
            If Not lShopSupplies Then ChkSupYn.Enabled = False
            If lFleet Then ChkChgGst.Checked = lFleetGST
        Else
            ' Load the selected labour line from the database
            If TELABTable.Find("DETID:" & nDetId, "ESTLAB_DETID", False, False) Then
                TxtDesc.Text = GetStrData(TELABTable, "Descript").ToString.Trim
                C1NHours.Value = GetDoubleData(TELABTable, "Hours")
                C1NEach.Value = GetDoubleData(TELABTable, "Each")
                nOldHours = GetDoubleData(TELABTable, "Hours")
                nOldRate = GetDoubleData(TELABTable, "Each")
                C1NPrice.Value = GetDoubleData(TELABTable, "Price")
                C1NPstAmt.Value = GetDoubleData(TELABTable, "PstAmt")
                C1NLineTotal.Value = GetDoubleData(TELABTable, "LineTotal")
                C1NOtherTax1.Value = GetDoubleData(TELABTable, "OtherTax1")
                C1NOtherTax2.Value = GetDoubleData(TELABTable, "OtherTax2")
                C1NOtherTax3.Value = GetDoubleData(TELABTable, "OtherTax3")
                C1NOtherTax4.Value = GetDoubleData(TELABTable, "OtherTax4")
                C1NGST.Value = GetDoubleData(TELABTable, "Gst")
                C1NPst.Value = GetDoubleData(TELABTable, "Pst")
                TxtLabNo.Text = GetStrData(TELABTable, "LabNo").ToString.Trim
                ' The code as stored; a later change to TxtLabNo away from it makes validation
                ' apply the new code's defaults.
                cOldLabNo = GetStrData(TELABTable, "LabNo").ToString.Trim
                ChkChgPst.Checked = GetBooleanData(TELABTable, "ChgPst")
                ChkChgGst.Checked = GetBooleanData(TELABTable, "ChgGst")
                ChkChgOtherTax1.Checked = GetBooleanData(TELABTable, "ChgOtherTax1")
                ChkChgOtherTax2.Checked = GetBooleanData(TELABTable, "Chgothertax2")
                ChkChgOtherTax3.Checked = GetBooleanData(TELABTable, "Chgothertax3")
                ChkChgOtherTax4.Checked = GetBooleanData(TELABTable, "Chgothertax4")
                ChkSupYn.Checked = GetBooleanData(TELABTable, "SupYn")
                ' Change label of GST to reflect the tax in effect on the estimate date
                If iGstText.ToString.Trim.Length > 0 Then
                    LblGst.Text = GetTaxText("GST", dEstDate.Date).ToString.Trim & ":"
                    ChkChgGst.Text = "Charge " & GetTaxText("GST", dEstDate.Date).ToString
                End If
                ' Appends the user id and the change time when present, giving e.g. "Updated By:
                ' <user>  <time>".
                If GetStrData(TELABTable, "UserId").ToString.Trim.Length > 0 Then LblChg.Text = LblChg.Text.ToString.Trim & "  " & GetStrData(TELABTable, "UserId").ToString.Trim
                If Not TELABTable.Get("ChgDate").IsNull Then LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TELABTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
            Else
                ' No matching line, e.g. nDetId 0 on an empty grid: the fields clear, PST follows
                ' the estimate and GST is checked unless RetIsItUS is True.
                C1NHours.Value = 0
                C1NEach.Value = 0
                C1NLineTotal.Value = 0
                C1NPrice.Value = 0
                C1NPst.Value = 0
                C1NOtherTax1.Value = 0
                C1NOtherTax2.Value = 0
                C1NOtherTax3.Value = 0
                C1NOtherTax4.Value = 0
                C1NGST.Value = 0
                C1NPstAmt.Value = 0
                TxtDesc.Clear()
                TxtLabNo.Clear()
                ChkChgPst.Checked = lEstPst
                ChkChgGst.Checked = IIf(RetIsItUS(), False, True)
                ChkChgOtherTax1.Checked = False
                ChkChgOtherTax2.Checked = False
                ChkChgOtherTax3.Checked = False
                ChkChgOtherTax4.Checked = False
                ChkSupYn.Checked = lShopSupplies
            End If
        End If
        ' In view mode the inputs are disabled here. The tax checkboxes stay disabled from
        ' BtnSet(False) in Load, because Add and Edit are hidden.
        If cMode.ToString.Trim = "VIEW" Then
            TxtDesc.Enabled = False
            C1NHours.Enabled = False
            C1NEach.Enabled = False
            C1NPrice.Enabled = False
            C1NLineTotal.Enabled = False
            C1NOtherTax1.Enabled = False
            C1NOtherTax2.Enabled = False
            C1NOtherTax3.Enabled = False
            C1NOtherTax4.Enabled = False
            C1NPstAmt.Enabled = False
            C1NPst.Enabled = False
            C1NGST.Enabled = False
            TxtLabNo.Enabled = False
            ChkSupYn.Enabled = False

        Else
            ' Outside view mode supplies still cannot be toggled when the estimate charges none.
            If Not lShopSupplies Then ChkSupYn.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' True switches to editing, with Save and Cancel shown and the grid and other buttons locked.
    ''' False switches back to browsing.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        DbGEstLab.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtDesc.Enabled = lSet
        C1NHours.Enabled = lSet
        C1NEach.Enabled = lSet
        C1NPrice.Enabled = lSet
        ' Price-derived fields are never editable; CalcTaxes alone sets them.
        C1NLineTotal.Enabled = False
        C1NOtherTax1.Enabled = False
        C1NOtherTax2.Enabled = False
        C1NOtherTax3.Enabled = False
        C1NOtherTax4.Enabled = False
        C1NGST.Enabled = False
        C1NPst.Enabled = False
        C1NPstAmt.Enabled = lSet
        TxtLabNo.Enabled = lSet
        ChkChgGst.Enabled = lSet
        ChkChgPst.Enabled = lSet
        ChkChgOtherTax1.Enabled = lSet
        ChkChgOtherTax2.Enabled = lSet
        ChkChgOtherTax3.Enabled = lSet
        ChkChgOtherTax4.Enabled = lSet
        ChkSupYn.Enabled = lSet
        ' This comes after the general setting so the supplies box stays off in edit mode when the
        ' estimate charges no supplies.
        If Not lShopSupplies Then ChkSupYn.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the form's state and closes the ESTLAB handle opened in Load.
    ''' </summary>
    Private Sub EstLab_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        nEstNum = 0
        nDetId = 0
        lNewRec = False
        lDClick = False
        lEstPst = False
        cMode = Nothing
        cOldLabNo = Nothing
        nCustLabRate = 0
        dEstDate = Nothing
        lFleet = False
        nOldRate = 0
        nOldHours = 0
        lFleetGST = False
        lFleetPST = False
        cLabSpell = Nothing
        lShopSupplies = False
        TELABTable.Close()
        TELABTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter moves to the next control as Tab would. Only when the licence code is one of the three
    ''' listed values and the description box has focus is Enter left to that box.
    ''' </summary>
    Private Sub EstLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not (SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-0001" Or SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-0002" Or SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-0003") OrElse Not Me.ActiveControl.Name.ToString.ToUpper = "TXTDESC" Then
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters: TELABTable opens before anything loads a line, CheckPstStat sets dEstDate
    ''' before LoadTaxDefaultValues picks rates by it, and OpenDatabases runs last to show the first
    ''' line.
    ''' </summary>
    Private Sub EstLab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This load sub is used to set the look of the screen
        TELABTable = OpenOneFile("ESTLAB")
        cLabSpell = "Labour"
        ' US settings change the spelling used in every caption and tooltip built from cLabSpell.
        If RetIsItUS() Then
            cLabSpell = "Labor"
            Text = "Estimate - Labor Detail"
        End If
        ToolTip.SetToolTip(C1NHours, "Estimate Number of hours.")
        ToolTip.SetToolTip(BtnAdd, "Add New Estimate " & cLabSpell.ToString & " Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Estimate " & cLabSpell.ToString & " Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Estimate " & cLabSpell.ToString & " Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Estimate " & cLabSpell.ToString & " Screen")
        ToolTip.SetToolTip(TxtDesc, "Enter Estimate Labour Service Description")
        ToolTip.SetToolTip(TxtLabNo, "Enter " & cLabSpell.ToString & " Code. Press F5 or Double Click to Browse " & cLabSpell.ToString & " Code Table")
        ToolTip.SetToolTip(C1NEach, "Enter Rate per Hour")
        ToolTip.SetToolTip(C1NPrice, "Total Price Calculated by Hours x Per Hour Rate.")
        ToolTip.SetToolTip(C1NLineTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NPstAmt, "Enter Amount subject to " & iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NPst, "Calculated " & iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & iGstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax1, "Calculated " & iOtherTax1Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax2, "Calculated " & iOtherTax2Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax3, "Calculated " & iOtherTax3Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax4, "Calculated " & iOtherTax4Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & iGstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax1, "Check to Charge " & iOtherTax1Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax2, "Check to Charge " & iOtherTax2Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax3, "Check to Charge " & iOtherTax3Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax4, "Check to Charge " & iOtherTax4Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkSupYn, "Check to Charge Shop Supplies on this detail line amount")
        ToolTip.SetToolTip(C1LPrice, "List of Rates on File. Double click to Select from list.")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Estimate " & cLabSpell.ToString & " Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")
        ' These resets make the first load treat no line as selected and no rate or hours as
        ' entered yet.
        nDetId = 0
        cOldLabNo = ""
        nOldRate = 0
        nOldHours = 0
        lShopSupplies = False
        lDClick = False
        lNewRec = False
        LblEstimate.Text = Str(nEstNum)
        CheckPstStat()
        LoadTaxDefaultValues()
        BtnSet(False)
        ' View mode hides the edit buttons and moves Exit to about the centre. For example, a
        ' width of 600 gives 300 − 42 = 258.
        If cMode.ToString = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            BtnExit.Text = "E&xit"
            Dim nOldWidth As Integer = (Me.Size.Width) / 2
            BtnExit.Left = nOldWidth - 42
        End If
        OpenDatabases()
        DbGEstLab.Caption = "Estimate - " & cLabSpell.ToString & " Detail"
        DbGEstLab.Text = "Estimate - " & cLabSpell.ToString & " Detail"
        DbGEstLab.Columns(0).Caption = cLabSpell.ToString & " Code"
        LblLabourCap.Text = cLabSpell.ToString & " Code:"
        ' Turns on live spell checking for the description box.
        C1SpellCheck.SetActiveSpellChecking(TxtDesc, True)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        'Enable editing of the record fields for Estimate
        If cMode.ToString = "VIEW" Then
            Exit Sub
        Else
            ' Needs write access to invoice maintenance; without it nothing changes.
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub
            BtnSet(True)
            ' lNewRec must be set before LoadEstLabRec so that it clears the fields instead of
            ' reloading the selected line.
            lNewRec = True
            LoadEstLabRec()
            ' Re-reads the estimate and customer flags so the rate list and tax defaults reflect
            ' any change since the form opened.
            CheckPstStat()
            C1NHours.Focus()
        End If
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Reloads the line under nDetId, dropping any typed values; after a cancelled Add that is
        ' the line selected before it.
        lNewRec = False
        LoadEstLabRec()
        BtnSet(False)
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        'Delete currently highlighted estimate record
        If cMode.ToString = "VIEW" Then
            Exit Sub
        Else
            lNewRec = False
            ' Acts only when a grid row is selected; a negative bookmark means none.
            If DbGEstLab.Bookmark >= 0 Then
                If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub
                If MsgBox("Delete Estimate " & cLabSpell.ToString & " Detail Record Selected?", MsgBoxStyle.YesNo, "Delete Estimate " & cLabSpell.ToString & " Detail Record") = MsgBoxResult.Yes Then
                    ' The key comes from grid column 4 and the row goes through the shared delete
                    ' helper.
                    Dim nDelKey As Long = Val(DbGEstLab(DbGEstLab.Bookmark, 4).ToString)
                    DeleteInt64RecordFromTable("ESTLAB", "DETID", nDelKey)
                    ' Header totals are rebuilt before the grid reload, so they no longer include
                    ' the deleted line.
                    PostTots()
                    OpenDatabases()
                    ' After the reload the grid may be empty, and then the fields are cleared.
                    If DbGEstLab.Bookmark < 0 Then
                        nDetId = 0
                        LoadEstLabRec()
                    Else
                        nDetId = Val(DbGEstLab(DbGEstLab.Bookmark, 4).ToString)
                        LoadEstLabRec()
                    End If
                    MsgBox("Estimate " & cLabSpell.ToString & " Detail Record Deleted!", MsgBoxStyle.Critical, "Delete Estimate " & cLabSpell.ToString & " Detail Record")
                End If
                BtnSet(False)
            End If
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        ' Enable Editing of the current record fields on screen
        If cMode.ToString = "VIEW" Then
            Exit Sub
        Else
            ' nDetId is taken from the grid before the access check, so a refused edit still
            ' leaves it pointing at the selected row.
            If DbGEstLab.Bookmark >= 0 Then
                nDetId = Val(DbGEstLab(DbGEstLab.Bookmark, 4).ToString)
                If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub
                lNewRec = False
                LoadEstLabRec()
                ' Like Add, refreshes the estimate flags and rate list before editing starts.
                CheckPstStat()
                BtnSet(True)
                C1NHours.Focus()
            End If
        End If

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown as a dialog and reports OK to the
        ' caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' This sub will save the labour record on the screen and update the estimate totals.
        Dim nInsKey As Long = nDetId
        If lNewRec Then
            ' A new line gets the next DETID from ReturnNextInt64Id3 before the row is inserted.
            nInsKey = ReturnNextInt64Id3("ESTLAB", "DETESTLABID", "DETID")
            TELABTable.Insert()
            TELABTable.PutInt64("DetId", nInsKey)
            ' PstAmt is zeroed on the new row; the value from the screen replaces it further down.
            TELABTable.PutDouble("PstAmt", 0)
            nDetId = nInsKey
        Else
            ' An existing line must be found and locked again before writing; either failure
            ' leaves the row unchanged and shows the lock message.
            If Not TELABTable.Find("DETID:" & nDetId, "ESTLAB_DETID", False, False) Then
                MsgBox("Estimate " & cLabSpell.ToString & " Detail Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Estimate " & cLabSpell.ToString & " Detail Record")
                Exit Sub
            End If
            If Not LockRecord(TELABTable, "Estimate " & cLabSpell.ToString & " Record") Then
                MsgBox("Estimate " & cLabSpell.ToString & " Detail record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Estimate " & cLabSpell.ToString & " Detail Record")
                Exit Sub
            End If
        End If
        ' Every field is written from the screen, whether the line is new or existing.
        TELABTable.PutInt64("EstNum", nEstNum)
        TELABTable.PutString("LabNo", TxtLabNo.Text.ToString.Trim)
        TELABTable.PutString("Descript", TxtDesc.Text.ToString.Trim)
        TELABTable.PutDouble("Each", C1NEach.Value)
        TELABTable.PutDouble("Hours", C1NHours.Value)
        TELABTable.PutDouble("Price", C1NPrice.Value)
        TELABTable.PutDouble("LineTotal", C1NLineTotal.Value)
        TELABTable.PutDouble("Gst", C1NGST.Value)
        TELABTable.PutDouble("Pst", C1NPst.Value)
        TELABTable.PutDouble("OtherTax1", C1NOtherTax1.Value)
        TELABTable.PutDouble("OtherTax2", C1NOtherTax2.Value)
        TELABTable.PutDouble("OtherTax3", C1NOtherTax3.Value)
        TELABTable.PutDouble("OtherTax4", C1NOtherTax4.Value)
        TELABTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TELABTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        TELABTable.PutBoolean("ChgOtherTax1", ChkChgOtherTax1.Checked)
        TELABTable.PutBoolean("ChgOtherTax2", ChkChgOtherTax2.Checked)
        TELABTable.PutBoolean("ChgOtherTax3", ChkChgOtherTax3.Checked)
        TELABTable.PutBoolean("ChgOtherTax4", ChkChgOtherTax4.Checked)
        TELABTable.PutBoolean("SupYn", ChkSupYn.Checked)
        ' The percents saved with the line come from the estimate date, not from the rates
        ' CalcTaxes used.
        TELABTable.PutDouble("PstPer", GetPSTPercent(dEstDate))
        TELABTable.PutDouble("GstPer", GetGSTPercent(dEstDate))
        TELABTable.PutDouble("PstAmt", C1NPstAmt.Value)
        TELABTable.PutString("UserId", iUserId.ToString.Trim)
        TELABTable.PutDateTime("ChgDate", Now)
        TELABTable.Post()
        ' Unlocks the row just posted. PostTots then recomputes the header with this line
        ' included.
        TELABTable.Unlock(TELABTable.CurrentRow.RowId)
        PostTots()


        ' lNewRec is held False while the grid reloads, so row-change events load the saved line
        ' as existing. It is then restored only to choose where focus goes.
        Dim lNew As Boolean = lNewRec
        lNewRec = False
        BtnSet(False)
        OpenDatabases()
        ' Moves the grid to the row just saved, which also loads it through RowColChange.
        HighlightRec(nInsKey)
        lNewRec = lNew
        If lNewRec Then
            lNewRec = False
            BtnAdd.Focus()
        Else
            BtnEdit.Focus()
        End If

    End Sub
    Private Sub DbGEstLab_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGEstLab.DoubleClick
        ' Closes the form only when the last mouse-up was over the data area, so double-clicks on
        ' headers or scroll bars do nothing.
        If lDClick Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGEstLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGEstLab.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter on the grid starts editing the selected line.
            BtnEdit_Click(sender, e)
        End If
    End Sub
    Private Sub DbGEstLab_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGEstLab.MouseUp
        ' Records whether the pointer was over data rows, for the DoubleClick handler that
        ' follows.
        If DbGEstLab.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub DbGEstLab_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGEstLab.RowColChange
        Dim nLastRow As Integer = e.LastRow
        Dim nCurRow As Integer = DbGEstLab.Row
        If DbGEstLab.Bookmark < 0 Then
            nDetId = 0
            LoadEstLabRec()
        Else
            ' Moving between columns of the same row does not reload the line.
            If nCurRow <> nLastRow Then
                nDetId = Val(DbGEstLab(DbGEstLab.Bookmark, 4))
                LoadEstLabRec()
            End If
        End If
    End Sub
    Private Sub HighlightRec(ByVal nCode As Long)
        'This sub is used to scroll to the record most recently saved or wanted.
        Dim nRows As Integer = DbGEstLab.Splits(0).Rows.Count
        ' An empty grid leaves the row as it is.
        If nRows <= 0 Then Exit Sub
        Dim nCurRow As Integer = DbGEstLab.Row

        ' The search starts one row after the current one and wraps round. With 5 rows and current
        ' row 3 it checks rows 4, 0, 1 and 2. If none matches the loop ends back on row 3, so the
        ' row stays put.
        Dim nCount As Integer = (nCurRow + 1) Mod nRows
        While nCount <> nCurRow
            If CLng(Val(DbGEstLab(nCount, 4))) = nCode Then Exit While
            nCount = (nCount + 1) Mod nRows
        End While
        DbGEstLab.Row = nCount
    End Sub
    Private Sub TxtLabNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLabNo.DoubleClick
        LookLabNo()
    End Sub

    Private Sub TxtLabNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLabNo.KeyDown
        ' F5 opens the same lookup as a double-click.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookLabNo()
        End If
    End Sub
    Private Sub TxtLabNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLabNo.Validating
        Dim cCode As String = TxtLabNo.Text.ToString.Trim.ToUpper
        If cCode.ToString.Length > 0 Then
            ' Codes are upper-cased and padded to 20 characters with FillInSpace before the
            ' lookup.
            If cCode.ToString.Length < 20 Then cCode = FillInSpace(cCode.ToString, 20)
            Dim lFound As Boolean = False
            Dim lResync As Boolean = True
            Dim dsLabour As New DataSet
            Dim cSQL As String = "SELECT * FROM LABOUR WHERE LABNO = " & PrepareStr(cCode.ToString)
            While lResync
                Try
                    Dim LabDA As New VistaDBDataAdapter
                    LabDA.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)
                    LabDA.Fill(dsLabour, "LABOUR")
                    lResync = False
                    LabDA.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lResync = False
                        If Not dsLabour.Tables.Contains("LABOUR") Then dsLabour.Tables.Add("LABOUR")
                    End If
                End Try
            End While
            For i = 0 To dsLabour.Tables("LABOUR").Rows.Count - 1
                lFound = True
                ' Code defaults apply only on a new line or when the code differs from the one
                ' loaded. Re-validating an unchanged code keeps the user's hours, rate and taxes.
                If cOldLabNo.ToString.Trim <> cCode.ToString.Trim Or lNewRec Then
                    'This is a new record or a change of existing record with new code
                    If lShopSupplies Then
                        If dsLabour.Tables("LABOUR").Rows(i)("NOSUPYN") = True Then
                            ChkSupYn.Checked = False
                        Else
                            ChkSupYn.Checked = True
                        End If
                    End If
                    ' The code's standard hours are used only when none have been entered yet.
                    If C1NHours.Value = 0 And dsLabour.Tables("LABOUR").Rows(i)("HOURS") > 0 Then
                        C1NHours.Value = dsLabour.Tables("LABOUR").Rows(i)("HOURS")
                    End If
                    ' Without an override, the code's flags can only turn taxes on, never off, and
                    ' PST only when the estimate charges it.
                    If dsLabour.Tables("LABOUR").Rows(i)("CHGPST") = True And lEstPst Then ChkChgPst.Checked = True
                    If dsLabour.Tables("LABOUR").Rows(i)("CHGGST") = True Then ChkChgGst.Checked = True
                    If dsLabour.Tables("LABOUR").Rows(i)("CHGOTHERTAX1") = True Then ChkChgOtherTax1.Checked = True
                    If dsLabour.Tables("LABOUR").Rows(i)("CHGOTHERTAX2") = True Then ChkChgOtherTax2.Checked = True
                    If dsLabour.Tables("LABOUR").Rows(i)("CHGOTHERTAX3") = True Then ChkChgOtherTax3.Checked = True
                    If dsLabour.Tables("LABOUR").Rows(i)("CHGOTHERTAX4") = True Then ChkChgOtherTax4.Checked = True

                    TxtDesc.Text = dsLabour.Tables("LABOUR").Rows(i)("DESCRIPT").ToString.Trim
                    ' Fleet customers get the code's fleet price and fleet taxable amount per
                    ' hour. Without an override, their own PST and GST flags then replace the
                    ' checkboxes.
                    If lFleet Then
                        C1NEach.Value = dsLabour.Tables("LABOUR").Rows(i)("FLEETPRICE")
                        ' The taxable amount is hours × per-hour amount, e.g. 2 × 60 = 120, and is
                        ' 0 when no hours are known.
                        C1NPstAmt.Value = Math.Round(C1NHours.Value * dsLabour.Tables("LABOUR").Rows(i)("FLEETPSTAMT"), 2)
                        If dsLabour.Tables("LABOUR").Rows(i)("OVERRIDETAX") = False Then
                            ChkChgPst.Checked = lFleetPST
                            ChkChgGst.Checked = lFleetGST
                        End If
                    Else
                        C1NEach.Value = dsLabour.Tables("LABOUR").Rows(i)("PRICE")
                        C1NPstAmt.Value = Math.Round(C1NHours.Value * dsLabour.Tables("LABOUR").Rows(i)("PSTAMT"), 2)
                    End If
                    ' With an override the code's six flags are copied as they stand, so they can
                    ' also switch taxes off, even PST on an estimate that does not charge it.
                    If dsLabour.Tables("LABOUR").Rows(i)("OVERRIDETAX") = True Then
                        ChkChgPst.Checked = dsLabour.Tables("LABOUR").Rows(i)("CHGPST")
                        ChkChgGst.Checked = dsLabour.Tables("LABOUR").Rows(i)("CHGGST")
                        ChkChgOtherTax1.Checked = dsLabour.Tables("LABOUR").Rows(i)("CHGOTHERTAX1")
                        ChkChgOtherTax2.Checked = dsLabour.Tables("LABOUR").Rows(i)("CHGOTHERTAX2")
                        ChkChgOtherTax3.Checked = dsLabour.Tables("LABOUR").Rows(i)("CHGOTHERTAX3")
                        ChkChgOtherTax4.Checked = dsLabour.Tables("LABOUR").Rows(i)("CHGOTHERTAX4")
                    End If
                    C1NPst.Value = 0
                    ' A code with no price falls back to the customer's rate when it has one.
                    If C1NEach.Value = 0 Then
                        If nCustLabRate > 0 Then
                            C1NEach.Value = nCustLabRate
                        End If
                    End If
                    CalcTaxes()
                Else
                    If C1NEach.Value = 0 Then
                        'Reload default labour amount in each box even if not new nor new labour code.
                        If nCustLabRate > 0 Then
                            C1NEach.Value = nCustLabRate
                        End If
                    End If
                End If
            Next
            dsLabour.Dispose()
            ' An unknown code clears the field, restores the estimate defaults and keeps focus in
            ' the box by cancelling validation.
            If lFound = False Then
                MsgBox(cLabSpell.ToString & " Code NOT on file!", MsgBoxStyle.Critical, cLabSpell.ToString & " Code Validation")
                TxtLabNo.Clear()
                If nCustLabRate > 0 Then
                    C1NEach.Value = nCustLabRate
                End If
                CheckPstStat()
                e.Cancel = True
            End If
        Else
            ' A blank code refreshes the estimate flags. Taxes are worked out again only when
            ' hours are present and the rate is still 0.
            CheckPstStat()
            If C1NHours.Value > 0 Then
                If C1NEach.Value = 0 Then
                    'Reload default labour amount in each box even if not new nor new labour code.
                    If nCustLabRate > 0 Then
                        C1NEach.Value = nCustLabRate
                    End If
                    CalcTaxes()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each tax checkbox recomputes the line as soon as it changes, including changes made in code.
    ''' </summary>
    Private Sub ChkChgOtherTax1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax1.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax2.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax3.CheckedChanged
        CalcTaxes()
    End Sub
    Private Sub ChkChgOtherTax4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax4.CheckedChanged
        CalcTaxes()
    End Sub
    Private Sub ChkChgPst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub C1NHours_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NHours.Validating
        CalcTaxes()
    End Sub
    Private Sub C1NPrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPrice.Validating
        ' Whatever was typed into the price, CalcTaxes sets it back to hours × rate. Only the
        ' empty taxable amount gets the typed figure first.
        If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value
        PstSetAmount()
        CalcTaxes()
    End Sub
    Private Sub C1NPstAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPstAmt.Validating
        ' The same limits as in CalcTaxes are applied before recomputing: empty means the full
        ' price, and more than the price is cut to the price.
        If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value
        If C1NPstAmt.Value > C1NPrice.Value Then C1NPstAmt.Value = C1NPrice.Value
        CalcTaxes()
    End Sub
    Private Sub DbGEstLab_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGEstLab.AfterSort
        ' After a sort or filter the bookmark row may have changed, so the line under it is
        ' reloaded, or the fields cleared when no row remains.
        If DbGEstLab.Bookmark < 0 Then
            nDetId = 0
            LoadEstLabRec()
        Else
            nDetId = Val(DbGEstLab(DbGEstLab.Bookmark, 4).ToString)
            LoadEstLabRec()
        End If
    End Sub

    Private Sub DbGEstLab_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGEstLab.AfterFilter
        If DbGEstLab.Bookmark < 0 Then
            nDetId = 0
            LoadEstLabRec()
        Else
            nDetId = Val(DbGEstLab(DbGEstLab.Bookmark, 4).ToString)
            LoadEstLabRec()
        End If
    End Sub

    Private Sub ChkChgGst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgGst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub C1NEach_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NEach.GotFocus
        ' When the typed code exists, the list is refilled with that code's rates; otherwise it
        ' keeps the customer or default rates from CheckPstStat.
        Dim cCode As String = TxtLabNo.Text.ToString.Trim.ToUpper
        If cCode.ToString.Trim.Length > 0 Then
            cCode = FillInSpace(cCode.ToString, 20)
            If CheckIfRecordExists("LABOUR", "LABNO", "", "", cCode.ToString, "", "") Then

                'All this below is to load the User defined rates on the LABOUR record if the code is valid
                AddItemToPriceList("LABOUR", cCode.ToString)

            End If
        End If
        ' The list is shown whenever the rate field gets focus; leaving to any other field hides
        ' it again.
        C1LPrice.Visible = True
    End Sub

    ''' <summary>
    ''' Column 0 is the rate and column 2 the taxable amount per hour. With hours entered that
    ''' amount is multiplied by them, e.g. 80.00 × 2.5 = 200.00. The rate is noted as calculated,
    ''' so leaving the rate field keeps that taxable amount.
    ''' </summary>
    Private Sub C1LPrice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1LPrice.DoubleClick
        If C1LPrice.SelectedIndex >= 0 Then
            Dim nData As Double = Val(C1LPrice.GetItemText(C1LPrice.SelectedIndex, 0).ToString.Trim)
            C1NEach.Value = nData
            nOldRate = C1NEach.Value
            nData = Val(C1LPrice.GetItemText(C1LPrice.SelectedIndex, 2).ToString.Trim)
            If C1NHours.Value > 0 Then
                C1NPstAmt.Value = Math.Round(nData * C1NHours.Value, 2)
            Else
                C1NPstAmt.Value = nData
            End If
        End If
        ' Focus returns to the rate. Leaving it then runs PstSetAmount, which stops because the
        ' rate equals nOldRate, and CalcTaxes, which keeps the picked taxable amount unless it
        ' exceeds the price.
        C1NEach.Focus()
    End Sub

    Private Sub C1NEach_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NEach.Validating
        ' PstSetAmount must run before CalcTaxes, because CalcTaxes overwrites nOldRate and the
        ' rate change would then go unseen.
        PstSetAmount()

        CalcTaxes()
    End Sub
    ''' <summary>
    ''' Focus moving to any other field hides the rate list, so it only shows while the rate is
    ''' being chosen.
    ''' </summary>
    Private Sub C1NGST_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NGST.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1NHours_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NHours.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1NLineTotal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NLineTotal.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1NOtherTax1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NOtherTax1.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1NOtherTax2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NOtherTax2.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1NOtherTax3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NOtherTax3.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1NOtherTax4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NOtherTax4.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NPrice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NPrice.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1NPst_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NPst.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1NPstAmt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NPstAmt.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub ChkChgGst_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgGst.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub ChkChgOtherTax1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax1.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub ChkChgOtherTax2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax2.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub ChkChgOtherTax3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax3.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub ChkChgOtherTax4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax4.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub ChkChgPst_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgPst.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub DbGEstLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGEstLab.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub TxtDesc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDesc.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub TxtLabNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLabNo.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub DbGEstLab_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGEstLab.FormatText
        ' Column 6 shows a one-based row number instead of its data, e.g. row 0 shows "1".
        If e.ColIndex = 6 Then e.Value = CStr(e.Row + 1)
    End Sub


End Class
