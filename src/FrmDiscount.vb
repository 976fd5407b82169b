''' <summary>
''' A modal dialog for setting an invoice's discount as either a fraction of a base amount or a
''' money value, keeping the two fields in step. On load it reads the parts and labour discount
''' settings, sets the captions and calls LoadDiscountRec, which reads the invoice row and builds
''' the base amount in nLabourAmt from LABOUR, PARTS or both. The two Validating handlers convert
''' between percent and amount against that base. Save writes both values through PostTots and
''' closes with OK only if the write succeeds, while Cancel closes with No. The parameterless
''' constructor leaves nInvoice at zero, so the Friend constructor is what ties the form to a real
''' invoice.
''' </summary>
Public Class FrmDiscount
    Dim nInvoice As Long
    ''' <summary>
    ''' Despite its name, this holds the discount base, which is the labour amount, the parts amount
    ''' or their sum as the settings decide; while it is zero, neither Validating handler converts
    ''' between percent and amount.
    ''' </summary>
    Dim nLabourAmt As Double
    Dim lPartsDisc As Boolean
    Dim lLabourDisc As Boolean
    Dim cLabSpell As String

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Friend Sub New(ByVal nInv As Long)
        Me.New()
        nInvoice = nInv
    End Sub

#Region " Private Procedures "
    Private Function PostTots() As Boolean
        Dim nDiscount As Double = C1NDiscount.Value

        Dim nDispPer As Double = C1NDispPer.Value
        ' A value over 1 is taken as a whole percent and scaled to a fraction, so 15 becomes
        ' 0.15; exactly 1 is the whole base. The column stores the fraction, but 100% as 100,
        ' since its readers take a stored 1 as 1%.
        If nDispPer > 1 Then
            nDispPer = nDispPer / 100
        End If
        If nDispPer = 1 Then nDispPer = 100
        Cursor.Current = Cursors.Hand
        Try
            Using UpdI As New VistaDB.Provider.VistaDBDataAdapter
            Using UpdCmd As New VistaDB.Provider.VistaDBCommand("UPDATE INVOICE SET DISCOUNT = @DISCOUNT, DISPPER = @DISPPER WHERE INVOICE = @INVOICE", SysVar.TConn)
            UpdI.UpdateCommand = UpdCmd
            UpdI.UpdateCommand.Parameters.AddWithValue("@DISCOUNT", nDiscount)
            UpdI.UpdateCommand.Parameters.AddWithValue("@DISPPER", nDispPer)
            UpdI.UpdateCommand.Parameters.AddWithValue("@INVOICE", nInvoice)

            With UpdI
                .UpdateCommand.ExecuteNonQuery()
                .Dispose()
            End With
            End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Discount Database Connection - SQL Error")
            Cursor.Current = Cursors.Default
            ' Returning False leaves DialogResult unset, so the dialog stays open after the error
            ' message.
            Return False
        End Try
        Cursor.Current = Cursors.Default

        ' Invoice totals are recalculated only after the update succeeds; when it raised,
        ' the Catch shows a message and returns False.
        SysFunc.TotalInvoiceDetailRecords(nInvoice)

        Return True
    End Function

    Private Sub LoadDiscountRec()
        Dim I As Integer
        ' It is reset before reading, so a cancelled load leaves the base at zero and switches off
        ' the percent and amount conversions.
        nLabourAmt = 0
        Dim lOpen As Boolean = True
        Dim dsI As New DataSet
        Dim sSQL As String = "SELECT INVOICE, DISPPER, DISCOUNT, LABOUR, PARTS FROM INVOICE WHERE INVOICE = @INVOICE"
        ' The loop repeats until Fill succeeds or the user cancels, showing each error and retrying.
        While lOpen = True
            Try
                Dim dInvoice As New VistaDB.Provider.VistaDBDataAdapter
                dInvoice.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)
                dInvoice.SelectCommand.Parameters.AddWithValue("@INVOICE", nInvoice)
                dInvoice.Fill(dsI, "INVOICE")
                lOpen = False
                dInvoice.Dispose()
            Catch ex As Exception
                ' On Cancel, Save is disabled so no discount can be posted for an invoice that was
                ' never read, and the fields keep their default values.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Header Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    dsI.Dispose()
                    BtnSave.Enabled = False
                    Exit Sub
                End If
            End Try
        End While

        ' If no row is found, the fields and the base stay unchanged. If several rows match, the
        ' last one sets the fields, while the base adds up over every row.
        For I = 0 To dsI.Tables("INVOICE").Rows.Count - 1
            C1NDispPer.Value = dsI.Tables("INVOICE").Rows(I).Item("DISPPER")
            ' A whole percent (100% is stored as 100) is shown as its fraction.
            If C1NDispPer.Value > 1 Then C1NDispPer.Value = C1NDispPer.Value / 100
            C1NDiscount.Value = dsI.Tables("INVOICE").Rows(I).Item("DISCOUNT")
            ' Labour is assigned before parts is added. For example, labour 200 and parts 50 with
            ' both flags on give a base of 250, and with only the parts flag on the base is 50.
            If lLabourDisc = True Then
                nLabourAmt = dsI.Tables("INVOICE").Rows(I).Item("LABOUR")
            End If
            If lPartsDisc = True Then
                nLabourAmt += dsI.Tables("INVOICE").Rows(I).Item("PARTS")
            End If
        Next

        dsI.Dispose()

        C1NDispPer.Focus()
    End Sub
#End Region


    Private Sub FrmDiscount_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The per-invoice state is cleared on close.
        nInvoice = 0
        nLabourAmt = 0
        lPartsDisc = False
        lLabourDisc = False
        cLabSpell = Nothing
        GC.Collect()

    End Sub

    Private Sub FrmDiscount_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab so the user moves from field to field, which also fires each
        ' field's Validating handler.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmDiscount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cLabSpell = "Labour"
        If SysFunc.RetIsItUS = True Then cLabSpell = "Labor"

        ToolTip.SetToolTip(C1NDispPer, "Enter Percent of " & cLabSpell.ToString & " Amount to Discount")
        ToolTip.SetToolTip(C1NDiscount, "Enter $$ Value to Discount from " & cLabSpell.ToString & " Amount of the invoice")
        ToolTip.SetToolTip(BtnSave, "Save Discount and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit without saving Discount")

        lLabourDisc = False
        lPartsDisc = False

        ' Both flags must be read before LoadDiscountRec runs, because it uses them to choose the
        ' base. If neither flag is set, the designer's caption stays and the base remains zero.
        lPartsDisc = SysFunc.GetDiscountSettings("PARTS")
        lLabourDisc = SysFunc.GetDiscountSettings("LABOUR")

        If lLabourDisc = True And lPartsDisc = True Then
            Text = "Invoice " & cLabSpell.ToString & "/Parts Discount"
            LblMsg.Text = "Discount Applies to Total " & cLabSpell.ToString & " and Parts amount of the Invoice"
        Else
            If lLabourDisc = True Then
                Text = "Invoice " & cLabSpell.ToString & " Discount"
                LblMsg.Text = "Discount Applies to Total " & cLabSpell.ToString & " amount of the Invoice"
            End If
            If lPartsDisc = True Then
                Text = "Invoice Parts Discount"
                LblMsg.Text = "Discount Applies to Total Parts amount of the Invoice"
            End If
        End If

        LoadDiscountRec()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnCancel.Click
        ' The shared return value is cleared so a caller reading it after Cancel gets an empty
        ' string.
        SysVar.iRetVal = ""
        DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnSave.Click
        If PostTots() Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' With a base of 250, entering 300 shows the limit and resets the amount to 0, and entering 50
    ''' sets the percent to 0.2. A zero amount leaves the percent as it was.
    ''' </summary>
    Private Sub C1NDiscount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NDiscount.Validating
        Dim nDiscount As Double = C1NDiscount.Value
        If nLabourAmt > 0 Then
            If nDiscount > nLabourAmt Then
                MsgBox("Discount Cannot be greater than " & Format(nLabourAmt, "$###,###,##0.00"), MsgBoxStyle.Critical, "Discount Amount")
                C1NDiscount.Value = 0
                Exit Sub
            End If
            If nDiscount > 0 Then
                Dim nDiscPer As Double = nDiscount / nLabourAmt
                C1NDispPer.Value = nDiscPer
            End If
        End If
    End Sub

    ''' <summary>
    ''' A whole percent such as 15 is scaled to 0.15 only locally, so with a base of 250 the amount
    ''' becomes 37.5 while the field still shows 15, and PostTots scales it again when saving. A
    ''' zero or negative percent clears both fields, and a zero base clears only the amount.
    ''' </summary>
    Private Sub C1NDispPer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NDispPer.Validating
        Dim nDispPer As Double = C1NDispPer.Value
        If nDispPer > 1 Then
            nDispPer = nDispPer / 100
        End If
        If nDispPer > 0 Then
            If nLabourAmt > 0 Then
                ' The result is rounded to two decimal places so the amount is stored in whole
                ' cents.
                C1NDiscount.Value = Math.Round(nLabourAmt * nDispPer, 2)
                Exit Sub
            Else
                C1NDiscount.Value = 0
                Exit Sub
            End If
        End If
        C1NDispPer.Value = 0
        C1NDiscount.Value = 0
    End Sub
End Class
