' Keeps the form's pop-up list out of the way and its tax totals current. Focus arriving on the
' check box, text boxes or time pickers hides the list through SetListVisible(False). The grid's
' FormatText event shows a row counter in one column. Leaving any of the four other-tax fields
' runs CalcTaxes.
Imports C1.Win.C1TrueDBGrid
Partial Public Class WOLab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hiding the list on focus means it closes whenever the user moves into an ordinary field.
    ''' </summary>
    Private Sub ChkChgPst_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgPst.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub DbGWOLab_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        SetListVisible(False)
    End Sub
    Private Sub TxtDesc_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDesc.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub TxtLabNo_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtLabNo.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1DEndTime_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles C1DEndTime.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub C1DStartTime_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles C1DStartTime.GotFocus
        SetListVisible(False)
    End Sub
    Private Sub DbGWOLab_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGWOLab.FormatText
        ' e.Row is zero-based, so display row 0 shows "1" and row 4 shows "5".
        If e.ColIndex = 6 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
    ''' <summary>
    ''' e.Cancel is never set, so focus always leaves after taxes are recalculated.
    ''' </summary>
    Private Sub C1NOtherTax1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax1.Validating
        Call CalcTaxes()
    End Sub
    Private Sub C1NOtherTax2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax2.Validating
        Call CalcTaxes()
    End Sub
    Private Sub C1NOtherTax3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax3.Validating
        Call CalcTaxes()
    End Sub
    Private Sub C1NOtherTax4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax4.Validating
        Call CalcTaxes()
    End Sub
End Class
