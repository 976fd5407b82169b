Partial Class ReIndex
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents LblMsg As Label
    Friend WithEvents BtnIndex As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChkCustomer As CheckBox
    Friend WithEvents PBar As ProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents ChkInvoice As CheckBox
    Friend WithEvents TxtInvoiceDate As TextBox
    Friend WithEvents TxtInvoiceUser As TextBox
    Friend WithEvents ChkTrans As CheckBox
    Friend WithEvents TxtTransDate As TextBox
    Friend WithEvents TxtTransUser As TextBox
    Friend WithEvents ChkPaytype As CheckBox
    Friend WithEvents ChkPassWd As CheckBox
    Friend WithEvents TxtCustomerUser As TextBox
    Friend WithEvents TxtPayTypeUser As TextBox
    Friend WithEvents TxtPasswdUser As TextBox
    Friend WithEvents TxtCustomerDate As TextBox
    Friend WithEvents TxtPayTypeDate As TextBox
    Friend WithEvents TxtPassWdDate As TextBox
    Friend WithEvents ChkInvPart As CheckBox
    Friend WithEvents ChkInvLab As CheckBox
    Friend WithEvents ChkCashCust As CheckBox
    Friend WithEvents ChkLabour As CheckBox
    Friend WithEvents ChkParts As CheckBox
    Friend WithEvents ChkEstimate As CheckBox
    Friend WithEvents ChkEstPart As CheckBox
    Friend WithEvents ChkEstLab As CheckBox
    Friend WithEvents ChkStaff As CheckBox
    Friend WithEvents ChkInAdj As CheckBox
    Friend WithEvents ChkCash As CheckBox
    Friend WithEvents TxtInvPartUser As TextBox
    Friend WithEvents TxtInvLabUser As TextBox
    Friend WithEvents TxtCashCustUser As TextBox
    Friend WithEvents TxtLabourUser As TextBox
    Friend WithEvents TxtPartsUser As TextBox
    Friend WithEvents TxtEstimateUser As TextBox
    Friend WithEvents TxtEstPartUser As TextBox
    Friend WithEvents TxtEstLabUser As TextBox
    Friend WithEvents TxtInAdjUser As TextBox
    Friend WithEvents TxtStaffUser As TextBox
    Friend WithEvents TxtCashUser As TextBox
    Friend WithEvents TxtInvPartDate As TextBox
    Friend WithEvents TxtInvLabDate As TextBox
    Friend WithEvents TxtCashCustDate As TextBox
    Friend WithEvents TxtLabourDate As TextBox
    Friend WithEvents TxtPartsDate As TextBox
    Friend WithEvents TxtEstimateDate As TextBox
    Friend WithEvents TxtEstPartDate As TextBox
    Friend WithEvents TxtEstLabDate As TextBox
    Friend WithEvents TxtInAdjDate As TextBox
    Friend WithEvents TxtStaffDate As TextBox
    Friend WithEvents TxtCashDate As TextBox
    Friend WithEvents ChkDeposit As CheckBox
    Friend WithEvents TxtDepositDate As TextBox
    Friend WithEvents TxtDepositUser As TextBox
    Friend WithEvents ChkVendor As CheckBox
    Friend WithEvents TxtVendorDate As TextBox
    Friend WithEvents TxtVendorUser As TextBox
    Friend WithEvents ChkPayable As CheckBox
    Friend WithEvents TxtPayableDate As TextBox
    Friend WithEvents TxtPayableUser As TextBox
    Friend WithEvents ChkPayCash As CheckBox
    Friend WithEvents ChkApType As CheckBox
    Friend WithEvents TxtPayCashDate As TextBox
    Friend WithEvents TxtApTypeDate As TextBox
    Friend WithEvents TxtPayCashUser As TextBox
    Friend WithEvents TxtApTypeUser As TextBox
    Friend WithEvents ChkWorder As CheckBox
    Friend WithEvents TxtWorderDate As TextBox
    Friend WithEvents TxtWorderUser As TextBox
    ''' <summary>
    ''' One group a data file: its check box, the date and the user of its last re-index, in two
    ''' columns of twelve, with the progress bar, the message and the buttons below.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblMsg = New Label() : Me.Label1 = New Label() : Me.PBar = New ProgressBar()
        Me.BtnIndex = New Button() : Me.BtnExit = New Button()
        Me.ChkCustomer = New CheckBox() : Me.TxtCustomerDate = New TextBox() : Me.TxtCustomerUser = New TextBox()
        Me.ChkInvoice = New CheckBox() : Me.TxtInvoiceDate = New TextBox() : Me.TxtInvoiceUser = New TextBox()
        Me.ChkInvPart = New CheckBox() : Me.TxtInvPartDate = New TextBox() : Me.TxtInvPartUser = New TextBox()
        Me.ChkInvLab = New CheckBox() : Me.TxtInvLabDate = New TextBox() : Me.TxtInvLabUser = New TextBox()
        Me.ChkTrans = New CheckBox() : Me.TxtTransDate = New TextBox() : Me.TxtTransUser = New TextBox()
        Me.ChkPaytype = New CheckBox() : Me.TxtPayTypeDate = New TextBox() : Me.TxtPayTypeUser = New TextBox()
        Me.ChkPassWd = New CheckBox() : Me.TxtPassWdDate = New TextBox() : Me.TxtPasswdUser = New TextBox()
        Me.ChkCashCust = New CheckBox() : Me.TxtCashCustDate = New TextBox() : Me.TxtCashCustUser = New TextBox()
        Me.ChkLabour = New CheckBox() : Me.TxtLabourDate = New TextBox() : Me.TxtLabourUser = New TextBox()
        Me.ChkParts = New CheckBox() : Me.TxtPartsDate = New TextBox() : Me.TxtPartsUser = New TextBox()
        Me.ChkEstimate = New CheckBox() : Me.TxtEstimateDate = New TextBox() : Me.TxtEstimateUser = New TextBox()
        Me.ChkEstPart = New CheckBox() : Me.TxtEstPartDate = New TextBox() : Me.TxtEstPartUser = New TextBox()
        Me.ChkEstLab = New CheckBox() : Me.TxtEstLabDate = New TextBox() : Me.TxtEstLabUser = New TextBox()
        Me.ChkStaff = New CheckBox() : Me.TxtStaffDate = New TextBox() : Me.TxtStaffUser = New TextBox()
        Me.ChkInAdj = New CheckBox() : Me.TxtInAdjDate = New TextBox() : Me.TxtInAdjUser = New TextBox()
        Me.ChkCash = New CheckBox() : Me.TxtCashDate = New TextBox() : Me.TxtCashUser = New TextBox()
        Me.ChkDeposit = New CheckBox() : Me.TxtDepositDate = New TextBox() : Me.TxtDepositUser = New TextBox()
        Me.ChkVendor = New CheckBox() : Me.TxtVendorDate = New TextBox() : Me.TxtVendorUser = New TextBox()
        Me.ChkPayable = New CheckBox() : Me.TxtPayableDate = New TextBox() : Me.TxtPayableUser = New TextBox()
        Me.ChkPayCash = New CheckBox() : Me.TxtPayCashDate = New TextBox() : Me.TxtPayCashUser = New TextBox()
        Me.ChkApType = New CheckBox() : Me.TxtApTypeDate = New TextBox() : Me.TxtApTypeUser = New TextBox()
        Me.ChkWorder = New CheckBox() : Me.TxtWorderDate = New TextBox() : Me.TxtWorderUser = New TextBox()
        Me.ChkPO = New CheckBox() : Me.TxtPODate = New TextBox() : Me.TxtPOUser = New TextBox()
        Me.ChkPartRet = New CheckBox() : Me.TxtPartRetDate = New TextBox() : Me.TxtPartRetUser = New TextBox()
        Me.GroupBox1 = New GroupBox() : Me.GroupBox2 = New GroupBox() : Me.GroupBox3 = New GroupBox() : Me.GroupBox4 = New GroupBox()
        Me.GroupBox5 = New GroupBox() : Me.GroupBox6 = New GroupBox() : Me.GroupBox7 = New GroupBox() : Me.GroupBox8 = New GroupBox()
        Me.GroupBox9 = New GroupBox() : Me.GroupBox10 = New GroupBox() : Me.GroupBox11 = New GroupBox() : Me.GroupBox12 = New GroupBox()
        Me.GroupBox13 = New GroupBox() : Me.GroupBox14 = New GroupBox() : Me.GroupBox15 = New GroupBox() : Me.GroupBox16 = New GroupBox()
        Me.GroupBox17 = New GroupBox() : Me.GroupBox18 = New GroupBox() : Me.GroupBox19 = New GroupBox() : Me.GroupBox20 = New GroupBox()
        Me.SuspendLayout()
        Dim aChk() As CheckBox = {ChkCustomer, ChkInvoice, ChkInvPart, ChkInvLab, ChkTrans, ChkPaytype, ChkPassWd, ChkCashCust, ChkLabour, ChkParts, ChkEstimate, ChkEstPart, ChkEstLab, ChkStaff, ChkInAdj, ChkCash, ChkDeposit, ChkVendor, ChkPayable, ChkPayCash, ChkApType, ChkWorder, ChkPO, ChkPartRet}
        Dim aDate() As TextBox = {TxtCustomerDate, TxtInvoiceDate, TxtInvPartDate, TxtInvLabDate, TxtTransDate, TxtPayTypeDate, TxtPassWdDate, TxtCashCustDate, TxtLabourDate, TxtPartsDate, TxtEstimateDate, TxtEstPartDate, TxtEstLabDate, TxtStaffDate, TxtInAdjDate, TxtCashDate, TxtDepositDate, TxtVendorDate, TxtPayableDate, TxtPayCashDate, TxtApTypeDate, TxtWorderDate, TxtPODate, TxtPartRetDate}
        Dim aUser() As TextBox = {TxtCustomerUser, TxtInvoiceUser, TxtInvPartUser, TxtInvLabUser, TxtTransUser, TxtPayTypeUser, TxtPasswdUser, TxtCashCustUser, TxtLabourUser, TxtPartsUser, TxtEstimateUser, TxtEstPartUser, TxtEstLabUser, TxtStaffUser, TxtInAdjUser, TxtCashUser, TxtDepositUser, TxtVendorUser, TxtPayableUser, TxtPayCashUser, TxtApTypeUser, TxtWorderUser, TxtPOUser, TxtPartRetUser}
        Dim aText() As String = {"Customer File", "Invoice File", "Invoice Detail - Parts", "Invoice Detail - Labour", "Transactions File", "Payment Type File", "User File", "One-Time Customer File", "Labour File", "Parts File", "Estimate File", "Estimate Detail - Parts", "Estimate Detail - Labour", "Employee File", "Inventory Adjustment File", "Receipts File", "Deposit File", "Vendor File", "Payables File", "Payables Payments File", "Payables Type File", "Work Order File", "Purchase Order File", "Parts Returns File"}
        For i As Integer = 0 To aChk.Length - 1
            Dim nLeft As Integer = 12 + (i \ 12) * 470
            Dim nTop As Integer = 12 + (i Mod 12) * 28
            aChk(i).Name = "Chk" & i.ToString : aChk(i).Text = aText(i) : aChk(i).Checked = True
            aChk(i).Location = New System.Drawing.Point(nLeft, nTop) : aChk(i).Size = New System.Drawing.Size(210, 24)
            aDate(i).ReadOnly = True : aDate(i).TabStop = False
            aDate(i).Location = New System.Drawing.Point(nLeft + 215, nTop) : aDate(i).Size = New System.Drawing.Size(130, 22)
            aUser(i).ReadOnly = True : aUser(i).TabStop = False
            aUser(i).Location = New System.Drawing.Point(nLeft + 350, nTop) : aUser(i).Size = New System.Drawing.Size(100, 22)
            Me.Controls.Add(aChk(i)) : Me.Controls.Add(aDate(i)) : Me.Controls.Add(aUser(i))
        Next
        Me.Label1.Text = "Files to Index, Last Index Date and User" : Me.Label1.Location = New System.Drawing.Point(12, 352) : Me.Label1.Size = New System.Drawing.Size(400, 20)
        Me.PBar.Location = New System.Drawing.Point(12, 376) : Me.PBar.Size = New System.Drawing.Size(920, 22)
        Me.LblMsg.Location = New System.Drawing.Point(12, 404) : Me.LblMsg.Size = New System.Drawing.Size(700, 22)
        Me.BtnIndex.Text = "&Index" : Me.BtnIndex.Location = New System.Drawing.Point(732, 404) : Me.BtnIndex.Size = New System.Drawing.Size(95, 30)
        Me.BtnExit.Text = "E&xit" : Me.BtnExit.Location = New System.Drawing.Point(837, 404) : Me.BtnExit.Size = New System.Drawing.Size(95, 30)
        Me.Controls.AddRange(New Control() {Me.Label1, Me.PBar, Me.LblMsg, Me.BtnIndex, Me.BtnExit})
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 446)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "ReIndex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Re-Index Data File"
        Me.ResumeLayout(False)
    End Sub
#End Region 'Windows Form Designer generated code
End Class
