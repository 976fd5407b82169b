Option Compare Text

Partial Public Class PrInvoice
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Invoice number used as the key for the notes lookup and the INVPART check, and printed in
    ''' the notes title.
    ''' </summary>
    Dim nInvoice As Long
    Dim lNotes As Boolean
    Dim lColor As Boolean
    ''' <summary>
    ''' Holds the status passed to the constructor, trimmed of nothing and compared
    ''' case-insensitively because of Option Compare Text.
    ''' </summary>
    Dim cStat As String
    Dim cInvTerms As String
    Dim cPifNum As String
    Dim cLegalInv As String
    Dim cInvTextBold As String
    Dim cWhich As String
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Set only in the constructor, and only for the "ALL" and "STATEMENT" statuses.
    ''' </summary>
    Private ReadOnly dvInv As DataView
    ''' <summary>
    ''' Trimmed copy of the cM constructor argument, so " Y " is stored as "Y".
    ''' </summary>
    Dim cMulti As String
    Friend WithEvents ChkPrintNotes As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkWorkRequested As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Chooses the header in MakeHeaderOptions; Option Compare Text makes "format 2" select
    ''' MakeHeader just as "FORMAT 2" does.
    ''' </summary>
    Dim cInvFormat As String
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Dim nFormat2Lines As Integer
    Dim lHoriZontal As Boolean
    Dim lPrCustIdOnInvoice As Boolean
    Dim lDieselPro As Boolean
    Dim nServiceAmt As Double
    Dim nTravelTime As Double

    Private components As System.ComponentModel.IContainer
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GBLine As System.Windows.Forms.GroupBox
    Friend WithEvents ChkMech As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOutstanding As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAccounting As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOffice As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnEMail As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the managed pass disposes the container, which owns the ToolTip, C1SLight and
        ' C1SpellCheck created with it in InitializeComponent.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrInvoice))
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.BtnPreview = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GBLine = New System.Windows.Forms.GroupBox
        Me.ChkMech = New System.Windows.Forms.CheckBox
        Me.ChkOutstanding = New System.Windows.Forms.CheckBox
        Me.ChkAccounting = New System.Windows.Forms.CheckBox
        Me.ChkOffice = New System.Windows.Forms.CheckBox
        Me.ChkCustomer = New System.Windows.Forms.CheckBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnEMail = New System.Windows.Forms.Button
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ChkPrintNotes = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Pdoc = New C1.C1Preview.C1PrintDocument
        Me.ChkWorkRequested = New System.Windows.Forms.CheckBox
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(61, 332)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(80, 27)
        Me.BtnPrint.TabIndex = 8
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(202, 332)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(80, 27)
        Me.BtnPreview.TabIndex = 9
        Me.BtnPreview.Text = "P&review"
        Me.BtnPreview.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(523, 332)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 27)
        Me.BtnExit.TabIndex = 11
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GBLine
        '
        Me.GBLine.BackColor = System.Drawing.Color.Gray
        Me.GBLine.Location = New System.Drawing.Point(0, 324)
        Me.GBLine.Name = "GBLine"
        Me.GBLine.Size = New System.Drawing.Size(675, 2)
        Me.GBLine.TabIndex = 89
        Me.GBLine.TabStop = False
        '
        'ChkMech
        '
        Me.ChkMech.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMech.Location = New System.Drawing.Point(144, 133)
        Me.ChkMech.Name = "ChkMech"
        Me.ChkMech.Size = New System.Drawing.Size(263, 19)
        Me.ChkMech.TabIndex = 4
        Me.ChkMech.Text = "Print Serviced by Technicians "
        '
        'ChkOutstanding
        '
        Me.ChkOutstanding.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOutstanding.Location = New System.Drawing.Point(144, 108)
        Me.ChkOutstanding.Name = "ChkOutstanding"
        Me.ChkOutstanding.Size = New System.Drawing.Size(328, 19)
        Me.ChkOutstanding.TabIndex = 3
        Me.ChkOutstanding.Text = "Print Total Outstanding Balance for Customer"
        '
        'ChkAccounting
        '
        Me.ChkAccounting.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAccounting.Location = New System.Drawing.Point(144, 69)
        Me.ChkAccounting.Name = "ChkAccounting"
        Me.ChkAccounting.Size = New System.Drawing.Size(208, 19)
        Me.ChkAccounting.TabIndex = 2
        Me.ChkAccounting.Text = "Accounting Copy"
        '
        'ChkOffice
        '
        Me.ChkOffice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOffice.Location = New System.Drawing.Point(144, 45)
        Me.ChkOffice.Name = "ChkOffice"
        Me.ChkOffice.Size = New System.Drawing.Size(208, 19)
        Me.ChkOffice.TabIndex = 1
        Me.ChkOffice.Text = "Office Copy"
        '
        'ChkCustomer
        '
        Me.ChkCustomer.Checked = True
        Me.ChkCustomer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCustomer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCustomer.Location = New System.Drawing.Point(144, 21)
        Me.ChkCustomer.Name = "ChkCustomer"
        Me.ChkCustomer.Size = New System.Drawing.Size(208, 19)
        Me.ChkCustomer.TabIndex = 0
        Me.ChkCustomer.Text = "Customer Copy"
        '
        'BtnEMail
        '
        Me.BtnEMail.AccessibleDescription = ""
        Me.BtnEMail.AccessibleName = ""
        Me.BtnEMail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEMail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEMail.Location = New System.Drawing.Point(365, 332)
        Me.BtnEMail.Name = "BtnEMail"
        Me.BtnEMail.Size = New System.Drawing.Size(80, 27)
        Me.BtnEMail.TabIndex = 10
        Me.BtnEMail.Text = "E-&Mail"
        Me.BtnEMail.UseVisualStyleBackColor = False
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(144, 241)
        Me.TxtNotes.MaxLength = 200
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNotes.Size = New System.Drawing.Size(503, 77)
        Me.TxtNotes.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(54, 269)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 18)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Notes:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkPrintNotes
        '
        Me.ChkPrintNotes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPrintNotes.Location = New System.Drawing.Point(144, 169)
        Me.ChkPrintNotes.Name = "ChkPrintNotes"
        Me.ChkPrintNotes.Size = New System.Drawing.Size(263, 19)
        Me.ChkPrintNotes.TabIndex = 5
        Me.ChkPrintNotes.Text = "Print Notes"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 228)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(675, 2)
        Me.GroupBox1.TabIndex = 94
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(675, 2)
        Me.GroupBox2.TabIndex = 95
        Me.GroupBox2.TabStop = False
        '
        'Pdoc
        '
        Me.Pdoc.DocumentInfo.Creator = "C1Reports Engine version 2.6.20112.54405"
        '
        'ChkWorkRequested
        '
        Me.ChkWorkRequested.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkWorkRequested.Location = New System.Drawing.Point(144, 203)
        Me.ChkWorkRequested.Name = "ChkWorkRequested"
        Me.ChkWorkRequested.Size = New System.Drawing.Size(263, 19)
        Me.ChkWorkRequested.TabIndex = 6
        Me.ChkWorkRequested.Text = "Print Work Requested"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrInvoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(671, 371)
        Me.Controls.Add(Me.ChkWorkRequested)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkPrintNotes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.BtnEMail)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GBLine)
        Me.Controls.Add(Me.ChkMech)
        Me.Controls.Add(Me.ChkOutstanding)
        Me.Controls.Add(Me.ChkAccounting)
        Me.Controls.Add(Me.ChkOffice)
        Me.Controls.Add(Me.ChkCustomer)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Invoice"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Only the statuses "ALL" and "STATEMENT" set dvInv; any other value leaves it Nothing, so
    ''' code reading dvInv must not run for other statuses. cSt and cM must not be Nothing, because
    ''' ToString on them would throw.
    ''' </summary>
    Friend Sub New(ByVal nInv As Long, ByVal dsInv As DataSet, cSt As String, ByVal cM As String)
        ' This call is required by the MyBase.New constructor.
        MyClass.New()
        ' Calling ToString on a String gives the same text, so a Nothing cSt throws here before
        ' any field is set.
        cStat = cSt.ToString
        nInvoice = nInv

        ' Option Compare Text makes these tests case-insensitive, so "all" or "Statement" also
        ' match.
        If cSt.ToString = "ALL" Then
            dvInv = New DataView
            ' DefaultView is the table's own shared view, so any sort or filter applied through
            ' dvInv also affects other users of that view.
            dvInv = dsInv.Tables("INVOICE").DefaultView
        End If
        If cSt.ToString = "STATEMENT" Then
            dvInv = New DataView
            dvInv = dsInv.Tables("INVOICE").DefaultView
        End If

        cMulti = cM.ToString.Trim

    End Sub

    Private Sub PrInvNotes()
        Dim cOut As String
        Dim oInvTable As C1.C1Preview.RenderTable
        ' The table is tied to Pdoc but adds nothing to it until RenderBlock runs, so every cell
        ' must be filled before that call.
        oInvTable = New C1.C1Preview.RenderTable(Pdoc)
        With oInvTable
            ' Notes always start on a new page.
            .BreakBefore = C1.C1Preview.BreakEnum.Page
            ' Rows 0 and 1 are blank spacers above the boxed title in row 2.
            .Cells(0, 0).Text = " "
            .Cells(1, 0).Text = " "
            .Rows(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
            .Rows(2).CellStyle.Padding.All = "1mm"
            .Rows(2).Style.Borders.Top = C1.C1Preview.LineDef.Default
            .Rows(2).Style.Borders.Bottom = C1.C1Preview.LineDef.Default
            .Cells(2, 0).Style.Borders.Left = C1.C1Preview.LineDef.Default
            .Cells(2, 0).Style.Borders.Right = C1.C1Preview.LineDef.Default
            ' Str puts a leading space before a positive number, so Str(1234) gives " 1234" and
            ' Trim leaves "NOTES  -  INVOICE NUMBER: 1234".
            .Cells(2, 0).Text = "NOTES  -  INVOICE NUMBER: " & Str(nInvoice).ToString.Trim
            .Rows(2).Style.FontBold = True
            ' The title row is still printed when this lookup returns no text.
            cOut = DBFOpen.ReturnNameOrDecription64("INVNOTE", "INVOICE", nInvoice, "NOTES", "").ToString.Trim
            ' Row 3 holds the note text in regular blue Times New Roman, set apart from the bold
            ' title row.
            .Cells(3, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            .Cells(3, 0).Style.TextColor = Color.Blue
            .Cells(3, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
            .Cells(3, 0).Text = cOut.ToString.Trim
        End With

        ' RenderBlock appends the finished table to Pdoc, and the page break set on the table
        ' starts it on a fresh page.
        Pdoc.RenderBlock(oInvTable)

    End Sub
    ''' <summary>
    ''' The empty table is rendered only to force a page break.
    ''' </summary>
    Private Sub InvPageBreak()
        Dim oInvTable As C1.C1Preview.RenderTable
        oInvTable = New C1.C1Preview.RenderTable(Pdoc)
        With oInvTable
            .BreakBefore = C1.C1Preview.BreakEnum.Page

        End With

        ' Rendering the table adds no content; only its page break lands in the document.
        Pdoc.RenderBlock(oInvTable)

    End Sub
    Private Sub PrintInvoiceBody()

        ' This test must stay the same as in IsItSTCInv. For that client, an invoice with
        ' INVPART rows gets the full body and one without gets the labour-only body, and the extra
        ' box is added either way.
        If SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-PLACEHOLDER" Or SysVar.iClientName.ToString.ToUpper = "SAMPLE FLEET COMPANY" Then
            ' The INVPART check is made per invoice, so two invoices for this client can print
            ' different bodies.
            If DBFOpen.CheckIfRecordExistsInt64("INVPART", "INVOICE", nInvoice) = True Then
                MakeBody()
            Else
                MakeLabourBody()
            End If

            ' The extra box is rendered after whichever body was chosen, so it follows the body in
            ' the document.
            STCBox()
        Else
            MakeBody()
        End If


    End Sub
    ''' <summary>
    ''' Keep this condition the same as the one in PrintInvoiceBody.
    ''' </summary>
    Private Function IsItSTCInv() As Boolean
        Dim lRalmefen As Boolean = False
        ' Or evaluates both sides, so iClientName is read even when the licence code already
        ' matches; under Option Compare Text the ToUpper call does not change the outcome.
        If SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-PLACEHOLDER" Or SysVar.iClientName.ToString.ToUpper = "SAMPLE FLEET COMPANY" Then
            lRalmefen = True
        End If
        Return lRalmefen
    End Function
    ''' <summary>
    ''' Only FORMAT 1 and FORMAT 2 use MakeHeader. Any other value, including an unset cInvFormat,
    ''' gets the middle header.
    ''' </summary>
    Private Sub MakeHeaderOptions()
        ' With Option Compare Text, "format 1" or "Format 2" also selects MakeHeader.
        If cInvFormat = "FORMAT 1" Or cInvFormat = "FORMAT 2" Then
            MakeHeader()
        Else
            MakeHeaderMiddle()
        End If

    End Sub

End Class
