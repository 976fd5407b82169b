Option Compare Text
Option Strict Off
Option Explicit On
Imports C1.Win.C1TrueDBGrid
Imports System.Math
Imports VistaDB.DDA
Imports VistaDB.Provider

Partial Public Class WOLab
    Inherits System.Windows.Forms.Form

	'---------------------------------------------------------
	' Holds the Work Order Num from Detail Window
	'---------------------------------------------------------

    'IT05427 - Item- Customer did not match the hours. There is issue with our entry for CHGPST column which should be user input data
    'IT04284 Tax Rate Changes by Date
    'OT022 Special Taxes per line item in Work Order

    ''' <summary>
    ''' Works out price, GST, PST, levies and line total from the on-screen fields. It only writes
    ''' to controls and the old hours and rate.
    ''' </summary>
    Private Sub CalcTaxes()
        ' Performs all calculation necessary to determine PST and GST
        ' on a WO line item if the particular customer is exempt from either
        ' and to also compute the line total.
        '---------------------------------------------------------------
        '  Local variable definitions.
        '-----------------------------
        Dim nAmount As Double
        Dim nPrice As Double
        Dim nTotalCharge As Double
        Dim nOtherTax1 As Double
        Dim nOtherTax2 As Double
        Dim nOtherTax3 As Double
        Dim nOtherTax4 As Double
        Dim nGst As Double
		Dim nPst As Double
        Dim nTaxRate As Double
		Dim nPstAmt As Double

        'IT05427 - Item- Customer did not match the hours. There is issue with our entry for CHGPST column which should be user input data
        ' This subroutine fires from a lot of different control events. So it is important to
        ' control the process to the boolean value that CheckPstStat sets to True when finished
        '---------------------------------------------------------------------------------------
        If lCalc = True Then
            If Not (C1NHours.Value = 0) Then

                'IT05427 - Item- Customer did not match the hours. There is issue with our entry for CHGPST column which should be user input data
                ' When the customer is not exempt from PST, PST Flag is "1". We will have
                ' to compute, Pst line total amount based on what the line total amount
                ' before applying the PST.

                C1NPrice.Value = Round(C1NHours.Value * C1NEach.Value, 2)

                ' A PST base entered by the user is left alone; otherwise it follows hours and
                ' rate.
                If lUserPst = False Then

                    ' The rate test adds nothing here, since the second clause already needs the
                    ' hours to have changed: the PST base is rescaled only when hours moved and a
                    ' positive PST base exists.
                    If (Not (C1NHours.Value = nOldHours) Or Not (C1NEach.Value = nOldRate)) AndAlso (C1NPstAmt.Value > 0 And Not (C1NHours.Value = nOldHours)) Then

                        If nOldHours <> 0 Then

                            ' Keeps the PST base's share per hour. For example, a base of 50.00 at
                            ' 2 hours becomes 25.00 per hour, then 75.00 at 3 hours.
                            nPstAmt = C1NPstAmt.Value / nOldHours
                            nPstAmt = nPstAmt * C1NHours.Value
                            C1NPstAmt.Value = Round(nPstAmt, 2)
                            nOldHours = C1NHours.Value
                        Else
                            ' Round with no digit count gives a whole number, unlike the
                            ' two-decimal price above.
                            C1NPstAmt.Value = Round(C1NHours.Value * C1NEach.Value)
                            nOldHours = C1NHours.Value
                        End If
                    End If

                    If C1NPstAmt.Value = 0 Then
                        C1NPstAmt.Value = Round(C1NHours.Value * C1NEach.Value)
                    End If
                End If

                nTotalCharge = C1NPrice.Value
                nAmount = nTotalCharge

                ' Levies are per hour, or a percent of the price. For example, 2.5 hours at 1.20
                ' gives 3.00.
                If ChkChgOtherTax1.Checked = True Then nOtherTax1 = nCalOTax1 * C1NHours.Value + nCalOPer1 * nAmount
                If ChkChgOtherTax2.Checked = True Then nOtherTax2 = nCalOTax2 * C1NHours.Value + nCalOPer2 * nAmount
                If ChkChgOtherTax3.Checked = True Then nOtherTax3 = nCalOTax3 * C1NHours.Value + nCalOPer3 * nAmount
                If ChkChgOtherTax4.Checked = True Then nOtherTax4 = nCalOTax4 * C1NHours.Value + nCalOPer4 * nAmount

                If ChkChgGst.Checked = True Then
                    nTaxRate = nGstPer
                    ' GST is on the price, plus each levy flagged as GST-taxable. For example,
                    ' 100.00 at 0.05 with a 3.00 taxable levy gives 5.15.
                    nGst = nAmount * nTaxRate
                    If lEHFGstTax1 = True Then
                        nGst = nGst + (nOtherTax1 * nTaxRate)
                    End If
                    If lEHFGstTax2 = True Then
                        nGst = nGst + (nOtherTax2 * nTaxRate)
                    End If
                    If lEHFGstTax3 = True Then
                        nGst = nGst + (nOtherTax3 * nTaxRate)
                    End If
                    If lEHFGstTax4 = True Then
                        nGst = nGst + (nOtherTax4 * nTaxRate)
                    End If
                End If

                ' The cap runs before the zero default, so the PST base ends up between just above
                ' zero and the line price.
                If C1NPstAmt.Value > C1NPrice.Value Then C1NPstAmt.Value = C1NPrice.Value ' Can't include more thanm nTotalCharge value - 20170705

                If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value ' If PST value is 0 then set to Total Charge value - 20171006

                ' nPrice here is the PST base, not the line price.
                nPrice = C1NPstAmt.Value

                ' The rate is reloaded because the GST branch may have left the GST rate in
                ' nTaxRate.
                nTaxRate = nPstPer
                If ChkChgPst.Checked = True Then
                    'PST amount must be re-calculated each time the line total changes, otherwise you could end up with PST amounts
                    ' larger than the respective line total amounts as PST is usually on a reduced amount of the total. - 20170705
                    nPst = nPrice * nTaxRate

                    If lEHFPstTax1 = True Then nPst = nPst + (nOtherTax1 * nTaxRate)
                    If lEHFPstTax2 = True Then nPst = nPst + (nOtherTax2 * nTaxRate)
                    If lEHFPstTax3 = True Then nPst = nPst + (nOtherTax3 * nTaxRate)
                    If lEHFPstTax4 = True Then nPst = nPst + (nOtherTax4 * nTaxRate)
                Else
                    'ITxxxxx - Don't try to calculate PST because company, customer and tax code file all exempt so final PST value is zero - 20171006
                    nPst = 0
                End If

                ' This zeroes only PST; GST on levies still applies when the price is zero.
                If nTotalCharge = 0 Then ' ITXXXXX - If line total charge is zero then PST should also be zero - 20171006
                    nPst = 0
                End If

                ' Each part is rounded before summing, so the line total equals the sum of the
                ' shown amounts.
                nPst = Round(nPst, 2)
                nGst = Round(nGst, 2)
                nTotalCharge = Round(nTotalCharge, 2)
                nOtherTax1 = Round(nOtherTax1, 2)
                nOtherTax2 = Round(nOtherTax2, 2)
                nOtherTax3 = Round(nOtherTax3, 2)
                nOtherTax4 = Round(nOtherTax4, 2)

                C1NPst.Value = nPst
                C1NGST.Value = nGst
                C1NOtherTax1.Value = nOtherTax1
                C1NOtherTax2.Value = nOtherTax2
                C1NOtherTax3.Value = nOtherTax3
                C1NOtherTax4.Value = nOtherTax4

                C1NLineTotal.Value = Round(nTotalCharge + nOtherTax1 + nOtherTax2 + nOtherTax3 + nOtherTax4 + nPst + nGst, 2)

                ' These remembered values let the next call detect an hours change and rescale the
                ' PST base.
                nOldRate = C1NEach.Value
                nOldHours = C1NHours.Value
            Else
                ' With zero hours, Each is taken as a flat price, and the per-hour levies below
                ' all come out as zero; a percent one is charged on the flat price.
                C1NPrice.Value = C1NEach.Value
                nTotalCharge = C1NPrice.Value
                nAmount = nTotalCharge

                If ChkChgOtherTax1.Checked = True Then nOtherTax1 = nCalOTax1 * C1NHours.Value + nCalOPer1 * nAmount
                If ChkChgOtherTax2.Checked = True Then nOtherTax2 = nCalOTax2 * C1NHours.Value + nCalOPer2 * nAmount
                If ChkChgOtherTax3.Checked = True Then nOtherTax3 = nCalOTax3 * C1NHours.Value + nCalOPer3 * nAmount
                If ChkChgOtherTax4.Checked = True Then nOtherTax4 = nCalOTax4 * C1NHours.Value + nCalOPer4 * nAmount

                If ChkChgGst.Checked = True Then
                    nTaxRate = nGstPer
                    nGst = nAmount * nTaxRate
                    If lEHFGstTax1 = True Then nGst = nGst + (nOtherTax1 * nTaxRate)
                    If lEHFGstTax2 = True Then nGst = nGst + (nOtherTax2 * nTaxRate)
                    If lEHFGstTax3 = True Then nGst = nGst + (nOtherTax3 * nTaxRate)
                    If lEHFGstTax4 = True Then nGst = nGst + (nOtherTax4 * nTaxRate)
                End If

                If C1NPstAmt.Value > C1NPrice.Value Then C1NPstAmt.Value = C1NPrice.Value ' Can't include more thanm nTotalCharge value - 20170705

                If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value ' If PST value is 0 then set to Total Charge value - 20171006

                nPrice = C1NPstAmt.Value

                nTaxRate = nPstPer
                If ChkChgPst.Checked = True Then
                    'PST amount must be re-calculated each time the line total changes, otherwise you could end up with PST amounts
                    ' larger than the respective line total amounts as PST is usually on a reduced amount of the total. - 20170705
                    nPst = nPrice * nTaxRate

                    If lEHFPstTax1 = True Then nPst = nPst + (nOtherTax1 * nTaxRate)
                    If lEHFPstTax2 = True Then nPst = nPst + (nOtherTax2 * nTaxRate)
                    If lEHFPstTax3 = True Then nPst = nPst + (nOtherTax3 * nTaxRate)
                    If lEHFPstTax4 = True Then nPst = nPst + (nOtherTax4 * nTaxRate)
                Else
                    'ITxxxxx - Don't try to calculate PST because company, customer and tax code file all exempt so final PST value is zero - 20171006
                    nPst = 0
                End If

                If nTotalCharge = 0 Then ' ITXXXXX - If line total charge is zero then PST should also be zero - 20171006
                    nPst = 0
                End If

                nPst = Round(nPst, 2)
                nGst = Round(nGst, 2)
                nTotalCharge = Round(nTotalCharge, 2)
                nOtherTax1 = Round(nOtherTax1, 2)
                nOtherTax2 = Round(nOtherTax2, 2)
                nOtherTax3 = Round(nOtherTax3, 2)
                nOtherTax4 = Round(nOtherTax4, 2)

                C1NPst.Value = nPst
                C1NGST.Value = nGst
                C1NOtherTax1.Value = nOtherTax1
                C1NOtherTax2.Value = nOtherTax2
                C1NOtherTax3.Value = nOtherTax3
                C1NOtherTax4.Value = nOtherTax4

                C1NLineTotal.Value = Round(nTotalCharge + nOtherTax1 + nOtherTax2 + nOtherTax3 + nOtherTax4 + nPst + nGst, 2)
                nOldRate = C1NEach.Value
                nOldHours = C1NHours.Value
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the work order's PST, fleet and shop-supply flags, then the customer's labour rate and
    ''' fleet exemptions. It then picks the price list and enables calculation.
    ''' </summary>
    Private Sub CheckPstStat()

        ' This function will set some global variable and check for the
        ' passed customer if that customer is fleet, and if so, is
        ' exempt from GST or PST.
        '----------------------------------------------------------
        '  Local variable definitions.
        '-----------------------------
        Dim lDataError As Boolean
        Dim i As Integer
		Dim sCustomer As String

        ' Cleared first so any CalcTaxes fired during the lookups is skipped.
        lCalc = False
        ' Placeholder date; replaced by the order date, or by today when that date is null.
        dWODate = "MARCH 1, 1980"
        nCustLabRate = 0.0#
        lInvPst = False
        lFleet = False
        lFleetGST = False
        lFleetPST = False
        lShopSupplies = False
        sCustomer = ""
        lDataError = True
        Dim tmpCustomers As New DataSet ' ADO 20080625
        Dim sSelect As String

        sSelect = "SELECT ORDERNUM, ORDDATE, CHGPST, FLEETCUST, CUST_ID, SUPYN " _
            & "FROM WORDER " _
            & "WHERE ORDERNUM = " & CStr(nWONum)

        ' Retries after showing the error, and leaves when Fill succeeds or the user cancels.
        Do While lDataError
            Try
                Dim da As VistaDBDataAdapter = New VistaDBDataAdapter() With {.SelectCommand = New VistaDBCommand(sSelect.ToString, TConn)}
                da.Fill(tmpCustomers, "WORDER")
                lDataError = False
                da.Dispose()
            Catch excep As Exception
                If MsgBox(excep.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDataError = False
                    tmpCustomers.Tables.Add("WORDER")
                End If
            End Try
        Loop

        ' If several rows come back, the last one wins. If there are none, the defaults stay and
        ' the customer lookup is skipped.
        For i = 0 To tmpCustomers.Tables("WORDER").Rows.Count - 1
            If Not (IsDBNull(tmpCustomers.Tables("WORDER").Rows(i).Item("ORDDATE"))) Then
                dWODate = CDate(tmpCustomers.Tables("WORDER").Rows(i).Item("ORDDATE")).Date
            Else
                dWODate = Now.Date
            End If
            lInvPst = CBool(tmpCustomers.Tables("WORDER").Rows(i).Item("CHGPST")) 'ADO 20080701
            lFleet = CBool(tmpCustomers.Tables("WORDER").Rows(i).Item("FLEETCUST")) 'ADO 20080701
            lShopSupplies = CBool(tmpCustomers.Tables("WORDER").Rows(i).Item("SUPYN"))
            sCustomer = tmpCustomers.Tables("WORDER").Rows(i).Item("CUST_ID").ToString.Trim()
        Next i

        tmpCustomers.Dispose() ' ADO 20080625

        If sCustomer.ToString.Trim.Length > 0 Then
            sCustomer = FillInSpace(sCustomer.ToString, 20)
            lDataError = True

            Dim tmpWOLabCust As New DataSet ' ADO 20080625
            sSelect = "SELECT CUST_ID, FLEETCUST, FLEETGST, FLEETPST, LABRATE, FLEETLABRATE " _
                & "FROM CUSTOMER WHERE CUST_ID = @CUST_ID"
            Do While lDataError
                Try
                    Dim da As VistaDBDataAdapter = New VistaDBDataAdapter() With {.SelectCommand = New VistaDBCommand(sSelect.ToString, TConn)}
                    da.SelectCommand.Parameters.AddWithValue("@CUST_ID", sCustomer.ToString)
                    da.Fill(tmpWOLabCust, "CUSTOMER")
                    lDataError = False
                    da.Dispose()
                Catch excep As Exception
                    If MsgBox(excep.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lDataError = False
                        tmpWOLabCust.Tables.Add("CUSTOMER")
                    End If
                End Try
            Loop

            For i = 0 To tmpWOLabCust.Tables("CUSTOMER").Rows.Count - 1
                ' The customer record's fleet flag overrides the one read from the work order.
                lFleet = CBool(tmpWOLabCust.Tables("CUSTOMER").Rows(i).Item("FLEETCUST")) 'ADO 20080701
                If lFleet = True Then
                    ' Only fleet customers get the fleet rate and GST/PST exemptions; others keep
                    ' both flags False.
                    nCustLabRate = CDbl(tmpWOLabCust.Tables("CUSTOMER").Rows(i).Item("FLEETLABRATE"))
                    lFleetGST = CBool(tmpWOLabCust.Tables("CUSTOMER").Rows(i).Item("FLEETGST")) 'ADO 20080701
                    lFleetPST = CBool(tmpWOLabCust.Tables("CUSTOMER").Rows(i).Item("FLEETPST")) 'ADO 20080701
				Else
                    nCustLabRate = CDbl(tmpWOLabCust.Tables("CUSTOMER").Rows(i).Item("LABRATE"))
				End If 
            Next i
            tmpWOLabCust.Dispose() ' ADO 20080625
        End If

        ' A zero rate, including when no customer was found, falls back to the default list.
        If nCustLabRate > 0 Then
            AddItemToPriceList("CUSTOMER", sCustomer.ToString) ' Adding Lab to List - 20200212
        Else
            AddItemToPriceList("DEFAULT", "") ' Adding Lab to List - 20200212
        End If

        ' Set last so calculation starts only with every flag loaded.
        lCalc = True ' Light the calc control flag - 20200207

    End Sub

    ''' <summary>
    ''' Loads the order's labour lines into the grid, ordered by DETID, and loads the current
    ''' record.
    ''' </summary>
    Private Sub OpenDatabases()
        ' This subroutine will open both table and set the fields
        ' to be checked.
        '------------------------------------------------------------
        '  Local variable definition.
        '----------------------------
        Dim rsWOLab As DataSet
        Dim lDataError As Boolean
        Dim Wo_Fields As String ' ADO 20080923

        lDataError = True

        rsWOLab = New DataSet ' ADO 20080616
        Wo_Fields = "DETID, ORDERNUM, DESCRIPT, LABNO, EACH, LINETOTAL, HOURS" ' ADO 20080616
        ' Repeats until the query and the record load both succeed or the user cancels, showing
        ' the error each time.
        Do While lDataError
            Try
                Dim da As VistaDBDataAdapter = New VistaDBDataAdapter With _
                   {
                       .SelectCommand = New VistaDBCommand("SELECT " & Wo_Fields.ToString & " FROM WOLAB " _
                       & "WHERE ORDERNUM = " & CStr(nWONum) & " ORDER BY DETID", TConn)
                   }
                da.Fill(rsWOLab, "WOLAB")

                DbGWOLab.SetDataBinding(rsWOLab, "WOLAB", True)

                If DbGWOLab.RowCount <= 0 Then
                    nDetId = 0
                    LoadWOLabRec()
                Else
                    nDetId = Val(DbGWOLab(DbGWOLab.Bookmark, 4).ToString)
                    LoadWOLabRec()
                End If

                lDataError = False
                da.Dispose()
            Catch excep As Exception
                If MsgBox(excep.Message & " " & excep.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail - Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDataError = False
                End If
            End Try
        Loop

    End Sub

    ''' <summary>
    ''' Masks dollar amounts and hides grid column 3 when the user may not see dollars. Masking is
    ''' only ever turned on here.
    ''' </summary>
    Private Sub StarDollars()

        If Not lShowDollars Then
            C1NEach.PasswordChar = "*"
            C1NGST.PasswordChar = "*"
            C1NOtherTax1.PasswordChar = "*"
            C1NOtherTax2.PasswordChar = "*"
            C1NOtherTax3.PasswordChar = "*"
            C1NOtherTax4.PasswordChar = "*"
            C1NPrice.PasswordChar = "*"
            C1NPst.PasswordChar = "*"
            C1NLineTotal.PasswordChar = "*"

            DbGWOLab.Splits(0).DisplayColumns(3).Visible = False
        End If

    End Sub

End Class
