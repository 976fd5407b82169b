' Runs the setup screen, which lists the configuration steps for a new business as buttons. Each
' button opens that step's form, either as a modal dialog that is disposed when it returns or as a
' free-standing window. Whenever a button or the checkbox takes focus, its explanation is written
' into LblMsg, so tabbing through the controls describes each step in turn. Checking the checkbox
' and confirming clears the OPENHELP flag in the SYSVALUE table through the shared connection in
' SysVar.TConn.
Imports VistaDB.Provider

Public Class FrmSetup
    ''' <summary>
    ''' Forces a garbage collection as the screen closes, reclaiming what the dialogs opened from it
    ''' have released.
    ''' </summary>
    Private Sub FrmSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        System.GC.Collect()

    End Sub
    ''' <summary>
    ''' Enter is handled as Tab, so Enter moves focus to the next control instead of activating the
    ''' focused button. This runs only when the form itself receives the key, as it does with
    ''' KeyPreview on.
    ''' </summary>
    Private Sub FrmSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter Key  
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled keeps Enter from reaching the focused control once the Tab
            ' has been sent.
            e.Handled = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' The form is made visible inside Load so that the Focus calls below take effect, because a
    ''' hidden control cannot take focus. Focusing BtnCompany raises its GotFocus handler, so LblMsg
    ''' opens with the company step's text.
    ''' </summary>
    Private Sub FrmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.Default
        Show()
        Me.Focus()
        BtnCompany.Focus()
        ' Only the caption spelling changes for the US; the ampersand keeps L as the Alt mnemonic
        ' in both spellings.
        If (SysFunc.RetIsItUS()) Then
            BtnLabour.Text = "&Labor Charges"
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a modally shown form and returns OK to whichever code opened it.
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnClose_GotFocus(sender As Object, e As EventArgs) Handles BtnClose.GotFocus
        LblMsg.Text = "Close and Exit Startup screen. If you don't want this screen to come up again then check 'Do not open this window again'"
        ' Refresh repaints the label at once rather than waiting for the next paint message.
        LblMsg.Refresh()
    End Sub

    ''' <summary>
    ''' The modal pattern: ShowDialog(Me) blocks until the dialog closes, and the explicit Dispose
    ''' is needed because a form shown with ShowDialog is not disposed when it closes. The wait
    ''' cursor covers only the time the form takes to build before it appears.
    ''' </summary>
    Private Sub BtnCompany_Click(sender As Object, e As EventArgs) Handles BtnCompany.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As SysValue = New SysValue
        Frm.ShowDialog(Me)
        Frm.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnCompany_GotFocus(sender As Object, e As EventArgs) Handles BtnCompany.GotFocus
        LblMsg.Text = "Business Name and address - Company Name you will be Invoicing for or data storage for. Enter you business name, address, e-mail, default charges, rates and Invoice legal text."
        LblMsg.Refresh()
    End Sub

    ''' <summary>
    ''' Modeless steps (employee, parts, labour, invoice, estimate, vendor, work order, parts
    ''' defaults) are opened without an owner. They are not disposed here and stay open after this
    ''' screen closes. Clicking the button again opens another instance. The customer step is the
    ''' customer browse screen (LookCust, with its Add and Edit), which closes through
    ''' DialogResult and so is shown modal.
    ''' </summary>
    Private Sub BtnCustomer_Click(sender As Object, e As EventArgs) Handles btnCustomer.Click
        Cursor.Current = Cursors.WaitCursor
        ' The two constructor arguments are passed exactly as written.
        Dim Frm As LookCust = New LookCust(" ", "CUSTID")
        Frm.ShowDialog(Me)
        Frm.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnCustomer_GotFocus(sender As Object, e As EventArgs) Handles btnCustomer.GotFocus
        LblMsg.Text = "Your regular (on Account) customer information. Enter All you Customer Information once so you don't have to every time you create an invoice, estimate, work orders for this customer."
        LblMsg.Refresh()
    End Sub

    Private Sub BtnEmployee_Click(sender As Object, e As EventArgs) Handles BtnEmployee.Click
        ' Show returns at once, so the wait cursor lasts only while FrmEmployee is built and
        ' displayed.
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As FrmEmployee = New FrmEmployee
        Frm.Show()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnEmployee_GotFocus(sender As Object, e As EventArgs) Handles BtnEmployee.GotFocus
        LblMsg.Text = "Your Employee information. These are your employee that will be used for Salespersons link to Customer and Invoices. Your employees hours and as technicians names."
        LblMsg.Refresh()
    End Sub

    Private Sub BtnParts_Click(sender As Object, e As EventArgs) Handles BtnParts.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As FrmParts = New FrmParts()
        Frm.Show()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnParts_GotFocus(sender As Object, e As EventArgs) Handles BtnParts.GotFocus
        LblMsg.Text = "Parts Inventory. Create and maintain Parts Inventory. Set Parts prices, description, core information, Sales Tax chargeable items."
        LblMsg.Refresh()
    End Sub

    Private Sub BtnLabour_Click(sender As Object, e As EventArgs) Handles BtnLabour.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As FrmLabour = New FrmLabour
        Frm.Show()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnLabour_GotFocus(sender As Object, e As EventArgs) Handles BtnLabour.GotFocus
        ' Both texts are the same apart from the spelling of Labor/Labour, matching the caption
        ' set in Load.
        If (SysFunc.RetIsItUS) Then
            LblMsg.Text = "Define Labor description and price per hour for items that occur frequently. Reduces time to enter same descriptions and prices over and over."
        Else
            LblMsg.Text = "Define Labour description and price per hour for items that occur frequently. Reduces time to enter same descriptions and prices over and over."
        End If

        LblMsg.Refresh()
    End Sub

    Private Sub BtnTax_Click(sender As Object, e As EventArgs) Handles BtnTax.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As TaxDefault = New TaxDefault
        Frm.ShowDialog(Me)
        Frm.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnTax_GotFocus(sender As Object, e As EventArgs) Handles BtnTax.GotFocus
        LblMsg.Text = "Enter your Sales Tax Names and Rates. Allows you define 4 Sales Taxes, Rates, effective dates and old rate before the effective date."
        LblMsg.Refresh()
    End Sub

    Private Sub BbtnUser_Click(sender As Object, e As EventArgs) Handles BtnUser.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As FrmUser = New FrmUser
        Frm.ShowDialog(Me)
        Frm.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnUser_GotFocus(sender As Object, e As EventArgs) Handles BtnUser.GotFocus
        LblMsg.Text = "Enter users that will have access to this system and its functions. Define each users access rights to functions in this system. 3 Levels of access rights - Full, View, None."
        LblMsg.Refresh()
    End Sub

    Private Sub BtnInvoice_Click(sender As Object, e As EventArgs) Handles BtnInvoice.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As FrmInvoice
        ' The invoice screen is built with a Long argument of zero and shown modeless like the
        ' other data-entry screens.
        Frm = New FrmInvoice(0L)
        Frm.Show()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnInvoice_GotFocus(sender As Object, e As EventArgs) Handles BtnInvoice.GotFocus
        LblMsg.Text = "This will take you to the Invoicing Screen where you can start creating your Invoices.  Press F1 for Help"
        LblMsg.Refresh()
    End Sub

    ''' <summary>
    ''' The handler acts only when the box becomes checked. Unchecking it writes nothing, and
    ''' answering No leaves the box checked with the database unchanged.
    ''' </summary>
    Private Sub ChkClose_CheckedChanged(sender As Object, e As EventArgs) Handles ChkClose.CheckedChanged
        If (ChkClose.Checked) Then
            If MsgBox("Area you sure you do not want this screen to come up again?", MsgBoxStyle.YesNo, "Close this screen and do not display again") = MsgBoxResult.Yes Then
                ' The Hand cursor marks the database write and is reset to Default after the Try
                ' block, whether or not the update failed.
                Cursor.Current = Cursors.Hand
                Try
                    ' Create Update Command.
                    Using Daps As VistaDBDataAdapter = New VistaDBDataAdapter
                        ' The UPDATE has no WHERE clause, so it clears OPENHELP in every row of
                        ' SYSVALUE. It runs on the shared SysVar.TConn, which must already be open
                        ' for ExecuteNonQuery to succeed.
                        Daps.UpdateCommand = New VistaDBCommand("UPDATE SYSVALUE SET OPENHELP = False", SysVar.TConn)
                        Using Daps.UpdateCommand
                            Daps.UpdateCommand.ExecuteNonQuery()
                        End Using
                    End Using
                Catch Ex As Exception
                    ' Any failure, such as a closed connection or an SQL error, is reported in a
                    ' message box and not rethrown, so the screen stays usable.
                    MsgBox(Ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error")
                End Try
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    Private Sub ChkClose_GotFocus(sender As Object, e As EventArgs) Handles ChkClose.GotFocus
        LblMsg.Text = "Check if you do not want this screen to come up again. This screen is designed for you to get used to the system and the order to enter data you create a new account (Business)."
        LblMsg.Refresh()
    End Sub

    Private Sub BtnEst_Click(sender As Object, e As EventArgs) Handles BtnEst.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As EstDefault = New EstDefault
        Frm.Show()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnEst_GotFocus(sender As Object, e As EventArgs) Handles BtnEst.GotFocus
        LblMsg.Text = "Enter Estimate legal text and Estimate Starting Number."
        LblMsg.Refresh()
    End Sub
    Private Sub BtnVendor_Click(sender As Object, e As EventArgs) Handles btnVendor.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As FrmVendor = New FrmVendor
        Frm.Show()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnVendor_GotFocus(sender As Object, e As EventArgs) Handles btnVendor.GotFocus
        LblMsg.Text = "Enter Payables Vendors. Vendor Name Addresses."
        LblMsg.Refresh()
    End Sub
    Private Sub BtnWO_Click(sender As Object, e As EventArgs) Handles BtnWO.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As WODefault = New WODefault
        Frm.Show()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnWO_GotFocus(sender As Object, e As EventArgs) Handles BtnWO.GotFocus
        LblMsg.Text = "Enter Work Order legal text and Work Order Starting Number."
        LblMsg.Refresh()
    End Sub

    Private Sub BtnEMail_Click(sender As Object, e As EventArgs) Handles BtnEMail.Click
        Cursor.Current = Cursors.WaitCursor
        ' The e-mail server settings are modal and disposed on return, like the company, customer,
        ' tax, user and license steps.
        Dim Frm As FrmSMTP = New FrmSMTP
        Frm.ShowDialog(Me)
        Frm.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnEMail_GotFocus(sender As Object, e As EventArgs) Handles BtnEMail.GotFocus
        LblMsg.Text = "Enter your E-mail sever address. If your server needs authentication then enter User Name and Password."
        LblMsg.Refresh()
    End Sub

    Private Sub BtnLicense_Click(sender As Object, e As EventArgs) Handles BtnLicense.Click
        Cursor.Current = Cursors.WaitCursor
        ' The license dialog is modal, so this screen stays blocked until the key entry is closed.
        Dim Frm As LicKey = New LicKey
        Frm.ShowDialog(Me)
        Frm.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnLicense_GotFocus(sender As Object, e As EventArgs) Handles BtnLicense.GotFocus
        LblMsg.Text = "License (Key) provided by Northwind Apps Inc. after your purchase is confirmed. Four sets of key codes make up the License. This will be linked to each Company name in the future."
        LblMsg.Refresh()
    End Sub

    Private Sub BtnPDef_Click(sender As Object, e As EventArgs) Handles BtnPDef.Click
        Cursor.Current = Cursors.WaitCursor
        ' The parts defaults screen opens modeless, so it can stay open beside this setup screen.
        Dim Frm As PartsDef = New PartsDef
        Frm.Show()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPDef_GotFocus(sender As Object, e As EventArgs) Handles BtnPDef.GotFocus
        LblMsg.Text = "Enter Inventory Parts defaults - pricing scheme and starting numbers for P/O's and Returns."
        LblMsg.Refresh()
    End Sub
End Class
