' Maintains the part lines of one estimate. A grid lists the ESTPART rows for the estimate number,
' and a detail panel shows, edits, adds or deletes the line whose DETID is held in nDetId. On
' load, CheckPstStat reads the estimate date, the PST and fleet flags and the customer's price
' level, and LoadTaxDefaultValues then picks the tax rates for that date, so the two must run in
' that order. Validating and CheckedChanged handlers call CalcTaxes to rebuild price, levy, taxes
' and line total from the controls, and BtnSave_Click writes the panel through TEPARTTable before
' PostTots recomputes the estimate header totals from all part and labour lines. Option Compare
' Text makes every string = and <> here case-insensitive, so "view" or "price 2" match their
' upper-case literals.
Option Compare Text
Public Class EstPart
    ''' <summary>
    ''' The estimate whose lines are shown. It is set by the constructor and used in every query, in
    ''' the saved rows and in PostTots.
    ''' </summary>
    Private nEstNum As Long
    ''' <summary>
    ''' DETID of the line shown in the panel, with 0 meaning no line. LoadEstPartRec, BtnSave_Click
    ''' and the grid handlers all key on it.
    ''' </summary>
    Private nDetId As Long
    ''' <summary>
    ''' True only between Add and Save. While it is set, LoadEstPartRec clears the panel instead of
    ''' loading a row, and BtnSave_Click inserts a new row instead of updating one.
    ''' </summary>
    Private lNewRec As Boolean
    ''' <summary>
    ''' Data bound to DbGEstPart. Each OpenDatabases call replaces it with a new DataSet, and it is
    ''' disposed when the form closes.
    ''' </summary>
    Private dsEstPart As DataSet
    ''' <summary>
    ''' Set by the grid's MouseUp only when the pointer is over the data area, and read and cleared
    ''' by the grid's DoubleClick.
    ''' </summary>
    Private lDClick As Boolean
    Private lEstPst As Boolean      'Charge PST Yes or No
    Private cMode As String         'Screen Access - View or Write Access
    Private cOldPartNo As String    'Old Part No
    Private dEstDate As Date        'Estimate Date
    ''' <summary>
    ''' Customer price level from CheckPstStat, with "PRICE 1" as the default. TxtPartNo_Validating
    ''' compares it with "PRICE 2", "PRICE 3" and "FLEET" to choose which PARTS price column fills
    ''' the each price.
    ''' </summary>
    Private cSetPrice As String
    Private lFleet As Boolean       'Check to see if Fleet Customer
    Private lFleetGst As Boolean    'Charge Gst - Fleet Customer Yes or No
    Private lFleetPst As Boolean    'Charge PST - Fleet Customer yes or No

    'TAX Defaults to Calculate Other Taxes on Estimate parts screen
    Private nCalOTax1 As Double
    Private nCalOTax2 As Double
    Private nCalOTax3 As Double
    Private nCalOTax4 As Double
    ''' <summary>
    ''' For each other tax n, nCalOTaxn is an amount per unit and nCalOPern a multiplier on the line
    ''' price. LoadTaxDefaultValues zeroes the amount whenever a positive percent is present, so in
    ''' practice only one of the pair applies.
    ''' </summary>
    Private nCalOPer1, nCalOPer2, nCalOPer3, nCalOPer4 As Double    'Other tax percents - charged on the price instead

    'Environment Handling FEE's GST and PST Status Other Taxes - Applies to Estimates Only
    Private lEHFGstTax1 As Boolean
    Private lEHFGstTax2 As Boolean
    Private lEHFGstTax3 As Boolean
    Private lEHFGstTax4 As Boolean
    ''' <summary>
    ''' The GST and PST flags for other tax n decide whether CalcTaxes also charges that tax's rate
    ''' on the other tax n amount. For example, with lEHFGstTax1 on, GST is charged on the line's
    ''' OtherTax1 as well as on its price.
    ''' </summary>
    Private lEHFPstTax1 As Boolean
    Private lEHFPstTax2 As Boolean
    Private lEHFPstTax3 As Boolean
    Private lEHFPstTax4 As Boolean
    ''' <summary>
    ''' Whether CalcTaxes also charges GST or PST on the line levy, at the same rate it uses on the
    ''' price.
    ''' </summary>
    Private lGstOnLevy As Boolean
    Private lPstOnLevy As Boolean


    Private nGstPer As Double       'Gst Percent
    Private nPstPer As Double       'Pst Percent

    'Labour and Supplies Variables - Categories - Labour, External, Shop Supplies, Supplies
    Dim lSupplyLabour As Boolean       'Labour
    ''' <summary>
    ''' Set from the estimate's SUPYN in CheckPstStat. PostTots reads the header's SupYn directly
    ''' from the ESTIMATE table instead.
    ''' </summary>
    Private lShopSupplies As Boolean
    ''' <summary>
    ''' Supplies rate and cap from SYSVALUE, used by PostTots. The supplies charge is the base times
    ''' nSupRate, limited to nMaxSup.
    ''' </summary>
    Private nSupRate As Double
    Private nMaxSup As Double
    'Parts Table - Estimates
    Dim TEPARTTable As VistaDB.DDA.IVistaDBTable

    ''' <summary>
    ''' Designer constructor. The screen also depends on nEstNum and cMode, which only the other
    ''' constructor sets.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' cMode is trimmed and upper-cased so the "VIEW" tests work. Any other value allows editing,
    ''' subject to the write-access checks in the button handlers.
    ''' </summary>
    Friend Sub New(ByVal nEst As Long, ByVal cM As String)
        Me.New()
        nEstNum = nEst
        cMode = cM.ToString.Trim.ToUpper
    End Sub

    'Calculate Taxes for Part Detail Line - Called in many places in the screen
    Private Sub CalcTaxes()
        ' Rebuilds every amount on the panel from quantity, each price, levy each and the check
        ' boxes, overwriting whatever those controls held. Example: Qty 3, Each 10.00, LevyEach
        ' 0.40, other tax 1 ticked with amount 0 and percent 0.05, GST ticked at 0.05 with
        ' lGstOnLevy on, and PST off. This gives Price 30.00, Levy 1.20, SubTot 31.20, OtherTax1
        ' 1.50, GST 1.50 + 0.06 = 1.56, and Total 30 + 1.50 + 1.56 + 1.20 = 34.26.
        C1NPrice.Value = Math.Round(C1NQty.Value * C1NEach.Value, 2)

        ' An other tax stays 0 unless its box is ticked, and GST and PST pick it up only through
        ' the EHF flags. An unticked other tax therefore adds nothing anywhere on the line.
        Dim nOTax1, nOTax2, nOTax3, nOTax4 As Double
        Dim nLevyEach As Double

        ' The levy is entered per unit, so the line levy is quantity times levy each, rounded to
        ' cents before it feeds the subtotal and the taxes.
        nLevyEach = C1NQty.Value * C1NLevyEach.Value
        nLevyEach = Math.Round(nLevyEach, 2)
        C1NLevy.Value = nLevyEach

        ' SubTot only displays levy plus price. The line total below is built separately and adds
        ' the taxes.
        Dim nSubTot As Double = Math.Round(nLevyEach + C1NPrice.Value, 2)
        C1NSubTot.Value = nSubTot

        'Assign Part Price to TaxBasis
        Dim nTaxBasis As Double = C1NPrice.Value
        'Set Other Tax values
        If ChkChgOtherTax1.Checked = True Then
            ' The per-unit amount is multiplied by quantity and the percent by the price.
            nOTax1 = nCalOTax1 * C1NQty.Value + nCalOPer1 * nTaxBasis
        End If
        If ChkChgOtherTax2.Checked = True Then
            nOTax2 = nCalOTax2 * C1NQty.Value + nCalOPer2 * nTaxBasis
        End If
        If ChkChgOtherTax3.Checked = True Then
            nOTax3 = nCalOTax3 * C1NQty.Value + nCalOPer3 * nTaxBasis
        End If
        If ChkChgOtherTax4.Checked = True Then
            nOTax4 = nCalOTax4 * C1NQty.Value + nCalOPer4 * nTaxBasis
        End If

        'Calculate GST
        Dim nGST As Double
        Dim nTaxPer As Double
        ' GST is charged on the part price, plus each other tax whose lEHFGstTax flag is on, plus
        ' the line levy when lGstOnLevy is on, all at the one rate nGstPer. With the box unticked
        ' nGST stays 0 whatever the flags say.
        If ChkChgGst.Checked = True Then
            nTaxPer = nGstPer
            'apply tax on part price
            nGST = nTaxBasis * nTaxPer
            'apply tax on levies if Environment  Handling Fee tax code is on the tax basis
            If lEHFGstTax1 Then
                nGST = nGST + (nOTax1 * nTaxPer)
            End If
            If lEHFGstTax2 Then
                nGST = nGST + (nOTax2 * nTaxPer)
            End If
            If lEHFGstTax3 Then
                nGST = nGST + (nOTax3 * nTaxPer)
            End If
            If lEHFGstTax4 Then
                nGST = nGST + (nOTax4 * nTaxPer)
            End If
            If lGstOnLevy Then
                nGST = nGST + (nLevyEach * nTaxPer)
            End If
        End If

        'Calculate PST
        nTaxPer = nPstPer
        Dim nPst As Double
        ' PST mirrors the GST rules with nPstPer and the lEHFPstTax and lPstOnLevy flags. A tax
        ' can therefore be charged on another tax for GST and not for PST, or the reverse.
        If ChkChgPst.Checked = True Then
            'apply tax part price basis
            nPst = nTaxBasis * nTaxPer
            'apply tax on levies if Environment  Handling Fee tax code is applied
            If lEHFPstTax1 Then
                nPst = nPst + (nOTax1 * nTaxPer)
            End If
            If lEHFPstTax2 Then
                nPst = nPst + (nOTax2 * nTaxPer)
            End If
            If lEHFPstTax3 Then
                nPst = nPst + (nOTax3 * nTaxPer)
            End If
            If lEHFPstTax4 Then
                nPst = nPst + (nOTax4 * nTaxPer)
            End If
            If lPstOnLevy Then
                nPst = nPst + (nLevyEach * nTaxPer)
            End If
        End If

        'Round the numbers
        nPst = Math.Round(nPst, 2)
        ' Each tax is summed unrounded and rounded once here, so it can differ by a cent from
        ' rounding each part separately.
        nGST = Math.Round(nGST, 2)
        'round the other tax amounts again as a measure of control
        nOTax1 = Math.Round(nOTax1, 2)
        nOTax2 = Math.Round(nOTax2, 2)
        nOTax3 = Math.Round(nOTax3, 2)
        nOTax4 = Math.Round(nOTax4, 2)

        'Assign the GST and PST to the screen
        C1NPst.Value = nPst
        ' These controls are what BtnSave_Click writes to ESTPART, so the stored line amounts are
        ' whatever the last CalcTaxes run left on screen.
        C1NGST.Value = nGST
        C1NOtherTax1.Value = nOTax1
        C1NOtherTax2.Value = nOTax2
        C1NOtherTax3.Value = nOTax3
        ' The line total is price plus the four other taxes, PST, GST and levy, each already
        ' rounded, with the sum rounded again to cents.
        C1NOtherTax4.Value = nOTax4

        'Assign total Line item to screen
        C1NTotal.Value = Math.Round(nTaxBasis + nOTax1 + nOTax2 + nOTax3 + nOTax4 + nPst + nGST + nLevyEach, 2)

    End Sub
    'Load the Tax Defaults for Other Taxes from the System Defaults Table
    Private Sub LoadTaxDefaultValues()
        ' Every rate, amount and flag is reset before SYSVALUE is read. If the read is cancelled
        ' or returns no row, all taxes calculate as 0, all EHF and levy flags are off, and the
        ' supplies settings are 0.
        nCalOTax1 = 0.0
        nCalOTax2 = 0.0
        nCalOTax3 = 0.0
        nCalOTax4 = 0.0
        nCalOPer1 = 0.0
        nCalOPer2 = 0.0
        nCalOPer3 = 0.0
        nCalOPer4 = 0.0
        lEHFGstTax1 = False
        lEHFGstTax2 = False
        lEHFGstTax3 = False
        lEHFGstTax4 = False
        lEHFPstTax1 = False
        lEHFPstTax2 = False
        lEHFPstTax3 = False
        lEHFPstTax4 = False
        nGstPer = 0.0
        nPstPer = 0.0
        lGstOnLevy = False
        lPstOnLevy = False

        ' The supplies settings come from the same SYSVALUE row and feed the supplies calculation
        ' in PostTots.
        lSupplyLabour = False
        nMaxSup = 0.0
        nSupRate = 0.0
        Dim nRowCnt As Integer
        Dim lTryAgain As Boolean = True

        Dim dsSysValue As New DataSet
        ' Every row found is applied in turn. With several rows, the last one decides the GST and
        ' PST rates, the supplies settings and all the tax flags.
        Dim cSelStmt As String = "SELECT OTHERTAX1AMT, OTHERTAX2AMT, OTHERTAX3AMT, OTHERTAX4AMT, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, "
        cSelStmt = cSelStmt & "PSTONTAX1, PSTONTAX2, PSTONTAX3, PSTONTAX4, GSTONTAX1, GSTONTAX2, GSTONTAX3, GSTONTAX4, GSTONLEVY, PSTONLEVY, SUPPLYLABOUR, SUPRATE, MAXSUP FROM SYSVALUE"

        ' The query is repeated after each error message. The loop ends once Fill succeeds or the
        ' user cancels.
        Do While lTryAgain = True
            Try
                Dim sqlSysValueCommand As New VistaDB.Provider.VistaDBCommand(cSelStmt.ToString, SysVar.TConn)
                Dim sqlSysValueDataAdapter As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = sqlSysValueCommand
                }
                sqlSysValueDataAdapter.Fill(dsSysValue, "SYSVALUE")
                lTryAgain = False
                sqlSysValueDataAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    ' On Cancel an empty SYSVALUE table is added. The row loop below can then
                    ' still name the table and simply runs zero times, keeping the zeroed
                    ' defaults.
                    dsSysValue.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        With dsSysValue
            For nRowCnt = 0 To .Tables("SYSVALUE").Rows.Count - 1
                'Labour - External Supplies - Shop Supplies
                lSupplyLabour = .Tables("SYSVALUE").Rows(nRowCnt).Item("SUPPLYLABOUR")
                ' These columns, like the others read without IsDBNull, must hold values. Only
                ' GSTDATE and PSTDATE are tested for DBNull.
                nSupRate = .Tables("SYSVALUE").Rows(nRowCnt).Item("SUPRATE")
                nMaxSup = .Tables("SYSVALUE").Rows(nRowCnt).Item("MAXSUP")

                'Levy Environmental Handling Fee Other Taxes - Other Tax 1 - 4 - Start with the Amount
                If .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX1AMT") > 0 Then
                    ' An amount is taken only when it is above 0, so a 0 or negative amount keeps
                    ' the 0 set at the top.
                    nCalOTax1 = .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX1AMT")
                End If
                'Levy Environmental Handling Fee Other Taxes - Other Tax 1 - 4 - Then check for the Percent - as Percent will override amount
                If .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX1") > 0 Then
                    ' A positive percent wins over the amount. For example, OTHERTAX1AMT 2.00 with
                    ' OTHERTAX1 0.10 gives nCalOTax1 0 and nCalOPer1 0.10, so CalcTaxes charges
                    ' 0.10 times the price and nothing per unit.
                    nCalOTax1 = 0.0
                    nCalOPer1 = .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX1")
                End If

                If .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX2AMT") > 0 Then
                    nCalOTax2 = .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX2AMT")
                End If
                'OTHER PERCENT OVERRIDE 
                If .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX2") > 0 Then
                    nCalOTax2 = 0.0
                    nCalOPer2 = .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX2")
                End If

                If .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX3AMT") > 0 Then
                    nCalOTax3 = .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX3AMT")
                End If
                'OTHER PERCENT OVERRIDE 
                If .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX3") > 0 Then
                    nCalOTax3 = 0.0
                    nCalOPer3 = .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX3")
                End If

                If .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX4AMT") > 0 Then
                    nCalOTax4 = .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX4AMT")
                End If
                'OTHER PERCENT OVERRIDE 
                If .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX4") > 0 Then
                    nCalOTax4 = 0.0
                    nCalOPer4 = .Tables("SYSVALUE").Rows(nRowCnt).Item("OTHERTAX4")
                End If

                'GST Percent
                If Not (IsDBNull(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTDATE"))) Then
                    ' The rate follows dEstDate, which CheckPstStat sets. A date on or after
                    ' GSTDATE gives GSTRATE, an earlier date gives OLDGSTRATE, and a null GSTDATE
                    ' gives GSTRATE. For example, an estimate dated the day before GSTDATE picks
                    ' OLDGSTRATE.
                    If (dEstDate.Date >= CDate(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTDATE")).Date) Then
                        nGstPer = CDbl(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTRATE"))
                    Else
                        nGstPer = CDbl(.Tables("SYSVALUE").Rows(nRowCnt).Item("OLDGSTRATE"))
                    End If
                Else
                    nGstPer = CDbl(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTRATE"))
                End If
                'Pst Percent
                If Not (IsDBNull(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTDATE"))) Then
                    ' PST follows the same date rule using PSTDATE, PSTRATE and OLDPSTRATE.
                    If (dEstDate.Date >= CDate(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTDATE")).Date) Then
                        nPstPer = CDbl(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTRATE"))
                    Else
                        nPstPer = CDbl(.Tables("SYSVALUE").Rows(nRowCnt).Item("OLDPSTRATE"))
                    End If
                Else
                    nPstPer = CDbl(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTRATE"))
                End If
                'FOR LEVY - ENVIRONMENT HANDLING FEE, PST APPLIES WHICH TAXES
                lEHFPstTax1 = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTONTAX1"))
                ' These flags tell CalcTaxes whether PST is also charged on each other tax's
                ' amount. They only matter on lines where PST is ticked.
                lEHFPstTax2 = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTONTAX2"))
                lEHFPstTax3 = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTONTAX3"))
                lEHFPstTax4 = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTONTAX4"))
                'FOR LEVY - ENVIRONMENT HANDLING FEE, GST APPLIES WHICH TAXES
                lEHFGstTax1 = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTONTAX1"))
                lEHFGstTax2 = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTONTAX2"))
                lEHFGstTax3 = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTONTAX3"))
                lEHFGstTax4 = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTONTAX4"))
                'CHECK FOR GST/PST ON LEVY
                lGstOnLevy = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("GSTONLEVY"))
                ' The levy flags add GST or PST on the line levy in CalcTaxes. PostTots does not
                ' read them, because it sums the taxes already stored on each line.
                lPstOnLevy = CBool(.Tables("SYSVALUE").Rows(nRowCnt).Item("PSTONLEVY"))
            Next
        End With
        dsSysValue.Dispose()
    End Sub

    'Open databases
    Private Sub OpenDatabases()
        ' Rebinds DbGEstPart to the ESTPART rows of this estimate, ordered by DETID, and then
        ' shows the bookmarked row in the panel. cOrderBy holds the selected column list, not the
        ' sort order.
        Dim cOrderBy As String
        Dim lTryAgain As Boolean = True
        cOrderBy = "DETID, ESTNUM, DESCRIPT, PARTNO, EACH, LINETOTAL, QTY"

        Do While lTryAgain = True
            Try
                Dim sqlEstCommand As New VistaDB.Provider.VistaDBDataAdapter
                sqlEstCommand.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT " & cOrderBy.ToString & " FROM ESTPART WHERE ESTNUM = " & nEstNum & " ORDER BY DETID", SysVar.TConn)
                With sqlEstCommand
                    ' A new DataSet is created on each call, so after a save or delete the grid
                    ' shows the table as it now stands.
                    dsEstPart = New DataSet
                    .Fill(dsEstPart, "ESTPART")
                    DbGEstPart.SetDataBinding(dsEstPart, "ESTPART", True)
                End With
                lTryAgain = False
                sqlEstCommand.Dispose()
                ' A Bookmark below 0 means the grid has no current row. In that case nDetId is set
                ' to 0 as the "no line" value, and LoadEstPartRec clears the panel when its Find
                ' returns no row.
                If DbGEstPart.Bookmark < 0 Then
                    nDetId = 0
                    LoadEstPartRec()
                Else
                    'Assign the Detail Id only when the record is loaded from the table.
                    nDetId = Val(DbGEstPart(DbGEstPart.Bookmark, 4))
                    LoadEstPartRec()
                End If
            Catch ex As Exception
                ' On Cancel the loop ends without binding, so the grid keeps what it showed before
                ' and the panel is not reloaded.
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Detail - Part Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                End If
            End Try
        Loop

    End Sub
    'Load Records
    Private Sub LoadEstPartRec()
        'Set Tax Labels
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ' Fills the panel for nDetId, or clears it when lNewRec is set, after relabelling the
            ' tax boxes from the SysVar texts; a blank text leaves the designer label. Setting a
            ' check box raises its CheckedChanged handler, which runs CalcTaxes on whatever the
            ' amount controls hold at that moment. For a stored row the amounts are loaded first,
            ' so any such recalculation works from that row's quantity, price and levy.
            ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString
            LblPst.Text = SysVar.iPstText.ToString.Trim & ":"
        End If
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            LblGst.Text = SysVar.iGstText.ToString.Trim & ":"
            ' The GST box text here uses SysFunc.GetTaxText for today's date. For a stored row it
            ' is redone below with the estimate date.
            ChkChgGst.Text = "Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim
        End If
        If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax1.Text = "Charge " & SysVar.iOtherTax1Text.ToString
            LblOtherTax1.Text = SysVar.iOtherTax1Text.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax2.Text = "Charge " & SysVar.iOtherTax2Text.ToString
            LblOtherTax2.Text = SysVar.iOtherTax2Text.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax3.Text = "Charge " & SysVar.iOtherTax3Text.ToString
            LblOtherTax3.Text = SysVar.iOtherTax3Text.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax4.Text = "Charge " & SysVar.iOtherTax4Text.ToString
            LblOtherTax4.Text = SysVar.iOtherTax4Text.ToString.Trim & ":"
        End If

        'Clear Old Part No
        cOldPartNo = ""
        'Clear Updated By label
        LblChg.Text = "Updated By: "
        ' A new line starts at zero with no other taxes and with PST taken from the estimate's
        ' CHGPST. GST is ticked unless SysFunc.RetIsItUS returns True, and for a fleet customer
        ' the FLEETGST choice then replaces it.
        If lNewRec = True Then
            C1NQty.Value = 0

            'Assign the other values - Use MathRound if Assigned to a Control
            C1NEach.Value = 0
            C1NTotal.Value = 0
            C1NPrice.Value = 0
            C1NPst.Value = 0
            C1NOtherTax1.Value = 0
            C1NOtherTax2.Value = 0
            C1NOtherTax3.Value = 0
            C1NOtherTax4.Value = 0
            C1NGST.Value = 0
            C1NLevy.Value = 0
            C1NLevyEach.Value = 0
            C1NSubTot.Value = 0

            'Clear TextBoxes
            TxtDescript.Text = ""
            TxtPartNo.Text = ""
            'Assign the Check box values.
            ChkChgGst.Checked = IIf(SysFunc.RetIsItUS(), False, True)
            ChkChgPst.Checked = lEstPst
            ChkChgOtherTax1.Checked = False
            ChkChgOtherTax2.Checked = False
            ChkChgOtherTax3.Checked = False
            ChkChgOtherTax4.Checked = False
            If lFleet = True Then
                ChkChgGst.Checked = lFleetGst
            End If
        Else
            ' Looks the line up by DETID through the ESTPART_DETID index and shows the stored
            ' values as saved, without recalculating them here.
            If TEPARTTable.Find("DETID:" & nDetId, "ESTPART_DETID", False, False) Then
                'Assign the Description Rec
                TxtDescript.Text = DBFOpen.GetStrData(TEPARTTable, "Descript").ToString.Trim
                'Assign the other values
                C1NQty.Value = DBFOpen.GetInt64Data(TEPARTTable, "Qty")
                C1NEach.Value = DBFOpen.GetDoubleData(TEPARTTable, "Each")
                C1NPrice.Value = DBFOpen.GetDoubleData(TEPARTTable, "Price")
                C1NTotal.Value = DBFOpen.GetDoubleData(TEPARTTable, "LineTotal")
                C1NOtherTax1.Value = DBFOpen.GetDoubleData(TEPARTTable, "OtherTax1")
                C1NOtherTax2.Value = DBFOpen.GetDoubleData(TEPARTTable, "OtherTax2")
                C1NOtherTax3.Value = DBFOpen.GetDoubleData(TEPARTTable, "OtherTax3")
                C1NOtherTax4.Value = DBFOpen.GetDoubleData(TEPARTTable, "OtherTax4")
                C1NGST.Value = DBFOpen.GetDoubleData(TEPARTTable, "Gst")
                C1NPst.Value = DBFOpen.GetDoubleData(TEPARTTable, "Pst")
                C1NLevy.Value = DBFOpen.GetDoubleData(TEPARTTable, "Levy")
                C1NLevyEach.Value = DBFOpen.GetDoubleData(TEPARTTable, "LevyEach")

                'Assign the Part Number
                TxtPartNo.Text = DBFOpen.GetStrData(TEPARTTable, "PartNo").ToString.Trim
                ' cOldPartNo keeps the code as loaded. TxtPartNo_Validating uses it to tell a
                ' changed code from the same one and, for the same code, skips resetting prices
                ' and tax boxes.
                cOldPartNo = DBFOpen.GetStrData(TEPARTTable, "PartNo").ToString.Trim
                'Assign the Check box values.
                ChkChgPst.Checked = DBFOpen.GetBooleanData(TEPARTTable, "ChgPst")
                ChkChgGst.Checked = DBFOpen.GetBooleanData(TEPARTTable, "ChgGst")
                ' SubTot is not stored, so it is rebuilt from the stored levy and price. For
                ' example, Levy 1.20 and Price 30.00 show 31.20.
                C1NSubTot.Value = Math.Round(DBFOpen.GetDoubleData(TEPARTTable, "Levy") + DBFOpen.GetDoubleData(TEPARTTable, "Price"), 2)
                ChkChgOtherTax1.Checked = DBFOpen.GetBooleanData(TEPARTTable, "ChgOtherTax1")
                ChkChgOtherTax2.Checked = DBFOpen.GetBooleanData(TEPARTTable, "Chgothertax2")
                ChkChgOtherTax3.Checked = DBFOpen.GetBooleanData(TEPARTTable, "Chgothertax3")
                ChkChgOtherTax4.Checked = DBFOpen.GetBooleanData(TEPARTTable, "Chgothertax4")

                If SysVar.iGstText.ToString.Trim.Length > 0 Then
                    ' For a stored line, the GST label and box text use the tax name for the
                    ' estimate date rather than for today.
                    LblGst.Text = SysFunc.GetTaxText("GST", dEstDate.Date).ToString.Trim & ":"
                    ChkChgGst.Text = "Charge " & SysFunc.GetTaxText("GST", dEstDate.Date).ToString.Trim
                End If
                'Show who by updated. 
                If DBFOpen.GetStrData(TEPARTTable, "UserId").ToString.Trim.Length > 0 Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & DBFOpen.GetStrData(TEPARTTable, "UserId").ToString.Trim
                End If
                ' The label reads "Updated By:" followed by whichever of the user id and the
                ' change time exist on the row.
                If TEPARTTable.Get("ChgDate").IsNull = False Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TEPARTTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If
            Else
                ' When the row is not found, the panel is cleared as for a new line, but the GST
                ' box is left as it was.
                C1NQty.Value = 0

                'Assign the other values - Use MathRound if Assigned to a Control
                C1NEach.Value = 0
                C1NTotal.Value = 0
                C1NPrice.Value = 0
                C1NPst.Value = 0
                C1NOtherTax1.Value = 0
                C1NOtherTax2.Value = 0
                C1NOtherTax3.Value = 0
                C1NOtherTax4.Value = 0
                C1NGST.Value = 0
                C1NSubTot.Value = 0
                C1NLevy.Value = 0
                C1NLevyEach.Value = 0

                'Clear TextBoxes
                TxtDescript.Clear()
                TxtPartNo.Clear()

                'Assign the Check box values.
                ChkChgPst.Checked = lEstPst
                ChkChgOtherTax1.Checked = False
                ChkChgOtherTax2.Checked = False
                ChkChgOtherTax3.Checked = False
                ChkChgOtherTax4.Checked = False
            End If
        End If
        'Disable controls and Screens if View Only Mode is given.
        If cMode.ToString.Trim = "VIEW" Then
            ' In view mode the entry fields are disabled after every load. BtnSet(True), which
            ' would enable them, is reached only through Add and Edit, and those return early in
            ' view mode.
            TxtDescript.Enabled = False
            C1NQty.Enabled = False
            C1NEach.Enabled = False
            C1NPrice.Enabled = False
            C1NTotal.Enabled = False
            C1NOtherTax1.Enabled = False
            C1NOtherTax2.Enabled = False
            C1NOtherTax3.Enabled = False
            C1NOtherTax4.Enabled = False
            C1NLevy.Enabled = False
            C1NLevyEach.Enabled = False
            C1NSubTot.Enabled = False
            C1NPst.Enabled = False
            C1NGST.Enabled = False
            TxtPartNo.Enabled = False
        End If
    End Sub
    'Enable and Disable Controls when Adding, Editing and Saving records
    Private Sub BtnSet(ByVal lSet As Boolean)

        ' lSet True is edit mode. The grid and the Add, Edit and Delete buttons are locked so the
        ' selected row cannot change mid-edit, and Save and Cancel appear; False reverses this.
        ' The total, tax, subtotal and levy fields stay disabled either way because CalcTaxes
        ' fills them.
        BtnEdit.Enabled = Not (lSet)
        BtnAdd.Enabled = Not (lSet)
        BtnDel.Enabled = Not (lSet)
        DbGEstPart.Enabled = Not (lSet)

        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet

        TxtDescript.Enabled = lSet
        C1NQty.Enabled = lSet
        C1NEach.Enabled = lSet
        C1NPrice.Enabled = lSet
        C1NTotal.Enabled = False
        C1NOtherTax1.Enabled = False
        C1NOtherTax2.Enabled = False
        C1NOtherTax3.Enabled = False
        C1NOtherTax4.Enabled = False
        C1NGST.Enabled = False
        C1NPst.Enabled = False
        ChkChgGst.Enabled = lSet
        ChkChgPst.Enabled = lSet
        ChkChgOtherTax1.Enabled = lSet
        ChkChgOtherTax2.Enabled = lSet
        ChkChgOtherTax3.Enabled = lSet
        ChkChgOtherTax4.Enabled = lSet
        TxtPartNo.Enabled = lSet
        C1NLevyEach.Enabled = lSet
        C1NSubTot.Enabled = False
        C1NLevy.Enabled = False

    End Sub

    ''' <summary>
    ''' Releases the grid dataset and the ESTPART table opened in EstPart_Load, and resets the state
    ''' fields. TEPARTTable is closed with no null test, so closing relies on EstPart_Load having
    ''' opened it.
    ''' </summary>
    Private Sub EstPart_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Release dataset memory
        If Not dsEstPart Is Nothing Then
            dsEstPart.Dispose()
        End If

        'Clean up variables
        nEstNum = Nothing
        nDetId = Nothing
        lNewRec = Nothing
        lDClick = Nothing
        lEstPst = Nothing
        cMode = Nothing
        cOldPartNo = Nothing
        dEstDate = Nothing
        lFleet = Nothing
        lFleetGst = Nothing
        lFleetPst = Nothing
        cSetPrice = Nothing

        TEPARTTable.Close()
        TEPARTTable.Dispose()

        GC.Collect()

    End Sub


    ''' <summary>
    ''' Turns Enter into Tab so it moves between fields. The exception is when the license code is
    ''' one of the three listed values and TxtDescript has focus; then Enter is left to the text
    ''' box. The suppress and handled flags stop the original Enter from also reaching the control.
    ''' </summary>
    Private Sub EstPart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            'See if customer is Alberta or BC. Enter Key should work for description field
            If Not (SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_1" Or SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_2" Or SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_3") OrElse Me.ActiveControl.Name.ToString.ToUpper <> "TXTDESCRIPT" Then
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens TEPARTTable, the direct ESTPART table handle used by LoadEstPartRec and BtnSave_Click
    ''' and closed in EstPart_FormClosing. It then sets the tooltips and loads the estimate and tax
    ''' settings before binding the grid.
    ''' </summary>
    Private Sub EstPart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Create Parts table Object
        TEPARTTable = DBFOpen.OpenOneFile("ESTPART")

        ToolTip.SetToolTip(C1NQty, "Quantity - Part")

        ToolTip.SetToolTip(BtnAdd, "Add New Estimate Part Detail Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Estimate Detail Part Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Estimate Detail Part Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Estimate Detail Part Screen")
        ToolTip.SetToolTip(TxtDescript, "Enter Part Description")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code. Press F5 or Double Click to Browse Part Code Table")
        ToolTip.SetToolTip(C1NEach, "Enter each Part Price")
        ToolTip.SetToolTip(C1NPrice, "Total Price Calculated by Quantity x Each Part Price.")
        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NLevyEach, "Enter Environment Handling charges/fees for each item")
        ToolTip.SetToolTip(C1NPst, "Calculated " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax1, "Calculated " & SysVar.iOtherTax1Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax2, "Calculated " & SysVar.iOtherTax2Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax3, "Calculated " & SysVar.iOtherTax3Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax4, "Calculated " & SysVar.iOtherTax4Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax1, "Check to Charge " & SysVar.iOtherTax1Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax2, "Check to Charge " & SysVar.iOtherTax2Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax3, "Check to Charge " & SysVar.iOtherTax3Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax4, "Check to Charge " & SysVar.iOtherTax4Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Estimate Detail Part Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        ' nDetId 0 and lNewRec False mean no line is selected and nothing is being added until the
        ' grid is bound.
        nDetId = 0
        cOldPartNo = ""
        lDClick = False
        lShopSupplies = False
        lNewRec = False
        lFleetGst = False
        lFleet = False
        lFleetPst = False

        LblEstimate.Text = Str(nEstNum)
        ' CheckPstStat must run first. It sets dEstDate, which LoadTaxDefaultValues uses to choose
        ' between the current and old GST and PST rates.
        CheckPstStat()
        LoadTaxDefaultValues()

        ' Starts in browse mode, with the entry fields disabled and Save and Cancel hidden.
        BtnSet(False)
        If cMode.ToString = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            BtnExit.Text = "E&xit"
            Dim nMid As Integer
            ' Centres the Exit button once the other buttons are hidden. For example, a form 600
            ' wide gives nMid 300 and Left 255, which centres a button 90 wide.
            nMid = CInt(Width / 2)
            BtnExit.Left = nMid - 45
        End If

        OpenDatabases()

        If DbGEstPart.Bookmark < 0 Then
            nDetId = 0
            LoadEstPartRec()
        Else
            'Assign the Detail Id only when the record is loaded from the table.
            nDetId = Val(DbGEstPart(DbGEstPart.Bookmark, 4).ToString)
            LoadEstPartRec()
        End If
        C1SpellCheck.SetActiveSpellChecking(TxtDescript, True)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        ' In view mode, or without write access to SysVar.INVOICE_MAINTENANCE, the click does
        ' nothing and shows no message.
        If Not cMode.ToString = "VIEW" Then
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
                BtnSet(True)
                ' lNewRec must be True before LoadEstPartRec runs, so the panel is cleared for a
                ' new line rather than reloaded.
                lNewRec = True
                LoadEstPartRec()
                C1NQty.Focus()
            End If
        End If

    End Sub


    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        ' Discards screen edits by reloading the stored row for nDetId. lNewRec is cleared first,
        ' so an abandoned new line leaves nothing behind; a row is only inserted by BtnSave_Click.
        lNewRec = False
        LoadEstPartRec()
        BtnSet(False)

    End Sub


    ''' <summary>
    ''' Deletes the bookmarked line after confirmation and a write-access check. PostTots then
    ''' recomputes the header totals without that line, and OpenDatabases rebinds the grid.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If Not cMode.ToString = "VIEW" Then
            lNewRec = False
            If DbGEstPart.Bookmark >= 0 Then
                If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
                    If MsgBox("Delete Estimate Part Detail Record Selected?", MsgBoxStyle.YesNo, "Delete Estimate Part Detail Record") = vbYes Then
                        ' The id to delete is read from the highlighted grid row, not from nDetId.
                        Dim nDelId As Long = Val(DbGEstPart(DbGEstPart.Bookmark, 4).ToString)
                        DBFOpen.DeleteInt64RecordFromTable("ESTPART", "DETID", nDelId)
                        PostTots()
                        OpenDatabases()

                        If DbGEstPart.Bookmark < 0 Then
                            nDetId = 0
                            LoadEstPartRec()
                        Else
                            'Assign the Detail Id only when the record is loaded from the table.
                            nDetId = Val(DbGEstPart(DbGEstPart.Bookmark, 4))
                            LoadEstPartRec()
                        End If
                        MsgBox("Estimate Part Detail Record Deleted!", MsgBoxStyle.Critical, "Delete Estimate Part Detail Record")
                    End If
                    BtnSet(False)
                End If
            End If
        End If
    End Sub
    'Post the Estimate Totals
    Private Function PostTots() As Boolean
        ' Recomputes the estimate header totals from every ESTPART and ESTLAB line of nEstNum and
        ' writes them to the ESTIMATE row under a record lock. It returns False only when the user
        ' cancels a failed query. It returns True even when the header row is not found or cannot
        ' be locked, in which case nothing is written.
        Dim ETable As VistaDB.DDA.IVistaDBTable = DBFOpen.OpenOneFile("ESTIMATE")

        If ETable.Find("ESTNUM:" & nEstNum, "ESTIMATE_ESTNUM", False, False) Then
            Dim nParts As Double = 0.0
            Dim nLabour As Double = 0.0
            Dim nPst As Double = 0.0
            Dim nGst As Double = 0.0
            Dim nSupplies As Double = 0.0
            Dim nSubTot As Double = 0.0
            Dim nTotal As Double = 0.0
            Dim nTotalLevy As Double = 0.0

            Dim nTotOTax1 As Double = 0.0
            Dim nTotOTax2 As Double = 0.0
            Dim nTotOTax3 As Double = 0.0
            Dim nTotOTax4 As Double = 0.0

            Dim nSuplLabour As Double = 0.0

            Dim nRowCnt As Integer
            Dim lTryAgain As Boolean = True
            ' This local dsEstPart hides the form field of the same name, so disposing it here
            ' leaves the grid's bound dataset alone.
            Dim dsEstPart As New DataSet
            Dim cSelStmt As String = "SELECT ESTNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, LEVY, SUPYN"
            cSelStmt = cSelStmt.ToString & " FROM ESTPART WHERE ESTNUM = " & nEstNum
            Do While lTryAgain = True
                Try
                    Dim sqlPartCommand As New VistaDB.Provider.VistaDBDataAdapter With {
                        .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelStmt.ToString, SysVar.TConn)
                    }
                    sqlPartCommand.Fill(dsEstPart, "ESTPART")
                    lTryAgain = False
                    sqlPartCommand.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Parts Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        ETable.Close()
                        ETable.Dispose()
                        Return False
                    End If
                End Try
            Loop
            With dsEstPart
                For nRowCnt = 0 To .Tables("ESTPART").Rows.Count - 1
                    ' Part lines add price, PST, GST, the other taxes and levy. The levy is kept
                    ' apart because it joins the subtotal, not the parts total.
                    nParts = nParts + .Tables("ESTPART").Rows(nRowCnt).Item("PRICE")
                    nPst = nPst + .Tables("ESTPART").Rows(nRowCnt).Item("PST")
                    nTotOTax1 = nTotOTax1 + .Tables("ESTPART").Rows(nRowCnt).Item("OTHERTAX1")
                    nTotOTax2 = nTotOTax2 + .Tables("ESTPART").Rows(nRowCnt).Item("OTHERTAX2")
                    nTotOTax3 = nTotOTax3 + .Tables("ESTPART").Rows(nRowCnt).Item("OTHERTAX3")
                    nTotOTax4 = nTotOTax4 + .Tables("ESTPART").Rows(nRowCnt).Item("OTHERTAX4")
                    nGst = nGst + .Tables("ESTPART").Rows(nRowCnt).Item("GST")
                    nTotalLevy = nTotalLevy + .Tables("ESTPART").Rows(nRowCnt).Item("LEVY")
                Next
            End With
            dsEstPart.Dispose()
            'Get Labour total. Add All SupplyLabour amounts to the Supplies total
            lTryAgain = True
            dsEstPart = New DataSet
            cSelStmt = "SELECT ESTNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, SUPYN"
            cSelStmt = cSelStmt.ToString & " FROM ESTLAB WHERE ESTNUM = " & nEstNum
            Do While lTryAgain = True
                Try
                    Dim sqlLabCommand As New VistaDB.Provider.VistaDBDataAdapter With {
                        .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelStmt.ToString, SysVar.TConn)
                    }
                    sqlLabCommand.Fill(dsEstPart, "ESTLAB")
                    lTryAgain = False
                    sqlLabCommand.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Detail - Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        ETable.Close()
                        ETable.Dispose()
                        Return False
                    End If
                End Try
            Loop
            With dsEstPart
                For nRowCnt = 0 To .Tables("ESTLAB").Rows.Count - 1
                    ' Labour lines add price and taxes. A line flagged SUPYN also adds its price
                    ' to nSuplLabour, the labour part of the supplies base, as well as to nLabour.
                    If .Tables("ESTLAB").Rows(nRowCnt).Item("SUPYN") = True Then
                        nSuplLabour = nSuplLabour + .Tables("ESTlab").Rows(nRowCnt).Item("PRICE")
                    End If
                    nLabour = nLabour + .Tables("ESTLAB").Rows(nRowCnt).Item("PRICE")
                    nPst = nPst + .Tables("ESTLAB").Rows(nRowCnt).Item("PST")
                    nTotOTax1 = nTotOTax1 + .Tables("ESTLAB").Rows(nRowCnt).Item("OTHERTAX1")
                    nTotOTax2 = nTotOTax2 + .Tables("ESTLAB").Rows(nRowCnt).Item("OTHERTAX2")
                    nTotOTax3 = nTotOTax3 + .Tables("ESTLAB").Rows(nRowCnt).Item("OTHERTAX3")
                    nTotOTax4 = nTotOTax4 + .Tables("ESTLAB").Rows(nRowCnt).Item("OTHERTAX4")
                    nGst = nGst + .Tables("ESTLAB").Rows(nRowCnt).Item("GST")
                Next
            End With
            dsEstPart.Dispose()

            'Round the values
            nParts = Math.Round(nParts, 2)
            nLabour = Math.Round(nLabour, 2)
            nTotOTax1 = Math.Round(nTotOTax1, 2)
            nTotOTax2 = Math.Round(nTotOTax2, 2)
            nTotOTax3 = Math.Round(nTotOTax3, 2)
            nTotOTax4 = Math.Round(nTotOTax4, 2)
            nPst = Math.Round(nPst, 2)
            nGst = Math.Round(nGst, 2)
            nTotalLevy = Math.Round(nTotalLevy, 2)
            nSuplLabour = Math.Round(nSuplLabour, 2)

            'Add Up the Labour and Parts Total
            nSubTot = Math.Round(nParts + nLabour, 2)

            ' Supplies are charged only when the header's SupYn is set. With lSupplyLabour on, the
            ' base is flagged labour only; otherwise it is parts plus flagged labour. Either way
            ' the charge is capped at nMaxSup. Example: parts 200, flagged labour 100, rate 0.05,
            ' cap 10. Without lSupplyLabour, 300 × 0.05 = 15 is capped to 10; with it, 100 × 0.05
            ' = 5.
            nSupplies = 0
            'Get Supplies Total from Estimate Header Table
            If DBFOpen.GetBooleanData(ETable, "SupYn") = True Then
                If lSupplyLabour = True Then
                    nSupplies = nSuplLabour * nSupRate
                    If nSupplies > nMaxSup Then
                        nSupplies = nMaxSup
                    End If
                Else
                    nSupplies = (nParts + nSuplLabour) * nSupRate
                    If nSupplies > nMaxSup Then
                        nSupplies = nMaxSup
                    End If
                End If
            End If
            nSupplies = Math.Round(nSupplies, 2)

            Dim nSetPst As Double = 0.0
            'Calculate PST
            If lEstPst = True Then
                ' PST on supplies applies only when the estimate charges PST, while GST on
                ' supplies is always added. Both use the rates LoadTaxDefaultValues chose for the
                ' estimate date.
                nSetPst = nSupplies * nPstPer
                nSetPst = Math.Round(nSetPst, 2)
            End If

            'Add the Supplies and Levy
            nSubTot = nSubTot + nSupplies + nTotalLevy
            ' The subtotal is parts + labour + supplies + levy, before any tax. For example, 200 +
            ' 150 + 10 + 2 = 362.
            nSubTot = Math.Round(nSubTot, 2)
            'Calculate GST
            Dim nCalGst As Double = (nSupplies) * nGstPer
            nCalGst = Math.Round(nCalGst, 2)

            'Post the Values to the Estimate Header Table
            If DBFOpen.LockRecord(ETable, "Estimate Header Record") = True Then
                ' The fields are written only when LockRecord succeeds; otherwise the header keeps
                ' its old totals.
                ETable.PutDouble("Parts", nParts)
                ETable.PutDouble("Labour", nLabour)
                ETable.PutDouble("Supplies", nSupplies)
                ETable.PutDouble("Levy", nTotalLevy)
                ETable.PutDouble("SubTot", nSubTot)
                ' The header GST and PST combine the summed line taxes with the tax on supplies.
                ETable.PutDouble("Gst", nGst + nCalGst)
                ETable.PutDouble("Pst", nPst + nSetPst)
                ETable.PutDouble("OtherTax1", nTotOTax1)
                ETable.PutDouble("OtherTax2", nTotOTax2)
                ETable.PutDouble("OtherTax3", nTotOTax3)
                ETable.PutDouble("OtherTax4", nTotOTax4)

                ' The total is subtotal + line GST and PST + other taxes + supplies PST and GST.
                ' For example, subtotal 362, line GST 15, line PST 20, no other taxes, supplies
                ' GST 0.50 and supplies PST 0.70 give 398.20.
                nTotal = nSubTot + nGst + nPst + nTotOTax1 + nTotOTax2 + nTotOTax3 + nTotOTax4 + nSetPst + nCalGst
                ETable.PutDouble("Total", Math.Round(nTotal, 2))
                ETable.Post()
                ' The row is unlocked by its RowId after Post, so the header can be locked again
                ' by the next save.
                ETable.Unlock(ETable.CurrentRow.RowId)
            End If
        End If
        ETable.Close()
        ETable.Dispose()
        PostTots = True
    End Function
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click

        If Not cMode.ToString = "VIEW" Then
            If DbGEstPart.Bookmark >= 0 Then
                nDetId = Val(DbGEstPart(DbGEstPart.Bookmark, 4).ToString)
                If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
                    ' Editing reloads the selected row from the table before enabling the fields,
                    ' so the edit starts from the stored values.
                    lNewRec = False
                    LoadEstPartRec()
                    BtnSet(True)
                    C1NQty.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was shown with ShowDialog and reports OK to
        ' the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Saves the panel to ESTPART. A new line gets an id from SysFunc.ReturnNextInt64Id3 and an
    ''' inserted row. An existing line must be found and locked first; otherwise the save stops with
    ''' a message and the edit stays open.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        'Used to hightlight the Record after the Save
        Dim nId As Long = nDetId
        'If New Record Create a Unique Id.. IF old record check to see if it exists.
        If lNewRec Then
            nId = SysFunc.ReturnNextInt64Id3("ESTPART", "DETESTPARTID", "DETID")
            TEPARTTable.Insert()
            TEPARTTable.PutInt64("DetId", nId)  'Assign Return Unique System Value
            ' PSTAmt is set to 0 only on insert; an update leaves its stored value.
            TEPARTTable.PutDouble("PSTAmt", 0.0)
            nDetId = nId
        Else
            'Find the Master Control File
            If TEPARTTable.Find("DETID:" & nDetId, "ESTPART_DETID", False, False) = False Then
                MsgBox("Estimate Parts Detail Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Estimate Parts Detail Record")
                Exit Sub
            End If
            'Lock the record
            If DBFOpen.LockRecord(TEPARTTable, "Estimates Labour Record") = False Then
                MsgBox("Estimate Parts Detail record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Estimate Parts Detail Record")
                Exit Sub
            End If
        End If

        'Save the Records
        TEPARTTable.PutInt64("EstNum", nEstNum)
        ' Every field is taken from the panel as it stands, so the stored taxes are those from the
        ' last CalcTaxes run.
        TEPARTTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim)
        TEPARTTable.PutString("Descript", TxtDescript.Text.ToString.Trim)
        TEPARTTable.PutDouble("Each", C1NEach.Value)
        TEPARTTable.PutInt64("Qty", C1NQty.Value)
        TEPARTTable.PutDouble("Price", C1NPrice.Value)
        TEPARTTable.PutDouble("LineTotal", C1NTotal.Value)
        TEPARTTable.PutDouble("Gst", C1NGST.Value)
        TEPARTTable.PutDouble("Pst", C1NPst.Value)
        TEPARTTable.PutDouble("OtherTax1", C1NOtherTax1.Value)
        TEPARTTable.PutDouble("OtherTax2", C1NOtherTax2.Value)
        TEPARTTable.PutDouble("OtherTax3", C1NOtherTax3.Value)
        TEPARTTable.PutDouble("OtherTax4", C1NOtherTax4.Value)
        TEPARTTable.PutDouble("Levy", C1NLevy.Value)
        TEPARTTable.PutDouble("LevyEach", C1NLevyEach.Value)

        TEPARTTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TEPARTTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        TEPARTTable.PutBoolean("ChgOtherTax1", ChkChgOtherTax1.Checked)
        TEPARTTable.PutBoolean("ChgOtherTax2", ChkChgOtherTax2.Checked)
        TEPARTTable.PutBoolean("ChgOtherTax3", ChkChgOtherTax3.Checked)
        TEPARTTable.PutBoolean("ChgOtherTax4", ChkChgOtherTax4.Checked)
        ' The percents stored with the line come from SysFunc for the estimate date, not from
        ' nGstPer and nPstPer.
        TEPARTTable.PutDouble("PstPer", SysFunc.GetPSTPercent(dEstDate))
        TEPARTTable.PutDouble("GstPer", SysFunc.GetGSTPercent(dEstDate))

        TEPARTTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TEPARTTable.PutDateTime("ChgDate", Now)
        TEPARTTable.Post()
        TEPARTTable.Unlock(TEPARTTable.CurrentRow.RowId)
        ' PostTots must follow Post so the header totals include this line.
        PostTots()
        BtnSet(False)

        ' lNewRec is cleared while OpenDatabases runs, so its reload of the bookmarked row reads
        ' the table instead of clearing the panel. The saved flag is restored afterwards only to
        ' send focus to Add after a new line.
        Dim lNewFlag As Boolean = lNewRec
        lNewRec = False
        OpenDatabases()

        ' Reselects the saved line by its id, because the rebound grid may show another row as
        ' current.
        HighlightRec(nId)

        lNewRec = lNewFlag
        If lNewRec Then
            lNewRec = False
            BtnAdd.Focus()
        End If
    End Sub

    Private Sub DbGEstPart_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGEstPart.DoubleClick
        ' Double-clicking a data row closes the screen. Double-clicks on headers or empty space do
        ' nothing, because lDClick is only set by a MouseUp over the data area. The flag is
        ' cleared afterwards, so the next double-click needs a fresh MouseUp.
        If lDClick Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGEstPart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGEstPart.KeyDown
        ' Enter in the grid opens the highlighted line for editing, with the same mode and access
        ' checks as the Edit button.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            'Call edit button
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGEstPart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGEstPart.MouseUp
        If DbGEstPart.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGEstPart_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGEstPart.RowColChange
        Dim nLastRow, nRow As Integer

        nLastRow = e.LastRow ' Get last viewed row
        ' Comparing row indices means a change of column within the same row does not reload the
        ' panel.
        nRow = DbGEstPart.Row ' Get currently viewed row

        If DbGEstPart.Bookmark < 0 Then
            nDetId = 0
            LoadEstPartRec()
        Else
            'User row change. Don't load record if the Highlighted row was changed by an Update or Save
            If nRow <> nLastRow Then
                'Assign the Detail Id only when the record is loaded from the table.
                nDetId = Val(DbGEstPart(DbGEstPart.Bookmark, 4))
                LoadEstPartRec()
            End If
        End If
    End Sub

    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub
    'Show Look up Table
    Private Sub LookPartNo()
        ' SysVar.iStrData is a shared buffer. It is primed with a space, LookParts is opened on
        ' the current code, and on OK the text box takes whatever the buffer then holds. The code
        ' is not checked here; TxtPartNo_Validating checks it when focus leaves the box.
        SysVar.iStrData = " "
        Dim frmPartCode As New LookParts(TxtPartNo.Text.ToString)
        If (frmPartCode.ShowDialog() = DialogResult.OK) Then
            'Assign the buffer string to the textboxes
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        frmPartCode.Dispose()
    End Sub

    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub

    ''' <summary>
    ''' Checks that the entered code exists in PARTS and fills the line from it. For a new line or a
    ''' changed code, it sets the description, levy each, each price and tax boxes, then
    ''' recalculates. For the same code on a stored line, it keeps the screen price but offers the
    ''' stocked price when they differ. An unknown code clears the box and keeps focus there.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim cPartNo As String
        ' The code is upper-cased and padded before the lookup. For example, "ab12" is looked up
        ' as "AB12" followed by spaces up to 20 characters.
        cPartNo = TxtPartNo.Text.ToString.Trim.ToUpper

        ' A blank code passes validation without a lookup and leaves the rest of the line as it
        ' is.
        If cPartNo.ToString.Trim.Length > 0 Then
            'Force Fill the PartNo to 20 character Length
            cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)

            'Look up Part No Table see if it exists
            Dim lFound As Boolean
            lFound = False
            Dim nRowCnt As Integer
            Dim lTryAgain As Boolean = True
            Dim dsPartFind As New DataSet
            Dim cSelStmt As String = "SELECT * FROM PARTS WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString)

            Do While lTryAgain = True
                Try
                    Dim sqlPartCommand As New VistaDB.Provider.VistaDBDataAdapter With {
                        .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelStmt.ToString, SysVar.TConn)
                    }
                    sqlPartCommand.Fill(dsPartFind, "PARTS")
                    lTryAgain = False
                    sqlPartCommand.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        dsPartFind.Dispose()
                        ' Cancelling after a query error also cancels validation, which keeps
                        ' focus in the part box.
                        e.Cancel = True
                        Exit Sub
                    End If
                End Try
            Loop

            With dsPartFind
                For nRowCnt = 0 To .Tables("PARTS").Rows.Count - 1
                    lFound = True
                    ' The description is replaced for any found code. The test below compares
                    ' trimmed codes, so neither the padding nor, under Option Compare Text, letter
                    ' case makes an unchanged code look new.
                    TxtDescript.Text = .Tables("PARTS").Rows(nRowCnt).Item("DESCRIPT").ToString.Trim
                    'Don't Recalculate Taxes if part codes are same.
                    If cOldPartNo.ToString.Trim <> cPartNo.ToString.Trim Or lNewRec = True Then
                        ' Part flags only tick boxes here, never untick them. PST is ticked only
                        ' when the estimate itself charges PST.
                        If .Tables("PARTS").Rows(nRowCnt).Item("CHGPST") = True And lEstPst = True Then
                            ChkChgPst.Checked = True
                        End If
                        If .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX1") = True Then
                            ChkChgOtherTax1.Checked = True
                        End If
                        If .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX2") = True Then
                            ChkChgOtherTax2.Checked = True
                        End If
                        If .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX3") = True Then
                            ChkChgOtherTax3.Checked = True
                        End If
                        If .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX4") = True Then
                            ChkChgOtherTax4.Checked = True
                        End If
                        C1NLevyEach.Value = .Tables("PARTS").Rows(nRowCnt).Item("LEVY")
                        ' Fleet customers get FLEETPRICE and, unless the part overrides taxes,
                        ' their fleet GST and PST choices. Other customers get the price for
                        ' cSetPrice: "PRICE 2" picks PRICE2, "PRICE 3" picks PRICE3, "FLEET" picks
                        ' FLEETPRICE, and anything else keeps PRICE. For example, a customer
                        ' SETPRICE of "price 2" matches under Option Compare Text.
                        If lFleet Then
                            C1NEach.Value = .Tables("PARTS").Rows(nRowCnt).Item("FLEETPRICE")
                            If .Tables("PARTS").Rows(nRowCnt).Item("OVERRIDETAX") = False Then
                                ChkChgPst.Checked = lFleetPst
                                ChkChgGst.Checked = lFleetGst
                            End If
                        Else
                            C1NEach.Value = .Tables("PARTS").Rows(nRowCnt).Item("PRICE")
                            If cSetPrice = "PRICE 2" Then
                                C1NEach.Value = .Tables("PARTS").Rows(nRowCnt).Item("PRICE2")
                            End If
                            If cSetPrice = "PRICE 3" Then
                                C1NEach.Value = .Tables("PARTS").Rows(nRowCnt).Item("PRICE3")
                            End If
                            If cSetPrice = "FLEET" Then
                                C1NEach.Value = .Tables("PARTS").Rows(nRowCnt).Item("FLEETPRICE")
                            End If
                        End If
                        ' Price is recomputed with the new each price; CalcTaxes below repeats
                        ' this step.
                        C1NPrice.Value = Math.Round(C1NQty.Value * C1NEach.Value, 2)
                        'Check to see if taxes are over-ridden
                        If .Tables("PARTS").Rows(nRowCnt).Item("OVERRIDETAX") = True Then
                            ' OVERRIDETAX makes the part's own flags replace every tax box,
                            ' including unticking boxes that were ticked above.
                            ChkChgPst.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGPST")
                            ChkChgGst.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGGST")
                            ChkChgOtherTax1.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX1")
                            ChkChgOtherTax2.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX2")
                            ChkChgOtherTax3.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX3")
                            ChkChgOtherTax4.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX4")
                            'Still do Calculations - even though taxes are over-ridden to assign the calculations
                        End If
                        ' Runs once per found row, so the amounts reflect the boxes and price just
                        ' set.
                        CalcTaxes()
                    Else
                        'Check the Price in Parts file - if the customer Changes the Price on the Screen, check to
                        Dim nSetScreenPrice As Double = C1NEach.Value
                        Dim nSetPrice As Double
                        ' Same code on a stored line: the screen price is compared with the price
                        ' for this customer, and the user decides whether to take the stocked
                        ' price. Answering No keeps the typed price.
                        If lFleet = True Or cSetPrice = "FLEET" Then
                            If Not (.Tables("PARTS").Rows(nRowCnt).Item("FLEETPRICE") = nSetScreenPrice) Then
                                If MsgBox("Inventory Item Selling price do not match Selling price entered. Change Price?", MsgBoxStyle.YesNo, "Selling Price") = MsgBoxResult.Yes Then
                                    C1NEach.Value = .Tables("PARTS").Rows(nRowCnt).Item("FLEETPRICE")
                                    If .Tables("PARTS").Rows(nRowCnt).Item("OVERRIDETAX") = False Then
                                        ChkChgPst.Checked = lFleetPst
                                        ChkChgGst.Checked = lFleetGst
                                    End If
                                End If
                            End If
                        Else
                            'Check to see if price has been changed.
                            nSetPrice = .Tables("PARTS").Rows(nRowCnt).Item("PRICE")
                            If cSetPrice = "PRICE 2" Then
                                nSetPrice = .Tables("PARTS").Rows(nRowCnt).Item("PRICE2")
                            End If
                            If cSetPrice = "PRICE 3" Then
                                nSetPrice = .Tables("PARTS").Rows(nRowCnt).Item("PRICE3")
                            End If
                            If nSetPrice <> nSetScreenPrice Then
                                If MsgBox("Inventory Item Selling price do not match Selling price entered. Change Price?", MsgBoxStyle.YesNo, "Selling Price") = MsgBoxResult.Yes Then
                                    C1NEach.Value = nSetPrice
                                End If
                            End If
                        End If
                        ' The override flags are applied even when the code did not change, so for
                        ' an overriding part the part's flags replace the current tax boxes here.
                        If .Tables("PARTS").Rows(nRowCnt).Item("OVERRIDETAX") = True Then
                            ChkChgPst.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGPST")
                            ChkChgGst.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGGST")
                            ChkChgOtherTax1.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX1")
                            ChkChgOtherTax2.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX2")
                            ChkChgOtherTax3.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX3")
                            ChkChgOtherTax4.Checked = .Tables("PARTS").Rows(nRowCnt).Item("CHGOTHERTAX4")
                        End If
                        'Make sure the Levy value is assigned to the screen
                        C1NLevyEach.Value = .Tables("PARTS").Rows(nRowCnt).Item("LEVY")
                        CalcTaxes()
                    End If
                Next
            End With
            dsPartFind.Dispose()
            ' lFound stays False only when PARTS returned no row for the padded code.
            If lFound = False Then
                MsgBox("Parts Code NOT on file!", MsgBoxStyle.Critical, "Parts Code Validation")
                TxtPartNo.Text = ""
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads the estimate's date, PST, fleet and supplies flags and customer id, then the
    ''' customer's fleet tax choices and price level. Defaults are set first. If no estimate row is
    ''' read, dEstDate keeps the "MARCH 1, 1980" default and cSetPrice stays "PRICE 1", which the
    ''' part lookup treats as the PRICE column.
    ''' </summary>
    Private Sub CheckPstStat()
        Dim cCustId As String = ""
        Dim nRowCnt As Integer
        dEstDate = CDate("MARCH 1, 1980")
        cSetPrice = "PRICE 1"
        lEstPst = False
        lFleet = False
        lFleetGst = False
        lFleetPst = False
        lShopSupplies = False

        'Open a Private dataset to dispose when the Sub routine is left.
        Dim lTryAgain As Boolean = True
        Dim dsEstimate As New DataSet
        Dim cSelStmt As String = "SELECT ESTNUM, ESTDATE, CHGPST, FLEETCUST, CUST_ID, SUPYN FROM ESTIMATE WHERE ESTNUM = " & nEstNum
        Do While lTryAgain = True
            Try
                Dim sqlEstCommand As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelStmt.ToString, SysVar.TConn)
                }
                sqlEstCommand.Fill(dsEstimate, "ESTIMATE")
                lTryAgain = False
                sqlEstCommand.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    dsEstimate.Tables.Add("ESTIMATE")
                End If
            End Try
        Loop

        With dsEstimate
            For nRowCnt = 0 To .Tables("ESTIMATE").Rows.Count - 1
                ' A null estimate date falls back to today, and that date then decides the GST and
                ' PST rates in LoadTaxDefaultValues.
                If Not (IsDBNull(.Tables("ESTIMATE").Rows(nRowCnt).Item("ESTDATE"))) Then
                    dEstDate = CDate(.Tables("ESTIMATE").Rows(nRowCnt).Item("ESTDATE")).Date
                Else
                    dEstDate = Now.Date
                End If
                lEstPst = CBool(.Tables("ESTIMATE").Rows(nRowCnt).Item("CHGPST"))
                lFleet = CBool(.Tables("ESTIMATE").Rows(nRowCnt).Item("FLEETCUST"))
                lShopSupplies = CBool(.Tables("ESTIMATE").Rows(nRowCnt).Item("SUPYN"))
                cCustId = .Tables("ESTIMATE").Rows(nRowCnt).Item("CUST_ID").ToString.Trim
            Next
        End With
        'Release the table from memory
        dsEstimate.Dispose()

        ' Without a customer id, lFleet keeps the estimate's FLEETCUST value, the fleet tax flags
        ' stay False, and cSetPrice stays "PRICE 1".
        If cCustId.ToString.Trim.Length > 0 Then
            'Force Fill the Customer Id to 20 character Length
            cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)

            'Open a Private dataset to dispose when the Sub routine is left.
            lTryAgain = True
            Dim dsCustomer As New DataSet
            cSelStmt = "SELECT CUST_ID, FLEETCUST, FLEETGST, FLEETPST, SETPRICE FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString)
            Do While lTryAgain = True
                Try
                    Dim sqlCustCommand As New VistaDB.Provider.VistaDBDataAdapter With {
                        .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelStmt.ToString, SysVar.TConn)
                    }
                    sqlCustCommand.Fill(dsCustomer, "CUSTOMER")
                    lTryAgain = False
                    sqlCustCommand.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lTryAgain = False
                        dsCustomer.Tables.Add("CUSTOMER")
                    End If
                End Try
            Loop

            With dsCustomer
                For nRowCnt = 0 To .Tables("CUSTOMER").Rows.Count - 1
                    ' The customer's FLEETCUST replaces the estimate's value. Fleet GST and PST
                    ' are read only for fleet customers, so for other customers they stay False.
                    lFleet = CBool(.Tables("CUSTOMER").Rows(nRowCnt).Item("FLEETCUST"))
                    If lFleet = True Then
                        lFleetGst = CBool(.Tables("CUSTOMER").Rows(nRowCnt).Item("FLEETGST"))
                        lFleetPst = CBool(.Tables("CUSTOMER").Rows(nRowCnt).Item("FLEETPST"))
                    End If
                    ' SETPRICE is trimmed so that padded stored values still match "PRICE 2",
                    ' "PRICE 3" or "FLEET".
                    cSetPrice = .Tables("CUSTOMER").Rows(nRowCnt).Item("SETPRICE").ToString.Trim
                Next
            End With
            'Release the table from memory
            dsCustomer.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Leaving the each price recalculates the whole line.
    ''' </summary>
    Private Sub C1NEach_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NEach.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NPrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPrice.Validating
        ' CalcTaxes sets C1NPrice back to quantity × each, so a price typed here is replaced by
        ' the computed one when focus leaves.
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Any tax box change recalculates at once, including changes made by code in LoadEstPartRec
    ''' and TxtPartNo_Validating.
    ''' </summary>
    Private Sub ChkChgOtherTax1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax1.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax2.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax3.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax4.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgPst_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub
    'Highlight the Record after posting to table.
    Private Sub HighlightRec(ByVal nCode As Long)
        ' Searches the grid in a circle, starting after the current row, for the row whose column
        ' 4 equals nCode, and makes that row current. Example: with 5 rows and row 3 current, it
        ' checks rows 4, 0, 1 and 2, then stops back at 3. If nothing matches, row 3 stays
        ' current, so a match on the current row itself gives the same result.
        Dim nRowCnt As Integer
        Dim nCnt As Integer
        'Get row count
        nRowCnt = DbGEstPart.Splits(0).Rows.Count
        ' An empty grid has nothing to select, and returning here also keeps the Mod below from
        ' dividing by zero.
        If nRowCnt <= 0 Then Exit Sub
        'Get the active Bookmark
        nCnt = DbGEstPart.Row

        'Start in the next record
        Dim nX As Integer = (nCnt + 1) Mod nRowCnt

        Do Until nX = nCnt
            If CLng(Val(DbGEstPart(nX, 4))) = nCode Then
                Exit Do
            End If
            nX = (nX + 1) Mod nRowCnt
        Loop

        'Force the highlighted record
        DbGEstPart.Row = nX
    End Sub

    ''' <summary>
    ''' Quantity drives price, levy and the per-unit other taxes, so every change recalculates the
    ''' line.
    ''' </summary>
    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NQty.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NLevyEach_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NLevyEach.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' After a sort the bookmarked row may hold another line, so the panel is reloaded from that
    ''' row's id, or cleared when no row remains.
    ''' </summary>
    Private Sub DbGEstPart_AfterSort(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGEstPart.AfterSort
        If DbGEstPart.Bookmark < 0 Then
            nDetId = 0
            LoadEstPartRec()
        Else
            'Assign the Detail Id only when the record is loaded from the table.
            nDetId = Val(DbGEstPart(DbGEstPart.Bookmark, 4))
            LoadEstPartRec()
        End If
    End Sub

    ''' <summary>
    ''' The same reload as after a sort, since a filter can hide the line that was shown.
    ''' </summary>
    Private Sub DbGEstPart_AfterFilter(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGEstPart.AfterFilter
        If DbGEstPart.Bookmark < 0 Then
            nDetId = 0
            LoadEstPartRec()
        Else
            'Assign the Detail Id only when the record is loaded from the table.
            nDetId = Val(DbGEstPart(DbGEstPart.Bookmark, 4))
            LoadEstPartRec()
        End If
    End Sub

    ''' <summary>
    ''' The warning appears only when the user unticks GST while the box has focus and
    ''' SysFunc.RetIsItUS returns False. It is informational and leaves the box unticked.
    ''' </summary>
    Private Sub ChkChgGst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgGst.CheckedChanged
        If ChkChgGst.Checked = False Then
            If SysFunc.RetIsItUS() = False AndAlso ChkChgGst.Focused Then
                MsgBox(SysVar.iGstText.ToString.Trim & " removed. Are you sure " & SysVar.iGstText.ToString.Trim & " does not apply", MsgBoxStyle.Information, SysVar.iGstText.ToString.Trim & " validation")
            End If
        End If

        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Column 6 shows a 1-based line number computed from the row index rather than a bound value.
    ''' For example, row 0 displays "1".
    ''' </summary>
    Private Sub DbGEstPart_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGEstPart.FormatText
        'Assign row numbers to First Column
        Select Case e.ColIndex
            Case 6
                e.Value = CStr(e.Row + 1)
        End Select
    End Sub

End Class
