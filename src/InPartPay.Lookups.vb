' Fills the payables invoice form with database values and with choices made in lookup dialogs.
' Tax rates and the payables-type list are read through SysVar.TConn; a failed read shows the
' error, may be retried, and on Cancel is replaced by an empty table so that nothing loads.
' Unposted adjustment rows for the typed vendor and invoice are summed into the total labels. Each
' lookup clears the shared SysVar.iStrData, shows its dialog modally, and copies that value back
' to the form only when the dialog returns OK.
Imports VB = Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.DDA
Imports VistaDB.Provider

Partial Public Class InPartPay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Vendor and invoice number given to the constructor, trimmed; they are read-only and set only
    ''' there.
    ''' </summary>
    Private ReadOnly cRecVendor As String
    Private ReadOnly cRecInvNum As String

    Public Sub New(ByVal cRV As String, ByVal cRInv As String)
        InitializeComponent()
        cRecVendor = cRV.ToString.Trim
        cRecInvNum = cRInv.ToString.Trim
    End Sub

    'Tax Rate Variables
    Private Sub LoadTaxDefaultValues()
        Dim iCnt As Integer
        Dim lSysFound As Boolean
        Dim oSysData As New DataSet

        ' Reset first, so if no rows are read the rates stay 0 and neither levy flag is set.
        nGstPer = 0.00
        nPstPer = 0.00
        lGstOnLevy = False
        lPstOnLevy = False

        Dim cSQLCommand As String = "SELECT GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, GSTONLEVY, PSTONLEVY FROM SYSVALUE"
        lSysFound = True
        ' The query is retried until it succeeds or the user cancels. Each failure shows the error
        ' and, on Retry, tries again; on Cancel the defaults below are read from no rows.
        Do While lSysFound = True
            Try
                Dim dbSysAdapter As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(cSQLCommand.ToString, SysVar.TConn)
                }
                dbSysAdapter.Fill(oSysData, "SYSVALUE")
                lSysFound = False
                dbSysAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lSysFound = False
                    If Not oSysData.Tables.Contains("SYSVALUE") Then oSysData.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop
        ' Each row overwrites the same four values, so when SYSVALUE holds several rows the last
        ' one read is used.
        For iCnt = 0 To oSysData.Tables("SYSVALUE").Rows.Count - 1
            If Not IsDBNull(oSysData.Tables("SYSVALUE").Rows(iCnt)("GSTDATE")) Then
                ' A rate takes effect on its date. For example, if GSTDATE is one day after today,
                ' OLDGSTRATE is used until that day comes.
                If Now.Date >= CDate(oSysData.Tables("SYSVALUE").Rows(iCnt)("GSTDATE")).Date Then
                    nGstPer = oSysData.Tables("SYSVALUE").Rows(iCnt)("GSTRATE")
                Else
                    nGstPer = oSysData.Tables("SYSVALUE").Rows(iCnt)("OLDGSTRATE")
                End If
            Else
                ' With no effective date set, the current rate applies at once.
                nGstPer = oSysData.Tables("SYSVALUE").Rows(iCnt)("GSTRATE")
            End If
            If Not IsDBNull(oSysData.Tables("SYSVALUE").Rows(iCnt)("PSTDATE")) Then
                If Now.Date >= CDate(oSysData.Tables("SYSVALUE").Rows(iCnt)("PSTDATE")).Date Then
                    nPstPer = oSysData.Tables("SYSVALUE").Rows(iCnt)("PSTRATE")
                Else
                    nPstPer = oSysData.Tables("SYSVALUE").Rows(iCnt)("OLDPSTRATE")
                End If
            Else
                nPstPer = oSysData.Tables("SYSVALUE").Rows(iCnt)("PSTRATE")
            End If
            lGstOnLevy = oSysData.Tables("SYSVALUE").Rows(iCnt)("GSTONLEVY")
            lPstOnLevy = oSysData.Tables("SYSVALUE").Rows(iCnt)("PSTONLEVY")
        Next
        oSysData.Dispose()
    End Sub

    'Sub Find and load PO Number
    Private Sub LookPoNum()
        Dim appMod As LookPo
        Dim iResult As DialogResult

        ' Cleared to a space so that a value left by an earlier lookup cannot be copied in by this
        ' one.
        SysVar.iStrData = " "
        ' The current PO number is passed in along with the part and vendor, as the dialog's
        ' starting point.
        appMod = New LookPo(TxtPartNo.Text.ToString, TxtVendor.Text.ToString, CLng(C1NPoNum.Value))
        iResult = appMod.ShowDialog()
        If iResult = System.Windows.Forms.DialogResult.OK Then
            ' Val reads the leading number in the returned text, so "1234" gives 1234 and text
            ' that does not start with a digit gives 0.
            C1NPoNum.Value = Val(SysVar.iStrData.ToString)
        End If
        appMod.Dispose()
    End Sub

    'Sub Find and load Vendor
    Private Sub LookVendor()
        Dim appMod As LookVend
        Dim iResult As DialogResult

        ' Cleared for the same reason as in LookPoNum.
        SysVar.iStrData = " "
        appMod = New LookVend(TxtVendor.Text.ToString)
        iResult = appMod.ShowDialog()
        If iResult = System.Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        appMod.Dispose()
    End Sub

    'Sub Find and load Part Number
    Private Sub LookPartNo()
        Dim appReg As LookParts
        Dim iResult As DialogResult

        SysVar.iStrData = " "
        appReg = New LookParts(TxtPartNo.Text.ToString)
        iResult = appReg.ShowDialog()
        If iResult = System.Windows.Forms.DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        appReg.Dispose()
    End Sub

    'Calculate Parts Payables Total
    Private Sub TotalPayableInvoice()
        Dim oAdapt As VistaDBDataAdapter
        Dim oInvAdj As New DataSet
        Dim cSQLCommand As String
        Dim iRecCnt As Integer
        Dim cVendor As String = TxtVendor.Text.ToString.Trim.ToUpper
        Dim cInvNum As String = TxtInvoiceNum.Text.ToString.Trim.ToUpper
        Dim nGst As Double = 0.00
        Dim nPst As Double = 0.00
        Dim nFreight As Double = 0.00
        Dim nOthAmt As Double = 0.00

        ' Both keys are uppercased and trimmed, then passed through FillInSpace with the same
        ' width of 20 before they are put into the query.
        cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
        cInvNum = SysFunc.FillInSpace(cInvNum.ToString, 20)
        'Sysfind and load Sub Total
        nTotal = 0.00
        cSQLCommand = "SELECT VENDOR, PAYABLEINVOICE, PAYABLEPOSTED, TOTAL, GST, PST, FREIGHT, OTHERAMT FROM INADJ WHERE VENDOR = " & SysFunc.PrepareStr(cVendor.ToString)
        ' Only adjustments not yet posted are counted, so posted rows drop out of the totals.
        cSQLCommand = cSQLCommand & " AND PAYABLEINVOICE = " & SysFunc.PrepareStr(cInvNum.ToString) & " AND PAYABLEPOSTED = False"
        Try
            oAdapt = New VistaDBDataAdapter With {
                .SelectCommand = New VistaDBCommand(cSQLCommand.ToString, SysVar.TConn)
            }
            oAdapt.Fill(oInvAdj, "INADJ")
            oAdapt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Payable Invoice Database Connection - SQL Error")
            ' The query is tried once, with no retry offered. On failure the empty table leaves
            ' every total at 0, and the labels show $0.00.
            If Not oInvAdj.Tables.Contains("INADJ") Then oInvAdj.Tables.Add("INADJ")
        End Try
        ' Each matching adjustment row adds its amount, tax, freight and other charges to the
        ' running sums. For example, two rows with TOTAL 100 and 50 give nTotal 150.
        For iRecCnt = 0 To oInvAdj.Tables("INADJ").Rows.Count - 1
            nTotal += oInvAdj.Tables("INADJ").Rows(iRecCnt)("TOTAL")
            nGst += oInvAdj.Tables("INADJ").Rows(iRecCnt)("GST")
            nPst += oInvAdj.Tables("INADJ").Rows(iRecCnt)("PST")
            nFreight += oInvAdj.Tables("INADJ").Rows(iRecCnt)("FREIGHT")
            nOthAmt += oInvAdj.Tables("INADJ").Rows(iRecCnt)("OTHERAMT")
        Next
        oInvAdj.Dispose()
        ' For example, 1234.5 is shown as "$1,234.50". Refresh repaints each label at once,
        ' without waiting for the form's next paint.
        LblTotal.Text = VB.Format(nTotal, "$###,###,##0.00")
        LblTotal.Refresh()
        LblTotalOther.Text = VB.Format(nOthAmt, "$##,###,##0.00")
        LblTotalOther.Refresh()
        LblTotGst.Text = VB.Format(nGst, "$##,###,##0.00")
        LblTotGst.Refresh()
        LblTotPST.Text = VB.Format(nPst, "$##,###,##0.00")
        LblTotPST.Refresh()
        LblTotFreight.Text = VB.Format(nFreight, "$##,###,##0.00")
        LblTotFreight.Refresh()
    End Sub


    'Load AP Type
    Private Sub LoadApCode()
        Dim iCnt As Integer
        Dim lSysFound As Boolean
        Dim oApType As New DataSet

        ' The two titles match the two ';'-separated parts of every item added below: the code,
        ' then its description.
        C1CApCode.AddItemTitles("CODE;PAYABLES TYPE")
        Dim cSQLCommand As String = "SELECT * FROM APTYPE ORDER BY APCODE"
        lSysFound = True
        ' Retried until the query succeeds or the user cancels, as with the tax defaults.
        Do While lSysFound = True
            Try
                Dim dbUserAdp As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(cSQLCommand.ToString, SysVar.TConn)
                }
                dbUserAdp.Fill(oApType, "APTYPE")
                lSysFound = False
                dbUserAdp.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lSysFound = False
                    If Not oApType.Tables.Contains("APTYPE") Then oApType.Tables.Add("APTYPE")
                End If
            End Try
        Loop
        ' Rows arrive sorted by APCODE, so the list shows the codes in that order.
        For iCnt = 0 To oApType.Tables("APTYPE").Rows.Count - 1
            C1CApCode.AddItem(oApType.Tables("APTYPE").Rows(iCnt)("APCODE").ToString.Trim & ";" & oApType.Tables("APTYPE").Rows(iCnt)("DESCRIPT").ToString.Trim)
        Next
        oApType.Dispose()
        ' Picks the entry found for "PARTS" as the default payables type once the list has been
        ' filled.
        C1CApCode.SelectedIndex = C1CApCode.FindString("PARTS")
    End Sub

End Class
