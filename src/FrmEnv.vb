Option Compare Text
Imports C1.C1Preview
Imports VistaDB.Provider
''' <summary>
''' Prints one address on an envelope (No. 10, landscape): the company's return address at the top
''' left and the customer's or vendor's address in the middle. cWhich is "CUSTOMER" or "VENDOR";
''' a one-time customer (blank code) takes the address stored on invoice nInv. The address is
''' shown in a box first so it can be corrected for this envelope.
''' </summary>
Public Class FrmEnv
    Private ReadOnly cCode As String
    Private ReadOnly nInvoice As Int64
    Private ReadOnly cWhich As String

    Public Sub New(ByVal cC As String, ByVal nInv As Int64, ByVal cW As String)
        InitializeComponent()
        cCode = cC.ToString.Trim.ToUpper
        nInvoice = nInv
        cWhich = cW.ToString.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' Reads the name and address fields of the one row the query returns and joins the non-empty
    ''' lines, with city, province and postal code on one line.
    ''' </summary>
    Private Function ReadAddress(ByVal cSql As String, ByVal cTable As String, ByVal cNameField As String) As String
        Dim Ds As New DataSet
        Dim cAddr As String = ""
        Try
            Dim Da As New VistaDBDataAdapter
            Da.SelectCommand = New VistaDBCommand(cSql, SysVar.TConn)
            Da.Fill(Ds, cTable)
            Da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Envelope Address Database Connection - SQL Error")
            Return ""
        End Try
        If Ds.Tables(cTable).Rows.Count > 0 Then
            With Ds.Tables(cTable).Rows(0)
                cAddr = AddLine("", .Item(cNameField).ToString)
                cAddr = AddLine(cAddr, .Item("ADDR1").ToString)
                cAddr = AddLine(cAddr, .Item("ADDR2").ToString)
                cAddr = AddLine(cAddr, SysFunc.CityProv(.Item("CITY").ToString, .Item("PROVINCE").ToString, "").ToString.Trim & "  " & .Item("POSTALCODE").ToString.Trim)
            End With
        End If
        Ds.Dispose()
        Return cAddr
    End Function

    Private Function AddLine(ByVal cText As String, ByVal cLine As String) As String
        If cLine.Trim.Length = 0 Then Return cText
        If cText.Length = 0 Then Return cLine.Trim
        Return cText & vbCrLf & cLine.Trim
    End Function

    Private Function ReturnAddress() As String
        Dim cAddr As String = AddLine("", DBFOpen.ReturnSysValueString("COMPANY").ToString)
        cAddr = AddLine(cAddr, DBFOpen.ReturnSysValueString("ADDR1").ToString)
        cAddr = AddLine(cAddr, DBFOpen.ReturnSysValueString("ADDR2").ToString)
        cAddr = AddLine(cAddr, SysFunc.CityProv(DBFOpen.ReturnSysValueString("CITY").ToString, DBFOpen.ReturnSysValueString("PROVINCE").ToString, "").ToString.Trim &
                               "  " & DBFOpen.ReturnSysValueString("POSTALCODE").ToString.Trim)
        Return cAddr
    End Function

    Private Sub FrmEnv_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnPrint, "Preview and Print the Envelope")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Envelope Screen")
        ToolTip.SetToolTip(ChkReturn, "Print your Company name and address in the top left corner")
        Dim cPad As String = SysFunc.PrepareStr(SysFunc.FillInSpace(cCode, 20))
        If cWhich = "VENDOR" Then
            Me.Text = "Print Vendor Address on Envelope"
            TxtAddress.Text = ReadAddress("SELECT NAME, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE FROM VENDOR WHERE VENDOR = " & cPad, "VENDOR", "NAME")
        ElseIf cCode.Length > 0 Then
            Me.Text = "Print Customer Address on Envelope"
            TxtAddress.Text = ReadAddress("SELECT COMPANY, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE FROM CUSTOMER WHERE CUST_ID = " & cPad, "CUSTOMER", "COMPANY")
        Else
            Me.Text = "Print Customer Address on Envelope"
            TxtAddress.Text = ReadAddress("SELECT COMPANY, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE FROM INVOICE WHERE INVOICE = " & nInvoice, "INVOICE", "COMPANY")
        End If
        ChkReturn.Checked = True
    End Sub

    Private Sub FrmEnv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not TxtAddress.Focused Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' One table fills the envelope: row 0 the return address, row 1 a spacer, row 2 the address
    ''' in the second column, which starts 4 inches in.
    ''' </summary>
    Private Sub MakeEnvelope()
        Pdoc.Clear()
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".4in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".4in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".4in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".4in"

        Dim rt As New RenderTable(Pdoc)
        rt.Cols(0).Width = 4
        rt.Cols(1).Width = 4.5
        If ChkReturn.Checked Then
            rt.Cells(0, 0).Text = ReturnAddress()
            rt.Cells(0, 0).Style.FontSize = 9
        End If
        rt.Rows(1).Height = "1.2in"
        rt.Cells(1, 0).Text = " "
        rt.Cells(2, 1).Text = TxtAddress.Text.ToString.Trim
        rt.Cells(2, 1).Style.FontSize = 12
        rt.Cells(2, 1).Style.FontBold = True
        Pdoc.Body.Children.Add(rt)
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        If TxtAddress.Text.Trim.Length = 0 Then
            MsgBox("No Address to Print", MsgBoxStyle.Critical, "Print Envelope")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        MakeEnvelope()
        Pdoc.Generate()
        Dim Prvw As New PreviewNew(Pdoc, Me.Text, False)
        Prvw.ShowDialog(Me)
        Prvw.Dispose()
        Pdoc.Clear()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
