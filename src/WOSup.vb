' A modal dialog edits the shop supplies charge on one work order and recomputes that order's
' header totals. The constructor stores the order number and mode, and Load sets tooltips and
' calls LoadShopSupp, which reads the current Supplies value from the header found by order
' number. In VIEW mode it disables editing and hides Save. Save runs PostTots, which sums the part
' and labour lines by SQL through the shared connection, adds supplies and levy, taxes the
' supplies at the rates for the order date, and writes the header back under a record lock.
' DialogResult OK after a save and No after a cancel tell the caller which happened, and both
' routines move the shared SysVar.TWOrderTable cursor through Find.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Public Class WOSup
    ''' <summary>
    ''' Order number whose header and lines are read and written; it is set once by the constructor.
    ''' </summary>
    Private nWoNum As Long
    ''' <summary>
    ''' Mode text, trimmed and uppercased; only "VIEW" changes behaviour, making the dialog
    ''' read-only.
    ''' </summary>
    Private cMode As String


    ''' <summary>
    ''' Builds the form for one order; cM is trimmed and uppercased here, so it must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal nWO As Long, ByVal cM As String)
        InitializeComponent()
        nWoNum = nWO
        cMode = cM.ToString.Trim.ToUpper
    End Sub

    Private Sub LoadShopSupp()

        ' Starts at zero so that an order that is not found shows no supplies.
        C1NSupplies.Value = 0

        If SysVar.TWOrderTable.Find("ORDERNUM:" & nWoNum, "WORDER_ORDERNUM", False, False) Then
            C1NSupplies.Value = DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Supplies")
        End If


        ' Option Compare Text makes this match case-insensitive, though the constructor has
        ' already uppercased the mode.
        If cMode.ToString = "VIEW" Then
            C1NSupplies.Enabled = False
            BtnSave.Visible = False
            BtnCancel.Text = "E&xit"
        End If

    End Sub
    ''' <summary>
    ''' Recomputes the order header from its parts and labour lines plus the entered shop supplies,
    ''' then writes subtotal, taxes and total back to the header. Returns True whether or not the
    ''' header was found or locked, and False if the user cancels after a query error.
    ''' </summary>
    Private Function PostTots() As Boolean
        ' The order date selects the tax rates, and a null date falls back to today.
        Dim dTemp As Date
        Dim dParts, dLab, dShopSUPS As Double
        Dim dPST2, dOTHTAX, dOTHTAX2, dOTHTAX3, dOTHTAX4, dGST2 As Double
        Dim iCnt As Double
        Dim dGST, dPST3, dLEVY As Double
        Dim bLOOP As Boolean
        Dim OrdDS As DataSet

        If SysVar.TWOrderTable.Find("ORDERNUM:" & nWoNum, "WORDER_ORDERNUM", False, False) Then

            If SysVar.TWOrderTable.[Get]("OrdDate").IsNull Then
                dTemp = Now.Date
            Else
                dTemp = CDate(SysVar.TWOrderTable.[Get]("OrdDate").Value)
            End If

            dParts = 0
            dLab = 0
            dGST2 = 0
            dPST2 = 0
            dOTHTAX = 0
            dOTHTAX2 = 0
            dOTHTAX3 = 0
            dOTHTAX4 = 0
            dLEVY = 0
            bLOOP = True

            OrdDS = New DataSet()
            Dim oSql As String = "SELECT ORDERNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, LEVY"
            ' nWoNum is a Long, so concatenating it adds only digits to the query text.
            oSql = oSql.ToString & " FROM WOPART WHERE ORDERNUM = " & nWoNum

            ' This repeats until Fill succeeds or the user cancels, showing the error message
            ' after each failed attempt.
            While bLOOP
                Try
                    Using adapter As New VistaDB.Provider.VistaDBDataAdapter()
                        Using cmd As New VistaDB.Provider.VistaDBCommand(oSql.ToString, SysVar.TConn)
                            adapter.SelectCommand = cmd
                            adapter.Fill(OrdDS, "WOPART")
                            bLOOP = False
                        End Using
                    End Using
                Catch ex As Exception
                    If MsgBox(ex.Message, vbCritical + vbRetryCancel, "Work Order Detail - Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        OrdDS.Dispose()
                        Return False
                    End If
                End Try
            End While

            ' Each part line adds its price and its per-line taxes; levy is summed only here,
            ' because the labour query selects no LEVY column.
            With OrdDS.Tables("WOPART")
                Dim cnt3 As Integer
                For cnt3 = 0 To .Rows.Count - 1

                    dParts += .Rows(cnt3).Item("PRICE")
                    dPST2 += .Rows(cnt3).Item("PST")
                    dOTHTAX += .Rows(cnt3).Item("OTHERTAX1")
                    dOTHTAX2 += .Rows(cnt3).Item("OTHERTAX2")
                    dOTHTAX3 += .Rows(cnt3).Item("OTHERTAX3")
                    dOTHTAX4 += .Rows(cnt3).Item("OTHERTAX4")
                    dGST2 += .Rows(cnt3).Item("GST")
                    dLEVY += .Rows(cnt3).Item("LEVY")

                Next
                OrdDS.Dispose()
            End With

            bLOOP = True
            OrdDS = New DataSet()
            Dim dHours As Double
            oSql = "SELECT ORDERNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4"
            oSql = oSql.ToString & " FROM WOLAB WHERE ORDERNUM = " & nWoNum
            ' Uses the same retry-or-cancel loop as the parts query; Cancel returns False before
            ' the header is changed, so the form stays open.
            While bLOOP
                Try
                    Using adapter As New VistaDB.Provider.VistaDBDataAdapter()
                        Using cmd As New VistaDB.Provider.VistaDBCommand(oSql.ToString, SysVar.TConn)
                            adapter.SelectCommand = cmd
                            adapter.Fill(OrdDS, "WOLAB")
                            bLOOP = False
                        End Using
                    End Using
                Catch ex As Exception
                    If MsgBox(ex.Message, vbCritical + vbRetryCancel, "Work Order Detail - Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        OrdDS.Dispose()
                        Return False
                    End If
                End Try
            End While

            With OrdDS.Tables("WOLAB")
                Dim cnt As Integer
                For cnt = 0 To .Rows.Count - 1
                    dHours += .Rows(cnt).Item("PRICE")

                    dLab += .Rows(cnt).Item("PRICE")
                    dPST2 += .Rows(cnt).Item("PST")
                    dOTHTAX += .Rows(cnt).Item("OTHERTAX1")
                    dOTHTAX2 += .Rows(cnt).Item("OTHERTAX2")
                    dOTHTAX3 += .Rows(cnt).Item("OTHERTAX3")
                    dOTHTAX4 += .Rows(cnt).Item("OTHERTAX4")
                    dGST2 += .Rows(cnt).Item("GST")
                Next
                OrdDS.Dispose()
                ' The subtotal starts from the unrounded parts and labour sums, taken before the
                ' rounding below.
                iCnt = dParts + dLab
                dShopSUPS = C1NSupplies.Value
                Dim dOversize As Double = dShopSUPS
                Dim dMaxSup As Double = DBFOpen.ReturnSysValueDouble("MAXSUP")
                dLab = System.Math.Round(dLab, 2)
                dParts = System.Math.Round(dParts, 2)
                dOTHTAX = System.Math.Round(dOTHTAX, 2)
                dOTHTAX2 = System.Math.Round(dOTHTAX2, 2)
                dOTHTAX3 = System.Math.Round(dOTHTAX3, 2)
                dOTHTAX4 = System.Math.Round(dOTHTAX4, 2)
                dPST2 = System.Math.Round(dPST2, 2)

                ' Worked example: parts 100, labour 50, supplies 10 and levy 2 give a subtotal of
                ' 162.
                iCnt = iCnt + dShopSUPS
                iCnt = iCnt + dLEVY
                dPST3 = 0

                ' Only supplies are taxed here, since the line taxes were already summed; PST on
                ' supplies applies only when the header's ChgPst flag is set.
                If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "ChgPst") Then
                    dPST3 = dShopSUPS * SysFunc.GetPSTPercent(dTemp)
                End If
                ' If GetGSTPercent returned 0.05, supplies of 10 would add 0.5 GST on top of the
                ' summed line GST.
                dGST = dShopSUPS * SysFunc.GetGSTPercent(dTemp)
                ' Values are written only when the lock succeeds; otherwise the header stays as it
                ' was and the function still returns True.
                If DBFOpen.LockRecord(SysVar.TWOrderTable, "Invoice Header record") Then
                    SysVar.TWOrderTable.PutDouble("Parts", dParts)
                    SysVar.TWOrderTable.PutDouble("Labour", dLab)
                    SysVar.TWOrderTable.PutDouble("Supplies", dShopSUPS)
                    SysVar.TWOrderTable.PutDouble("Levy", dLEVY)
                    SysVar.TWOrderTable.PutDouble("SubTot", iCnt)
                    SysVar.TWOrderTable.PutDouble("Gst", System.Math.Round(dGST2 + dGST, 2))
                    SysVar.TWOrderTable.PutDouble("Pst", System.Math.Round(dPST2 + dPST3, 2))
                    SysVar.TWOrderTable.PutDouble("OtherTax1", dOTHTAX)
                    SysVar.TWOrderTable.PutDouble("OtherTax2", dOTHTAX2)
                    SysVar.TWOrderTable.PutDouble("OtherTax3", dOTHTAX3)
                    SysVar.TWOrderTable.PutDouble("OtherTax4", dOTHTAX4)

                    ' The total is the subtotal plus every tax amount; the supplies taxes are
                    ' added unrounded, and only the final sum is rounded to cents.
                    iCnt = (iCnt + dGST2 + dPST2 + dPST3 + dGST + dOTHTAX + dOTHTAX2 + dOTHTAX3 + dOTHTAX4)
                    SysVar.TWOrderTable.PutDouble("Total", System.Math.Round(iCnt, 2))
                    SysVar.TWOrderTable.Post()
                    ' Changes are posted before the row lock is released.
                    SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)
                End If
            End With

        End If

        PostTots = True
    End Function

    Private Sub WOSup_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the order number and mode and forces a garbage collection as the form closes.
        nWoNum = Nothing
        cMode = Nothing
        GC.Collect()
    End Sub

    Private Sub WOSup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab and moves focus to the next control; suppressing the key keeps it
        ' from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub WOSup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(C1NSupplies, "Enter a Shop Supplies amount to charge")
        ToolTip.SetToolTip(BtnSave, "Save Shop Supplies Amount and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Shop Supplies Screen")

        ' Tooltips are set first, then the current supplies amount and the mode are applied.
        LoadShopSupp()
    End Sub


    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Clears the shared return value so the caller sees no result, and DialogResult No closes
        ' the dialog.
        SysVar.iRetVal = ""
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' DialogResult is set only when PostTots returns True, so cancelling after a query error
        ' leaves the form open for another try.
        If PostTots() Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub


End Class
