' Edits the labour lines of one invoice: a grid lists the invoice's INVLAB rows, and a panel shows
' the selected line and works out its price and taxes. InvLab_Load reads the invoice header and
' customer (CheckPstStat), then the tax settings for the invoice date (LoadTaxDefaultValues),
' binds the grid (OpenDatabases) and fills the panel (LoadInvLabRec); the order matters because
' the tax rates depend on that date. Edits pass through the Validating and CheckedChanged handlers
' into CalcTaxes, which shares nOldHours, nOldRate, lUserPst and the tax settings with them and
' does nothing while lCalc is False. BtnSave writes the panel to TInvLabTable, recomputes invoice
' totals through PostTots and rebinds the grid. Option Compare Text makes string = and <>
' comparisons in this file ignore case.
Option Compare Text
Public Class InvLab
    ''' <summary>
    ''' Invoice whose labour lines are shown; every query, new row and totals call in the form is
    ''' keyed on it.
    ''' </summary>
    Dim nInvoice As Long
    ''' <summary>
    ''' Detail id of the line in the panel, read from grid column 4; 0 is used when the grid has no
    ''' current row.
    ''' </summary>
    Dim nDetId As Long
    ''' <summary>
    ''' True while the panel holds a line being added; LoadInvLabRec then fills blank defaults, and
    ''' BtnSave inserts a row instead of updating one.
    ''' </summary>
    Dim lNewRec As Boolean
    ''' <summary>
    ''' Fleet flag, first read from the invoice header and then replaced by the customer record's;
    ''' it picks fleet rates and the fleet GST and PST defaults.
    ''' </summary>
    Dim lFleet As Boolean
    Dim dsInvLab As DataSet
    ''' <summary>
    ''' Set by DbGInvLab_MouseUp only when the pointer was over data cells, so a double click on
    ''' headers or scroll bars does not open a line for editing.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Invoice-level PST setting; new lines start with it, and a labour code can tick PST only when
    ''' it is True.
    ''' </summary>
    Dim lInvPst As Boolean
    ''' <summary>
    ''' True once a key is pressed in the taxable amount box; PstSetAmount and CalcTaxes then keep
    ''' that amount as typed instead of deriving it from hours and rate.
    ''' </summary>
    Dim lUserPst As Boolean
    Dim lColChg As Boolean
    ''' <summary>
    ''' True only while InvLab_Load runs, so row events raised as the grid is bound do not reload
    ''' the panel.
    ''' </summary>
    Dim lFirstTime As Boolean
    ''' <summary>
    ''' Turned off by BtnSave while the grid is rebound, which keeps RowColChange, AfterSort and
    ''' AfterFilter from reloading the panel during the rebind.
    ''' </summary>
    Dim lDisplay As Boolean
    ''' <summary>
    ''' Gate for CalcTaxes; loaders set it False while they fill controls, so the CheckedChanged and
    ''' Validating handlers fired by those assignments compute nothing.
    ''' </summary>
    Dim lCalc As Boolean
    ''' <summary>
    ''' Mode given by the caller; "VIEW" hides add, edit and delete, locks the inputs and skips the
    ''' totals window.
    ''' </summary>
    Dim cMode As String
    Dim cOldLabNo As String
    ''' <summary>
    ''' "Labor" or "Labour", chosen in InvLab_Load from SysFunc.RetIsItUS and used in captions,
    ''' tooltips and messages.
    ''' </summary>
    Dim cLabSpell As String
    ''' <summary>
    ''' Invoice discount as a fraction; CheckPstStat turns a stored 10 into 0.10.
    ''' </summary>
    Dim nDisPer As Double
    Dim nTotBill As Double
    ''' <summary>
    ''' Customer hourly rate, fleet or regular; when above 0 it fills a missing rate and makes the
    ''' rate list show the customer's rates.
    ''' </summary>
    Dim nCustLabRate As Double
    ''' <summary>
    ''' Invoice date; LoadTaxDefaultValues picks the old or current GST and PST rate by it, and
    ''' BtnSave stores it with each line.
    ''' </summary>
    Dim dInvoiceDate As Date
    ''' <summary>
    ''' Customer's fleet GST flag, used only for fleet customers as the default state of the GST
    ''' box.
    ''' </summary>
    Dim lFleetGST As Boolean
    Dim lFleetPST As Boolean
    ''' <summary>
    ''' Set from IsItIxsator in InvLab_Load; it changes where Enter moves focus in InvLab_KeyDown.
    ''' </summary>
    Dim lIxsator As Boolean
    ''' <summary>
    ''' Hours and rate (next field) at the last CalcTaxes, or as loaded from the saved line.
    ''' Comparing with them shows whether hours or rate changed, and nOldHours is the divisor when
    ''' the taxable amount is rescaled.
    ''' </summary>
    Dim nOldHours As Double
    Dim nOldRate As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Opens the form for one invoice; the mode is trimmed and upper-cased, so " view" and "VIEW"
    ''' both select view mode.
    ''' </summary>
    Friend Sub New(ByVal nInv As Long, ByVal cM As String)
        Me.New()
        nInvoice = nInv
        cMode = cM.ToString().Trim().ToUpper()
    End Sub
    ''' <summary>
    ''' Opens the LookLab browser seeded with the current code. The chosen code comes back through
    ''' SysVar.iStrData, which is reset before the dialog opens; on any result but OK the box keeps
    ''' its text.
    ''' </summary>
    Private Sub LookLabNo()
        SysVar.iStrData = " "
        Dim fTmp As New LookLab(TxtLabNo.Text.ToString())
        If fTmp.ShowDialog() = DialogResult.OK Then
            TxtLabNo.Text = SysVar.iStrData.ToString()
        End If
        fTmp.Dispose()
    End Sub
    ''' <summary>
    ''' Totals window opened by InvLab_Load outside VIEW mode; PostTots replaces it after each
    ''' change and FormClosing disposes it.
    ''' </summary>
    Dim fInvTot As Form
    ''' <summary>
    ''' Recomputes the invoice totals through SysFunc.TotalInvoiceDetailRecords, then, outside VIEW
    ''' mode, closes the open totals window and opens a new InvTot so the new figures show. It needs
    ''' fInvTot to exist already, which InvLab_Load provides outside VIEW mode, and it always
    ''' returns True.
    ''' </summary>
    Private Function PostTots() As Boolean
        SysFunc.TotalInvoiceDetailRecords(nInvoice)
        If cMode.ToString() = "VIEW" Then
            'do nothing      
        Else
            fInvTot.Dispose()
            fInvTot = New InvTot(nInvoice)
            fInvTot.Show()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sets the taxable amount to hours times rate, e.g. 2.5 x 80.00 = 200.00. It runs before
    ''' CalcTaxes when hours or rate is validated, and acts only on a new rate: a typed taxable
    ''' amount, or the code's or the picked rate's, is kept, and CalcTaxes rescales it for new hours.
    ''' </summary>
    Private Sub PstSetAmount()
        Dim nPstAmt As Double
        If lUserPst = True Or C1NEach.Value = nOldRate Then Exit Sub
        nPstAmt = C1NHours.Value * C1NEach.Value
        C1NPstAmt.Value = Math.Round(nPstAmt, 2)
    End Sub

    ''' <summary>
    ''' Other-tax settings from SYSVALUE: nCalOTaxN is an amount per hour and nCalOPerN a percent;
    ''' LoadTaxDefaultValues leaves at most one of each pair non-zero.
    ''' </summary>
    Dim nCalOTax1, nCalOTax2, nCalOTax3, nCalOTax4 As Double
    Dim nCalOPer1, nCalOPer2, nCalOPer3, nCalOPer4 As Double    'Other tax percents - charged on the price instead
    ''' <summary>
    ''' Whether GST (lEHFGst) or PST (lEHFPst) is also charged on each other tax; CalcTaxes adds
    ''' that other tax times the rate when its flag is set.
    ''' </summary>
    Dim lEHFGstTax1, lEHFGstTax2, lEHFGstTax3, lEHFGstTax4 As Boolean
    Dim lEHFPstTax1, lEHFPstTax2, lEHFPstTax3, lEHFPstTax4 As Boolean
    ''' <summary>
    ''' GST and PST rates for the invoice date, used as plain multipliers, so a stored 0.05 charges
    ''' 5 percent.
    ''' </summary>
    Dim nGstPer As Double
    Dim nPstPer As Double
    ''' <summary>
    ''' When True, saving a new line opens the employee hours window for it straight away.
    ''' </summary>
    Dim lOpenHours As Boolean
    ''' <summary>
    ''' Clears the tax settings, then reads them from SYSVALUE. It must run after CheckPstStat,
    ''' which sets dInvoiceDate, because the GST and PST rates are picked by that date. With several
    ''' SYSVALUE rows the last one wins; with none, as after Cancel, every setting stays at its
    ''' cleared value.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()
        nCalOTax1 = 0.00
        nCalOTax2 = 0.00
        nCalOTax3 = 0.00
        nCalOTax4 = 0.00
        nCalOPer1 = 0.00
        nCalOPer2 = 0.00
        nCalOPer3 = 0.00
        nCalOPer4 = 0.00
        lEHFGstTax1 = False
        lEHFGstTax2 = False
        lEHFGstTax3 = False
        lEHFGstTax4 = False
        lEHFPstTax1 = False
        lEHFPstTax2 = False
        lEHFPstTax3 = False
        lEHFPstTax4 = False
        nGstPer = 0.00
        nPstPer = 0.00
        lOpenHours = False

        Dim lFd As Boolean = True
        Dim dsHead As New DataSet
        Dim cmdHead As VistaDB.Provider.VistaDBDataAdapter
        Dim [cStr] As String
        Dim i As Integer

        [cStr] = "SELECT OTHERTAX1AMT, OTHERTAX2AMT, OTHERTAX3AMT, OTHERTAX4AMT, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, "
        [cStr] = [cStr] + "PSTONTAX1, PSTONTAX2, PSTONTAX3, PSTONTAX4, GSTONTAX1, GSTONTAX2, GSTONTAX3, GSTONTAX4, OPENHOURS FROM SYSVALUE"
        ' This loop and the other query loops in the form retry until the fill succeeds or the
        ' user cancels, showing the error each time. On Cancel the code after runs on no rows.
        While lFd
            Try
                cmdHead = New VistaDB.Provider.VistaDBDataAdapter()
                With cmdHead
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand([cStr].ToString, SysVar.TConn)
                    .Fill(dsHead, "SYSVALUE")
                    lFd = False
                    .Dispose()
                End With
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFd = False
                    If Not dsHead.Tables.Contains("SYSVALUE") Then dsHead.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        For i = 0 To dsHead.Tables("SYSVALUE").Rows.Count - 1
            If dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX1AMT") > 0 Then nCalOTax1 = dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX1AMT")
            ' A percent wins over an amount per hour: if both are set, the amount is zeroed, so
            ' AMT 2.00 with percent 0.03 leaves nCalOTax1 at 0 and nCalOPer1 at 0.03. The same
            ' rule holds for the other three.
            If dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX1") > 0 Then nCalOTax1 = 0.00 : nCalOPer1 = dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX1")

            If dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX2AMT") > 0 Then nCalOTax2 = dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX2AMT")
            If dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX2") > 0 Then nCalOTax2 = 0.00 : nCalOPer2 = dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX2")

            If dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX3AMT") > 0 Then nCalOTax3 = dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX3AMT")
            If dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX3") > 0 Then nCalOTax3 = 0.00 : nCalOPer3 = dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX3")

            If dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX4AMT") > 0 Then nCalOTax4 = dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX4AMT")
            If dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX4") > 0 Then nCalOTax4 = 0.00 : nCalOPer4 = dsHead.Tables("SYSVALUE").Rows(i)("OTHERTAX4")

            ' An invoice dated on or after GSTDATE gets GSTRATE, an earlier one OLDGSTRATE,
            ' comparing dates only; with no GSTDATE, GSTRATE is used. PST below follows the same
            ' rule with PSTDATE.
            If IsDBNull(dsHead.Tables("SYSVALUE").Rows(i)("GSTDATE")) = False Then
                If dInvoiceDate.Date >= CDate(dsHead.Tables("SYSVALUE").Rows(i)("GSTDATE")).Date Then
                    nGstPer = dsHead.Tables("SYSVALUE").Rows(i)("GSTRATE")
                Else
                    nGstPer = dsHead.Tables("SYSVALUE").Rows(i)("OLDGSTRATE")
                End If
            Else
                nGstPer = dsHead.Tables("SYSVALUE").Rows(i)("GSTRATE")
            End If
            If IsDBNull(dsHead.Tables("SYSVALUE").Rows(i)("PSTDATE")) = False Then
                If dInvoiceDate.Date >= CDate(dsHead.Tables("SYSVALUE").Rows(i)("PSTDATE")).Date Then
                    nPstPer = dsHead.Tables("SYSVALUE").Rows(i)("PSTRATE")
                Else
                    nPstPer = dsHead.Tables("SYSVALUE").Rows(i)("OLDPSTRATE")
                End If
            Else
                nPstPer = dsHead.Tables("SYSVALUE").Rows(i)("PSTRATE")
            End If
            ' These flags are assigned straight from the row, so the columns must hold values; a
            ' null cannot convert to Boolean and would throw.
            lEHFPstTax1 = dsHead.Tables("SYSVALUE").Rows(i)("PSTONTAX1")
            lEHFPstTax2 = dsHead.Tables("SYSVALUE").Rows(i)("PSTONTAX2")
            lEHFPstTax3 = dsHead.Tables("SYSVALUE").Rows(i)("PSTONTAX3")
            lEHFPstTax4 = dsHead.Tables("SYSVALUE").Rows(i)("PSTONTAX4")
            lEHFGstTax1 = dsHead.Tables("SYSVALUE").Rows(i)("GSTONTAX1")
            lEHFGstTax2 = dsHead.Tables("SYSVALUE").Rows(i)("GSTONTAX2")
            lEHFGstTax3 = dsHead.Tables("SYSVALUE").Rows(i)("GSTONTAX3")
            lEHFGstTax4 = dsHead.Tables("SYSVALUE").Rows(i)("GSTONTAX4")
            lOpenHours = dsHead.Tables("SYSVALUE").Rows(i)("OPENHOURS")
        Next
        dsHead.Dispose()
    End Sub

    ''' <summary>
    ''' Recomputes price, taxable amount, the four other taxes, GST, PST and line total from the
    ''' panel's inputs and writes them back. With hours it works per hour; with zero hours the rate
    ''' is a flat price. Each amount is rounded to cents before the line total adds them, so the
    ''' total equals the sum of the shown figures.
    ''' </summary>
    Private Sub CalcTaxes()
        Dim nDisAmt As Double = 0.00
        Dim nPrice, nTaxable As Double
        Dim nCalOThrTax1, nCalOThrTax2, nCalOThrTax3, nCalOThrTax4 As Double
        nCalOThrTax1 = 0.00
        nCalOThrTax2 = 0.00
        nCalOThrTax3 = 0.00
        nCalOThrTax4 = 0.00
        Dim nGrossTaxable As Double
        Dim nGstAmount As Double
        Dim nPstAmount As Double = 0.00
        Dim nPstPerDel As Double

        If lCalc Then
            ' Non-zero hours: the price is hours times rate, e.g. 2.5 x 80.00 = 200.00.
            If C1NHours.Value <> 0 Then
                C1NPrice.Value = Math.Round(C1NHours.Value * C1NEach.Value, 2)
                If lUserPst = False Then
                    ' The taxable amount is rescaled here only when hours changed and it was
                    ' already set; a rate-only change is handled by PstSetAmount, which runs first
                    ' from the Validating handlers.
                    If C1NHours.Value <> nOldHours Or C1NEach.Value <> nOldRate Then
                        If C1NPstAmt.Value > 0 And C1NHours.Value <> nOldHours Then
                            If nOldHours <> 0 Then
                                ' Keeps the taxable share per hour: 150.00 taxable at 2.5 hours
                                ' becomes 150.00 / 2.5 x 3 = 180.00 when hours change to 3.
                                nTaxable = C1NPstAmt.Value / nOldHours
                                nTaxable = nTaxable * C1NHours.Value
                                C1NPstAmt.Value = Math.Round(nTaxable, 2)
                                nOldHours = C1NHours.Value
                            Else
                                ' With no earlier hours there is nothing to scale from, so the
                                ' whole hours x rate is taxable.
                                C1NPstAmt.Value = Math.Round(C1NHours.Value * C1NEach.Value, 2)
                                nOldHours = C1NHours.Value
                            End If
                        End If
                    End If
                    If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = Math.Round(C1NHours.Value * C1NEach.Value, 2)
                End If
                ' The taxable amount never exceeds the price, and a zero one means the whole price
                ' is taxable.
                If C1NPstAmt.Value > C1NPrice.Value Then
                    C1NPstAmt.Value = C1NPrice.Value
                End If
                If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value

                'Add Other Taxes if checked
                nTaxable = C1NPstAmt.Value
                nPrice = C1NPrice.Value
                nGrossTaxable = C1NPrice.Value

                ' The discount applies only when GetDiscountSettings enables it for labour. It
                ' lowers the GST base (the price) and the PST base (the taxable amount) by the
                ' same fraction: price 200.00 and taxable 150.00 at 0.10 give 180.00 and 135.00.
                If GetDiscountSettings("LABOUR") = True And nDisPer > 0.00 Then
                    nDisAmt = nGrossTaxable * nDisPer
                    nTaxable = nTaxable - (nTaxable * nDisPer)
                End If
                nGrossTaxable = nGrossTaxable - nDisAmt

                ' Other taxes are per-hour amounts from SYSVALUE times hours, e.g. 2.00 x 3 hours
                ' = 6.00, or a percent of the discounted price. Unchecked ones stay 0.
                If ChkChgOtherTax1.Checked = True Then nCalOThrTax1 = nCalOTax1 * C1NHours.Value + nCalOPer1 * nGrossTaxable
                If ChkChgOtherTax2.Checked = True Then nCalOThrTax2 = nCalOTax2 * C1NHours.Value + nCalOPer2 * nGrossTaxable
                If ChkChgOtherTax3.Checked = True Then nCalOThrTax3 = nCalOTax3 * C1NHours.Value + nCalOPer3 * nGrossTaxable
                If ChkChgOtherTax4.Checked = True Then nCalOThrTax4 = nCalOTax4 * C1NHours.Value + nCalOPer4 * nGrossTaxable

                ' GST is charged on the discounted price plus any other tax flagged for GST:
                ' 180.00 x 0.05 = 9.00, plus 6.00 x 0.05 = 0.30 for a flagged other tax, gives
                ' 9.30.
                If ChkChgGst.Checked = True Then
                    nPstPerDel = nGstPer
                    nGstAmount = nGrossTaxable * nPstPerDel
                    If lEHFGstTax1 = True Then nGstAmount = nGstAmount + (nCalOThrTax1 * nPstPerDel)
                    If lEHFGstTax2 = True Then nGstAmount = nGstAmount + (nCalOThrTax2 * nPstPerDel)
                    If lEHFGstTax3 = True Then nGstAmount = nGstAmount + (nCalOThrTax3 * nPstPerDel)
                    If lEHFGstTax4 = True Then nGstAmount = nGstAmount + (nCalOThrTax4 * nPstPerDel)
                End If
                nPstPerDel = nPstPer

                ' PST is charged on the discounted taxable amount, not on the price, plus any
                ' other tax flagged for PST.
                If ChkChgPst.Checked = True Then
                    nPstAmount = nTaxable * nPstPerDel
                    If lEHFPstTax1 = True Then nPstAmount = nPstAmount + (nCalOThrTax1 * nPstPerDel)
                    If lEHFPstTax2 = True Then nPstAmount = nPstAmount + (nCalOThrTax2 * nPstPerDel)
                    If lEHFPstTax3 = True Then nPstAmount = nPstAmount + (nCalOThrTax3 * nPstPerDel)
                    If lEHFPstTax4 = True Then nPstAmount = nPstAmount + (nCalOThrTax4 * nPstPerDel)
                Else
                    nPstAmount = 0.00
                End If

                ' With a zero discounted price no PST is charged, even when flagged other taxes
                ' would give some; GST is not cleared this way.
                If nGrossTaxable = 0.00 Then nPstAmount = 0.00

                nPstAmount = Math.Round(nPstAmount, 2)
                nGstAmount = Math.Round(nGstAmount, 2)
                nPrice = Math.Round(nPrice, 2)
                nCalOThrTax1 = Math.Round(nCalOThrTax1, 2)
                nCalOThrTax2 = Math.Round(nCalOThrTax2, 2)
                nCalOThrTax3 = Math.Round(nCalOThrTax3, 2)
                nCalOThrTax4 = Math.Round(nCalOThrTax4, 2)

                C1NPst.Value = nPstAmount
                C1NGST.Value = nGstAmount

                C1NOtherTax1.Value = nCalOThrTax1
                C1NOtherTax2.Value = nCalOThrTax2
                C1NOtherTax3.Value = nCalOThrTax3
                C1NOtherTax4.Value = nCalOThrTax4

                ' Price plus the four other taxes, PST and GST, all already rounded, e.g. 200.00 +
                ' 6.00 + 10.50 + 10.30 = 226.80.
                C1NLineTotal.Value = Math.Round(nPrice + nCalOThrTax1 + nCalOThrTax2 + nCalOThrTax3 + nCalOThrTax4 + nPstAmount + nGstAmount, 2)
                ' Records the inputs just used, so the next call and PstSetAmount can tell whether
                ' hours or rate changed.
                nOldRate = C1NEach.Value
                nOldHours = C1NHours.Value
            Else
                ' Zero hours: the rate is the whole price, so a rate of 75.00 prices the line at
                ' 75.00; the taxable clamp and default match the hours branch.
                C1NPrice.Value = C1NEach.Value
                If C1NPstAmt.Value > C1NPrice.Value Then
                    C1NPstAmt.Value = C1NPrice.Value
                End If
                If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value

                'Add Other Taxes if checked
                nTaxable = C1NPstAmt.Value
                nPrice = C1NPrice.Value
                nGrossTaxable = C1NPrice.Value

                If GetDiscountSettings("LABOUR") = True And nDisPer > 0.00 Then
                    nDisAmt = nGrossTaxable * nDisPer
                    nTaxable = nTaxable - (nTaxable * nDisPer)
                End If
                nGrossTaxable = nGrossTaxable - nDisAmt

                ' This branch runs only with zero hours, so every per-hour other tax computed here
                ' is 0; a percent one is charged on the discounted flat price.
                If ChkChgOtherTax1.Checked = True Then nCalOThrTax1 = nCalOTax1 * C1NHours.Value + nCalOPer1 * nGrossTaxable
                If ChkChgOtherTax2.Checked = True Then nCalOThrTax2 = nCalOTax1 * C1NHours.Value + nCalOPer2 * nGrossTaxable
                If ChkChgOtherTax3.Checked = True Then nCalOThrTax3 = nCalOTax3 * C1NHours.Value + nCalOPer3 * nGrossTaxable
                If ChkChgOtherTax4.Checked = True Then nCalOThrTax4 = nCalOTax4 * C1NHours.Value + nCalOPer4 * nGrossTaxable

                ' GST and PST follow the same rules as the hours branch, on the flat price.
                If ChkChgGst.Checked = True Then
                    nPstPerDel = nGstPer
                    nGstAmount = nGrossTaxable * nPstPerDel
                    If lEHFGstTax1 = True Then nGstAmount = nGstAmount + (nCalOThrTax1 * nPstPerDel)
                    If lEHFGstTax2 = True Then nGstAmount = nGstAmount + (nCalOThrTax2 * nPstPerDel)
                    If lEHFGstTax3 = True Then nGstAmount = nGstAmount + (nCalOThrTax3 * nPstPerDel)
                    If lEHFGstTax4 = True Then nGstAmount = nGstAmount + (nCalOThrTax4 * nPstPerDel)
                End If
                nPstPerDel = nPstPer

                If ChkChgPst.Checked = True Then
                    nPstAmount = nTaxable * nPstPerDel
                    If lEHFPstTax1 = True Then nPstAmount = nPstAmount + (nCalOThrTax1 * nPstPerDel)
                    If lEHFPstTax2 = True Then nPstAmount = nPstAmount + (nCalOThrTax2 * nPstPerDel)
                    If lEHFPstTax3 = True Then nPstAmount = nPstAmount + (nCalOThrTax3 * nPstPerDel)
                    If lEHFPstTax4 = True Then nPstAmount = nPstAmount + (nCalOThrTax4 * nPstPerDel)
                Else
                    nPstAmount = 0.00
                End If

                If nGrossTaxable = 0.00 Then nPstAmount = 0.00

                nPstAmount = Math.Round(nPstAmount, 2)
                nGstAmount = Math.Round(nGstAmount, 2)
                nPrice = Math.Round(nPrice, 2)
                nCalOThrTax1 = Math.Round(nCalOThrTax1, 2)
                nCalOThrTax2 = Math.Round(nCalOThrTax2, 2)
                nCalOThrTax3 = Math.Round(nCalOThrTax3, 2)
                nCalOThrTax4 = Math.Round(nCalOThrTax4, 2)

                C1NPst.Value = nPstAmount
                C1NGST.Value = nGstAmount
                C1NOtherTax1.Value = nCalOThrTax1
                C1NOtherTax2.Value = nCalOThrTax2
                C1NOtherTax3.Value = nCalOThrTax3
                C1NOtherTax4.Value = nCalOThrTax4

                C1NLineTotal.Value = Math.Round(nPrice + nCalOThrTax1 + nCalOThrTax2 + nCalOThrTax3 + nCalOThrTax4 + nPstAmount + nGstAmount, 2)
                nOldRate = C1NEach.Value
                nOldHours = C1NHours.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Invoice SUPYN flag; when False the shop-supplies box is unticked and disabled on every line.
    ''' </summary>
    Dim lShopSupplies As Boolean
    ''' <summary>
    ''' Reloads the invoice-level state from INVOICE and CUSTOMER and rebuilds the rate list. lCalc
    ''' is off while it runs and always True when it returns, even if the caller had it False. A
    ''' missing invoice row leaves the reset values, and an empty customer id skips the customer
    ''' query, so the list falls back to the SYSVALUE defaults.
    ''' </summary>
    Private Sub CheckPstStat()
        Dim cCustId As String
        Dim [cStr] As String
        Dim lFd As Boolean
        Dim i As Integer
        Dim ds As DataSet
        Dim cmd As VistaDB.Provider.VistaDBDataAdapter

        lCalc = False
        dInvoiceDate = CDate("MARCH 1, 1980")
        nCustLabRate = 0.00
        lInvPst = False
        lFleet = False
        lFleetGST = False
        lFleetPST = False
        lShopSupplies = False
        nDisPer = 0.00
        cCustId = ""

        ds = New DataSet
        lFd = True
        [cStr] = "SELECT INVOICE, CUST_ID, INVDATE, DISPPER, CHGPST, FLEETCUST, SUPYN FROM INVOICE WHERE INVOICE = " & nInvoice
        While lFd
            Try
                cmd = New VistaDB.Provider.VistaDBDataAdapter()
                With cmd
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand([cStr].ToString, SysVar.TConn)
                    .Fill(ds, "INVOICE")
                    lFd = False
                    .Dispose()
                End With
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Header Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFd = False
                    If Not ds.Tables.Contains("INVOICE") Then ds.Tables.Add("INVOICE")
                End If
            End Try
        End While
        For i = 0 To ds.Tables("INVOICE").Rows.Count - 1
            If IsDBNull(ds.Tables("INVOICE").Rows(i)("INVDATE")) = False Then
                dInvoiceDate = CDate(ds.Tables("INVOICE").Rows(i)("INVDATE")).Date
            Else
                ' A header without a date is priced as of today.
                dInvoiceDate = Now.Date
            End If
            lInvPst = ds.Tables("INVOICE").Rows(i)("CHGPST")
            lFleet = ds.Tables("INVOICE").Rows(i)("FLEETCUST")
            lShopSupplies = ds.Tables("INVOICE").Rows(i)("SUPYN")
            cCustId = (ds.Tables("INVOICE").Rows(i)("CUST_ID")).ToString().Trim()
            nDisPer = ds.Tables("INVOICE").Rows(i)("DISPPER")
            ' Values of 1 or more are taken as percents: 10 becomes 0.10, while 0.10 is kept as it
            ' is.
            If nDisPer >= 1.00 Then nDisPer /= 100.00
        Next
        ds.Dispose()


        If cCustId.ToString().Trim().Length > 0 Then
            ' Keys are matched padded to 20 characters with FillInSpace, as in every CUSTOMER and
            ' LABOUR lookup in this form.
            cCustId = FillInSpace(cCustId.ToString, 20)
            ds = New DataSet
            lFd = True
            [cStr] = "SELECT CUST_ID, FLEETCUST, FLEETGST, FLEETPST, LABRATE, FLEETLABRATE FROM CUSTOMER WHERE CUST_ID = @CUSTID"
            While lFd
                Try
                    cmd = New VistaDB.Provider.VistaDBDataAdapter()
                    With cmd
                        .SelectCommand = New VistaDB.Provider.VistaDBCommand([cStr].ToString, SysVar.TConn)
                        .SelectCommand.Parameters.AddWithValue("@CUSTID", cCustId.ToString)
                        .Fill(ds, "CUSTOMER")
                        lFd = False
                        .Dispose()
                    End With
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lFd = False
                        If Not ds.Tables.Contains("CUSTOMER") Then ds.Tables.Add("CUSTOMER")
                    End If
                End Try
            End While
            For i = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
                ' The customer record's fleet flag replaces the header's; fleet customers get the
                ' fleet rate and the fleet GST and PST defaults, others the regular rate.
                lFleet = ds.Tables("CUSTOMER").Rows(i)("FLEETCUST")
                If lFleet = True Then
                    nCustLabRate = ds.Tables("CUSTOMER").Rows(i)("FLEETLABRATE")
                    lFleetGST = ds.Tables("CUSTOMER").Rows(i)("FLEETGST")
                    lFleetPST = ds.Tables("CUSTOMER").Rows(i)("FLEETPST")
                Else
                    nCustLabRate = ds.Tables("CUSTOMER").Rows(i)("LABRATE")
                End If
            Next
            ds.Dispose()
        End If
        ' A customer with a rate gets the customer's rate list; otherwise the list shows the
        ' SYSVALUE defaults.
        If nCustLabRate > 0 Then
            AddItemToPriceList("CUSTOMER", cCustId.ToString)
        Else
            AddItemToPriceList("DEFAULT", "")
        End If
        lCalc = True
    End Sub

    ''' <summary>
    ''' Reloads every INVLAB row of the invoice, ordered by DETID, into a new dsInvLab and binds the
    ''' grid to it; callers read the current line's id from grid column 4 afterwards. On Cancel
    ''' after an error the grid is not rebound.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lFd As Boolean = True
        Dim [cStr] As String

        [cStr] = "DETID, INVOICE, DESCRIPT, LABNO, EACH, LINETOTAL, HOURS"
        While lFd
            Try
                Dim cmd As VistaDB.Provider.VistaDBDataAdapter
                cmd = New VistaDB.Provider.VistaDBDataAdapter
                cmd.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT " & [cStr].ToString & " FROM INVLAB WHERE " _
                    & " INVOICE = " & nInvoice & " ORDER BY " _
                    & " DETID", SysVar.TConn)
                With cmd
                    dsInvLab = New DataSet
                    .Fill(dsInvLab, "INVLAB")
                    DbGInvLab.SetDataBinding(dsInvLab, "INVLAB", True)
                    lFd = False
                    .Dispose()
                End With
            Catch ex As Exception
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Detail - " & cLabSpell.ToString & " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFd = False
                End If
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Fills the C1LPrice drop list with up to four hourly rates (regular, 2nd, 3rd and fleet) from
    ''' the customer, the labour code or the SYSVALUE defaults, as cWhich says. Each row holds the
    ''' rate, a label and the taxable amount per hour; only a labour code has its own taxable
    ''' amounts, the other sources repeat the rate. Any other cWhich leaves only the titles.
    ''' </summary>
    Private Sub AddItemToPriceList(ByVal cWhich As String, ByVal cId As String)
        Dim nPrice1, nPrice2, nPrice3, nPriceFleet As Double
        Dim nPrice1P, nPrice2P, nPrice3P, nPriceFleetP As Double
        Dim i As Integer


        nPrice1 = 0.00
        nPrice2 = 0.00
        nPrice3 = 0.00
        nPriceFleet = 0.00
        nPrice1P = 0.00
        nPrice2P = 0.00
        nPrice3P = 0.00
        nPriceFleetP = 0.00

        C1LPrice.ClearItems()
        C1LPrice.AddItemTitles("PER HOUR; APPLIES TO;TAXABLE")
        C1LPrice.Splits(0).DisplayColumns(0).Width = 80
        C1LPrice.Splits(0).DisplayColumns(1).Width = 160
        C1LPrice.Splits(0).DisplayColumns(2).Width = 75
        Select Case cWhich.ToString().Trim()
            Case "CUSTOMER"
                cId = FillInSpace(cId.ToString, 20)
                Dim lfd As Boolean = True
                Dim ds As DataSet
                Dim [cStr] As String
                ds = New DataSet
                [cStr] = "SELECT CUST_ID, LABRATE, LABRATE2, LABRATE3, FLEETLABRATE FROM CUSTOMER WHERE CUST_ID = @CUSTID"
                While lfd
                    Try
                        Dim cmd As New VistaDB.Provider.VistaDBDataAdapter
                        With cmd
                            .SelectCommand = New VistaDB.Provider.VistaDBCommand([cStr].ToString, SysVar.TConn)
                            .SelectCommand.Parameters.AddWithValue("@CUSTID", cId.ToString)
                            .Fill(ds, "CUSTOMER")
                            lfd = False
                            .Dispose()
                        End With
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lfd = False
                            If Not ds.Tables.Contains("CUSTOMER") Then ds.Tables.Add("CUSTOMER")
                        End If
                    End Try
                End While
                For i = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
                    nPrice1 = ds.Tables("CUSTOMER").Rows(i)("LABRATE")
                    nPrice2 = ds.Tables("CUSTOMER").Rows(i)("LABRATE2")
                    nPrice3 = ds.Tables("CUSTOMER").Rows(i)("LABRATE3")
                    nPriceFleet = ds.Tables("CUSTOMER").Rows(i)("FLEETLABRATE")
                Next
                ds.Dispose()
                nPrice1P = nPrice1
                nPrice2P = nPrice2
                nPrice3P = nPrice3
                nPriceFleetP = nPriceFleet
            Case "LABOUR"
                cId = FillInSpace(cId.ToString, 20)
                Dim lfd As Boolean = True
                Dim ds As DataSet
                Dim [cStr] As String
                ds = New DataSet
                [cStr] = "SELECT LABNO, PRICE, PRICE2, PRICE3, FLEETPRICE, PSTAMT, PSTAMT2, PSTAMT3, FLEETPSTAMT FROM LABOUR WHERE LABNO = @LABNO"
                While lfd
                    Try
                        Dim cmd As New VistaDB.Provider.VistaDBDataAdapter
                        With cmd
                            .SelectCommand = New VistaDB.Provider.VistaDBCommand([cStr].ToString, SysVar.TConn)
                            .SelectCommand.Parameters.AddWithValue("@LABNO", cId.ToString)
                            .Fill(ds, "LABOUR")
                            lfd = False
                            .Dispose()
                        End With
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lfd = False
                            If Not ds.Tables.Contains("LABOUR") Then ds.Tables.Add("LABOUR")
                        End If
                    End Try
                End While
                For i = 0 To ds.Tables("LABOUR").Rows.Count - 1
                    nPrice1 = ds.Tables("LABOUR").Rows(i)("PRICE")
                    nPrice2 = ds.Tables("LABOUR").Rows(i)("PRICE2")
                    nPrice3 = ds.Tables("LABOUR").Rows(i)("PRICE3")
                    nPriceFleet = ds.Tables("LABOUR").Rows(i)("FLEETPRICE")
                    nPrice1P = ds.Tables("LABOUR").Rows(i)("PSTAMT")
                    nPrice2P = ds.Tables("LABOUR").Rows(i)("PSTAMT2")
                    nPrice3P = ds.Tables("LABOUR").Rows(i)("PSTAMT3")
                    nPriceFleetP = ds.Tables("LABOUR").Rows(i)("FLEETPSTAMT")
                Next
                ds.Dispose()
            Case "DEFAULT"
                Dim lfd As Boolean = True
                Dim ds As DataSet
                Dim [cStr] As String
                ds = New DataSet
                [cStr] = "SELECT LABRATE, LABRATE2, LABRATE3, FLEETLABRATE FROM SYSVALUE"
                While lfd
                    Try
                        Dim cmd As New VistaDB.Provider.VistaDBDataAdapter
                        With cmd
                            .SelectCommand = New VistaDB.Provider.VistaDBCommand([cStr].ToString, SysVar.TConn)
                            .Fill(ds, "SYSVALUE")
                            lfd = False
                            .Dispose()
                        End With
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lfd = False
                            If Not ds.Tables.Contains("SYSVALUE") Then ds.Tables.Add("SYSVALUE")
                        End If
                    End Try
                End While
                For i = 0 To ds.Tables("SYSVALUE").Rows.Count - 1
                    nPrice1 = ds.Tables("SYSVALUE").Rows(i)("LABRATE")
                    nPrice2 = ds.Tables("SYSVALUE").Rows(i)("LABRATE2")
                    nPrice3 = ds.Tables("SYSVALUE").Rows(i)("LABRATE3")
                    nPriceFleet = ds.Tables("SYSVALUE").Rows(i)("FLEETLABRATE")
                Next
                ds.Dispose()
                nPrice1P = nPrice1
                nPrice2P = nPrice2
                nPrice3P = nPrice3
                nPriceFleetP = nPriceFleet
        End Select
        ' Rates of 0 are left out. Str and Val both use a period as the decimal separator whatever
        ' the culture, so 85.5 written here reads back as 85.5 in C1LPrice_DoubleClick.
        If nPrice1 > 0 Then
            C1LPrice.AddItem(Str(nPrice1).ToString().Trim & ";Regular Per Hour Rate;" & Str(nPrice1P).ToString().Trim)
        End If
        If nPrice2 > 0 Then
            C1LPrice.AddItem(Str(nPrice2).ToString().Trim & ";2nd Per Hour Rate;" & Str(nPrice2P).ToString().Trim)
        End If
        If nPrice3 > 0 Then
            C1LPrice.AddItem(Str(nPrice3).ToString().Trim & ";3rd Per Hour Rate;" & Str(nPrice3P).ToString().Trim)
        End If
        If nPriceFleet > 0 Then
            C1LPrice.AddItem(Str(nPriceFleet).ToString().Trim & ";Fleet Per Hour Rate;" & Str(nPriceFleetP).ToString().Trim)
        End If
    End Sub

    ''' <summary>
    ''' Fills the panel with blank defaults for a new line, with the saved values of line nDetId, or
    ''' with zeros when that id is not found. lCalc is off while controls are set, so handlers fired
    ''' by the assignments compute nothing and the stored amounts show as saved. It also resets
    ''' lUserPst and the last hours and rate.
    ''' </summary>
    Private Sub LoadInvLabRec()
        lCalc = False
        C1LPrice.Visible = False
        nTotBill = 0.00
        nOldHours = 0.00
        nOldRate = 0.00
        ' Tax captions come from the configured tax names; an empty name keeps the designer text.
        If iPstText.ToString().Trim().Length > 0 Then
            ChkChgPst.Text = "Charge " & iPstText.ToString()
            LblPst.Text = iPstText.ToString().Trim() & ":"
            LblPstAmt.Text = "Charge " & iPstText.ToString().Trim() & " on Amount:"
        End If
        If iGstText.ToString().Trim().Length > 0 Then
            ChkChgGst.Text = "Charge " & iGstText.ToString().Trim()
            LblGst.Text = iGstText.ToString().Trim() + ":"
        End If
        If iOtherTax1Text.ToString().Trim().Length > 0 Then
            ChkChgOtherTax1.Text = "Charge " & iOtherTax1Text.ToString()
            LblOtherTax1.Text = iOtherTax1Text.ToString().Trim() & ":"
        End If
        If iOtherTax2Text.ToString().Trim().Length > 0 Then
            ChkChgOtherTax2.Text = "Charge " & iOtherTax2Text.ToString()
            LblOtherTax2.Text = iOtherTax2Text.ToString().Trim() & ":"
        End If
        If iOtherTax3Text.ToString().Trim().Length > 0 Then
            ChkChgOtherTax3.Text = "Charge " & iOtherTax3Text.ToString()
            LblOtherTax3.Text = iOtherTax3Text.ToString().Trim() & ":"
        End If
        If iOtherTax4Text.ToString().Trim().Length > 0 Then
            ChkChgOtherTax4.Text = "Charge " & iOtherTax4Text.ToString()
            LblOtherTax4.Text = iOtherTax4Text.ToString().Trim() & ":"
        End If
        lUserPst = False
        cOldLabNo = ""
        LblChg.Text = "Updated By: "
        If lNewRec = True Then
            C1NHours.Value = 0
            C1NEach.Value = 0
            ' A new line starts at the customer's rate, or at ReturnDefLabDoll for the fleet flag
            ' when the customer has none.
            If nCustLabRate > 0.00 Then
                C1NEach.Value = nCustLabRate
            Else
                C1NEach.Value = ReturnDefLabDoll(lFleet)
            End If
            C1NLineTotal.Value = 0
            C1NPstAmt.Value = 0
            C1NPrice.Value = 0
            C1NPst.Value = 0
            C1NOtherTax1.Value = 0
            C1NOtherTax2.Value = 0
            C1NOtherTax3.Value = 0
            C1NOtherTax4.Value = 0
            C1NGST.Value = 0
            TxtDesc.Text = ""
            TxtLabNo.Text = ""
            ChkChgPst.Checked = lInvPst
            ' GST starts ticked except when SysFunc.RetIsItUS is True; a fleet customer takes the
            ' fleet GST flag instead.
            ChkChgGst.Checked = IIf(SysFunc.RetIsItUS(), False, True)
            ChkChgOtherTax1.Checked = False
            ChkChgOtherTax2.Checked = False
            ChkChgOtherTax3.Checked = False
            ChkChgOtherTax4.Checked = False
            ChkSupYn.Checked = lShopSupplies
            If lShopSupplies = False Then ChkSupYn.Enabled = False
            If lFleet = True Then
                ChkChgGst.Checked = lFleetGST
            End If
        Else
            If TInvLabTable.Find("DETID:" & nDetId, "INVLAB_DETID", False, False) = True Then
                TxtDesc.Text = GetStrData(TInvLabTable, "Descript").ToString.Trim()
                C1NHours.Value = GetDoubleData(TInvLabTable, "Hours")
                C1NEach.Value = GetDoubleData(TInvLabTable, "Each")
                ' Seeding the last hours and rate from the saved line means CalcTaxes sees no
                ' change until the user edits them, so the stored taxable amount is not rescaled
                ' on load.
                nOldHours = GetDoubleData(TInvLabTable, "Hours")
                nOldRate = GetDoubleData(TInvLabTable, "Each")
                C1NPrice.Value = GetDoubleData(TInvLabTable, "Price")
                C1NPstAmt.Value = GetDoubleData(TInvLabTable, "PstAmt")
                nTotBill = GetDoubleData(TInvLabTable, "Price")
                C1NLineTotal.Value = GetDoubleData(TInvLabTable, "LineTotal")
                TxtLabNo.Text = GetStrData(TInvLabTable, "LabNo").ToString.Trim()
                cOldLabNo = GetStrData(TInvLabTable, "LabNo").ToString.Trim()
                ChkChgPst.Checked = GetBooleanData(TInvLabTable, "ChgPst")
                ChkChgGst.Checked = GetBooleanData(TInvLabTable, "ChgGst")
                ChkChgOtherTax1.Checked = GetBooleanData(TInvLabTable, "ChgOtherTax1")
                ChkChgOtherTax2.Checked = GetBooleanData(TInvLabTable, "Chgothertax2")
                ChkChgOtherTax3.Checked = GetBooleanData(TInvLabTable, "Chgothertax3")
                ChkChgOtherTax4.Checked = GetBooleanData(TInvLabTable, "Chgothertax4")
                C1NOtherTax1.Value = GetDoubleData(TInvLabTable, "OtherTax1")
                C1NOtherTax2.Value = GetDoubleData(TInvLabTable, "OtherTax2")
                C1NOtherTax3.Value = GetDoubleData(TInvLabTable, "OtherTax3")
                C1NOtherTax4.Value = GetDoubleData(TInvLabTable, "OtherTax4")
                C1NGST.Value = GetDoubleData(TInvLabTable, "Gst")
                C1NPst.Value = GetDoubleData(TInvLabTable, "Pst")

                ChkSupYn.Checked = GetBooleanData(TInvLabTable, "SupYn")
                If GetStrData(TInvLabTable, "UserId").ToString.Trim.Length > 0 Then
                    LblChg.Text = LblChg.Text.ToString.Trim() & "  " & GetStrData(TInvLabTable, "UserId").ToString.Trim()
                End If
                If TInvLabTable.Get("ChgDate").IsNull = False Then
                    LblChg.Text = LblChg.Text.ToString.Trim() & "  " & Format(TInvLabTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If
                If iGstText.ToString.Trim.Length > 0 Then
                    ChkChgGst.Text = "Charge " & iGstText.ToString.Trim
                    LblGst.Text = iGstText.ToString().Trim() + ":"
                End If
            Else
                ' empty screen 
                C1NHours.Value = 0
                C1NEach.Value = 0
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
                ChkChgPst.Checked = lInvPst
                ChkChgGst.Checked = IIf((SysFunc.RetIsItUS()), False, True)
                ChkChgOtherTax1.Checked = False
                ChkChgOtherTax2.Checked = False
                ChkChgOtherTax3.Checked = False
                ChkChgOtherTax4.Checked = False
                ChkSupYn.Checked = lShopSupplies
            End If
        End If
        ' VIEW mode locks the inputs; otherwise shop supplies stay unticked and disabled when the
        ' invoice does not use them.
        If cMode.ToString.Trim() = "VIEW" Then
            TxtDesc.Enabled = False
            C1NHours.Enabled = False
            C1NEach.Enabled = False
            C1NPrice.Enabled = False
            C1NLineTotal.Enabled = False
            C1NOtherTax1.Enabled = False
            C1NOtherTax2.Enabled = False
            C1NOtherTax3.Enabled = False
            C1NOtherTax4.Enabled = False
            C1NPst.Enabled = False
            C1NGST.Enabled = False
            C1NPstAmt.Enabled = False
            TxtLabNo.Enabled = False
            ChkSupYn.Enabled = False
        Else
            If lShopSupplies = False Then
                ChkSupYn.Checked = False
                ChkSupYn.Enabled = False
            End If
        End If
        lCalc = True
    End Sub

    ''' <summary>
    ''' Switches between browsing (False: grid and buttons on, panel locked) and editing (True:
    ''' panel open, grid and buttons off). Line total, GST and the other taxes stay disabled either
    ''' way, and the shop-supplies box stays disabled when the invoice does not use shop supplies.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        BtnHours.Enabled = Not lSet
        BtnParts.Enabled = Not lSet
        DbGInvLab.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtDesc.Enabled = lSet
        C1NHours.Enabled = lSet
        C1NEach.Enabled = lSet
        C1NPrice.Enabled = lSet
        C1NLineTotal.Enabled = False
        C1NOtherTax1.Enabled = False
        C1NOtherTax2.Enabled = False
        C1NOtherTax3.Enabled = False
        C1NOtherTax4.Enabled = False
        C1NGST.Enabled = False
        C1NPst.Enabled = lSet
        ChkChgGst.Enabled = lSet
        ChkChgPst.Enabled = lSet
        ChkChgOtherTax1.Enabled = lSet
        ChkChgOtherTax2.Enabled = lSet
        ChkChgOtherTax3.Enabled = lSet
        ChkChgOtherTax4.Enabled = lSet
        ChkSupYn.Enabled = lSet
        If lShopSupplies = False Then ChkSupYn.Enabled = False
        C1NPstAmt.Enabled = lSet
        TxtLabNo.Enabled = lSet
    End Sub

    Private Sub SetListVisible(ByVal lSet As Boolean)
        C1LPrice.Visible = lSet
    End Sub
    ''' <summary>
    ''' Offers to save the grid layout when columns were moved or resized, closes the totals window
    ''' outside VIEW mode, releases the grid's DataSet and clears the fields before forcing a
    ''' garbage collection.
    ''' </summary>
    Private Sub InvLab_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' The layout is written to INVLAB.TXT in the user data folder and recorded through
                ' SaveGridLayOut; InvLab_Load loads it again when ExistGridLayout reports one.
                DbGInvLab.SaveLayout(SysFunc.ReturnUserDataPath().ToString & "INVLAB.TXT")
                SaveGridLayOut("INVLAB")
            End If
        End If
        If cMode.ToString() = "VIEW" Then
            'do nothing
        Else
            fInvTot.Dispose()
        End If
        fInvTot = Nothing
        dsInvLab.Dispose()
        nInvoice = Nothing
        nDetId = Nothing
        lNewRec = Nothing
        lFleet = Nothing
        lDClick = Nothing
        lInvPst = Nothing
        lUserPst = Nothing
        lColChg = Nothing
        cMode = Nothing
        cOldLabNo = Nothing
        nDisPer = Nothing
        nTotBill = Nothing
        nCustLabRate = Nothing
        dInvoiceDate = Nothing
        lFleetGST = Nothing
        lFleetPST = Nothing
        nOldHours = Nothing
        nOldRate = Nothing
        lFirstTime = Nothing
        lDisplay = Nothing
        lCalc = Nothing
        lOpenHours = Nothing
        lIxsator = Nothing
        cLabSpell = Nothing
        lShopSupplies = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' KeyPreview lets the form see Enter first and turn it into Tab. For the listed license codes,
    ''' Enter in the description is left alone so the multiline box gets a new line. When lIxsator
    ''' is set and a rate is entered, Enter in the description moves to Save.
    ''' </summary>
    Private Sub InvLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            If (SysVar.iLicCode.ToString().Trim() = "LICENSE-CODE-1" Or _
                SysVar.iLicCode.ToString().Trim() = "LICENSE-CODE-2" Or _
                SysVar.iLicCode.ToString().Trim() = "LICENSE-CODE-3") AndAlso _
                Me.ActiveControl.Name.ToString().ToUpper() = "TXTDESC" Then
                Exit Sub
            Else
                ' Every Enter that gets here is marked handled; on the Tab paths SuppressKeyPress
                ' also stops the key press from reaching the focused control.
                e.Handled = True
                If lIxsator = True Then
                    If C1NEach.Value <> 0 Then
                        If Me.ActiveControl.Name.ToString().Trim.ToUpper = "TXTDESC" Then
                            BtnSave.Focus()
                            Exit Sub
                        Else
                            System.Windows.Forms.SendKeys.Send("{Tab}")
                            e.SuppressKeyPress = True
                            Exit Sub
                        End If
                    Else
                        System.Windows.Forms.SendKeys.Send("{Tab}")
                        e.SuppressKeyPress = True
                        Exit Sub
                    End If
                Else
                    System.Windows.Forms.SendKeys.Send("{Tab}")
                    e.SuppressKeyPress = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets captions and tooltips, resets the editing state, then loads in the order the data
    ''' needs: the invoice header and customer, the tax settings for the invoice date, the grid, and
    ''' the panel for the current row. lFirstTime stays True until the end, so row events raised
    ''' while binding do not reload the panel.
    ''' </summary>
    Private Sub InvLab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lFirstTime = True
        cLabSpell = "Labour"
        If SysFunc.RetIsItUS() = True Then
            cLabSpell = "Labor"
        End If
        ToolTip.SetToolTip(C1NHours, "Number of hours.")
        ToolTip.SetToolTip(BtnAdd, "Add New " & cLabSpell.ToString() & " Record")
        ToolTip.SetToolTip(BtnHours, "Enter Technicians Hours (Employee)")
        ToolTip.SetToolTip(BtnParts, "To Invoice Parts screen")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected " & cLabSpell.ToString() & " Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected " & cLabSpell.ToString() & " Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Invoice " & cLabSpell.ToString() & " Screen")
        ToolTip.SetToolTip(TxtDesc, "Enter " & cLabSpell.ToString() & " Service Description")
        ToolTip.SetToolTip(TxtLabNo, "Enter " & cLabSpell.ToString() & " Code. Press F5 or Double Click to Browse " & cLabSpell.ToString() & " Code Table")
        ToolTip.SetToolTip(C1NEach, "Enter Price per Hour")
        ToolTip.SetToolTip(C1NPrice, "Total Price Calculated by Hours x Per Hour Price.")
        ToolTip.SetToolTip(C1NLineTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NPstAmt, "Enter Amount subject to " & iPstText.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(C1NPst, "Calculated " & iPstText.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & GetTaxText("GST", Now.Date).ToString.Trim() & " for this line")
        ToolTip.SetToolTip(C1NOtherTax1, "Calculated " & iOtherTax1Text.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(C1NOtherTax2, "Calculated " & iOtherTax2Text.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(C1NOtherTax3, "Calculated " & iOtherTax3Text.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(C1NOtherTax4, "Calculated " & iOtherTax4Text.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & iPstText.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & GetTaxText("GST", Now.Date).ToString.Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax1, "Check to Charge " & iOtherTax1Text.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax2, "Check to Charge " & iOtherTax2Text.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax3, "Check to Charge " & iOtherTax3Text.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax4, "Check to Charge " & iOtherTax4Text.ToString.Trim() & " for this line")
        ToolTip.SetToolTip(ChkSupYn, "Check to Charge Shop Supplies on this detail line amount")
        ToolTip.SetToolTip(C1LPrice, "List of Rates on File. Double click to Select from list.")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Invoice " & cLabSpell.ToString() & " Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")
        nDetId = 0
        nOldRate = 0.00
        nOldHours = 0.00
        lShopSupplies = False
        ' iRetOpen starts False; only BtnParts_Click sets it True, so the two ways of closing the
        ' form can be told apart.
        iRetOpen = False
        cOldLabNo = ""
        lDClick = False
        lNewRec = False
        lUserPst = False
        lFleetGST = False
        lFleet = False
        lFleetPST = False
        lDisplay = True
        lCalc = True

        lIxsator = IsItIxsator()
        LblInvoice.Text = Str(nInvoice)
        ' CheckPstStat must come before LoadTaxDefaultValues: it sets dInvoiceDate, which picks
        ' the GST and PST rates.
        CheckPstStat()
        LoadTaxDefaultValues()
        BtnSet(False)
        lColChg = False
        TxtLabNo.CharacterCasing = CharacterCasing.Upper
        If ExistGridLayout("INVLAB") = True Then
            DbGInvLab.LoadLayout(SysFunc.ReturnUserDataPath().ToString() & "InvLab.txt")
        End If
        If cMode.ToString() = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            BtnExit.Text = "E&xit"
            ' In VIEW mode three buttons remain, placed at one, two and three quarters of the form
            ' width, each 43 pixels to the left: a width of 800 puts them at 157, 357 and 557.
            Dim nTmpPerLine As Integer = Size.Width / 4
            BtnParts.Left = nTmpPerLine - 43
            BtnHours.Left = (nTmpPerLine * 2) - 43
            nTmpPerLine = nTmpPerLine * 3
            BtnExit.Left = nTmpPerLine - 43
        End If
        OpenDatabases()
        ' The panel shows the grid's current line, or zeros when the invoice has no labour lines.
        If DbGInvLab.RowCount <= 0 Then
            nDetId = 0
            LoadInvLabRec()
        Else
            nDetId = Val(DbGInvLab(DbGInvLab.Bookmark, 4))
            LoadInvLabRec()
        End If
        If cMode.ToString() = "VIEW" Then
            'do nothing
        Else
            ' From here on the totals window exists outside VIEW mode; PostTots and FormClosing
            ' depend on it.
            fInvTot = New InvTot(nInvoice)
            fInvTot.Show()
        End If
        DbGInvLab.Caption = "Invoice " & cLabSpell.ToString() & " Detail"
        DbGInvLab.Text = "Invoice " & cLabSpell.ToString() & " Detail"
        DbGInvLab.Columns(0).Caption = cLabSpell.ToString() & " Code"
        Me.Text = "Invoice " & cLabSpell.ToString() & " Detail"
        LblLabourCodeCap.Text = cLabSpell.ToString() & " Code:"
        C1SpellCheck.SetActiveSpellChecking(TxtDesc, True)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        lFirstTime = False
    End Sub
    ''' <summary>
    ''' Opens a blank line for entry when not in VIEW mode and the user has write access to invoice
    ''' maintenance. CheckPstStat runs after the blank panel is loaded, refreshing the invoice and
    ''' customer settings and the rate list for the entry that follows.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If cMode.ToString() = "VIEW" Then
            'do nothing
        ElseIf ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then
            'do nothing
        Else
            BtnSet(True)
            lNewRec = True
            lUserPst = False
            LoadInvLabRec()
            CheckPstStat()
            C1NHours.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Drops unsaved changes by reloading line nDetId from the table. lNewRec is cleared first so
    ''' the reload shows the saved line, not a blank one; after a cancelled add, nDetId still names
    ''' the line shown before.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        lNewRec = False
        LoadInvLabRec()
        BtnSet(False)
    End Sub

    ''' <summary>
    ''' After confirmation and a write-access check, deletes the grid's current line, recomputes
    ''' invoice totals, rebinds the grid and shows whichever line becomes current, or zeros when
    ''' none remain.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim nId As Long
        If cMode.ToString() = "VIEW" Then
            'do nothing
        Else
            lNewRec = False
            If DbGInvLab.Bookmark >= 0 Then
                If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then
                    'do nothing
                Else
                    If MsgBox("Delete Invoice " & cLabSpell.ToString() & " Detail Record Selected?", MsgBoxStyle.YesNo, "Delete Invoice " & cLabSpell.ToString() & " Detail Record") = MsgBoxResult.Yes Then
                        nId = Val(DbGInvLab(DbGInvLab.Bookmark, 4))
                        DeleteInt64RecordFromTable("INVLAB", "DETID", nId)
                        PostTots()
                        OpenDatabases()
                        If DbGInvLab.Bookmark < 0 Then
                            nDetId = 0
                            LoadInvLabRec()
                        Else
                            nDetId = Val(DbGInvLab(DbGInvLab.Bookmark, 4))
                            LoadInvLabRec()
                        End If
                        MsgBox(cLabSpell.ToString() & " Detail Record Deleted!", MsgBoxStyle.Critical, "Delete Invoice " & cLabSpell.ToString() & " Detail Record")
                    End If
                    BtnSet(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the grid's current line into the panel for editing, with a fresh taxable-amount state,
    ''' after refreshing the invoice settings.
    ''' </summary>
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If cMode.ToString() = "VIEW" Then
            'do nothing
        ElseIf DbGInvLab.Bookmark >= 0 Then
            nDetId = Val(DbGInvLab(DbGInvLab.Bookmark, 4))
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub
            lNewRec = False
            lUserPst = False
            LoadInvLabRec()
            CheckPstStat()
            BtnSet(True)
            C1NHours.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Closing with OK here leaves iRetOpen as InvLab_Load set it, unlike BtnParts_Click.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Writes the panel to TInvLabTable. A new line gets the next id from ReturnNextLabDetId and is
    ''' inserted; an existing one must be found and locked first, or the save stops with the panel
    ''' still in edit mode. After posting and unlocking it adds parts linked to the labour code,
    ''' recomputes totals, rebinds the grid and reselects the saved line.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nDetIdSave As Long = nDetId
        Dim dInvDate As Date = dInvoiceDate.Date
        If lNewRec = True Then
            nDetIdSave = ReturnNextLabDetId()
            TInvLabTable.Insert()
            TInvLabTable.PutInt64("DetId", nDetIdSave)
            ' New rows start with a zero taxable amount and WarrantyLabour False; the PstAmt
            ' written below replaces the zero.
            TInvLabTable.PutDouble("PstAmt", 0.00)
            TInvLabTable.PutInt64("Invoice", nInvoice)
            TInvLabTable.PutBoolean("WarrantyLabour", False)
            nDetId = nDetIdSave
        Else
            If TInvLabTable.Find("DETID:" & nDetId, "INVLAB_DETID", False, False) = False Then
                MsgBox("Invoice " & cLabSpell.ToString() & " Detail Record Locked by Another User.  " _
                     & "Cannot Save record.", MsgBoxStyle.Critical, _
                    "Save Changes to Invoice " & cLabSpell.ToString() & " Detail Record")
                Exit Sub
            Else
                If LockRecord(TInvLabTable, "Invoice " & cLabSpell.ToString() & " Record") = False Then
                    MsgBox("Invoice " & cLabSpell.ToString() & " Detail record Locked by Another User.  " _
                         & "Cannot Save record.", MsgBoxStyle.Critical, _
                        "Save Changes to Invoice " & cLabSpell.ToString() & " Detail Record")
                    Exit Sub
                End If
            End If
        End If
        ' Edit mode ends only once the row is ready to be written.
        BtnSet(False)
        TInvLabTable.PutString("LabNo", TxtLabNo.Text.ToString.Trim())
        TInvLabTable.PutString("Descript", TxtDesc.Text.ToString.Trim())
        TInvLabTable.PutDouble("Each", C1NEach.Value)
        TInvLabTable.PutDouble("Hours", C1NHours.Value)
        TInvLabTable.PutDouble("Price", C1NPrice.Value)
        TInvLabTable.PutDouble("PstAmt", C1NPstAmt.Value)
        TInvLabTable.PutDouble("LineTotal", C1NLineTotal.Value)
        TInvLabTable.PutDouble("Gst", C1NGST.Value)
        TInvLabTable.PutDouble("Pst", C1NPst.Value)
        TInvLabTable.PutDouble("OtherTax1", C1NOtherTax1.Value)
        TInvLabTable.PutDouble("OtherTax2", C1NOtherTax2.Value)
        TInvLabTable.PutDouble("OtherTax3", C1NOtherTax3.Value)
        TInvLabTable.PutDouble("OtherTax4", C1NOtherTax4.Value)
        TInvLabTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TInvLabTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        TInvLabTable.PutBoolean("ChgOtherTax1", ChkChgOtherTax1.Checked)
        TInvLabTable.PutBoolean("ChgOtherTax2", ChkChgOtherTax2.Checked)
        TInvLabTable.PutBoolean("ChgOtherTax3", ChkChgOtherTax3.Checked)
        TInvLabTable.PutBoolean("ChgOtherTax4", ChkChgOtherTax4.Checked)
        TInvLabTable.PutBoolean("SupYn", ChkSupYn.Checked)
        TInvLabTable.PutDateTime("InvDate", dInvDate.Date)
        ' The GST and PST percents stored with the line are looked up for the invoice date, not
        ' for today.
        TInvLabTable.PutDouble("PstPer", GetPSTPercent(dInvDate))
        TInvLabTable.PutDouble("GstPer", GetGSTPercent(dInvDate))
        TInvLabTable.PutString("UserId", iUserId.ToString.Trim())
        TInvLabTable.PutDateTime("ChgDate", Now)
        TInvLabTable.Post()
        TInvLabTable.Unlock(TInvLabTable.CurrentRow.RowId)
        If TxtLabNo.Text.ToString.Trim.Length > 0 Then
            ' EstToInv.LabourPartToInvWo returns True when it added parts linked to the code,
            ' which is then reported.
            If EstToInv.LabourPartToInvWo(nInvoice, TxtLabNo.Text.ToString, "INVOICE") = True Then
                MsgBox("Parts linked to " & cLabSpell.ToString() & " Rate Code added to Invoice.", MsgBoxStyle.Information, "Auto Parts Link from " & cLabSpell.ToString() & " Rates Code")
            End If
        End If
        PostTots()
        Dim lNewRecSave As Boolean = lNewRec
        ' lDisplay is off while the grid is rebound, so its row events do not reload the panel,
        ' and back on before HighlightRec, so a row change it causes is handled by
        ' DbGInvLab_RowColChange as usual.
        lDisplay = False
        lNewRec = False
        OpenDatabases()
        lDisplay = True
        HighlightRec(nDetIdSave)
        lNewRec = lNewRecSave
        ' For a line just added, lNewRec is True during BtnHours_Click so the hours window opens
        ' in ADD mode; it is cleared afterwards.
        If lNewRecSave = True Then
            lNewRec = False
            lNewRec = True
            If lOpenHours = True Then
                BtnHours_Click(sender, e)
            End If
            lNewRec = False
            BtnAdd.Focus()
        End If
        lNewRec = False
        lDisplay = True
    End Sub

    ''' <summary>
    ''' Moving or resizing a column marks the layout as changed, which FormClosing offers to save.
    ''' </summary>
    Private Sub DbGInvLab_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGInvLab.ColMove
        lColChg = True
    End Sub

    ''' <summary>
    ''' Opens the line for editing only when the last mouse-up was over data cells, then clears the
    ''' flag so the next double click needs a fresh one.
    ''' </summary>
    Private Sub DbGInvLab_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGInvLab.DoubleClick
        If lDClick = True Then BtnEdit_Click(sender, e)
        lDClick = False
    End Sub

    ''' <summary>
    ''' Enter on the grid edits the current line, as a double click does.
    ''' </summary>
    Private Sub DbGInvLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGInvLab.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInvLab_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInvLab.MouseUp
        If DbGInvLab.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Selects the grid row whose column 4 equals nCode. The search starts at the row after the
    ''' current one and wraps round. Example: with 5 rows and current row 3, it checks 4, 0, 1, 2
    ''' and stops at 3, so an id that is not found leaves the current row selected.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nTot, nBase As Integer
        nBase = DbGInvLab.Row
        nTot = DbGInvLab.Splits(0).Rows.Count()
        ' An empty grid returns before the Mod below, which would otherwise divide by zero.
        If nTot <= 0 Then Exit Sub
        Dim i As Integer = ((nBase + 1) Mod nTot)
        While (i <> nBase)
            If (CLng(Val(DbGInvLab(i, 4))) = nCode) Then Exit While
            i = ((i + 1) Mod nTot)
        End While
        DbGInvLab.Row = i
    End Sub

    Private Sub TxtLabNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLabNo.DoubleClick
        LookLabNo()
    End Sub

    Private Sub TxtLabNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLabNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookLabNo()
        End If
    End Sub

    ''' <summary>
    ''' Checks the labour code when the box is left. A known code that differs from the line's saved
    ''' code, or any code on a new line, fills description, hours, rate, taxable amount and tax
    ''' boxes from LABOUR and recalculates. An unknown code is cleared and focus stays. An empty box
    ''' refreshes the invoice settings and fills a missing rate from the customer.
    ''' </summary>
    Private Sub TxtLabNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLabNo.Validating
        Dim lFd As Boolean
        Dim [cStr] As String
        Dim ds As DataSet
        Dim cmd As VistaDB.Provider.VistaDBDataAdapter
        Dim i As Integer
        Dim lFound As Boolean

        Dim cParam As String
        cParam = TxtLabNo.Text.ToString.Trim.ToUpper()
        If cParam.ToString.Length > 0 Then
            ' Codes shorter than 20 characters are padded with FillInSpace to match the stored
            ' key.
            If cParam.ToString.Length < 20 Then cParam = FillInSpace(cParam.ToString, 20)
            lFound = False
            lFd = True
            ds = New DataSet
            [cStr] = "SELECT * FROM LABOUR WHERE LABNO = @LABNO"
            While lFd
                Try
                    cmd = New VistaDB.Provider.VistaDBDataAdapter()
                    With cmd
                        .SelectCommand = New VistaDB.Provider.VistaDBCommand([cStr].ToString, SysVar.TConn)
                        .SelectCommand.Parameters.AddWithValue("@LABNO", cParam.ToString)
                        .Fill(ds, "LABOUR")
                        lFd = False
                        .Dispose()
                    End With
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lFd = False
                        If Not ds.Tables.Contains("LABOUR") Then ds.Tables.Add("LABOUR")
                    End If
                End Try
            End While
            For i = 0 To ds.Tables("LABOUR").Rows.Count - 1
                lFound = True
                If cOldLabNo.ToString.Trim <> cParam.ToString.Trim Or lNewRec Then
                    ' lCalc is off while fields are set, so CheckedChanged handlers do not
                    ' recalculate from half-filled values; CalcTaxes runs once at the end.
                    lCalc = False
                    If lShopSupplies = True Then
                        ' With shop supplies on the invoice, the box is ticked unless the code
                        ' sets NOSUPYN.
                        If ds.Tables("LABOUR").Rows(i)("NOSUPYN") = True Then
                            ChkSupYn.Checked = False
                        Else
                            ChkSupYn.Checked = True
                        End If
                    End If
                    ' The code's hours are used only when no hours were entered.
                    If C1NHours.Value = 0 And ds.Tables("LABOUR").Rows(i)("HOURS") > 0 Then
                        C1NHours.Value = ds.Tables("LABOUR").Rows(i)("HOURS")
                    End If
                    ' Apart from the override case below, the code only ticks tax boxes and never
                    ' unticks them; PST is ticked only when the invoice charges PST.
                    If ds.Tables("LABOUR").Rows(i)("CHGPST") = True And lInvPst = True Then
                        ChkChgPst.Checked = True
                    End If
                    If ds.Tables("LABOUR").Rows(i)("CHGGST") = True Then
                        ChkChgGst.Checked = True
                    End If
                    If ds.Tables("LABOUR").Rows(i)("CHGOTHERTAX1") = True Then
                        ChkChgOtherTax1.Checked = True
                    End If
                    If ds.Tables("LABOUR").Rows(i)("CHGOTHERTAX2") = True Then
                        ChkChgOtherTax2.Checked = True
                    End If
                    If ds.Tables("LABOUR").Rows(i)("CHGOTHERTAX3") = True Then
                        ChkChgOtherTax3.Checked = True
                    End If
                    If ds.Tables("LABOUR").Rows(i)("CHGOTHERTAX4") = True Then
                        ChkChgOtherTax4.Checked = True
                    End If
                    TxtDesc.Text = ds.Tables("LABOUR").Rows(i)("DESCRIPT").ToString.Trim
                    If lFleet = True Then
                        C1NEach.Value = ds.Tables("LABOUR").Rows(i)("FLEETPRICE")
                        ' The taxable amount is hours times the code's taxable figure per hour: 2
                        ' hours at 55.00 give 110.00. With zero hours this is 0, and CalcTaxes
                        ' then makes the whole price taxable.
                        C1NPstAmt.Value = Math.Round(C1NHours.Value * ds.Tables("LABOUR").Rows(i)("FLEETPSTAMT"), 2)
                        If ds.Tables("LABOUR").Rows(i)("OVERRIDETAX") = False Then
                            ' For fleet customers the fleet PST and GST defaults replace the boxes
                            ' unless the code overrides tax.
                            ChkChgPst.Checked = lFleetPST
                            ChkChgGst.Checked = lFleetGST
                        End If
                    Else
                        C1NEach.Value = ds.Tables("LABOUR").Rows(i)("PRICE")
                        C1NPstAmt.Value = Math.Round(C1NHours.Value * ds.Tables("LABOUR").Rows(i)("PSTAMT"), 2)
                    End If
                    ' OVERRIDETAX makes the code's six tax flags decide every box, ticked or not.
                    If ds.Tables("LABOUR").Rows(i)("OVERRIDETAX") = True Then
                        ChkChgPst.Checked = ds.Tables("LABOUR").Rows(i)("CHGPST")
                        ChkChgGst.Checked = ds.Tables("LABOUR").Rows(i)("CHGGST")
                        ChkChgOtherTax1.Checked = ds.Tables("LABOUR").Rows(i)("CHGOTHERTAX1")
                        ChkChgOtherTax2.Checked = ds.Tables("LABOUR").Rows(i)("CHGOTHERTAX2")
                        ChkChgOtherTax3.Checked = ds.Tables("LABOUR").Rows(i)("CHGOTHERTAX3")
                        ChkChgOtherTax4.Checked = ds.Tables("LABOUR").Rows(i)("CHGOTHERTAX4")
                    End If
                    C1NPst.Value = 0
                    ' A code without a price falls back to the customer rate.
                    If C1NEach.Value = 0 And nCustLabRate > 0 Then
                        C1NEach.Value = nCustLabRate
                    End If
                    lCalc = True
                    CalcTaxes()
                Else
                    ' Same code as saved on an existing line: only a missing rate is filled from
                    ' the customer.
                    If C1NEach.Value = 0 Then
                        If nCustLabRate > 0 Then
                            C1NEach.Value = nCustLabRate
                        End If
                    End If
                End If
            Next
            ds.Dispose()
            If lFound = False Then
                MsgBox(cLabSpell.ToString() & " Code NOT on file!", MsgBoxStyle.Critical, cLabSpell.ToString() & " Code Validation")
                TxtLabNo.Clear()
                If nCustLabRate > 0 Then C1NEach.Value = nCustLabRate
                CheckPstStat()
                ' Cancelling keeps focus in the box; the next validation finds it empty.
                e.Cancel = True
            End If
        Else
            CheckPstStat()
            If C1NHours.Value > 0 And C1NEach.Value = 0 Then
                If nCustLabRate > 0 Then
                    C1NEach.Value = nCustLabRate
                End If
                CalcTaxes()
            End If
        End If
        ' Puts the caret at the end of the description, so typing adds to the code's text.
        If TxtDesc.Text.ToString.Length > 0 Then TxtDesc.SelectionStart = TxtDesc.Text.ToString.Length
    End Sub

    Private Sub C1NEach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NEach.Click
        C1NEach.SelectAll()
    End Sub

    Private Sub C1NEach_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NEach.Validating
        ' PstSetAmount must run before CalcTaxes because it compares the rate with nOldRate, which
        ' CalcTaxes overwrites.
        PstSetAmount()
        CalcTaxes()
    End Sub

    Private Sub C1NHours_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NHours.Validating
        ' Same order as for the rate box; PstSetAmount still tests the rate, so a change of hours
        ' alone is handled by the rescaling in CalcTaxes.
        PstSetAmount()
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Reloads the panel when the current row changes, but not while the form loads or while
    ''' BtnSave rebinds the grid; a move to another column of the same row is ignored, and no
    ''' current row gives zeros.
    ''' </summary>
    Private Sub DbGInvLab_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGInvLab.RowColChange
        If lFirstTime = False And lDisplay = True Then
            Dim nOldRow As Integer
            Dim nRow As Integer
            nOldRow = e.LastRow
            nRow = DbGInvLab.Row
            If DbGInvLab.Bookmark < 0 Then
                nDetId = 0
                LoadInvLabRec()
            Else
                If nRow <> nOldRow Then
                    nDetId = Val(DbGInvLab(DbGInvLab.Bookmark, 4))
                    LoadInvLabRec()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tax boxes recalculate on every change; during loads lCalc is False and these calls do
    ''' nothing.
    ''' </summary>
    Private Sub ChkChgPst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgPst.CheckedChanged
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

    ''' <summary>
    ''' A zero taxable amount first takes the typed price; CalcTaxes then sets the price again from
    ''' hours and rate, or from the rate alone with zero hours.
    ''' </summary>
    Private Sub C1NPrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPrice.Validating
        If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' CalcTaxes writes the computed PST back over the typed value.
    ''' </summary>
    Private Sub C1NPst_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPst.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' After a sort, the panel follows whichever line is now current; skipped while BtnSave
    ''' rebinds.
    ''' </summary>
    Private Sub DbGInvLab_AfterSort(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGInvLab.AfterSort
        If lDisplay = True Then
            If DbGInvLab.Bookmark < 0 Then
                nDetId = 0
                LoadInvLabRec()
            Else
                nDetId = Val(DbGInvLab(DbGInvLab.Bookmark, 4))
                LoadInvLabRec()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a filter, as after a sort; with no line left the panel shows zeros.
    ''' </summary>
    Private Sub DbGInvLab_AfterFilter(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGInvLab.AfterFilter
        If lDisplay = True Then
            If DbGInvLab.Bookmark < 0 Then
                nDetId = 0
                LoadInvLabRec()
            Else
                nDetId = Val(DbGInvLab(DbGInvLab.Bookmark, 4))
                LoadInvLabRec()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The line total is always recomputed; BtnSet keeps this box disabled.
    ''' </summary>
    Private Sub C1NLineTotal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NLineTotal.Validating
        CalcTaxes()
    End Sub

    Private Sub DbGInvLab_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGInvLab.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Opens the employee hours window for the grid's current line, passing its hours and
    ''' description, after returning the form to browse mode. The mode is ADD when called from
    ''' BtnSave right after a new line, otherwise the form's own mode.
    ''' </summary>
    Private Sub BtnHours_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHours.Click
        If DbGInvLab.Bookmark >= 0 Then
            nDetId = Val(DbGInvLab(DbGInvLab.Bookmark, 4))
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Exit Sub
            Dim lNewRt As Boolean = False
            Dim cT As String = cMode.ToString
            If lNewRec = True Then
                cT = "ADD"
                lNewRt = True
            End If
            Dim fTmp As New EmpHours(nInvoice, nDetId, cT.ToString, lNewRt, _
                                     C1NHours.Value, TxtDesc.Text.ToString, 0)
            BtnSet(False)
            fTmp.ShowDialog(Me)
            fTmp.Dispose()
        End If
    End Sub
    Private Sub C1NPstAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1NPstAmt.KeyDown
        ' Any key pressed in the taxable box marks the amount as typed by the user, until
        ' LoadInvLabRec, BtnAdd_Click or BtnEdit_Click resets lUserPst.
        lUserPst = True
        e.Handled = True
    End Sub

    Private Sub C1NPstAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPstAmt.Validating
        ' Keeps the typed taxable amount within the price: 0 becomes the whole price and anything
        ' above it is cut to it, so 250.00 on a 200.00 price becomes 200.00.
        If C1NPstAmt.Value = 0 Then C1NPstAmt.Value = C1NPrice.Value
        If C1NPstAmt.Value > C1NPrice.Value Then
            C1NPstAmt.Value = C1NPrice.Value
        End If
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Only a reminder, not a block, shown when the user unticks the box, not when a line loads.
    ''' </summary>
    Private Sub ChkChgGst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgGst.CheckedChanged
        If ChkChgGst.Checked = False And SysFunc.RetIsItUS() = False AndAlso ChkChgGst.Focused Then
            MsgBox(iGstText.ToString.Trim + " removed. Are you sure " + iGstText.ToString.Trim + " does not apply", MsgBoxStyle.Information, iGstText.ToString.Trim + " validation")
        End If
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax1.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub BtnParts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnParts.Click
        ' Closes with OK as BtnExit does, but with iRetOpen set True to mark this exit as coming
        ' from the parts button.
        iRetOpen = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Shows the rate list when the rate box gets focus. For a labour code on file the list is
    ''' rebuilt with that code's rates; otherwise it keeps what was loaded last, the customer or
    ''' default rates from CheckPstStat or an earlier code's.
    ''' </summary>
    Private Sub C1NEach_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NEach.GotFocus
        Dim cParam As String
        cParam = TxtLabNo.Text.ToString.Trim.ToUpper()
        If cParam.ToString.Length > 0 Then
            cParam = FillInSpace(cParam.ToString, 20)
            If CheckIfRecordExists("LABOUR", "LABNO", "", "", cParam.ToString, "", "") = True Then
                AddItemToPriceList("LABOUR", cParam.ToString)
            End If
        End If
        C1LPrice.Visible = True
    End Sub

    ''' <summary>
    ''' Copies the chosen rate into C1NEach. It sets the taxable amount to hours times the row's
    ''' taxable figure, e.g. 2.5 x 60.00 = 150.00. With zero hours, the figure is used as is. The
    ''' rate is noted as calculated, so leaving the rate field keeps that taxable amount.
    ''' </summary>
    Private Sub C1LPrice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1LPrice.DoubleClick
        If C1LPrice.SelectedIndex >= 0 Then
            Dim nTempVal As Double = Val(C1LPrice.GetItemText(C1LPrice.SelectedIndex, 0).ToString.Trim())
            C1NEach.Value = nTempVal
            nOldRate = C1NEach.Value
            nTempVal = Val(C1LPrice.GetItemText(C1LPrice.SelectedIndex, 2).ToString.Trim())
            If C1NHours.Value <> 0 Then
                C1NPstAmt.Value = Math.Round(C1NHours.Value * nTempVal, 2)
            Else
                C1NPstAmt.Value = nTempVal
            End If
        End If
        C1NEach.Focus()
    End Sub
    ''' <summary>
    ''' Each of these GotFocus handlers hides the rate list, which only C1NEach_GotFocus shows.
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
    Private Sub DbGInvLab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGInvLab.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub TxtDesc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDesc.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub TxtLabNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLabNo.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub DbGInvLab_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInvLab.FormatText
        ' Column 6 shows the row's position counting from 1 instead of its data, so the first row
        ' reads 1.
        If e.ColIndex = 6 Then e.Value = CStr(e.Row + 1)
    End Sub
   
End Class
