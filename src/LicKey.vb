' Reads a saved license key from a text file in the user data folder, checks it with
' SysFunc.GetLicenseNumber, and either shows it split across four text boxes or asks for one. The
' form's Load handler runs GetLickey once. The boxes pass focus forward as each fills, and Enter
' acts as Tab. Saving joins the four parts, checks them the same way, writes them to the same file
' and sets SysVar.iLicCode and SysVar.iLicense before closing with OK.
Option Compare Text
Public Class LicKey

#Region " Windows Variable Declaration "
    Private Sub GetLickey()
        Dim iLicPath As String
        Dim strInput As String = ""

        iLicPath = SysFunc.ReturnUserDataPath.ToString
        If System.IO.File.Exists(iLicPath.ToString & "AABSG.Txt") = True Then

            FileOpen(1, iLicPath.ToString & "AABSG.Txt", OpenMode.Input)
            ' Input reads comma-separated fields and each pass overwrites strInput, so only the
            ' file's last field is kept. The quotes that Write adds in BtnSave_Click are removed
            ' here.
            Do Until EOF(1)
                Input(1, strInput)

            Loop
            FileClose(1)
            strInput = strInput.ToString.Trim

            ' A valid stored key disables saving, so a working key cannot be replaced from this
            ' form.
            If SysFunc.GetLicenseNumber(strInput.ToString) = True Then
                BtnSave.Enabled = False
                ' Mid is 1-based and takes four characters at a time, so "ABCD1234EFGH5678" fills
                ' the boxes with ABCD, 1234, EFGH and 5678. For a shorter key, the later boxes get
                ' a shorter part or an empty one.
                TxtLic1.Text = Mid(strInput.ToString, 1, 4)
                TxtLic2.Text = Mid(strInput.ToString, 5, 4)
                TxtLic3.Text = Mid(strInput.ToString, 9, 4)
                TxtLic4.Text = Mid(strInput.ToString, 13, 4)

                ' Option Compare Text already makes this comparison case-insensitive. Only this
                ' user ID sees the key, read-only; every other user sees just LblKey.
                If SysVar.iUserId.ToString.Trim.ToUpper = "SP" Then
                    TxtLic1.Enabled = False
                    TxtLic2.Enabled = False
                    TxtLic3.Enabled = False
                    TxtLic4.Enabled = False
                Else
                    TxtLic1.Visible = False
                    TxtLic2.Visible = False
                    TxtLic3.Visible = False
                    TxtLic4.Visible = False
                    LblCode.Visible = False
                    LblKey.Visible = True

                End If
                LblLic.Text = "(c) Contoso Group     Valid License Key Code.        This product is licensed"
            Else
                LblLic.Text = "This product requires a valid License Key Code. Please get in touch with Contoso Group for licensing options.          sales@contoso-group.example"
                TxtLic1.Focus()
            End If

        Else   ':didn1 found a license
            LblLic.Text = "This product requires a valid License Key Code. Please get in touch with Contoso Group for licensing options.          sales@contoso-group.example"
            TxtLic1.Focus()
        End If

    End Sub

#End Region

#Region " Windows Form Code "

    Private Sub LicKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnSave, "Save the License Key Code and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit")
        GetLickey()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim iCode As String = ""

        Dim iAppPath As String
        ' Only the ends are trimmed, so a space typed inside a box stays part of the key and goes
        ' to the check.
        iCode = TxtLic1.Text.ToString & TxtLic2.Text.ToString & TxtLic3.Text.ToString & TxtLic4.Text.ToString
        iCode = iCode.ToString.Trim

        If SysFunc.GetLicenseNumber(iCode.ToString) = True Then

            SysVar.iLicCode = iCode.ToString


            iAppPath = SysFunc.ReturnUserDataPath.ToString
            ' Output mode replaces any earlier key file: the same file GetLickey reads.
            FileOpen(1, iAppPath.ToString & "AABSG.Txt", OpenMode.Output)
            ' Write puts the key in quotes. Input in GetLickey strips them again.
            Write(1, iCode.ToString)
            FileClose(1)
            SysVar.iLicense = True
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MsgBox("Not a Valid License Key", MsgBoxStyle.Critical, "License Key Validation")


        End If

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Exit also returns OK. Within this form, only a successful save sets SysVar.iLicense.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub LicKey_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            ' Together these stop the Enter key from also reaching the focused control after it
            ' has been turned into a Tab.
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub TxtLic1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLic1.TextChanged
        ' The box hands focus on when its length reaches MaxLength. The fourth box hands it to
        ' BtnSave.
        If TxtLic1.Text.ToString.Length = TxtLic1.MaxLength Then
            TxtLic2.Focus()
        End If
    End Sub

    Private Sub TxtLic2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLic2.TextChanged

        If TxtLic2.Text.ToString.Length = TxtLic2.MaxLength Then
            TxtLic3.Focus()
        End If
    End Sub

    Private Sub TxtLic3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLic3.TextChanged

        If TxtLic3.Text.ToString.Length = TxtLic3.MaxLength Then
            TxtLic4.Focus()
        End If
    End Sub

    Private Sub TxtLic4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLic4.TextChanged

        If TxtLic4.Text.ToString.Length = TxtLic4.MaxLength Then
            BtnSave.Focus()
        End If
    End Sub

#End Region


End Class
