' Hides the form's amount labels behind asterisks whenever SysFunc.ShowDollarsinWO returns False.
Partial Public Class FrmWO
    Inherits System.Windows.Forms.Form

    Private Sub StarDollars()
        ' On True nothing is touched, so labels keep their earlier text; any later write to these
        ' labels replaces the mask, so this must run after the amounts are filled.
        If SysFunc.ShowDollarsinWO() = False Then
            Me.LblParts.Text = "*********"
            Me.LblLabour.Text = "*********"
            Me.LblSupplies.Text = "*********"
            Me.LblSubTot.Text = "*********"
            Me.LblGst.Text = "*********"
            Me.LblPst.Text = "*********"
            Me.LblOtherTax1.Text = "*********"
            Me.LblOtherTax2.Text = "*********"
            Me.LblOtherTax3.Text = "*********"
            Me.LblOtherTax4.Text = "*********"
            Me.LblTotal.Text = "*********"
        End If
    End Sub

End Class
