''' <summary>
''' Shows the stored money totals of one invoice in read-only labels. The constructor keeps the
''' invoice number, and the Load handler then calls LoadInvRec, which clears the labels and sets the
''' tax captions. LoadInvRec then reads that invoice's row from the INVOICE table through the shared
''' TConn connection and writes each amount into its label as currency. Load then moves the form to
''' the top-left corner and puts the number in the title, and closing the form clears the stored
''' number.
''' </summary>
Public Class InvTot

    ''' <summary>
    ''' Invoice key that the query parameter and the window title use; the constructor sets it,
    ''' before Load reads it.
    ''' </summary>
    Private nInvoice As Long

    Private Sub LoadInvRec()
        ' The labels cleared here stay blank when the query returns no row, since the row loop
        ' below never runs.
        LblParts.ResetText()
        LblLabour.ResetText()
        LblSupplies.ResetText()
        LblDisCount.ResetText()
        LblSubTot.ResetText()
        LblGst.ResetText()
        LblPst.ResetText()
        LblOtherTax1.ResetText()
        LblOtherTax2.ResetText()
        LblInterest.ResetText()
        LblTotal.ResetText()
        LblAmt_Paid.ResetText()
        LblOutStand.ResetText()
        ' The GST caption uses GetTaxText for today's date as a default; a row with an invoice
        ' date replaces it below. The other captions take their text unchanged, and an empty text
        ' leaves the label's existing caption.
        If iGstText.ToString.Trim.Length > 0 Then LblGstText.Text = GetTaxText("GST", Now.Date).ToString.Trim & ":"
        If iPstText.ToString.Trim.Length > 0 Then LblPstText.Text = iPstText.ToString.Trim & ":"
        If iOtherTax1Text.ToString.Trim.Length > 0 Then LblOtherTax1Text.Text = iOtherTax1Text.ToString.Trim & ":"
        If iOtherTax2Text.ToString.Trim.Length > 0 Then LblOtherTax2Text.Text = iOtherTax2Text.ToString.Trim & ":"
        If iOtherTax3Text.ToString.Trim.Length > 0 Then LblOtherTax3Text.Text = iOtherTax3Text.ToString.Trim & ":"
        If iOtherTax4Text.ToString.Trim.Length > 0 Then LblOtherTax4Text.Text = iOtherTax4Text.ToString.Trim & ":"
        Dim xLock As Boolean = True
        Dim xSet As New DataSet
        Dim CmdStr As String
        Dim n As Integer
        CmdStr = "SELECT INVOICE, PARTS, LABOUR, SUPPLIES, LEVY, SERVICECALL, DISCOUNT, SUBTOT, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, INTEREST, DEBIT, CREDIT, AMT_PAID, OUTSTAND, INVDATE FROM INVOICE WHERE INVOICE = @INVOICE"
        ' Each failed Fill shows the error and runs the query again on Retry; the method goes past
        ' this loop after a Fill succeeds, or on Cancel with no rows.
        Do While xLock
            Try
                Using xAdapt As New VistaDB.Provider.VistaDBDataAdapter
                    xAdapt.SelectCommand = New VistaDB.Provider.VistaDBCommand(CmdStr.ToString, TConn)
                    ' The invoice number goes in as a parameter rather than being joined into the
                    ' SQL text.
                    xAdapt.SelectCommand.Parameters.AddWithValue("@INVOICE", nInvoice)
                    xAdapt.Fill(xSet, "INVOICE")
                    xLock = False
                End Using
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    xLock = False
                    ' Adds an empty table so the row loop below finds zero rows instead of a
                    ' missing table.
                    If Not xSet.Tables.Contains("INVOICE") Then xSet.Tables.Add("INVOICE")
                End If
            End Try
        Loop
        ' Every matched row overwrites the same labels, so with several rows the last one's values
        ' stay on screen.
        For n = 0 To xSet.Tables("INVOICE").Rows.Count - 1
            ' For example, 1234.5 formats as "$1,234.50".
            LblParts.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("PARTS"), "$###,###,##0.00")
            LblLabour.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("LABOUR"), "$###,###,##0.00")
            LblSupplies.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("SUPPLIES"), "$###,###,##0.00")
            LblLevy.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("LEVY"), "$###,###,##0.00")
            LblServiceCall.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("SERVICECALL"), "$###,###,##0.00")
            LblDisCount.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("DISCOUNT"), "$###,###,##0.00")
            LblSubTot.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("SUBTOT"), "$###,###,##0.00")
            LblGst.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("GST"), "$#,###,##0.00")
            LblPst.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("PST"), "$#,###,##0.00")
            LblOtherTax1.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("OTHERTAX1"), "$#,###,##0.00")
            LblOtherTax2.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("OTHERTAX2"), "$#,###,##0.00")
            LblOtherTax3.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("OTHERTAX3"), "$#,###,##0.00")
            LblOtherTax4.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("OTHERTAX4"), "$#,###,##0.00")
            LblInterest.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("INTEREST"), "$#,###,##0.00")
            LblTotal.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("TOTAL"), "$###,###,##0.00")
            LblDebit.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("DEBIT"), "$###,###,##0.00")
            LblCredit.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("CREDIT"), "$###,###,##0.00")
            LblAmt_Paid.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("AMT_PAID"), "$###,###,##0.00")
            LblOutStand.Text = Format(xSet.Tables("INVOICE").Rows(n).Item("OUTSTAND"), "$###,###,##0.00")
            ' With a null date, the GST caption keeps the today's-date text set before the query.
            If Not IsDBNull(xSet.Tables("INVOICE").Rows(n).Item("INVDATE")) Then
                If iGstText.ToString.Trim.Length > 0 Then LblGstText.Text = GetTaxText("GST", CDate(xSet.Tables("INVOICE").Rows(n).Item("INVDATE"))).ToString.Trim & ":"
            End If
        Next
        xSet.Dispose()
    End Sub

    Private Sub InvTot_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Setting a Long to Nothing stores 0.
        nInvoice = Nothing
    End Sub

    Private Sub InvTot_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadInvRec()
        ' Places the form at the top-left of the screen.
        Top = 0
        Left = 0
        ' Str puts a leading space before a positive number, which Trim removes, so 1052 gives
        ' "Invoice Total: 1052".
        Me.Text = "Invoice Total: " & Str(nInvoice).ToString.Trim
        Me.Refresh()
    End Sub

    Sub New(ByVal nInv As Long)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Stored before the form is shown, so the Load handler's query already has the number.
        nInvoice = nInv
        ' Add any initialization after the InitializeComponent() call.
    End Sub

End Class
