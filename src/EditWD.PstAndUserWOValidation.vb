' Validation handlers on the EditWD form: a PST number is saved to the customer record only when
' ChkChgPst is ticked, and a manual work order number that DBFOpen.CheckIfUserWOExistsInWO reports
' for nOrdNum is rejected.
Imports System.ComponentModel

Partial Public Class EditWD
	Inherits System.Windows.Forms.Form

	Private Sub TxtPstNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPstNo.Validating
		If ChkChgPst.Checked Then
			Dim sPst As String = TxtPstNo.Text.ToString.Trim.ToUpper()

			If sPst.ToString.Trim.Length > 0 Then
				If TxtCust_Id.Text.ToString.Trim.Length > 0 Then
					Call SysFunc.UpdateCustPSTNo(TxtCust_Id.Text.ToString(), sPst.ToString())
				End If
				' Unticked even when no customer id is set, so that PST entry is never saved; a
				' blank entry leaves the box ticked.
				ChkChgPst.Checked = False
			End If
		End If
	End Sub

	Private Sub TxtUserWO_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtUserWO.Validating
		Dim sUsrWO As String = TxtUserWO.Text.ToString.Trim
		If sUsrWO.ToString.Trim.Length > 0 Then
			' Check if the user WO is already being used
			If (DBFOpen.CheckIfUserWOExistsInWO(sUsrWO.ToString(), nOrdNum)) Then
				MsgBox("Duplicate Manual Work Order Number", MsgBoxStyle.Critical, "Manual Work Order Validation")
				' e.Cancel stays unset, so focus still leaves the box after the warning.
				TxtUserWO.Text = ""
			End If
		End If
	End Sub
End Class
