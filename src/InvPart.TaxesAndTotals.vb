' Handles the tax and total side of one invoice line on the parts form, plus stock movement for
' the part on that line. LoadTaxDefaultValues reads the SYSVALUE settings into form-level rates
' and flags. CalcTaxes then combines those with the quantity, price and levy controls and writes
' the taxes, subtotal and line total back into the controls, so the settings must be loaded first.
' UpdateParts moves quantities between QTY and QTYOUT in the PARTS table. PostTots re-totals the
' invoice's detail records and reopens the totals window. Option Compare Text makes string "=" and
' "<>" ignore case, so a mode of "view" matches "VIEW".
Option Compare Text

Imports System.Math
Imports VistaDB.Provider

Partial Public Class InvPart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the parameterless constructor first, then keeps the invoice number and mode. PostTots
    ''' later reads both to re-total the invoice and to decide whether to show the totals window.
    ''' </summary>
    Friend Sub New(ByVal nInv As Long, ByVal cM As String)
        Me.New()
        nInvoice = nInv
        cMode = cM.ToString
    End Sub

    ''' <summary>
    ''' The lookup dialog hands its choice back through the shared SysVar.iStrData. The value is
    ''' reset beforehand, and the text box changes only when the dialog returns OK. The dialog is
    ''' disposed afterwards because ShowDialog does not dispose a modal form on close.
    ''' </summary>
    Private Sub LookPartNo()
        SysVar.iStrData = " "
        Dim l1 As LookParts = New LookParts(TxtPartNo.Text.ToString)
        If l1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        l1.Dispose()
    End Sub

    ''' <summary>
    ''' Same handshake as LookPartNo: SysVar.iStrData is reset, filled by the vendor lookup, copied
    ''' into TxtVendor only on OK, and the dialog is then disposed.
    ''' </summary>
    Private Sub LookVendor()
        SysVar.iStrData = " "
        Dim l2 As LookVend = New LookVend(TxtVendor.Text.ToString)
        If l2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        l2.Dispose()
    End Sub

    ''' <summary>
    ''' Every rate and flag is zeroed first. If the read is cancelled or SYSVALUE has no rows,
    ''' CalcTaxes charges no GST, PST or other taxes.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()

        nCalOTax1 = 0 : nCalOTax2 = 0 : nCalOTax3 = 0 : nCalOTax4 = 0
        nCalOPer1 = 0 : nCalOPer2 = 0 : nCalOPer3 = 0 : nCalOPer4 = 0
        lEHFGstTax1 = False : lEHFGstTax2 = False : lEHFGstTax3 = False : lEHFGstTax4 = False
        lEHFPstTax1 = False : lEHFPstTax2 = False : lEHFPstTax3 = False : lEHFPstTax4 = False
        nGstPer = 0.0 : nPstPer = 0.0
        lGstOnLevy = False : lPstOnLevy = False


        Dim lRetry As Boolean = True
        Dim cMySql As String
        Dim MyDataSet As New DataSet
        cMySql = "SELECT OTHERTAX1AMT, OTHERTAX2AMT, OTHERTAX3AMT, OTHERTAX4AMT, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, "
        cMySql = cMySql & "PSTONTAX1, PSTONTAX2, PSTONTAX3, PSTONTAX4, GSTONTAX1, GSTONTAX2, GSTONTAX3, GSTONTAX4, GSTONLEVY, PSTONLEVY FROM SYSVALUE"
        ' This repeats until Fill succeeds or the user cancels and shows the error on each
        ' failure; on Cancel the defaults set above stay.
        Do While lRetry = True
            Try
                Dim vdaD As New VistaDBDataAdapter
                vdaD.SelectCommand = New VistaDBCommand(cMySql.ToString, SysVar.TConn)
                vdaD.Fill(MyDataSet, "SYSVALUE")
                lRetry = False
                vdaD.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    ' On Cancel an empty SYSVALUE table is added so the loop below finds the table
                    ' with zero rows rather than failing on a missing table.
                    If Not MyDataSet.Tables.Contains("SYSVALUE") Then MyDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        Dim i As Integer
        ' Each row overwrites the same fields, so if SYSVALUE holds several rows the last one
        ' decides the settings.
        For i = 0 To MyDataSet.Tables("SYSVALUE").Rows.Count - 1
            ' In each single-line If, every colon-separated statement belongs to the Then part. A
            ' percent above zero therefore clears the per-unit amount, and the percent wins. For
            ' example, OTHERTAX1AMT 1.50 with OTHERTAX1 0.05 leaves nCalOTax1 at 0 and nCalOPer1
            ' at 0.05.
            If MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1AMT") > 0 Then nCalOTax1 = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1AMT"))
            If MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1") > 0 Then nCalOTax1 = 0 : nCalOPer1 = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1"))
            If MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2AMT") > 0 Then nCalOTax2 = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2AMT"))
            If MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2") > 0 Then nCalOTax2 = 0 : nCalOPer2 = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2"))
            If MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3AMT") > 0 Then nCalOTax3 = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3AMT"))
            If MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3") > 0 Then nCalOTax3 = 0 : nCalOPer3 = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3"))
            If MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4AMT") > 0 Then nCalOTax4 = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4AMT"))
            If MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4") > 0 Then nCalOTax4 = 0 : nCalOPer4 = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4"))

            ' An invoice dated on or after GSTDATE uses GSTRATE, and one dated even a day earlier
            ' uses OLDGSTRATE. A null GSTDATE always means GSTRATE. dInvoiceDate must be set
            ' before this runs. CalcTaxes multiplies by the rate directly with no division by 100.
            If Not IsDBNull(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTDATE")) Then
                If dInvoiceDate.Date >= CDate(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTDATE")).Date Then
                    nGstPer = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTRATE"))
                Else
                    nGstPer = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OLDGSTRATE"))
                End If
            Else
                nGstPer = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTRATE"))
            End If

            ' PST picks between PSTRATE and OLDPSTRATE by PSTDATE using the same rule as GST.
            If Not IsDBNull(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTDATE")) Then
                If dInvoiceDate.Date >= CDate(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTDATE")).Date Then
                    nPstPer = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTRATE"))
                Else
                    nPstPer = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("OLDPSTRATE"))
                End If
            Else
                nPstPer = CDbl(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTRATE"))
            End If

            ' These flags decide whether PST and GST are also charged on each of the four
            ' other-tax amounts and on the levy, as CalcTaxes adds them into each tax base.
            lEHFPstTax1 = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONTAX1"))
            lEHFPstTax2 = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONTAX2"))
            lEHFPstTax3 = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONTAX3"))
            lEHFPstTax4 = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONTAX4"))
            lEHFGstTax1 = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONTAX1"))
            lEHFGstTax2 = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONTAX2"))
            lEHFGstTax3 = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONTAX3"))
            lEHFGstTax4 = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONTAX4"))
            lGstOnLevy = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONLEVY"))
            lPstOnLevy = CBool(MyDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONLEVY"))
        Next i
        MyDataSet.Dispose()

    End Sub

    ''' <summary>
    ''' A cFunc of "MINUS" (trimmed, any case) returns nQty and the current core quantity to stock
    ''' for cPartNo. Any other value first reverses the line's previous part (cOldPartNo, nOldQty,
    ''' nOldCoreQty), then takes the new quantities out. A blank part number skips its step.
    ''' </summary>
    Private Sub UpdateParts(ByVal cPartNo As String, ByVal cFunc As String, ByVal nQty As Double)

        ' The core quantity comes from the control, not a parameter, so the control must already
        ' hold this line's value. CLng rounds any fraction to a whole number.
        Dim nCurCoreQty As Long = CLng(C1NCoreQty.Value)
        cPartNo = cPartNo.ToString.Trim
        ' Part numbers go through SysFunc.FillInSpace with width 20 before being used as the
        ' PARTNO value in the WHERE clauses.
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)

        If cFunc.ToString.Trim.ToUpper = "MINUS" Then
            If cPartNo.ToString.Trim.Length > 0 Then
                Cursor.Current = Cursors.Hand
                Try
                    Dim vdaD As New VistaDBDataAdapter
                    With vdaD
                        ' Returning stock raises QTY and lowers QTYOUT by the same amount. Any
                        ' error is shown in a message box, and the method carries on.
                        .UpdateCommand = New VistaDBCommand("UPDATE PARTS SET QTY = QTY + @QTY, QTYOUT = QTYOUT - @QTYOUT WHERE PARTNO = @PARTNO", SysVar.TConn)
                        .UpdateCommand.Parameters.AddWithValue("@QTY", nQty)
                        .UpdateCommand.Parameters.AddWithValue("@QTYOUT", nQty)
                        .UpdateCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                        .UpdateCommand.ExecuteNonQuery()
                    End With

                    vdaD = New VistaDBDataAdapter
                    With vdaD
                        ' The core update matches only rows with COREPART = True, so for a
                        ' non-core part it changes nothing. COREQTY and COREQTYIN always move
                        ' together.
                        .UpdateCommand = New VistaDBCommand("UPDATE PARTS SET COREQTY = COREQTY - @COREQTY, COREQTYIN = COREQTYIN - @COREQTYIN WHERE PARTNO = @PARTNO AND COREPART = True", SysVar.TConn)
                        .UpdateCommand.Parameters.AddWithValue("@COREQTY", nCurCoreQty)
                        .UpdateCommand.Parameters.AddWithValue("@COREQTYIN", nCurCoreQty)
                        .UpdateCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                        .UpdateCommand.ExecuteNonQuery()
                    End With
                    vdaD.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
                End Try
                Cursor.Current = Cursors.Default
            End If
        Else
            ' The previous part is restored before the new one is charged. Example: old part A
            ' with 2 and new part B with 3 gives A QTY +2 and QTYOUT -2, then B QTY -3 and QTYOUT
            ' +3. With the same part going from 2 to 3, the net change is QTY -1.
            If cOldPartNo.ToString.Trim.Length > 0 Then
                cOldPartNo = cOldPartNo.ToString.Trim
                ' The form field cOldPartNo itself is trimmed and passed through FillInSpace, so
                ' it stays in that form after this call.
                cOldPartNo = SysFunc.FillInSpace(cOldPartNo.ToString, 20)
                Cursor.Current = Cursors.Hand
                Try
                    Dim vdaD As New VistaDBDataAdapter
                    With vdaD
                        .UpdateCommand = New VistaDBCommand("UPDATE PARTS SET QTY = QTY + @QTY, QTYOUT = QTYOUT - @QTYOUT WHERE PARTNO = @PARTNO", SysVar.TConn)
                        .UpdateCommand.Parameters.AddWithValue("@QTY", nOldQty)
                        .UpdateCommand.Parameters.AddWithValue("@QTYOUT", nOldQty)
                        .UpdateCommand.Parameters.AddWithValue("@PARTNO", cOldPartNo.ToString)
                        .UpdateCommand.ExecuteNonQuery()
                    End With

                    vdaD = New VistaDBDataAdapter
                    With vdaD
                        .UpdateCommand = New VistaDBCommand("UPDATE PARTS SET COREQTY = COREQTY - @COREQTY, COREQTYIN = COREQTYIN - @COREQTYIN WHERE PARTNO = @PARTNO AND COREPART = True", SysVar.TConn)
                        .UpdateCommand.Parameters.AddWithValue("@COREQTY", nOldCoreQty)
                        .UpdateCommand.Parameters.AddWithValue("@COREQTYIN", nOldCoreQty)
                        .UpdateCommand.Parameters.AddWithValue("@PARTNO", cOldPartNo.ToString)
                        .UpdateCommand.ExecuteNonQuery()
                    End With
                    vdaD.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
                End Try
                Cursor.Current = Cursors.Default
            End If
            If cPartNo.ToString.Trim.Length > 0 Then
                Cursor.Current = Cursors.Hand
                Try
                    Dim vdaD As New VistaDBDataAdapter
                    With vdaD
                        ' Issuing stock subtracts nQty from QTY and adds it to QTYOUT. The core
                        ' update below does the opposite of the MINUS path, adding nCurCoreQty to
                        ' both core columns.
                        .UpdateCommand = New VistaDBCommand("UPDATE PARTS SET QTY = QTY - @QTY, QTYOUT = QTYOUT + @QTYOUT WHERE PARTNO = @PARTNO", SysVar.TConn)
                        .UpdateCommand.Parameters.AddWithValue("@QTY", nQty)
                        .UpdateCommand.Parameters.AddWithValue("@QTYOUT", nQty)
                        .UpdateCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                        .UpdateCommand.ExecuteNonQuery()
                    End With

                    vdaD = New VistaDBDataAdapter
                    With vdaD
                        .UpdateCommand = New VistaDBCommand("UPDATE PARTS SET COREQTY = COREQTY + @COREQTY, COREQTYIN = COREQTYIN + @COREQTYIN WHERE PARTNO = @PARTNO AND COREPART = True", SysVar.TConn)
                        .UpdateCommand.Parameters.AddWithValue("@COREQTY", nCurCoreQty)
                        .UpdateCommand.Parameters.AddWithValue("@COREQTYIN", nCurCoreQty)
                        .UpdateCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                        .UpdateCommand.ExecuteNonQuery()
                    End With
                    vdaD.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
                End Try
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the invoice's detail totals through SysFunc.TotalInvoiceDetailRecords, then,
    ''' outside VIEW mode, replaces the totals window with a fresh one for this invoice. fInvTot
    ''' must already hold a form when this runs, since it is disposed before being recreated. The
    ''' function returns True in every case.
    ''' </summary>
    Private Function PostTots() As Boolean

        SysFunc.TotalInvoiceDetailRecords(nInvoice)
        '----------------------------------------------------------------------
        'UPDATING THE INVOICE TOTALS TO THE HEADER RECORD
        '----------------------------------------------------------------------
        If cMode.ToString <> "VIEW" Then
            fInvTot.Dispose()
            fInvTot = New InvTot(nInvoice)
            fInvTot.Show()
        End If
        PostTots = True

        ' DoEvents processes pending window messages so the new totals window can draw before
        ' control returns to the caller.
        Application.DoEvents()
        GC.Collect()
    End Function

    ''' <summary>
    ''' Does nothing unless lCalc is True. A non-zero quantity prices quantity times unit price. A
    ''' zero quantity prices a single unit. Both branches write the taxes and line total back into
    ''' the form's numeric controls.
    ''' </summary>
    Private Sub CalcTaxes()

        If lCalc = True Then
            Dim nDiscAmt As Double = 0.0
            Dim nPrice, nTotal, nLevy, nExclAmt, nTaxAmt As Double
            Dim nTaxPer, nOTax1, nOTax2, nOTax3, nOTax4, nCalGST, nCalPST As Double
            nOTax1 = 0 : nOTax2 = 0 : nOTax3 = 0 : nOTax4 = 0 : nCalGST = 0 : nCalPST = 0

            If Not C1NQty.Value = 0 Then
                ' Price and levy are each rounded to cents on their own. For example, 3 × 19.99
                ' gives 59.97, and 3 × 0.333 levy gives 1.00, so the subtotal is 60.97.
                C1NPrice.Value = Math.Round(C1NQty.Value * C1NEach.Value, 2)
                nTotal = C1NQty.Value * C1NEach.Value
                nTotal = Math.Round(nTotal, 2)
                nPrice = C1NPrice.Value
                nExclAmt = nTotal
                nLevy = C1NQty.Value * C1NLevyEach.Value
                nLevy = Math.Round(nLevy, 2)
                C1NLevy.Value = nLevy
                nTaxAmt = Math.Round(nLevy + nTotal, 2)
                C1NSubTot.Value = nTaxAmt
                nTotal = C1NPrice.Value

                ' Other taxes are a fixed amount per unit times the quantity (2 units at 1.50 give
                ' 3.00), or a percent of the price (0.05 of 100.00 gives 5.00).
                If ChkChgOtherTax1.Checked = True Then nOTax1 = nCalOTax1 * C1NQty.Value + nCalOPer1 * nTotal
                If ChkChgOtherTax2.Checked = True Then nOTax2 = nCalOTax2 * C1NQty.Value + nCalOPer2 * nTotal
                If ChkChgOtherTax3.Checked = True Then nOTax3 = nCalOTax3 * C1NQty.Value + nCalOPer3 * nTotal
                If ChkChgOtherTax4.Checked = True Then nOTax4 = nCalOTax4 * C1NQty.Value + nCalOPer4 * nTotal

                ' The GST base is the price plus each flagged other-tax amount plus the levy when
                ' lGstOnLevy is set. Example at rate 0.05: price 100.00, other tax 1 of 3.00
                ' flagged, levy 2.00 flagged gives 5.00 + 0.15 + 0.10 = 5.25.
                If ChkChgGST.Checked = True Then
                    nTaxPer = nGstPer
                    nCalGST = nTotal * nTaxPer
                    If lEHFGstTax1 = True Then nCalGST = nCalGST + nOTax1 * nTaxPer
                    If lEHFGstTax2 = True Then nCalGST = nCalGST + nOTax2 * nTaxPer
                    If lEHFGstTax3 = True Then nCalGST = nCalGST + nOTax3 * nTaxPer
                    If lEHFGstTax4 = True Then nCalGST = nCalGST + nOTax4 * nTaxPer
                    If lGstOnLevy = True Then nCalGST = nCalGST + nLevy * nTaxPer
                End If

                ' When lUserPst is True, the amount already in the PST control is kept as the user
                ' entered it. Otherwise PST is computed when ChkChgPst is checked and set to 0
                ' when it is not.
                nCalPST = C1NPst.Value
                If lUserPst = False Then
                    nTaxPer = nPstPer
                    If ChkChgPst.Checked = True Then
                        ' PST starts from nExclAmt, the rounded quantity-times-price, then adds
                        ' the flagged other taxes and levy at the PST rate in the same way as GST.
                        nCalPST = nExclAmt * nTaxPer
                        If lEHFPstTax1 = True Then nCalPST = nCalPST + nOTax1 * nTaxPer
                        If lEHFPstTax2 = True Then nCalPST = nCalPST + nOTax2 * nTaxPer
                        If lEHFPstTax3 = True Then nCalPST = nCalPST + nOTax3 * nTaxPer
                        If lEHFPstTax4 = True Then nCalPST = nCalPST + nOTax4 * nTaxPer
                        If lPstOnLevy = True Then nCalPST = nCalPST + nLevy * nTaxPer
                    Else
                        nCalPST = 0.0
                    End If
                End If
                ' A zero price forces PST to 0 even when the user entered an amount or a levy
                ' would otherwise be taxed.
                If nTotal = 0.0 Then nCalPST = 0.0

                ' Each component is rounded to cents before the sum, so the line total equals the
                ' sum of the displayed amounts.
                nCalPST = Math.Round(nCalPST, 2)
                nCalGST = Math.Round(nCalGST, 2)
                nPrice = Math.Round(nPrice, 2)
                nOTax1 = Math.Round(nOTax1, 2)
                nOTax2 = Math.Round(nOTax2, 2)
                nOTax3 = Math.Round(nOTax3, 2)
                nOTax4 = Math.Round(nOTax4, 2)

                C1NPst.Value = nCalPST
                C1NGST.Value = nCalGST
                C1NOtherTax1.Value = nOTax1
                C1NOtherTax2.Value = nOTax2
                C1NOtherTax3.Value = nOTax3
                C1NOtherTax4.Value = nOTax4
                ' Example: price 100.00, other tax 3.00, PST 7.00, GST 5.25 and levy 2.00 give a
                ' total of 117.25.
                C1NTotal.Value = Math.Round(nPrice + nOTax1 + nOTax2 + nOTax3 + nOTax4 + nCalPST + nCalGST + nLevy, 2)
                C1NTotal.Refresh()
                C1NGST.Refresh()
                C1NPst.Refresh()
                C1NOtherTax1.Refresh()
                C1NOtherTax2.Refresh()

            Else
                ' With a quantity of zero the line is priced as one unit: price and levy equal the
                ' per-unit values. A per-unit other tax is times quantity, so here it comes out 0;
                ' a percent one is charged on the one-unit price.
                C1NPrice.Value = C1NEach.Value
                ' The unit price stands in for the line price, and the unrounded per-unit levy
                ' goes straight into the levy control.
                nTotal = CDbl(C1NEach.Value)
                nTotal = Math.Round(nTotal, 2)
                nExclAmt = nTotal
                nPrice = CDbl(C1NPrice.Value)
                nTotal = CDbl(C1NPrice.Value)
                nLevy = CDbl(C1NLevyEach.Value)
                nTaxAmt = nLevy + nTotal
                C1NSubTot.Value = Math.Round(nTaxAmt, 2)
                C1NLevy.Value = nLevy
                nTotal = nTotal - nDiscAmt

                If ChkChgOtherTax1.Checked = True Then nOTax1 = nCalOTax1 * C1NQty.Value + nCalOPer1 * nTotal
                If ChkChgOtherTax2.Checked = True Then nOTax2 = nCalOTax2 * C1NQty.Value + nCalOPer2 * nTotal
                If ChkChgOtherTax3.Checked = True Then nOTax3 = nCalOTax3 * C1NQty.Value + nCalOPer3 * nTotal
                If ChkChgOtherTax4.Checked = True Then nOTax4 = nCalOTax4 * C1NQty.Value + nCalOPer4 * nTotal

                ' GST and PST here follow the same base and flag rules as the non-zero branch,
                ' applied to the one-unit price and levy.
                If ChkChgGST.Checked = True Then
                    nTaxPer = nGstPer
                    nCalGST = nTotal * nTaxPer
                    If lEHFGstTax1 = True Then nCalGST = nCalGST + nOTax1 * nTaxPer
                    If lEHFGstTax2 = True Then nCalGST = nCalGST + nOTax2 * nTaxPer
                    If lEHFGstTax3 = True Then nCalGST = nCalGST + nOTax3 * nTaxPer
                    If lEHFGstTax4 = True Then nCalGST = nCalGST + nOTax4 * nTaxPer
                    If lGstOnLevy = True Then nCalGST = nCalGST + nLevy * nTaxPer
                End If

                nCalPST = C1NPst.Value
                If lUserPst = False Then
                    nTaxPer = nPstPer
                    If ChkChgPst.Checked = True Then
                        nCalPST = nExclAmt * nTaxPer
                        If lEHFPstTax1 = True Then nCalPST = nCalPST + nOTax1 * nTaxPer
                        If lEHFPstTax2 = True Then nCalPST = nCalPST + nOTax2 * nTaxPer
                        If lEHFPstTax3 = True Then nCalPST = nCalPST + nOTax3 * nTaxPer
                        If lEHFPstTax4 = True Then nCalPST = nCalPST + nOTax4 * nTaxPer
                        If lPstOnLevy = True Then nCalPST = nCalPST + nLevy * nTaxPer
                    Else
                        nCalPST = 0.0
                    End If
                End If

                nCalPST = Math.Round(nCalPST, 2)
                nCalGST = Math.Round(nCalGST, 2)
                nPrice = Math.Round(nPrice, 2)
                nOTax1 = Math.Round(nOTax1, 2)
                nOTax2 = Math.Round(nOTax2, 2)
                nOTax3 = Math.Round(nOTax3, 2)
                nOTax4 = Math.Round(nOTax4, 2)

                C1NPst.Value = nCalPST
                C1NGST.Value = nCalGST
                C1NOtherTax1.Value = nOTax1
                C1NOtherTax2.Value = nOTax2
                C1NOtherTax3.Value = nOTax3
                C1NOtherTax4.Value = nOTax4
                ' The zero-quantity total is summed the same way from the one-unit amounts.
                ' Example: 19.99 price, 1.00 levy and GST at 0.05 on the price only (1.00) give
                ' 21.99.
                C1NTotal.Value = Math.Round(nPrice + nOTax1 + nOTax2 + nOTax3 + nOTax4 + nCalPST + nCalGST + nLevy, 2)
                C1NTotal.Refresh()
                C1NGST.Refresh()
                C1NPst.Refresh()
                C1NOtherTax1.Refresh()
                C1NOtherTax2.Refresh()
                C1NOtherTax3.Refresh()
                C1NOtherTax4.Refresh()
                C1NSubTot.Refresh()
                C1NLevy.Refresh()
            End If
        End If
    End Sub

End Class
