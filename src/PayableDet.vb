' Edits the detail lines of one payable invoice, chosen by the id passed to the constructor, in a
' form with a grid of lines and a panel of entry fields. On load it reads the invoice header and
' its vendor for display and default tax flags, and reads today's tax rates. It then binds the
' grid through a SQL query and fills the panel from the selected row through the PAYABLEDET table
' handle opened in Load. Add, Edit, Save and Cancel switch the form between browse and edit states
' through BtnSet. Each save or delete writes through the table handle, re-sums every line into the
' PAYABLE header and re-queries the grid; nPayableDetId and lNewRec decide what LoadPayableDetRec
' shows, so they must be set before it is called.
Option Compare Text
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports System.Math
Public Class PayableDet
    ''' <summary>
    ''' Key of the PAYABLE header whose lines are shown; every query, insert and header update uses
    ''' it.
    ''' </summary>
    Private nPayId As Long
    Private nAdjId As Long                              'Parts and Adjustment file Invoice Id
    ''' <summary>
    ''' cMode equal to "VIEW" hides the add, edit and delete buttons; cApCode is read from the
    ''' header and copied into each saved line and into the header description.
    ''' </summary>
    Private cMode, cApCode As String
    ''' <summary>
    ''' Id of the line shown in the panel; 0 matches no line, so LoadPayableDetRec shows a blank
    ''' one.
    ''' </summary>
    Private nPayableDetId As Long
    ''' <summary>
    ''' lNewRec makes LoadPayableDetRec clear the panel and makes BtnSave insert a row rather than
    ''' update one.
    ''' </summary>
    Private lNewRec, lAddErr As Boolean
    ''' <summary>
    ''' Set after any successful save and turned into the dialog result by BtnExit.
    ''' </summary>
    Private lSaved As Boolean
    Private dsPayDet As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the button is released over grid data, so a double click elsewhere
    ''' on the grid does not start an edit.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Tax flags taken from the vendor and used as the checkbox defaults for a new or blank line.
    ''' </summary>
    Private lGst, lPst As Boolean
    Private dInvDate As Date
    ''' <summary>
    ''' Whether the levy is taxed too, plus the rates in effect today, all loaded from SYSVALUE and
    ''' read by CalcTaxes.
    ''' </summary>
    Private lGstOnLevy As Boolean
    Private lPstOnLevy As Boolean
    Private nGstPer As Double
    Private nPstPer As Double
    ''' <summary>
    ''' PAYABLEDET handle opened in Load and closed in FormClosing; used to find, insert, update and
    ''' sum lines.
    ''' </summary>
    Private TAPDETTable As IVistaDBTable
    Public Sub New(ByVal nId As Long, ByVal cM As String)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        nPayId = nId
        ' Trimmed and uppercased before storing; with Option Compare Text the "VIEW" comparisons
        ' also ignore case.
        cMode = cM.ToString.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' Binds the grid to this invoice's lines in PAYABLEDETID order and shows the first row, or a
    ''' blank line when there are none. The query is retried until it succeeds or the user cancels.
    ''' </summary>
    Private Sub OpenPayDetDb()
        Dim bBadFlag As Boolean = True
        ' PAYABLEDETID is listed first, which is what places it in the grid's column 0.
        Dim cFields As String = "PAYABLEDETID, QTY, DESCRIPT, EACH, AMOUNT, TOTAL"

        Do While bBadFlag = True  'While an error occurs keep re-running until solved.
            Try
                Dim daCommand As New VistaDBDataAdapter

                daCommand.SelectCommand = New VistaDBCommand("SELECT " + cFields.ToString + _
                  " FROM PAYABLEDET" + _
                  " WHERE PAYABLEID = " & nPayId & _
                  " ORDER BY PAYABLEDETID", SysVar.TConn)

                With daCommand
                    dsPayDet = New DataSet
                    .Fill(dsPayDet, "PAYABLEDET")
                    DbGPayDet.SetDataBinding(dsPayDet, "PAYABLEDET", True)
                    bBadFlag = False
                    .Dispose()
                End With

                ' A negative bookmark means the query returned no rows for this invoice.
                If DbGPayDet.Bookmark < 0 Then
                    nPayableDetId = 0
                    Call LoadPayableDetRec()
                Else
                    ' Grid column 0 is read as the detail id here and in the other grid handlers.
                    nPayableDetId = Val(DbGPayDet(DbGPayDet.Bookmark, 0).ToString)
                    Call LoadPayableDetRec()
                End If
            Catch ex As Exception
                ' Retry runs the whole query again; on Cancel SetDataBinding was never reached, so
                ' the grid keeps its previous binding.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payable Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bBadFlag = False
                End If
            End Try
        Loop  'While an error occurs keep re-running until solved.
    End Sub
    ''' <summary>
    ''' Loads today's GST and PST rates and the levy flags into the fields CalcTaxes uses. Each
    ''' SYSVALUE row overwrites the values from the one before, so with several rows the last wins,
    ''' and with none the rates stay 0 and both flags False.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()
        Dim r As Integer
        Dim dsTax As DataSet

        nGstPer = 0#
        nPstPer = 0#
        lGstOnLevy = False
        lPstOnLevy = False

        Dim bBadFlag As Boolean = True
        dsTax = New DataSet

        Dim cFields As String = "SELECT GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, GSTONLEVY, PSTONLEVY FROM SYSVALUE"

        ' A failed query shows the error and is run again on Retry; Cancel leaves both rates 0.
        Do While bBadFlag = True  'While an error occurs keep re-running until solved.
            Try
                Dim daCommand As New VistaDBDataAdapter() With {.SelectCommand = New VistaDBCommand(cFields.ToString, SysVar.TConn)}
                With daCommand
                    .Fill(dsTax, "SYSVALUE")
                    bBadFlag = False
                    .Dispose()
                End With
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bBadFlag = False
                    ' Adding an empty table lets the loop below run over zero rows instead of
                    ' failing on a missing table.
                    If Not dsTax.Tables.Contains("SYSVALUE") Then dsTax.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop  'While an error occurs keep re-running until solved.

        For r = 0 To dsTax.Tables("SYSVALUE").Rows.Count - 1
            ' If GSTDATE is today or earlier the new GSTRATE applies, otherwise OLDGSTRATE; with
            ' no date GSTRATE is used. For example, a GSTDATE next month keeps the old rate until
            ' that day.
            If Not IsDBNull(dsTax.Tables("SYSVALUE").Rows(r)("GSTDATE")) Then
                If Now.Date >= CDate(dsTax.Tables("SYSVALUE").Rows(r)("GSTDATE")).Date Then
                    nGstPer = dsTax.Tables("SYSVALUE").Rows(r)("GSTRATE")
                Else
                    nGstPer = dsTax.Tables("SYSVALUE").Rows(r)("OLDGSTRATE")
                End If
            Else
                nGstPer = dsTax.Tables("SYSVALUE").Rows(r)("GSTRATE")
            End If
            ' Same choice for PST, using PSTDATE, PSTRATE and OLDPSTRATE.
            If Not IsDBNull(dsTax.Tables("SYSVALUE").Rows(r)("PSTDATE")) Then
                If Now.Date >= CDate(dsTax.Tables("SYSVALUE").Rows(r)("PSTDATE")).Date Then
                    nPstPer = dsTax.Tables("SYSVALUE").Rows(r)("PSTRATE")
                Else
                    nPstPer = dsTax.Tables("SYSVALUE").Rows(r)("OLDPSTRATE")
                End If
            Else
                nPstPer = dsTax.Tables("SYSVALUE").Rows(r)("PSTRATE")
            End If

            lGstOnLevy = dsTax.Tables("SYSVALUE").Rows(r)("GSTONLEVY")
            lPstOnLevy = dsTax.Tables("SYSVALUE").Rows(r)("PSTONLEVY")
        Next
        dsTax.Dispose()
    End Sub

    ''' <summary>
    ''' Re-sums every stored line of this invoice, writes the totals to the PAYABLE header and shows
    ''' the total on the form. It runs after each save and delete so the header follows the lines on
    ''' disk.
    ''' </summary>
    Private Sub PostPayableRec()
        Dim nTotAmount, nTotGst, nTotPst, nTotSubTot, nTotFreight, nTotOtherAmt, nTotTotal, nTotLevy As Double
        Dim r, nCountRec As Integer
        Dim lPstRec As Boolean
        Dim lGst, lPst As Boolean
        Dim nTotDiscount As Double

        nTotAmount = 0
        nTotGst = 0
        nTotPst = 0
        nTotSubTot = 0
        nTotFreight = 0
        nTotOtherAmt = 0
        nTotLevy = 0
        lPstRec = False
        nCountRec = 0
        nTotDiscount = 0

        ' The index is walked in PAYABLEID order from the first matching key; the loop ends at the
        ' first row of another invoice or at the end of the table.
        TAPDETTable.ActiveIndex = "PAYABLEDET_PAYABLEID"
        If TAPDETTable.Find("PAYABLEID:" & nPayId, "PAYABLEDET_PAYABLEID", False, False) = True Then
            Do While ((DBFOpen.GetInt64Data(TAPDETTable, "PayableId")) = nPayId And _
                    (TAPDETTable.EndOfTable = False))
                'Sort Recs
                nTotAmount = nTotAmount + (DBFOpen.GetDoubleData(TAPDETTable, "Amount"))
                nTotGst = nTotGst + (DBFOpen.GetDoubleData(TAPDETTable, "GST"))
                nTotPst = nTotPst + (DBFOpen.GetDoubleData(TAPDETTable, "PST"))
                nTotSubTot = nTotSubTot + (DBFOpen.GetDoubleData(TAPDETTable, "SubTot"))
                nTotFreight = nTotFreight + (DBFOpen.GetDoubleData(TAPDETTable, "Freight"))
                nTotOtherAmt = nTotOtherAmt + (DBFOpen.GetDoubleData(TAPDETTable, "OtherAmt"))
                nTotLevy = nTotLevy + (DBFOpen.GetDoubleData(TAPDETTable, "Levy"))
                nTotDiscount += DBFOpen.GetDoubleData(TAPDETTable, "Discount")
                nTotTotal = nTotTotal + (DBFOpen.GetDoubleData(TAPDETTable, "Total"))
                lGst = (DBFOpen.GetBooleanData(TAPDETTable, "ChgGst"))
                lPst = (DBFOpen.GetBooleanData(TAPDETTable, "ChgPst"))

                ' A single line that charges PST is enough to mark the header as charging PST.
                If lPst = True Then
                    lPstRec = True
                End If
                nCountRec = nCountRec + 1
                TAPDETTable.Next()
            Loop
        End If

        ' Each sum is rounded to two decimals once, after all lines are added.
        nTotAmount = Round(nTotAmount, 2)
        nTotGst = Round(nTotGst, 2)
        nTotPst = Round(nTotPst, 2)
        nTotSubTot = Round(nTotSubTot, 2)
        nTotFreight = Round(nTotFreight, 2)
        nTotOtherAmt = Round(nTotOtherAmt, 2)
        nTotLevy = Round(nTotLevy, 2)
        nTotDiscount = Round(nTotDiscount, 2)
        nTotTotal = Round(nTotTotal, 2)


        ' The label is updated even when the header cannot be found or locked below.
        LblInvTotal.Text = Format(nTotTotal, "$##,###,##0.00")

        Dim TTable As IVistaDBTable

        ' A separate PAYABLE handle is opened and closed within this call.
        TTable = DBFOpen.OpenOneFile("PAYABLE")


        ' Nothing is written unless the header is found and locked; AndAlso skips the lock attempt
        ' when the find fails.
        If TTable.Find("PAYID:" & nPayId, "PAYABLE_PAYID", False, False) AndAlso DBFOpen.LockRecord(TTable, "Payable Record") Then
            TTable.PutDouble("Amount", nTotAmount)
            TTable.PutDouble("Gst", nTotGst)
            TTable.PutDouble("Pst", nTotPst)
            TTable.PutDouble("Levy", nTotLevy)
            TTable.PutDouble("SubTot", nTotSubTot)
            TTable.PutDouble("Freight", nTotFreight)
            TTable.PutDouble("OtherAmt", nTotOtherAmt)
            TTable.PutDouble("Discount", nTotDiscount)
            TTable.PutDouble("Total", nTotTotal)
            ' The outstanding balance and the detail total are both reset to the new total.
            TTable.PutDouble("OutStand", nTotTotal)
            TTable.PutDouble("DetTot", nTotTotal)
            TTable.PutString("Descript", cApCode.ToString.Trim & " Details")
            ' DetailRec records whether the invoice has at least one line.
            If nCountRec > 0 Then
                TTable.PutBoolean("DetailRec", True)
            Else
                TTable.PutBoolean("DetailRec", False)
            End If

            ' ChgPst is only ever set to True here; when no line charges PST the stored header
            ' value is left as it was.
            If lPstRec = True Then
                TTable.PutBoolean("ChgPst", True)
            End If
            TTable.Post()
            ' Releases the row locked by LockRecord above.
            TTable.Unlock(TTable.CurrentRow.RowId)
        End If
        TTable.Close()
        TTable.Dispose()

    End Sub


    ''' <summary>
    ''' Recomputes one line from the panel and writes Amount, GST, PST, SubTot and Total back into
    ''' it. Amount is Qty times Each rounded to 2; the discount comes off before tax; the levy is
    ''' added and taxed only when the matching OnLevy flag is set; freight and other amounts are
    ''' added to Total after tax.
    ''' </summary>
    Private Sub CalcTaxes()
        Dim nLevy, nGst, nPst, nSubTotal As Double
        nLevy = C1NLevy.Value
        nSubTotal = C1NQty.Value * C1NEach.Value
        nSubTotal = Round(nSubTotal, 2)

        C1NAmount.Value = nSubTotal

        ' From here nSubTotal is the discounted amount that the taxes are based on.
        nSubTotal = nSubTotal - C1NDisCount.Value

        nGst = C1NGST.Value
        nPst = C1NPst.Value

        ' With ChkCalcTax checked the GST and PST already in the fields are kept; an unchecked
        ' charge box still forces its tax to 0.
        If ChkChgGst.Checked = True Then
            If ChkCalcTax.Checked = False Then
                ' Example: Qty 2 times Each 10.555 gives 21.11; less a 1.11 discount that is
                ' 20.00; at a GST rate of 0.05 that gives 1.00, and with GST on a 3.00 levy
                ' another 0.15, for 1.15.
                nGst = nSubTotal * nGstPer
                If lGstOnLevy Then
                    nGst = nGst + (nLevy * nGstPer)
                End If
            End If
        Else
            nGst = 0
        End If
        If Me.ChkChgPst.Checked = True Then
            If Me.ChkCalcTax.Checked = False Then
                nPst = nSubTotal * nPstPer
                If lPstOnLevy Then
                    nPst = nPst + (nLevy * nPstPer)
                End If
            End If
        Else
            nPst = 0
        End If
        nGst = Round(nGst, 2)
        nPst = Round(nPst, 2)
        ' Continuing the example with PST 1.40 and no PST on the levy, SubTot is 20.00 + 1.15 +
        ' 1.40 + 3.00 = 25.55, and with 5.00 freight Total is 30.55.
        C1NSubTot.Value = Round((nSubTotal + nGst + nPst + nLevy), 2)
        C1NTotal.Value = Round((nSubTotal + nGst + nPst + nLevy + C1NFreight.Value + C1NOtherAmt.Value), 2)

        C1NPst.Value = nPst
        C1NGST.Value = nGst

        ' Taxable is the discounted amount plus the levy, the same figure LoadPayableDetRec shows
        ' for a stored line.
        Dim nTaxable As Double = nSubTotal + nLevy
        LblTaxable.Text = Format(nTaxable, "$##,###,##0.00")
    End Sub

    ''' <summary>
    ''' Fills the header fields of the form from the PAYABLE row and sets lGst and lPst from that
    ''' invoice's vendor, for use as defaults on new lines. If the invoice or the vendor cannot be
    ''' read, the defaults stay GST on and PST off and the total shows $0.00.
    ''' </summary>
    Private Sub LoadVendorDefaults()
        Dim dsMain As DataSet
        Dim r As Integer
        Dim cVendorCode As String
        Dim bBadFlag As Boolean = True

        LblInvTotal.Text = "$0.00"
        cApCode = ""
        dInvDate = Now.Date

        'Set ChgGst and ChgPst equal to vendor default.
        lGst = True
        lPst = False

        cVendorCode = ""
        dsMain = New DataSet

        ' One header row is expected; if more came back, the last one would fill the form.
        Dim cFields As String = "SELECT PAYID, VENDOR, APCODE, INVOICENUM, INVDATE, TOTAL FROM PAYABLE WHERE PAYID = " & nPayId

        Do While bBadFlag = True  'While an error occurs keep re-running until solved.
            Try
                Dim daCommand As New VistaDBDataAdapter() With {.SelectCommand = New VistaDBCommand(cFields.ToString, SysVar.TConn)}
                With daCommand
                    .Fill(dsMain, "PAYABLE")
                    bBadFlag = False
                    .Dispose()
                End With
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payable Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bBadFlag = False
                    If Not dsMain.Tables.Contains("PAYABLE") Then dsMain.Tables.Add("PAYABLE")
                End If
            End Try
        Loop  'While an error occurs keep re-running until solved.

        For r = 0 To dsMain.Tables("PAYABLE").Rows.Count - 1
            cVendorCode = dsMain.Tables("PAYABLE").Rows(r)("VENDOR").ToString.Trim
            TxtVendor.Text = cVendorCode.ToString.Trim
            LblInvTotal.Text = Format(dsMain.Tables("PAYABLE").Rows(r)("TOTAL"), "$##,###,##0.00")
            TxtInvoiceNum.Text = dsMain.Tables("PAYABLE").Rows(r)("INVOICENUM").ToString.Trim
            cApCode = dsMain.Tables("PAYABLE").Rows(r)("APCODE").ToString.Trim
            If Not IsDBNull(dsMain.Tables("PAYABLE").Rows(r)("INVDATE")) Then
                dInvDate = dsMain.Tables("PAYABLE").Rows(r)("INVDATE")
            End If

        Next
        dsMain.Dispose()
        ' The vendor lookup runs only when the header names a vendor.
        If cVendorCode.ToString.Trim.Length > 0 Then
            ' The code goes through SysFunc.FillInSpace with width 20, then is quoted by
            ' SysFunc.PrepareStr for the WHERE clause.
            cVendorCode = SysFunc.FillInSpace(cVendorCode.ToString, 20)

            bBadFlag = True
            Dim dsSub As New DataSet

            cFields = "SELECT VENDOR, NAME, CHGGST, CHGPST FROM VENDOR WHERE VENDOR = " + SysFunc.PrepareStr(cVendorCode.ToString)

            Do While bBadFlag = True  'While an error occurs keep re-running until solved.
                Try
                    Dim daSubCommand As New VistaDBDataAdapter() With {.SelectCommand = New VistaDBCommand(cFields.ToString, SysVar.TConn)}
                    With daSubCommand
                        .Fill(dsSub, "VENDOR")
                        bBadFlag = False
                        .Dispose()
                    End With
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vendor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        bBadFlag = False
                        If Not dsSub.Tables.Contains("VENDOR") Then dsSub.Tables.Add("VENDOR")
                    End If
                End Try
            Loop  'While an error occurs keep re-running until solved.

            For r = 0 To dsSub.Tables("VENDOR").Rows.Count - 1
                LblVendor.Text = dsSub.Tables("VENDOR").Rows(r)("NAME").ToString.Trim
                ' These replace the defaults set at the top of this method.
                lPst = dsSub.Tables("VENDOR").Rows(r)("CHGPST")
                lGst = dsSub.Tables("VENDOR").Rows(r)("CHGGST")
            Next
            dsSub.Dispose()
        End If
        ' Vendor and invoice number come from the header and cannot be edited on this form.
        TxtVendor.Enabled = False
        TxtInvoiceNum.Enabled = False

    End Sub

    ''' <summary>
    ''' Shows in the panel the record chosen by lNewRec and nPayableDetId: a blank line with the
    ''' vendor's tax flags for a new line, the stored line when the id is found, or the same blank
    ''' line when it is not, such as id 0 for an empty grid. It also relabels the tax captions and
    ''' applies VIEW mode.
    ''' </summary>
    Private Sub LoadPayableDetRec()
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " + SysVar.iPstText.ToString
            LblPst.Text = SysVar.iPstText.ToString.Trim + ":"
        End If
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            ChkChgGst.Text = "Charge " + SysFunc.GetTaxText("GST", Now.Date).ToString.Trim
            LblGst.Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim + ":"
        End If
        LblChg.Text = "Updated By: "
        LblTaxable.ResetText()

        BtnDetail.Visible = False

        If lNewRec = True Then
            TxtDescript.Text = ""
            C1NAmount.Value = 0
            C1NDisCount.Value = 0
            C1NEach.Value = 0
            C1NFreight.Value = 0
            C1NGST.Value = 0
            C1NLevy.Value = 0
            C1NOtherAmt.Value = 0
            C1NPst.Value = 0
            C1NQty.Value = 0
            C1NSubTot.Value = 0
            C1NTotal.Value = 0
            ' ChkCalcTax is set before the charge boxes because changing those fires
            ' CheckedChanged, which runs CalcTaxes, and CalcTaxes must already see the right
            ' manual-tax setting.
            ChkCalcTax.Checked = False
            ChkChgGst.Checked = lGst
            ChkChgPst.Checked = lPst
        ElseIf TAPDETTable.Find("PAYABLEDETID:" & nPayableDetId, "PAYABLEDET_PAYABLEDETID", False, False) Then

            TxtDescript.Text = DBFOpen.GetStrData(TAPDETTable, "Descript").ToString.Trim
            C1NQty.Value = DBFOpen.GetDoubleData(TAPDETTable, "Qty")
            C1NEach.Value = DBFOpen.GetDoubleData(TAPDETTable, "Each")
            C1NAmount.Value = DBFOpen.GetDoubleData(TAPDETTable, "Amount")
            C1NLevy.Value = DBFOpen.GetDoubleData(TAPDETTable, "Levy")
            C1NDisCount.Value = DBFOpen.GetDoubleData(TAPDETTable, "Discount")
            C1NSubTot.Value = DBFOpen.GetDoubleData(TAPDETTable, "SubTot")
            C1NFreight.Value = DBFOpen.GetDoubleData(TAPDETTable, "Freight")
            C1NTotal.Value = DBFOpen.GetDoubleData(TAPDETTable, "Total")
            C1NOtherAmt.Value = DBFOpen.GetDoubleData(TAPDETTable, "OtherAmt")
            C1NGST.Value = DBFOpen.GetDoubleData(TAPDETTable, "Gst")
            C1NPst.Value = DBFOpen.GetDoubleData(TAPDETTable, "Pst")
            ' Same order as above: the stored CalcTax flag is in place before ChgGst and ChgPst
            ' change, so a CalcTaxes run they trigger keeps the stored tax amounts of a manual-tax
            ' line.
            ChkCalcTax.Checked = (DBFOpen.GetBooleanData(TAPDETTable, "CalcTax"))
            ChkChgGst.Checked = (DBFOpen.GetBooleanData(TAPDETTable, "ChgGst"))
            ChkChgPst.Checked = (DBFOpen.GetBooleanData(TAPDETTable, "ChgPst"))
            ' Set last, after any CalcTaxes run from the checkboxes, so the label shows the stored
            ' amount plus levy less discount.
            Dim nTaxable As Double = DBFOpen.GetDoubleData(TAPDETTable, "Amount") + _
                DBFOpen.GetDoubleData(TAPDETTable, "Levy")
            nTaxable -= DBFOpen.GetDoubleData(TAPDETTable, "Discount")
            LblTaxable.Text = Format(nTaxable, "$##,###,##0.00")

            If DBFOpen.GetStrData(TAPDETTable, "UserId").ToString.Trim.Length > 0 Then
                LblChg.Text = LblChg.Text.ToString.Trim + "  " + DBFOpen.GetStrData(TAPDETTable, "UserId").ToString.Trim
            End If
            If Not TAPDETTable.Get("ChgDate").IsNull Then
                LblChg.Text = LblChg.Text.ToString.Trim + "  " + Format(TAPDETTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
            End If

            'Show Detail Button
            If DBFOpen.GetInt64Data(TAPDETTable, "AdjId") > 0 Then
                ' Kept for BtnDetail; the button is shown only for a line linked to an adjustment.
                nAdjId = DBFOpen.GetInt64Data(TAPDETTable, "AdjId")
                BtnDetail.Visible = True
            End If
        Else
            TxtDescript.Text = ""
            C1NAmount.Value = 0
            C1NEach.Value = 0
            C1NFreight.Value = 0
            C1NGST.Value = 0
            C1NLevy.Value = 0
            C1NOtherAmt.Value = 0
            C1NDisCount.Value = 0
            C1NPst.Value = 0
            C1NQty.Value = 0
            C1NSubTot.Value = 0
            C1NTotal.Value = 0
            ChkCalcTax.Checked = False
            ChkChgGst.Checked = lGst
            ChkChgPst.Checked = lPst
        End If

        ' This runs on every load, so VIEW mode stays in force after sorts, filters and row
        ' changes.
        If cMode.ToString.Trim = "VIEW" Then
            'This is suppose to be a view mode. No buttons available
            Call BtnSet(False)
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            ' Centres the Exit button; for example, a form 600 wide puts its left edge at 253.
            BtnExit.Left = Me.Width / 2 - 47
            ToolTip.SetToolTip(BtnCancel, "Close and Exit Payables Detail Screen")
            Text = "View Payables Detail"
        End If

    End Sub

    ''' <summary>
    ''' True puts the form in edit state: grid and Add, Edit, Delete and Exit disabled, Save and
    ''' Cancel shown, entry fields enabled. False is the browse state, the reverse of each.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        'Set Button Commands
        BtnEdit.Enabled = Not lSet
        BtnExit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet

        DbGPayDet.Enabled = Not lSet

        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet

        TxtDescript.Enabled = lSet
        C1NAmount.Enabled = lSet
        C1NEach.Enabled = lSet
        C1NFreight.Enabled = lSet
        C1NDisCount.Enabled = lSet
        C1NGST.Enabled = lSet
        C1NOtherAmt.Enabled = lSet
        C1NPst.Enabled = lSet
        C1NQty.Enabled = lSet
        C1NLevy.Enabled = lSet
        C1NSubTot.Enabled = lSet
        C1NTotal.Enabled = lSet
        ChkCalcTax.Enabled = lSet
        ChkChgGst.Enabled = lSet
        ChkChgPst.Enabled = lSet
    End Sub

    ''' <summary>
    ''' Resets the form's fields and closes the PAYABLEDET handle opened in Load.
    ''' </summary>
    Private Sub PayableDet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        nPayableDetId = Nothing
        lNewRec = Nothing
        lAddErr = Nothing
        dsPayDet = Nothing
        lDClick = Nothing
        nPayId = Nothing
        cMode = Nothing
        lGst = Nothing
        lPst = Nothing
        cApCode = Nothing
        lSaved = Nothing
        dInvDate = Nothing
        nAdjId = Nothing

        TAPDETTable.Close()
        TAPDETTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub PayableDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves to the next control like Tab, except inside the grid, where the grid's
        ' KeyDown handler turns Enter into Edit.
        If e.KeyCode = Keys.Enter AndAlso Not DbGPayDet.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the table handle must exist before OpenPayDetDb loads a line through it,
    ''' and the vendor flags and tax rates must be loaded before that first load can run CalcTaxes.
    ''' </summary>
    Private Sub PayableDet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TAPDETTable = DBFOpen.OpenOneFile("PAYABLEDET")

        ToolTip.SetToolTip(C1NAmount, "Amount before taxes. Calculated Qty/Hours x Each/Hours")
        ToolTip.SetToolTip(BtnAdd, "Add New Payable Detail Line")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Payable Detail line")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Payable Detail Line Record")
        ToolTip.SetToolTip(BtnDetail, "Payable Parts Detail")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Payables Detail Screen")
        ToolTip.SetToolTip(TxtDescript, "Enter Payables Invoice Detail Description")
        ToolTip.SetToolTip(C1NQty, "Enter Quantity or Hours")
        ToolTip.SetToolTip(C1NDisCount, "Enter Discount on this line item")
        ToolTip.SetToolTip(C1NEach, "Enter Each price or per hour charge")
        ToolTip.SetToolTip(C1NSubTot, "Sub-Total - System calculates Amount plus taxes")
        ToolTip.SetToolTip(C1NFreight, "Enter Freight Charges not subject to taxes.")
        ToolTip.SetToolTip(C1NLevy, "Enter Environment Handling Fee/Levy.")
        ToolTip.SetToolTip(C1NOtherAmt, "Enter Other Amount not subject to taxes.")
        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NPst, "Calculated " + SysVar.iPstText.ToString.Trim + " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " + SysFunc.GetTaxText("GST", Now.Date).ToString.Trim + " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " + SysFunc.GetTaxText("GST", Now.Date).ToString.Trim + " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " + SysVar.iPstText.ToString.Trim + " for this line")
        ToolTip.SetToolTip(ChkCalcTax, "Check to calculate taxes manually")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Payables Detail Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        lSaved = False

        nPayableDetId = 0

        lDClick = False
        lNewRec = False
        lAddErr = False
        nPayableDetId = 0
        Call LoadVendorDefaults()
        Call LoadTaxDefaultValues()
        Call BtnSet(False)
        Call OpenPayDetDb()
        DbGPayDet.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGPayDet)
        C1SpellCheck.SetActiveSpellChecking(TxtDescript, True)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Requires write access to AP maintenance; without it nothing happens.
        If Not SysFunc.ScrAccess(SysVar.AP_MAINTENANCE, "W") Then Exit Sub
        Call BtnSet(True)
        lNewRec = True
        lAddErr = False
        ' With lNewRec set this clears the panel to a blank line; the id is assigned only when the
        ' line is saved.
        Call LoadPayableDetRec()
        TxtDescript.Focus()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Reloads the stored line for nPayableDetId and discards the panel edits; a cancelled add
        ' returns to the line shown before Add.
        lNewRec = False
        Call LoadPayableDetRec()
        Call BtnSet(False)
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        lNewRec = False
        If DbGPayDet.Bookmark < 0 Then Exit Sub
        If Not SysFunc.ScrAccess(SysVar.AP_MAINTENANCE, "W") Then Exit Sub
        If MsgBox("Delete Payables Detail Line Selected?", MsgBoxStyle.YesNo, "Delete Payables Detail Record") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim nCode As Long
        ' The id is read from column 0 of the selected grid row, not from nPayableDetId.
        nCode = Val(DbGPayDet(DbGPayDet.Bookmark, 0).ToString)

        DBFOpen.DeleteInt64RecordFromTable("PAYABLEDET", "PAYABLEDETID", nCode)
        ' The header is re-summed before the grid is re-queried, so the invoice total already
        ' reflects the deletion.
        Call PostPayableRec()
        Call OpenPayDetDb()

        ' After the re-query the selection is the first remaining row, or a blank panel when no
        ' lines remain.
        If DbGPayDet.Bookmark < 0 Then
            nPayableDetId = 0
            Call LoadPayableDetRec()
        Else
            nPayableDetId = Val(DbGPayDet(DbGPayDet.Bookmark, 0).ToString)
            Call LoadPayableDetRec()
        End If
        MsgBox("Payable Detail Record Deleted!", MsgBoxStyle.Critical, "Delete Payable Detail Record")
    End Sub

    ''' <summary>
    ''' Returns at once on an empty grid or in VIEW mode, including when Enter or a double click on
    ''' the grid calls this handler.
    ''' </summary>
    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        'Edit Start
        If DbGPayDet.Bookmark < 0 OrElse cMode = "VIEW" Then Exit Sub
        nPayableDetId = Val(DbGPayDet(DbGPayDet.Bookmark, 0).ToString)
        If Not SysFunc.ScrAccess(SysVar.AP_MAINTENANCE, "W") Then Exit Sub
        lNewRec = False
        lAddErr = False
        Call LoadPayableDetRec()
        Call BtnSet(True)
        TxtDescript.Focus()
    End Sub
    ''' <summary>
    ''' nAdjId holds the adjustment id of the last loaded line that had one; the button is visible
    ''' only while such a line is shown.
    ''' </summary>
    Private Sub BtnDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDetail.Click
        If nAdjId > 0 Then
            Dim NewForm As PayablePartInAdj
            NewForm = New PayablePartInAdj(nAdjId) 'Call System adjustment By passing value to Option Parameters when opening
            NewForm.ShowDialog(Me)
            NewForm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' When the form is shown as a dialog, setting DialogResult closes it; OK means at least one
    ''' line was saved in this session, and deletions alone leave it No.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        If Not lSaved Then
            Me.DialogResult = DialogResult.No
        Else
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Writes the panel to PAYABLEDET, either as a new row or as an update of the found and locked
    ''' current row. It then re-sums the header, re-queries the grid and reselects the saved line.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nId As Long

        nId = nPayableDetId
        If lNewRec = True Then
            'Autoincrement next available number in table
            nId = SysFunc.ReturnNextInt64Id("PAYABLEDET", "PAYABLEDETID")
            TAPDETTable.Insert()
            TAPDETTable.PutInt64("PayableId", nPayId)
            TAPDETTable.PutInt64("PayableDetId", nId)
            nPayableDetId = nId
        Else
            ' An existing line must be found and locked before any field is written; either
            ' failure leaves the record untouched and the form in edit state.
            If Not TAPDETTable.Find("PAYABLEDETID:" & nPayableDetId, "PAYABLEDET_PAYABLEDETID", False, False) Then
                MsgBox("Payable Detail Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Payable Detail Record")
                Exit Sub
            Else
                If Not DBFOpen.LockRecord(TAPDETTable, "Payable Detail Record") Then
                    MsgBox("Payable Detail record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Payable Detail Record")
                    Exit Sub
                End If
            End If
        End If


        TAPDETTable.PutString("Descript", TxtDescript.Text.ToString.Trim)
        TAPDETTable.PutDouble("Amount", C1NAmount.Value)
        TAPDETTable.PutDouble("Levy", C1NLevy.Value)
        TAPDETTable.PutDouble("SubTot", C1NSubTot.Value)
        TAPDETTable.PutDouble("Discount", C1NDisCount.Value)
        TAPDETTable.PutDouble("Freight", C1NFreight.Value)
        TAPDETTable.PutDouble("Total", C1NTotal.Value)
        TAPDETTable.PutDouble("Gst", C1NGST.Value)
        TAPDETTable.PutDouble("Pst", C1NPst.Value)
        TAPDETTable.PutDouble("OtherAmt", C1NOtherAmt.Value)
        TAPDETTable.PutDouble("Qty", C1NQty.Value)
        TAPDETTable.PutDouble("Each", C1NEach.Value)
        TAPDETTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TAPDETTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        TAPDETTable.PutBoolean("CalcTax", ChkCalcTax.Checked)
        TAPDETTable.PutString("ApCode", cApCode.ToString)
        TAPDETTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        ' Records who changed the line and when; LoadPayableDetRec shows both in LblChg.
        TAPDETTable.PutDateTime("ChgDate", Now)
        TAPDETTable.Post()
        TAPDETTable.Unlock(TAPDETTable.CurrentRow.RowId)

        lSaved = True

        ' Captured here because OpenPayDetDb below resets nPayableDetId to the first grid row.
        Dim nCurrId As Long = nPayableDetId
        Call PostPayableRec()

        Call BtnSet(False)
        lNewRec = False
        Call OpenPayDetDb()
        ' Moves the grid back to the line just saved, which for a new line sits where its
        ' PAYABLEDETID falls in the order.
        Call HighlightRec(nCurrId)
    End Sub

    ''' <summary>
    ''' After a sort or filter the current row may be a different line, so the panel is reloaded
    ''' from it, or cleared when the filter leaves no rows.
    ''' </summary>
    Private Sub DbGPayDet_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPayDet.AfterSort
        If DbGPayDet.Bookmark < 0 Then
            nPayableDetId = 0
            Call LoadPayableDetRec()
        Else
            nPayableDetId = Val(DbGPayDet(DbGPayDet.Bookmark, 0).ToString)
            Call LoadPayableDetRec()
        End If
    End Sub
    Private Sub DbGPayDet_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPayDet.AfterFilter
        If DbGPayDet.Bookmark < 0 Then
            nPayableDetId = 0
            Call LoadPayableDetRec()
        Else
            nPayableDetId = Val(DbGPayDet(DbGPayDet.Bookmark, 0).ToString)
            Call LoadPayableDetRec()
        End If
    End Sub

    Private Sub DbGPayDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPayDet.DoubleClick
        ' lDClick is cleared here, so each double click needs a fresh MouseUp over grid data to
        ' start an edit.
        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGPayDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGPayDet.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter on the grid edits the selected line, subject to the checks in BtnEdit_Click.
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGPayDet_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGPayDet.MouseUp
        If DbGPayDet.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads the panel only when the row changes; moving between columns of the same row does not
    ''' reload it.
    ''' </summary>
    Private Sub DbGPayDet_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGPayDet.RowColChange
        Dim nLastRow As Integer
        Dim nCurrRow As Integer

        nLastRow = e.LastRow

        nCurrRow = DbGPayDet.Row

        If DbGPayDet.Bookmark < 0 Then
            nPayableDetId = 0
            Call LoadPayableDetRec()
        Else
            If nCurrRow <> nLastRow Then
                nPayableDetId = Val(DbGPayDet(DbGPayDet.Bookmark, 0).ToString)
                Call LoadPayableDetRec()
            End If

        End If
    End Sub
    Private Sub DbGPayDet_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPayDet.FormatText
        ' Column 0 is displayed as the 1-based row number, for example 3 on the third row, instead
        ' of its stored value.
        If e.ColIndex = 0 Then
            e.Value = e.Row + 1
        End If
    End Sub
    ''' <summary>
    ''' Circular search for the row whose column 0 matches nCode. It starts at the row after the
    ''' current one and wraps around. With 5 rows and current row 3 it checks 4, 0, 1, 2. If nothing
    ''' matches it ends back on row 3, so the selection stays put.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nCols As Integer
        Dim nSearchRow As Integer
        Dim nFirstRow As Integer = DbGPayDet.Row
        nCols = DbGPayDet.Splits(0).Rows.Count
        ' The check on nCols keeps Mod from dividing by zero when the grid has no rows.
        If nCols > 0 Then
            nSearchRow = (DbGPayDet.Row + 1) Mod nCols
            While nSearchRow <> nFirstRow
                If CLng(Val(DbGPayDet(nSearchRow, 0))) = nCode Then
                    Exit While
                End If
                nSearchRow = (nSearchRow + 1) Mod nCols
            End While
            DbGPayDet.Row = nSearchRow
        End If
    End Sub


    ''' <summary>
    ''' Each entry field recomputes the line when it is validated, so a value typed into Amount,
    ''' SubTot or Total is replaced by the computed one; typed GST and PST survive only while
    ''' ChkCalcTax is checked.
    ''' </summary>
    Private Sub C1NAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NAmount.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NEach_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NEach.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NFreight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NFreight.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NGST_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NGST.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NOtherAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NOtherAmt.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NPst_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPst.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NQty.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NSubTot_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NSubTot.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NTotal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NTotal.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Toggling a charge box recomputes the line at once, including when LoadPayableDetRec sets the
    ''' box.
    ''' </summary>
    Private Sub ChkChgPst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgGst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgGst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub C1NLevy_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NLevy.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NDisCount_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NDisCount.Validating
        CalcTaxes()
    End Sub
End Class
