' Backs the work-order part form with lookups, tax defaults, amount masking, stock adjustments and
' total posting. The two lookup routines pass their picked value back through the shared
' SysVar.iStrData. LoadTaxDefaultValues fills the form-level tax fields, and StarDollars reads
' lShowDollars from them, so it must run after that load. UpdateParts changes PARTS quantities
' using the form's core quantity and the stored previous part, quantity and core quantity.
' PostTots recalculates the order's totals afterwards. Option Compare Text makes string
' comparisons here, such as cMode against "VIEW", ignore case.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1TrueDBGrid

Partial Public Class WOPart
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal nOrd As Long, ByVal cM As String)
        '---------------------------------------------------------------------
        '---------------------------------------------------------------------
        InitializeComponent()
        nOrdNum = nOrd
        ' The mode is trimmed and uppercased once here, so later checks such as PostTots' test for
        ' "VIEW" need no further cleanup.
        cMode = cM.ToString.Trim.ToUpper

    End Sub

    ''' <summary>
    ''' The text box takes whatever SysVar.iStrData holds after an OK result, so the shared value is
    ''' reset to a single space first. An OK with no value written back therefore leaves a single
    ''' space rather than an earlier lookup's result.
    ''' </summary>
    Private Sub LookPartNo()
        '---------------------------------------------------------------------
        '---------------------------------------------------------------------
        SysVar.iStrData = " "
        Dim LokPartNo As New LookParts(TxtPartNo.Text.ToString)

        If LokPartNo.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        LokPartNo.Dispose()

    End Sub

    ''' <summary>
    ''' Same pattern as LookPartNo: reset SysVar.iStrData, run the dialog seeded with the current
    ''' text, and copy the shared value back only on OK.
    ''' </summary>
    Private Sub LookVendor()
        '---------------------------------------------------------------------
        '---------------------------------------------------------------------
        SysVar.iStrData = " "
        Dim LokVendor As New LookVend(TxtVendor.Text.ToString)

        If LokVendor.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        LokVendor.Dispose()

    End Sub

    Private Sub LoadTaxDefaultValues()
        '------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------
        Dim lChkFile As Boolean = True, SqlQry As String, i As Int32
        Dim DRALEVO1DB As System.Data.DataSet = New System.Data.DataSet

        ' Every field is reset before the query, so a cancelled read leaves zero rates, zero
        ' amounts and all flags False rather than values from an earlier order.
        nCalOTax1 = 0.00 : nCalOTax2 = 0.00 : nCalOTax3 = 0.00 : nCalOTax4 = 0.00
        nCalOPer1 = 0.00 : nCalOPer2 = 0.00 : nCalOPer3 = 0.00 : nCalOPer4 = 0.00
        lEHFGstTax1 = False : lEHFGstTax2 = False : lEHFGstTax3 = False : lEHFGstTax4 = False
        lEHFPstTax1 = False : lEHFPstTax2 = False : lEHFPstTax3 = False : lEHFPstTax4 = False
        nGstPer = 0.00 : nPstPer = 0.00 : lShowDollars = False : lGstOnLevy = False : lPstOnLevy = False

        SqlQry = "SELECT OTHERTAX1AMT, OTHERTAX2AMT, OTHERTAX3AMT, OTHERTAX4AMT, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, "
        SqlQry = SqlQry + "PSTONTAX1, PSTONTAX2, PSTONTAX3, PSTONTAX4, GSTONTAX1, GSTONTAX2, GSTONTAX3, GSTONTAX4, SHOWDOLLARSWO, GSTONLEVY, PSTONLEVY FROM SYSVALUE"

        ' The query is retried until Fill succeeds or the user cancels, with each error shown before
        ' the next try.
        Do While lChkFile = True
            Try
                Dim DRALEVO1DA As VistaDB.Provider.VistaDBDataAdapter = New VistaDB.Provider.VistaDBDataAdapter
                DRALEVO1DA.SelectCommand = New VistaDB.Provider.VistaDBCommand(SqlQry.ToString, SysVar.TConn)
                DRALEVO1DA.Fill(DRALEVO1DB, "SYSVALUE") : lChkFile = False : DRALEVO1DA.Dispose()
            Catch ex As Exception
                If VB.MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' Adding an empty SYSVALUE table on Cancel lets the loop below run with zero
                    ' rows, keeping the reset defaults instead of failing on a missing table.
                    lChkFile = False : DRALEVO1DB.Tables.Add("SYSVALUE")
                End If
            Finally
            End Try
        Loop

        ' Each row overwrites the same fields, so if SYSVALUE holds several rows the last one read
        ' decides every value.
        For i = 0 To DRALEVO1DB.Tables("SYSVALUE").Rows.Count - 1
            If DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1AMT") > 0 Then
                nCalOTax1 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1AMT")
            End If
            ' When both a flat amount and a percentage are positive, the percentage wins and the
            ' amount is cleared. For example, OTHERTAX1AMT 2.50 with OTHERTAX1 5 gives nCalOTax1 0
            ' and nCalOPer1 5, while OTHERTAX1 0 keeps nCalOTax1 at 2.50. Taxes 2 to 4 follow the
            ' same rule.
            If DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1") > 0 Then
                nCalOTax1 = 0.00 : nCalOPer1 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1")
            End If
            If DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2AMT") > 0 Then
                nCalOTax2 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2AMT")
            End If
            If DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2") > 0 Then
                nCalOTax2 = 0.00 : nCalOPer2 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2")
            End If
            If DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3AMT") > 0 Then
                nCalOTax3 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3AMT")
            End If
            If DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3") > 0 Then
                nCalOTax3 = 0.00 : nCalOPer3 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3")
            End If
            If DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4AMT") > 0 Then
                nCalOTax4 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4AMT")
            End If
            If DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4") > 0 Then
                nCalOTax4 = 0.00 : nCalOPer4 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4")
            End If
            ' GSTDATE is an effective date compared on whole days against dOrdDate, so the order
            ' date must be loaded before this runs. An order dated the day before GSTDATE takes
            ' OLDGSTRATE, and one on that day takes GSTRATE. With no date set, GSTRATE always
            ' applies.
            If IsDBNull(DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTDATE")) = False Then
                If dOrdDate.Date >= CDate(DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTDATE")).Date Then
                    nGstPer = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTRATE")
                Else
                    nGstPer = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OLDGSTRATE")
                End If
            Else
                nGstPer = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTRATE")
            End If
            ' PST follows the same effective-date rule as GST, using PSTDATE, PSTRATE and
            ' OLDPSTRATE.
            If IsDBNull(DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTDATE")) = False Then
                If dOrdDate.Date >= CDate(DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTDATE")).Date Then
                    nPstPer = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTRATE")
                Else
                    nPstPer = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("OLDPSTRATE")
                End If
            Else
                nPstPer = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTRATE")
            End If
            ' These flags are converted implicitly from the column values and are read elsewhere
            ' in the form when taxes are calculated.
            lEHFPstTax1 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTONTAX1")
            lEHFPstTax2 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTONTAX2")
            lEHFPstTax3 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTONTAX3")
            lEHFPstTax4 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTONTAX4")
            lEHFGstTax1 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTONTAX1")
            lEHFGstTax2 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTONTAX2")
            lEHFGstTax3 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTONTAX3")
            lEHFGstTax4 = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTONTAX4")
            lShowDollars = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("SHOWDOLLARSWO")
            lGstOnLevy = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("GSTONLEVY")
            lPstOnLevy = DRALEVO1DB.Tables("SYSVALUE").Rows(i).Item("PSTONLEVY")
        Next i

        DRALEVO1DB.Dispose()

    End Sub

    ''' <summary>
    ''' Only masks, never unmasks: when lShowDollars is False, the amount inputs show asterisks and
    ''' grid display column 3 is hidden. LoadTaxDefaultValues leaves the flag False when the
    ''' defaults could not be read, so amounts are masked in that case.
    ''' </summary>
    Private Sub StarDollars()
        '---------------------------------------------------------------------------------
        '---------------------------------------------------------------------------------
        If lShowDollars = False Then
            C1NEach.PasswordChar = "*" : C1NCost.PasswordChar = "*"
            C1NGST.PasswordChar = "*" : C1NOtherTax1.PasswordChar = "*"
            C1NOtherTax2.PasswordChar = "*" : C1NOtherTax3.PasswordChar = "*" : C1NOtherTax4.PasswordChar = "*"
            C1NPrice.PasswordChar = "*" : C1NPst.PasswordChar = "*" : C1NTotal.PasswordChar = "*"
            DbGWOPart.Splits(0).DisplayColumns(3).Visible = False
        End If

    End Sub

    ''' <summary>
    ''' "MINUS" returns nQty of cPartNo to stock and removes the form's core quantity. Any other
    ''' cFunc first reverses the previous posting held in cOldPartNo, nOldQty and nOldCoreQty, then
    ''' applies the new one. For example, changing a line from part A qty 3 to part B qty 5 gives A
    ''' QTY+3 and QTYOUT-3, then B QTY-5 and QTYOUT+5.
    ''' </summary>
    Private Sub UpdateParts(ByVal cPartNo As String, ByVal cFunc As String, ByVal nQty As Double)
        '------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------
        Dim nCoreQty As Long, FileTable As VistaDB.Provider.VistaDBDataAdapter

        ' The core quantity always comes from the form's C1NCoreQty control, not from a parameter,
        ' in both the reversal and the posting paths.
        nCoreQty = C1NCoreQty.Value

        cPartNo = cPartNo.ToString.Trim
        ' cPartNo is trimmed and passed through SysFunc.FillInSpace with 20, and cOldPartNo is
        ' treated the same way further down, so both keys reach the WHERE clause in one form.
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)

        If cFunc.ToString.Trim.ToUpper = "MINUS" Then
            If cPartNo.ToString.Trim.Length > 0 Then
                Windows.Forms.Cursor.Current = Cursors.Hand
                Try
                    FileTable = New VistaDB.Provider.VistaDBDataAdapter
                    ' Each pair of updates runs as two separate statements. If the second one
                    ' fails, the first stays applied and only the message box reports it.
                    FileTable.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET QTY = QTY + " & nQty & ", QTYOUT = QTYOUT - " & nQty & " WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString), SysVar.TConn)
                    FileTable.UpdateCommand.ExecuteNonQuery()
                    FileTable = New VistaDB.Provider.VistaDBDataAdapter
                    ' The core update matches only rows with COREPART = True, so parts that are
                    ' not core parts keep their core counts unchanged.
                    FileTable.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET COREQTY = COREQTY - " & nCoreQty & ", COREQTYIN = COREQTYIN - " & nCoreQty & " WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString) & " AND COREPART = True", SysVar.TConn)
                    With FileTable
                        .UpdateCommand.ExecuteNonQuery()
                        .Dispose()
                    End With
                Catch ex As Exception
                    VB.MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
                End Try
                ' Exit Sub keeps the reversal from falling into the posting branch below. The
                ' cursor is restored even after an error, because the Catch block only shows a
                ' message.
                Windows.Forms.Cursor.Current = Cursors.Default : Exit Sub
            End If
        Else

            ' Nothing is reversed when there is no previous part number. The field cOldPartNo
            ' itself is rewritten in its padded form as a side effect.
            If cOldPartNo.ToString.Trim.Length > 0 Then
                cOldPartNo = cOldPartNo.ToString.Trim
                cOldPartNo = SysFunc.FillInSpace(cOldPartNo.ToString, 20)
                Windows.Forms.Cursor.Current = Cursors.Hand
                Try
                    FileTable = New VistaDB.Provider.VistaDBDataAdapter
                    FileTable.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET QTY = QTY + " & nOldQty & ", QTYOUT = QTYOUT - " & nOldQty & " WHERE PARTNO = " & SysFunc.PrepareStr(cOldPartNo.ToString), SysVar.TConn)
                    FileTable.UpdateCommand.ExecuteNonQuery()
                    FileTable = New VistaDB.Provider.VistaDBDataAdapter
                    FileTable.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET COREQTY = COREQTY - " & nOldCoreQty & ", COREQTYIN = COREQTYIN - " & nOldCoreQty & " WHERE PARTNO = " & SysFunc.PrepareStr(cOldPartNo.ToString) & " AND COREPART = True", SysVar.TConn)
                    With FileTable
                        .UpdateCommand.ExecuteNonQuery()
                        .Dispose()
                    End With
                Catch ex As Exception
                    VB.MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
                End Try
                Windows.Forms.Cursor.Current = Cursors.Default
            End If

            ' A blank new part number skips the posting, so an edit that clears the part only
            ' returns the old part's stock.
            If cPartNo.ToString.Trim.Length > 0 Then
                Windows.Forms.Cursor.Current = Cursors.Hand
                Try
                    FileTable = New VistaDB.Provider.VistaDBDataAdapter
                    FileTable.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET QTY = QTY - " & nQty & ", QTYOUT = QTYOUT + " & nQty & " WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString), SysVar.TConn)
                    FileTable.UpdateCommand.ExecuteNonQuery()
                    FileTable = New VistaDB.Provider.VistaDBDataAdapter
                    FileTable.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET COREQTY = COREQTY + " & nCoreQty & ", COREQTYIN = COREQTYIN + " & nCoreQty & " WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString) & " AND COREPART = True", SysVar.TConn)
                    With FileTable
                        .UpdateCommand.ExecuteNonQuery()
                        .Dispose()
                    End With
                Catch ex As Exception
                    VB.MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
                End Try
                Windows.Forms.Cursor.Current = Cursors.Default
            End If
        End If

    End Sub

    ''' <summary>
    ''' Always returns True. The totals are recomputed through SysFunc for nOrdNum, then the totals
    ''' window is disposed and reopened so it shows fresh figures. Outside VIEW mode, fWOTot must
    ''' already refer to an object, because Dispose is called on it before it is replaced.
    ''' </summary>
    Private Function PostTots() As Boolean
        '------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------
        Dim lTots As Boolean = True

        SysFunc.TotalWorkOrderDetailRecords(nOrdNum)

        If cMode.ToString <> "VIEW" Then
            fWOTot.Dispose() : fWOTot = New WOTot(nOrdNum) : fWOTot.Show()
        End If

        ' Lets pending window messages, such as painting the newly shown totals window, be
        ' processed before the caller continues.
        Application.DoEvents()

        Return lTots

    End Function

End Class
