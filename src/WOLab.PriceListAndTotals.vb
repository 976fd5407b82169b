' Code for a work-order labour form: it looks up a labour number, loads tax settings from SYSVALUE
' into form fields, fills the C1LPrice list with hourly rates, posts work-order totals and works
' out a taxable amount. The constructor stores the work order number and mode that PostTots later
' reads. LoadTaxDefaultValues picks GST and PST rates by comparing dWODate with the rate change
' dates, so dWODate must be set before it runs. Each database read retries on error until the user
' cancels. Option Compare Text makes string tests such as the Select Case labels and the "VIEW"
' check ignore case.
Option Compare Text

Imports System.Math

Partial Public Class WOLab
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal nWO As Long, ByVal cM As String)
        InitializeComponent()
        nWONum = nWO
        ' The mode is trimmed and upper-cased once here; PostTots compares it with "VIEW" to
        ' decide whether to reopen the totals window.
        cMode = cM.ToString.Trim.ToUpper
    End Sub

    Private Sub LookLabNo()

        ' The LookLab dialog hands its pick back through the shared SysVar.iStrData, so the value
        ' is reset first. It is read only on OK, so Cancel leaves TxtLabNo as it was.
        SysVar.iStrData = " "
        Dim LookLabs As New LookLab(TxtLabNo.Text.ToString)
        If LookLabs.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtLabNo.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        LookLabs.Dispose()

    End Sub

    Private Sub LoadTaxDefaultValues()

        ' Every output field is reset first. If SYSVALUE returns no rows, or the user cancels the
        ' query, the form keeps zero rates and false flags.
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
        lShowDollars = False
        lOpenHours = False
        Dim lFound As Boolean = True
        Dim SysVALUEDS As New DataSet
        Dim cSQLStr As String = "SELECT OTHERTAX1AMT, OTHERTAX2AMT, OTHERTAX3AMT, OTHERTAX4AMT, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, "
        cSQLStr = cSQLStr & "PSTONTAX1, PSTONTAX2, PSTONTAX3, PSTONTAX4, GSTONTAX1, GSTONTAX2, GSTONTAX3, GSTONTAX4, SHOWDOLLARSWO, OPENHOURS FROM SYSVALUE"
        ' The loop ends once Fill succeeds or the user cancels. Each failure shows the message and,
        ' on Retry, runs the same query again.
        Do While lFound = True

            Try
                Dim dcmd As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                }
                dcmd.Fill(SysVALUEDS, "SYSVALUE")
                lFound = False
                dcmd.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFound = False
                    ' On Cancel an empty SYSVALUE table is added so the For loop below still finds
                    ' the table; it runs zero times and the defaults set above stand.
                    SysVALUEDS.Tables.Add("SYSVALUE")
                End If
            End Try

        Loop

        ' Each row overwrites the same fields, so with several rows the last row's values are the
        ' ones kept.
        For nI As Integer = 0 To SysVALUEDS.Tables("SYSVALUE").Rows.Count - 1
            If SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX1AMT") > 0 Then
                nCalOTax1 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX1AMT")
            End If
            ' A positive percentage wins over a flat amount and zeroes it. For example,
            ' OTHERTAX1AMT 2.50 with OTHERTAX1 5 leaves nCalOTax1 = 0 and nCalOPer1 = 5. The same
            ' rule holds for taxes 2 to 4.
            If SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX1") > 0 Then
                nCalOTax1 = 0
                nCalOPer1 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX1")
            End If
            If SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX2AMT") > 0 Then
                nCalOTax2 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX2AMT")
            End If
            If SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX2") > 0 Then
                nCalOTax2 = 0
                nCalOPer2 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX2")
            End If
            If SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX3AMT") > 0 Then
                nCalOTax3 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX3AMT")
            End If
            If SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX3") > 0 Then
                nCalOTax3 = 0
                nCalOPer3 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX3")
            End If
            If SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX4AMT") > 0 Then
                nCalOTax4 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX4AMT")
            End If
            If SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX4") > 0 Then
                nCalOTax4 = 0
                nCalOPer4 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OTHERTAX4")
            End If
            ' The GST rate depends on the work order date. On or after GSTDATE gives GSTRATE, one
            ' day earlier gives OLDGSTRATE, and a null GSTDATE always gives GSTRATE. PST below
            ' follows the same rule.
            If Not IsDBNull(SysVALUEDS.Tables("SYSVALUE").Rows(nI)("GSTDATE")) Then
                If dWODate.Date >= CDate(SysVALUEDS.Tables("SYSVALUE").Rows(nI)("GSTDATE")).Date Then
                    nGstPer = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("GSTRATE")
                Else
                    nGstPer = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OLDGSTRATE")
                End If
            Else
                nGstPer = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("GSTRATE")
            End If
            If Not IsDBNull(SysVALUEDS.Tables("SYSVALUE").Rows(nI)("PSTDATE")) Then
                If dWODate.Date >= CDate(SysVALUEDS.Tables("SYSVALUE").Rows(nI)("PSTDATE")).Date Then
                    nPstPer = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("PSTRATE")
                Else
                    nPstPer = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OLDPSTRATE")
                End If
            Else
                nPstPer = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("PSTRATE")
            End If
            ' The PSTONTAXn and GSTONTAXn columns are copied into the lEHF flags one for one by
            ' number. They and the two display flags are read without a null check.
            lEHFPstTax1 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("PSTONTAX1")
            lEHFPstTax2 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("PSTONTAX2")
            lEHFPstTax3 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("PSTONTAX3")
            lEHFPstTax4 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("PSTONTAX4")
            lEHFGstTax1 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("GSTONTAX1")
            lEHFGstTax2 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("GSTONTAX2")
            lEHFGstTax3 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("GSTONTAX3")
            lEHFGstTax4 = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("GSTONTAX4")
            lShowDollars = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("SHOWDOLLARSWO")
            lOpenHours = SysVALUEDS.Tables("SYSVALUE").Rows(nI)("OPENHOURS")
        Next

        SysVALUEDS.Dispose()

    End Sub

    ''' <summary>
    ''' cWhich selects the rate source: "CUSTOMER" and "LABOUR" look up cId, and "DEFAULT" ignores
    ''' it. Any other value leaves the list with only its titles. Only positive rates become rows.
    ''' </summary>
    Private Sub AddItemToPriceList(ByVal cWhich As String, ByVal cId As String)

        Dim nRate1 As Double = 0
        Dim nRate2 As Double = 0
        Dim nRate3 As Double = 0
        Dim nRateFleet As Double = 0
        Dim nTaxable1 As Double = 0
        Dim nTaxable2 As Double = 0
        Dim nTaxable3 As Double = 0
        Dim nTaxableFleet As Double = 0

        C1LPrice.ClearItems()
        ' Titles are separated by semicolons and give three columns. The widths below index those
        ' columns, so the titles must be added before the widths are set.
        C1LPrice.AddItemTitles("PER HOUR; APPLIES TO;TAXABLE")
        C1LPrice.Splits(0).DisplayColumns(0).Width = 80
        C1LPrice.Splits(0).DisplayColumns(1).Width = 160
        C1LPrice.Splits(0).DisplayColumns(2).Width = 75
        Select Case cWhich.ToString.Trim
            Case Is = "CUSTOMER"
                ' The id is padded to 20 characters with SysFunc.FillInSpace before the equality
                ' match on CUST_ID.
                cId = SysFunc.FillInSpace(cId.ToString, 20)
                Dim lFound As Boolean = True
                Dim CustomerDS As New DataSet
                Dim cSQLStr As String = "SELECT CUST_ID, LABRATE, LABRATE2, LABRATE3, FLEETLABRATE FROM CUSTOMER WHERE CUST_ID = @CUSTID"
                Do While lFound = True

                    Try
                        Dim dcmd As New VistaDB.Provider.VistaDBDataAdapter With {
                            .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                        }
                        dcmd.SelectCommand.Parameters.AddWithValue("@CUSTID", cId.ToString)
                        dcmd.Fill(CustomerDS, "CUSTOMER")
                        lFound = False
                        dcmd.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lFound = False
                            ' On Cancel an empty table is added, so no rows are read, the rates
                            ' stay 0 and nothing is listed.
                            CustomerDS.Tables.Add("CUSTOMER")
                        End If
                    End Try

                Loop

                For nI As Integer = 0 To CustomerDS.Tables("CUSTOMER").Rows.Count - 1
                    nRate1 = CustomerDS.Tables("CUSTOMER").Rows(nI)("LABRATE")
                    nRate2 = CustomerDS.Tables("CUSTOMER").Rows(nI)("LABRATE2")
                    nRate3 = CustomerDS.Tables("CUSTOMER").Rows(nI)("LABRATE3")
                    nRateFleet = CustomerDS.Tables("CUSTOMER").Rows(nI)("FLEETLABRATE")
                Next
                CustomerDS.Dispose()
                ' Customer rates are treated as fully taxable, so the taxable column repeats each
                ' rate.
                nTaxable1 = nRate1
                nTaxable2 = nRate2
                nTaxable3 = nRate3
                nTaxableFleet = nRateFleet

            Case Is = "LABOUR"
                ' The labour number gets the same 20-character padding as the customer id before
                ' the match on LABNO.
                cId = SysFunc.FillInSpace(cId.ToString, 20)
                Dim lFound As Boolean = True
                Dim LabourDS As New DataSet
                Dim cSQLStr As String = "SELECT LABNO, PRICE, PRICE2, PRICE3, FLEETPRICE, PSTAMT, PSTAMT2, PSTAMT3, FLEETPSTAMT FROM LABOUR WHERE LABNO = @LABNO"
                Do While lFound = True

                    Try
                        Dim dcmd As New VistaDB.Provider.VistaDBDataAdapter With {
                            .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                        }
                        dcmd.SelectCommand.Parameters.AddWithValue("@LABNO", cId.ToString)
                        dcmd.Fill(LabourDS, "LABOUR")
                        lFound = False
                        dcmd.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lFound = False
                            LabourDS.Tables.Add("LABOUR")
                        End If
                    End Try

                Loop

                ' Labour rows carry their own taxable amounts in the PSTAMT columns, which can
                ' differ from the prices. If several rows match, the last row wins.
                For nI As Integer = 0 To LabourDS.Tables("LABOUR").Rows.Count - 1
                    nRate1 = LabourDS.Tables("LABOUR").Rows(nI)("PRICE")
                    nRate2 = LabourDS.Tables("LABOUR").Rows(nI)("PRICE2")
                    nRate3 = LabourDS.Tables("LABOUR").Rows(nI)("PRICE3")
                    nRateFleet = LabourDS.Tables("LABOUR").Rows(nI)("FLEETPRICE")
                    nTaxable1 = LabourDS.Tables("LABOUR").Rows(nI)("PSTAMT")
                    nTaxable2 = LabourDS.Tables("LABOUR").Rows(nI)("PSTAMT2")
                    nTaxable3 = LabourDS.Tables("LABOUR").Rows(nI)("PSTAMT3")
                    nTaxableFleet = LabourDS.Tables("LABOUR").Rows(nI)("FLEETPSTAMT")
                Next
                LabourDS.Dispose()

            ' The system default rates come from SYSVALUE with no key, and like customer rates
            ' they are copied to the taxable column.
            Case Is = "DEFAULT"
                Dim lFound As Boolean = True
                Dim SysValueDS As New DataSet
                Dim cSQLStr As String = "SELECT LABRATE, LABRATE2, LABRATE3, FLEETLABRATE FROM SYSVALUE"
                Do While lFound = True

                    Try
                        Dim dcmd As New VistaDB.Provider.VistaDBDataAdapter With {
                            .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                        }
                        dcmd.Fill(SysValueDS, "SYSVALUE")
                        lFound = False
                        dcmd.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lFound = False
                            SysValueDS.Tables.Add("SYSVALUE")
                        End If
                    End Try

                Loop

                For nI As Integer = 0 To SysValueDS.Tables("SYSVALUE").Rows.Count - 1
                    nRate1 = SysValueDS.Tables("SYSVALUE").Rows(nI)("LABRATE")
                    nRate2 = SysValueDS.Tables("SYSVALUE").Rows(nI)("LABRATE2")
                    nRate3 = SysValueDS.Tables("SYSVALUE").Rows(nI)("LABRATE3")
                    nRateFleet = SysValueDS.Tables("SYSVALUE").Rows(nI)("FLEETLABRATE")
                Next
                SysValueDS.Dispose()
                nTaxable1 = nRate1
                nTaxable2 = nRate2
                nTaxable3 = nRate3
                nTaxableFleet = nRateFleet

        End Select

        ' Str puts a leading space on positive numbers and always uses a period as the decimal
        ' mark, and Trim drops the space. For example, a rate of 65.5 becomes the row
        ' "65.5;Regular Per Hour Rate;65.5". Zero or negative rates are left out.
        If nRate1 > 0 Then
            C1LPrice.AddItem(Str(nRate1).ToString.Trim & ";Regular Per Hour Rate;" & Str(nTaxable1).ToString.Trim)
        End If
        If nRate2 > 0 Then
            C1LPrice.AddItem(Str(nRate2).ToString.Trim & ";2nd Per Hour Rate;" & Str(nTaxable2).ToString.Trim)
        End If
        If nRate3 > 0 Then
            C1LPrice.AddItem(Str(nRate3).ToString.Trim & ";3rd Per Hour Rate;" & Str(nTaxable3).ToString.Trim)
        End If
        If nRateFleet > 0 Then
            C1LPrice.AddItem(Str(nRateFleet).ToString.Trim & ";Fleet Per Hour Rate;" & Str(nTaxableFleet).ToString.Trim)
        End If

    End Sub

    Private Sub SetListVisible(ByVal lSet As Boolean)

        C1LPrice.Visible = lSet

    End Sub

    Private Function PostTots() As Boolean

        ' The detail records are totalled before the totals window is rebuilt, so the new window
        ' shows current figures.
        SysFunc.TotalWorkOrderDetailRecords(nWONum)

        If cMode.ToString <> "VIEW" Then
            ' The old totals form is disposed and a new one is created, so only one totals window
            ' is open. In VIEW mode the existing window is left alone.
            fWOTot.Dispose()
            fWOTot = New WOTot(nWONum)
            fWOTot.Show()
        End If
        Dim lOk As Boolean = True

        ' DoEvents lets the new window paint before control returns to the caller.
        Application.DoEvents()

        ' lOk is never changed, so the function always returns True.
        Return lOk

    End Function

    ''' <summary>
    ''' Sets the taxable amount to hours times rate when the rate or price is validated. It acts
    ''' only on a new rate: a typed taxable amount, or the code's or the picked rate's, is kept.
    ''' </summary>
    Private Sub PstSetAmount()

        ' lUserPst marks a taxable amount the user typed, which must not be overwritten. Leaving
        ' the rate unchanged from nOldRate also keeps the current amount.
        If lUserPst = True Or C1NEach.Value = nOldRate Then Exit Sub
        ' The taxable amount is hours times rate, rounded to cents. For example, 2 hours at 47.123
        ' gives 94.246, which is stored as 94.25. Math.Round with two digits uses banker's
        ' rounding on exact midpoints.
        Dim nVal As Double = C1NEach.Value * C1NHours.Value
        C1NPstAmt.Value = Round(nVal, 2)

    End Sub

End Class
