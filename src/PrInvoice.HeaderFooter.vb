' Builds the printed invoice's page header and page footer as C1 preview RenderTables and assigns
' them to Pdoc's page layout. MakeHeader and MakeHeaderMiddle are two header layouts. MakeHeader
' puts the logo in column 0 and the company text in column 1, while MakeHeaderMiddle puts the name
' across columns 0–1 and the logo in column 1. Both headers read company settings from the
' SYSVALUE table through VistaDB, offering Retry/Cancel on failure, and read the invoice number
' and dates from the current SysVar.TInvoiceTable record. MakeFooter adds legal text, optional
' bold text, a signature line, page numbering and a caller-supplied string. Each method replaces
' PageHeader or PageFooter, so whichever header method runs last wins. Form-level values such as
' lColor, cLegalInv and cInvTextBold are read, not set, here. Option Compare Text makes the
' license-code comparisons below case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports C1.C1Preview
Imports C1.Win.C1Preview
Imports VistaDB.Provider
Imports VistaDB

Partial Public Class PrInvoice
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Header with the logo at the left. nRow tracks the next free row for the address and date
    ''' rows, and its start depends on PRINTNAMEONINVOICE and COMP2. Example with the name printed
    ''' and COMP2 present: the address goes in rows 2–4 of column 1, the date, due and tax rows go
    ''' in rows 2, 3 and 4 of columns 2–3, and INVHEAD goes in row 5.
    ''' </summary>
    Private Sub MakeHeader()
        ' ----------------------------------------------- 
        ' Purpose: To create the Header for Main Invoice.
        ' -----------------------------------------------
        Dim nRow As Integer
        Dim rt As C1.C1Preview.RenderTable
        Dim cClientNo As String = ""
        Dim cClientAddress As String = ""
        Dim cClientAddressCity As String = ""
        Dim cClientPhone As String = ""
        Dim cClientEmail As String = ""
        Dim cGSTNO As String = ""
        Dim cINVHEAD As String = ""
        Dim lPrintName As Boolean = True

        Dim JobDs As New DataSet()
        ' Every SYSVALUE row is read. The loop below overwrites the locals per row, so the last
        ' row's values are used. With zero rows the defaults stay: empty strings and lPrintName =
        ' True.
        Dim sSql As String = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO, PRINTNAMEONINVOICE, INVHEAD FROM SYSVALUE"

        Dim myRetryFlag As Boolean = True

        ' Assigning the table as PageHeader makes the preview render it at the top of every page;
        ' all cells are filled afterwards on this same object.
        rt = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = rt

        ' Add the header lines to the Pdoc Table.	
        rt.Style.Borders.Bottom = C1.C1Preview.LineDef.Default
        rt.Style.Spacing.Bottom = ".5mm"

        ' Column Sizes and Alignment
        rt.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        rt.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        rt.Cols(3).SizingMode = C1.C1Preview.TableSizingModeEnum.Star

        rt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center

        rt.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Measuring trailing spaces keeps the space in labels such as "Invoice Date: " in the
        ' right-aligned column 2, and together with the 2 mm left padding on column 3 this
        ' separates label from value.
        rt.Style.MeasureTrailingSpaces = True
        rt.Cols(3).CellStyle.Padding.Left = "2mm"

        ' Fill is retried until it succeeds or the user cancels. Each failure shows the SQL error in a
        ' message box and, on Retry, loops back; on Cancel the header is built from no rows.
        Do While myRetryFlag = True
            ' A fresh adapter is built for each attempt and disposed in Finally, so every retry
            ' releases the previous command and connection use.
            Dim objAdapter1 As New VistaDBDataAdapter
            Try
                objAdapter1.SelectCommand = New VistaDBCommand(sSql.ToString, SysVar.TConn)
                objAdapter1.Fill(JobDs, "SYSVALUE")
                myRetryFlag = False
            Catch exp As Exception
                If MsgBox(exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    myRetryFlag = False
                    ' On Cancel an empty SYSVALUE table is added so the For loop below finds a
                    ' table with zero rows and the header is still laid out with default values.
                    If Not JobDs.Tables.Contains("SYSVALUE") Then JobDs.Tables.Add("SYSVALUE")
                End If
            Finally
                objAdapter1.Dispose()
            End Try
        Loop

        For i As Integer = 0 To JobDs.Tables("SYSVALUE").Rows.Count - 1
            cClientNo = JobDs.Tables("SYSVALUE").Rows(i).Item("COMP2").ToString.Trim
            cINVHEAD = JobDs.Tables("SYSVALUE").Rows(i).Item("INVHEAD").ToString.Trim
            cGSTNO = JobDs.Tables("SYSVALUE").Rows(i).Item("GSTNO").ToString.Trim
            ' With Option Strict Off the column value is converted to Boolean at run time; a
            ' DBNull in PRINTNAMEONINVOICE cannot convert and raises an exception.
            lPrintName = JobDs.Tables("SYSVALUE").Rows(i).Item("PRINTNAMEONINVOICE")
            cClientAddress = JobDs.Tables("SYSVALUE").Rows(i).Item("ADDR1").ToString.Trim
            If JobDs.Tables("SYSVALUE").Rows(i).Item("ADDR2").ToString.Trim.Length > 0 Then
                ' ADDR2 is appended after three spaces only when non-blank, so a blank ADDR2
                ' leaves ADDR1 alone with no trailing gap.
                cClientAddress = cClientAddress + "   " + JobDs.Tables("SYSVALUE").Rows(i).Item("ADDR2").ToString.Trim
            End If

            ' CityProv is given CITY, PROVINCE and an empty third argument, and POSTALCODE is
            ' appended after one space. If CityProv returns an empty string, the line starts with
            ' a space until the Trim calls at the cell assignment.
            cClientAddressCity = SysFunc.CityProv(JobDs.Tables("SYSVALUE").Rows(i).Item("CITY").ToString, JobDs.Tables("SYSVALUE").Rows(i).Item("PROVINCE").ToString, "").ToString.Trim
            cClientAddressCity = cClientAddressCity + " " + JobDs.Tables("SYSVALUE").Rows(i).Item("POSTALCODE").ToString.Trim
            ' Example with PHONE and FAX both set: "Telephone " + formatted phone + "   FAX  " +
            ' formatted fax. With no fax, only the telephone part remains.
            cClientPhone = "Telephone " + SysFunc.ReturnPhoneFormat(JobDs.Tables("SYSVALUE").Rows(i).Item("PHONE").ToString).ToString.Trim
            If JobDs.Tables("SYSVALUE").Rows(i).Item("FAX").ToString.Trim.Length > 0 Then
                cClientPhone = cClientPhone + "   FAX  " + SysFunc.ReturnPhoneFormat(JobDs.Tables("SYSVALUE").Rows(i).Item("FAX").ToString).ToString.Trim
            End If
            ' Reset per row so e-mail and website text do not pile up across rows. Example: email
            ' "a@x" and website "x.ca" give "a@x  x.ca". With only a website, the leading two
            ' spaces are removed by the Trim at the end of the loop.
            cClientEmail = ""
            If JobDs.Tables("SYSVALUE").Rows(i).Item("EMAIL").ToString.Trim.Length > 0 Then
                cClientEmail = cClientEmail + JobDs.Tables("SYSVALUE").Rows(i).Item("EMAIL").ToString.Trim
            End If
            If JobDs.Tables("SYSVALUE").Rows(i).Item("WEBSITE").ToString.Trim.Length > 0 Then
                cClientEmail = cClientEmail + "  " + JobDs.Tables("SYSVALUE").Rows(i).Item("WEBSITE").ToString.Trim
            End If
            cClientEmail = cClientEmail.ToString.Trim
        Next
        JobDs.Dispose()

        Dim lStrFile As String
        Dim oImage As RenderImage
        ' The logo path is the user data path with "Logo.Bmp" appended directly, so the returned
        ' path must already end in a directory separator. A missing file makes Image.FromFile
        ' throw out of this method.
        lStrFile = SysFunc.ReturnUserDataPath().ToString

        If lPrintName Then
            ' The file image is copied into a new Bitmap so the Using block can dispose the
            ' original and release the file, while the RenderImage keeps its own copy.
            Using fImg As System.Drawing.Image = System.Drawing.Image.FromFile((lStrFile).ToString & "Logo.Bmp")
                oImage = New RenderImage With {.Image = New System.Drawing.Bitmap(fImg)}
            End Using
            ' Height is always 2.4 cm. Width is fixed at 5.5 cm only when lColor is False.
            oImage.Height = "2.4cm"
            If lColor = False Then
                oImage.Width = "5.5cm"
            End If

            ' Rows 0–1 are marked as a page-header row group of the table.
            rt.RowGroups(0, 2).Header = TableHeaderEnum.Page

            rt.Cells(0, 0).RenderObject = oImage

            If lColor = False Then
                ' The logo spans 6 rows in black-and-white and 5 in colour, covering the rows used
                ' by the name, address, dates and tax number.
                rt.Cells(0, 0).SpanRows = 6
            Else
                rt.Cells(0, 0).SpanRows = 5
            End If

            rt.Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
            If lColor = True Then
                rt.Cells(0, 1).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 1).Style.TextColor = Color.Black
            End If
            ' One specific license code gets a 20-point company name; every other code gets 18.
            ' Option Compare Text makes this match ignore case.
            If SysVar.iLicCode = "W467FT65HK761252" Then
                rt.Cells(0, 1).Style.FontSize = 20
            Else
                rt.Cells(0, 1).Style.FontSize = 18
            End If

            rt.Cells(0, 1).Style.FontUnderline = True

            rt.Cells(0, 2).Text = "No.:"
            If lColor = True Then
                rt.Cells(0, 2).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 2).Style.TextColor = Color.Black
            End If

            rt.Cells(0, 2).Style.FontSize = 18

            ' The invoice number comes from the "Invoice" field of the current invoice record via
            ' GetInt64Data and is shown as text in the top-right cell.
            rt.Cells(0, 3).Text = CStr(DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")).ToString.Trim
            If lColor = True Then
                rt.Cells(0, 3).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 3).Style.TextColor = Color.Black
            End If
            rt.Cells(0, 3).Style.FontSize = 18
            ' Row 1 takes the COMP2 line when it is non-blank, which pushes the address block down
            ' to row 2. Otherwise the address starts at row 1.
            nRow = 1
            If cClientNo.ToString.Trim.Length > 0 Then
                rt.Cells(nRow, 1).Text = cClientNo.ToString.Trim
                If lColor = True Then
                    rt.Cells(nRow, 1).Style.TextColor = Color.Red
                Else
                    rt.Cells(nRow, 1).Style.TextColor = Color.Black
                End If
                rt.Cells(nRow, 1).Style.FontSize = 18
                rt.Cells(nRow, 1).Style.FontUnderline = True
                nRow = nRow + 1
            End If
        Else
            ' Without the printed company name, column 1 row 0 is free, so the address block
            ' starts at row 0 beside "No.:" and the invoice number.
            nRow = 0

            Using fImg As System.Drawing.Image = System.Drawing.Image.FromFile((lStrFile).ToString & "Logo.Bmp")
                oImage = New RenderImage With {.Image = New System.Drawing.Bitmap(fImg)}
            End Using
            oImage.Height = "2.4cm"
            If lColor = False Then
                oImage.Width = "5.5cm"
            End If

            rt.RowGroups(0, 2).Header = TableHeaderEnum.Page

            rt.Cells(0, 0).RenderObject = oImage

            If lColor = False Then
                rt.Cells(0, 0).SpanRows = 6
            Else
                rt.Cells(0, 0).SpanRows = 5
            End If

            rt.Cells(0, 2).Text = "No.:"
            If lColor = True Then
                rt.Cells(0, 2).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 2).Style.TextColor = Color.Black
            End If

            rt.Cells(0, 2).Style.FontSize = 18

            rt.Cells(0, 3).Text = CStr(DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")).ToString.Trim
            If lColor = True Then
                rt.Cells(0, 3).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 3).Style.TextColor = Color.Black
            End If
            rt.Cells(0, 3).Style.FontSize = 18
        End If

        ' The address, city line, phone line and e-mail/website line go into one cell as four
        ' CR-LF separated lines. That cell spans 3 rows so the date and due rows sit beside it.
        rt.Cells(nRow, 1).Style.FontSize = 8
        rt.Cells(nRow, 1).Text = cClientAddress.ToString.Trim + vbCrLf + cClientAddressCity.ToString.Trim + vbCrLf + cClientPhone.ToString.Trim + vbCrLf + cClientEmail.ToString.Trim
        rt.Cells(nRow, 1).SpanRows = 3
        rt.Cells(nRow, 1).Style.FontItalic = True
        rt.Cells(nRow, 1).Style.TextAlignVert = AlignVertEnum.Center

        ' When lPrintName is True, this colour goes to the cell that receives "Invoice Date: ".
        ' When it is False, nRow is 0 here, so the colour lands on cell (0,2) holding "No.:", and
        ' the date row then moves to row 1 so it does not overwrite that label.
        If lColor = True Then
            rt.Cells(nRow, 2).Style.TextColor = Color.Blue
        Else
            rt.Cells(nRow, 2).Style.TextColor = Color.Black
        End If
        If lPrintName = False Then
            nRow = nRow + 1
        End If
        rt.Cells(nRow, 2).Text = "Invoice Date: "
        ' The label is always written, but the date value only when InvDate is not null. It is
        ' formatted like "Jan 05, 2024".
        If Not SysVar.TInvoiceTable.Get("InvDate").IsNull Then
            rt.Cells(nRow, 3).Style.TextColor = Color.Black
            rt.Cells(nRow, 3).Text = VB.Format(SysVar.TInvoiceTable.Get("InvDate").Value, "MMM dd, yyyy")
        End If

        nRow = nRow + 1

        ' For one specific license code the due row always reads "Due: ON RECEIPT" and ignores
        ' DueDate. Otherwise DueDate is shown when present.
        If SysVar.iLicCode.ToString.Trim = "F432BG65BG761264" Then
            rt.Cells(nRow, 2).Text = "Due: "
            rt.Cells(nRow, 3).Style.TextColor = Color.Black
            rt.Cells(nRow, 3).Text = "ON RECEIPT"
        Else
            rt.Cells(nRow, 2).Text = "Due Date: "
            If Not SysVar.TInvoiceTable.Get("DueDate").IsNull Then
                rt.Cells(nRow, 3).Style.TextColor = Color.Black
                rt.Cells(nRow, 3).Text = VB.Format(SysVar.TInvoiceTable.Get("DueDate").Value, "MMM dd, yyyy")
            End If
        End If

        nRow = nRow + 1
        ' Non-STC invoices get a tax-number row whose label comes from GetTaxText for the invoice
        ' date, or today's date if InvDate is null, followed by the SYSVALUE GSTNO. STC invoices
        ' get a blank label instead.
        If Not IsItSTCInv() Then
            If Not SysVar.TInvoiceTable.Get("InvDate").IsNull Then
                rt.Cells(nRow, 2).Text = SysFunc.GetTaxText("GST", CDate(SysVar.TInvoiceTable.Get("InvDate").Value)).ToString.Trim + " #: "
            Else
                rt.Cells(nRow, 2).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim + " #: "
            End If
            rt.Cells(nRow, 3).Style.TextColor = Color.Black
            rt.Cells(nRow, 3).Text = cGSTNO.ToString.Trim
        Else
            rt.Cells(nRow, 2).Text = " "
        End If

        nRow = nRow + 1

        ' INVHEAD, when present, sits on the row after the tax row and spans columns 1–2 in
        ' 12-point bold italic.
        If cINVHEAD.ToString.Trim.Length > 0 Then
            rt.Cells(nRow, 1).SpanCols = 2
            rt.Cells(nRow, 1).Style.FontSize = 12
            rt.Cells(nRow, 1).Style.FontBold = True
            rt.Cells(nRow, 1).Style.FontItalic = True
            rt.Cells(nRow, 1).Text = cINVHEAD.ToString.Trim
        End If

        ' These column-level styles give the label and value columns bold 10-point text.
        rt.Cols(2).Style.FontBold = True
        rt.Cols(3).Style.FontBold = True
        rt.Cols(2).Style.FontSize = 10
        rt.Cols(3).Style.FontSize = 10
    End Sub
    ''' <summary>
    ''' Alternative header with the company name across the top left and the logo in the middle
    ''' column. It uses the same SYSVALUE read and retry loop as MakeHeader, but the address and
    ''' COMP2 text go in column 0.
    ''' </summary>
    Private Sub MakeHeaderMiddle()
        ' ----------------------------------------------- 
        ' Purpose: To create the Header for Main Invoice.
        ' -----------------------------------------------
        Dim nRow As Integer
        Dim rt As C1.C1Preview.RenderTable
        Dim cClientNo As String = ""
        Dim cClientAddress As String = ""
        Dim cClientAddressCity As String = ""
        Dim cClientPhone As String = ""
        Dim cClientEmail As String = ""
        Dim cGSTNO As String = ""
        Dim cINVHEAD As String = ""
        Dim lPrintName As Boolean = True

        Dim JobDs As New DataSet()
        Dim sSql As String = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO, PRINTNAMEONINVOICE, INVHEAD FROM SYSVALUE"

        Dim myRetryFlag As Boolean = True

        rt = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = rt

        ' Add the header lines to the Pdoc Table.	
        rt.Style.Borders.Bottom = C1.C1Preview.LineDef.Default
        rt.Style.Spacing.Bottom = ".5mm"

        ' Column Sizes and Alignment
        rt.Cols(0).Size = 3.1
        rt.Cols(1).Size = 2.4
        rt.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        rt.Cols(3).SizingMode = C1.C1Preview.TableSizingModeEnum.Star

        rt.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center

        rt.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rt.Style.MeasureTrailingSpaces = True
        rt.Cols(3).CellStyle.Padding.Left = "2mm"

        Do While myRetryFlag = True
            Dim objAdapter1 As New VistaDBDataAdapter
            Try
                objAdapter1.SelectCommand = New VistaDBCommand(sSql.ToString, SysVar.TConn)
                objAdapter1.Fill(JobDs, "SYSVALUE")
                myRetryFlag = False
            Catch exp As Exception
                If MsgBox(exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    myRetryFlag = False
                    If Not JobDs.Tables.Contains("SYSVALUE") Then JobDs.Tables.Add("SYSVALUE")
                End If
            Finally
                objAdapter1.Dispose()
            End Try
        Loop

        For i As Integer = 0 To JobDs.Tables("SYSVALUE").Rows.Count - 1
            cClientNo = JobDs.Tables("SYSVALUE").Rows(i).Item("COMP2").ToString.Trim
            cINVHEAD = JobDs.Tables("SYSVALUE").Rows(i).Item("INVHEAD").ToString.Trim
            cGSTNO = JobDs.Tables("SYSVALUE").Rows(i).Item("GSTNO").ToString.Trim
            lPrintName = JobDs.Tables("SYSVALUE").Rows(i).Item("PRINTNAMEONINVOICE")
            cClientAddress = JobDs.Tables("SYSVALUE").Rows(i).Item("ADDR1").ToString.Trim
            If JobDs.Tables("SYSVALUE").Rows(i).Item("ADDR2").ToString.Trim.Length > 0 Then
                cClientAddress = cClientAddress + "   " + JobDs.Tables("SYSVALUE").Rows(i).Item("ADDR2").ToString.Trim
            End If

            cClientAddressCity = SysFunc.CityProv(JobDs.Tables("SYSVALUE").Rows(i).Item("CITY").ToString, JobDs.Tables("SYSVALUE").Rows(i).Item("PROVINCE").ToString, "").ToString.Trim
            cClientAddressCity = cClientAddressCity + " " + JobDs.Tables("SYSVALUE").Rows(i).Item("POSTALCODE").ToString.Trim
            cClientPhone = "Telephone " + SysFunc.ReturnPhoneFormat(JobDs.Tables("SYSVALUE").Rows(i).Item("PHONE").ToString).ToString.Trim
            If JobDs.Tables("SYSVALUE").Rows(i).Item("FAX").ToString.Trim.Length > 0 Then
                cClientPhone = cClientPhone + "   FAX  " + SysFunc.ReturnPhoneFormat(JobDs.Tables("SYSVALUE").Rows(i).Item("FAX").ToString).ToString.Trim
            End If
            cClientEmail = ""
            If JobDs.Tables("SYSVALUE").Rows(i).Item("EMAIL").ToString.Trim.Length > 0 Then
                cClientEmail = cClientEmail + JobDs.Tables("SYSVALUE").Rows(i).Item("EMAIL").ToString.Trim
            End If
            If JobDs.Tables("SYSVALUE").Rows(i).Item("WEBSITE").ToString.Trim.Length > 0 Then
                cClientEmail = cClientEmail + "  " + JobDs.Tables("SYSVALUE").Rows(i).Item("WEBSITE").ToString.Trim
            End If
            cClientEmail = cClientEmail.ToString.Trim
        Next
        JobDs.Dispose()

        Dim lStrFile As String
        Dim oImage As RenderImage
        lStrFile = SysFunc.ReturnUserDataPath().ToString

        If lPrintName Then
            Using fImg As System.Drawing.Image = System.Drawing.Image.FromFile((lStrFile).ToString & "Logo.Bmp")
                oImage = New RenderImage With {.Image = New System.Drawing.Bitmap(fImg)}
            End Using
            oImage.Height = "2.4cm"
            ' Width is 5.5 cm in both colour modes in this layout.
            oImage.Width = "5.5cm"
            If lColor = False Then
                oImage.Width = "5.5cm"
            End If

            rt.RowGroups(0, 2).Header = TableHeaderEnum.Page

            ' The logo goes in row 1 of column 1, under the name that spans columns 0–1 of row 0,
            ' and extends down 6 or 5 rows depending on lColor.
            rt.Cells(1, 1).RenderObject = oImage


            If lColor = False Then
                rt.Cells(1, 1).SpanRows = 6
            Else
                rt.Cells(1, 1).SpanRows = 5
            End If
            rt.Cells(0, 0).SpanCols = 2
            rt.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
            If lColor = True Then
                rt.Cells(0, 0).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 0).Style.TextColor = Color.Black
            End If
            ' The same license-code check as MakeHeader, but the matching code gets 16 points here
            ' instead of 20.
            If SysVar.iLicCode = "W467FT65HK761252" Then
                rt.Cells(0, 0).Style.FontSize = 16
            Else
                rt.Cells(0, 0).Style.FontSize = 18
            End If
            rt.Cells(0, 0).Style.FontUnderline = True

            ' This layout labels the number "Invoice #:" at 14 points, where MakeHeader uses
            ' "No.:" at 18.
            rt.Cells(0, 2).Text = "Invoice #:"
            If lColor = True Then
                rt.Cells(0, 2).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 2).Style.TextColor = Color.Black
            End If

            rt.Cells(0, 2).Style.FontSize = 14

            rt.Cells(0, 3).Text = CStr(DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")).ToString.Trim
            If lColor = True Then
                rt.Cells(0, 3).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 3).Style.TextColor = Color.Black
            End If
            rt.Cells(0, 3).Style.FontSize = 18
            nRow = 1
            ' COMP2, when present, goes in row 1 of column 0 beside the logo and moves the address
            ' block to row 2.
            If cClientNo.ToString.Trim.Length > 0 Then
                rt.Cells(nRow, 0).Text = cClientNo.ToString.Trim
                If lColor = True Then
                    rt.Cells(nRow, 0).Style.TextColor = Color.Red
                Else
                    rt.Cells(nRow, 0).Style.TextColor = Color.Black
                End If
                rt.Cells(nRow, 0).Style.FontSize = 18
                rt.Cells(nRow, 0).Style.FontUnderline = True
                nRow = nRow + 1
            End If
        Else
            ' Without the printed name, the larger 2.8 × 5.6 cm logo starts at row 0 of column 1
            ' and spans 5 rows in either colour mode. The address block starts at row 0 of column
            ' 0.
            nRow = 0

            Using fImg As System.Drawing.Image = System.Drawing.Image.FromFile((lStrFile).ToString & "Logo.Bmp")
                oImage = New RenderImage With {.Image = New System.Drawing.Bitmap(fImg)}
            End Using
            oImage.Height = "2.8cm"
            oImage.Width = "5.6cm"
            If lColor = False Then
                oImage.Width = "5.6cm"
            End If

            rt.RowGroups(0, 2).Header = TableHeaderEnum.Page

            rt.Cells(0, 1).RenderObject = oImage

            If lColor = False Then
                rt.Cells(0, 1).SpanRows = 5
            Else
                rt.Cells(0, 1).SpanRows = 5
            End If

            rt.Cells(0, 2).Text = "Invoice #:"
            If lColor = True Then
                rt.Cells(0, 2).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 2).Style.TextColor = Color.Black
            End If
            rt.Cells(0, 2).Style.FontSize = 14

            rt.Cells(0, 3).Text = CStr(DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")).ToString.Trim
            If lColor = True Then
                rt.Cells(0, 3).Style.TextColor = Color.Red
            Else
                rt.Cells(0, 3).Style.TextColor = Color.Black
            End If
            ' In the no-name branch the invoice number is 16 points rather than 18.
            rt.Cells(0, 3).Style.FontSize = 16
        End If

        ' The address block stays in column 0 beside the logo column and spans 3 rows from nRow,
        ' as in MakeHeader.
        rt.Cells(nRow, 0).Style.FontSize = 8
        rt.Cells(nRow, 0).Text = cClientAddress.ToString.Trim + vbCrLf + cClientAddressCity.ToString.Trim + vbCrLf + cClientPhone.ToString.Trim + vbCrLf + cClientEmail.ToString.Trim
        rt.Cells(nRow, 0).SpanRows = 3
        rt.Cells(nRow, 0).Style.FontItalic = True
        rt.Cells(nRow, 0).Style.TextAlignVert = AlignVertEnum.Center

        If lColor = True Then
            rt.Cells(nRow, 2).Style.TextColor = Color.Blue
        Else
            rt.Cells(nRow, 2).Style.TextColor = Color.Black
        End If
        ' The same shift as in MakeHeader: without the name, the date row moves from row 0 to row
        ' 1 so the "Invoice #:" label in row 0 is kept.
        If lPrintName = False Then
            nRow = nRow + 1
        End If
        rt.Cells(nRow, 2).Text = "Invoice Date: "
        If Not SysVar.TInvoiceTable.Get("InvDate").IsNull Then
            rt.Cells(nRow, 3).Style.TextColor = Color.Black
            rt.Cells(nRow, 3).Text = VB.Format(SysVar.TInvoiceTable.Get("InvDate").Value, "MMM dd, yyyy")
        End If

        nRow = nRow + 1

        If SysVar.iLicCode.ToString.Trim = "F432BG65BG761264" Then
            rt.Cells(nRow, 2).Text = "Due: "
            rt.Cells(nRow, 3).Style.TextColor = Color.Black
            rt.Cells(nRow, 3).Text = "ON RECEIPT"
        Else
            rt.Cells(nRow, 2).Text = "Due Date: "
            If Not SysVar.TInvoiceTable.Get("DueDate").IsNull Then
                rt.Cells(nRow, 3).Style.TextColor = Color.Black
                rt.Cells(nRow, 3).Text = VB.Format(SysVar.TInvoiceTable.Get("DueDate").Value, "MMM dd, yyyy")
            End If
        End If

        nRow = nRow + 1
        If Not IsItSTCInv() Then
            If Not SysVar.TInvoiceTable.Get("InvDate").IsNull Then
                rt.Cells(nRow, 2).Text = SysFunc.GetTaxText("GST", CDate(SysVar.TInvoiceTable.Get("InvDate").Value)).ToString.Trim + " #: "
            Else
                rt.Cells(nRow, 2).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim + " #: "
            End If
            rt.Cells(nRow, 3).Style.TextColor = Color.Black
            rt.Cells(nRow, 3).Text = cGSTNO.ToString.Trim
        Else
            rt.Cells(nRow, 2).Text = " "
        End If

        nRow = nRow + 1

        ' The INVHEAD text stays in column 0, below the address block and beside the logo in
        ' column 1.
        If cINVHEAD.ToString.Trim.Length > 0 Then
            rt.Cells(nRow, 0).SpanCols = 1
            rt.Cells(nRow, 0).Style.FontSize = 12
            rt.Cells(nRow, 0).Style.FontBold = True
            rt.Cells(nRow, 0).Style.FontItalic = True
            rt.Cells(nRow, 0).Text = cINVHEAD.ToString.Trim
        End If

        rt.Cols(2).Style.FontBold = True
        rt.Cols(3).Style.FontBold = True
        rt.Cols(2).Style.FontSize = 10
        rt.Cols(3).Style.FontSize = 10

    End Sub
    ''' <summary>
    ''' Page footer for the invoice. cW is trimmed and printed in the bottom-right cell, next to the
    ''' page counter.
    ''' </summary>
    Private Sub MakeFooter(ByVal cW As String)
        ' ----------------------------------------------- 
        ' Purpose: To create the Footer Invoice (Main)
        ' -----------------------------------------------

        Dim rt As C1.C1Preview.RenderTable
        Dim nRow As Integer

        ' Create the RenderTable and set it as the page footer.
        rt = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageFooter = rt

        ' Column one text
        rt.Cells(0, 0).Text = cLegalInv.ToString.Trim
        rt.Cells(0, 0).SpanCols = 3

        ' Set the column styles
        rt.Cells(0, 0).Style.FontSize = 7
        rt.Cells(0, 0).Style.FontItalic = True
        rt.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        rt.Cells(0, 0).CellStyle.Padding.Bottom = "2mm"
        If lColor = True Then
            rt.Cells(0, 0).Style.TextColor = Color.Blue
        Else
            rt.Cells(0, 0).Style.TextColor = Color.Black
        End If
        ' Row 1 is styled first so that either the bold text or a blank spacer gets bold 10-point
        ' Calibri. With cInvTextBold set, the rows are: 0 legal, 1 bold text, 2 blank, 3
        ' signature, 4 blank, 5 closing line. Without it, every later row moves up by one.
        nRow = 1
        rt.Cells(nRow, 0).SpanCols = 3
        rt.Cells(nRow, 0).Style.FontSize = 10
        rt.Cells(nRow, 0).Style.FontBold = True
        rt.Cells(nRow, 0).Style.TextColor = Color.Black
        rt.Cells(nRow, 0).Style.FontName = "Calibri"
        If cInvTextBold.ToString.Trim.Length > 0 Then
            rt.Cells(nRow, 0).Text = cInvTextBold.ToString.Trim
            nRow = nRow + 1

            rt.Cells(nRow, 0).SpanCols = 3
            rt.Cells(nRow, 0).Style.FontSize = 10
            rt.Cells(nRow, 0).Style.FontBold = True
            rt.Cells(nRow, 0).Style.TextColor = Color.Black
            ' The two-space text keeps the spacer row from collapsing to zero height.
            rt.Cells(nRow, 0).Text = "  "
        Else
            rt.Cells(nRow, 0).Text = "  "
        End If
        nRow = nRow + 1
        rt.Cells(nRow, 0).SpanCols = 3
        rt.Cells(nRow, 0).Style.FontSize = 10
        rt.Cells(nRow, 0).Style.FontBold = True
        rt.Cells(nRow, 0).Style.TextColor = Color.Black
        rt.Cells(nRow, 0).Text = "Customer Signature: _________________________________________"

        nRow = nRow + 1
        rt.Cells(nRow, 0).SpanCols = 3
        rt.Cells(nRow, 0).Style.FontSize = 10
        rt.Cells(nRow, 0).Style.FontBold = True
        rt.Cells(nRow, 0).Style.TextColor = Color.Black
        rt.Cells(nRow, 0).Text = "  "

        nRow = nRow + 1
        rt.Cells(nRow, 0).Text = "Thank you for your business!"
        rt.Cells(nRow, 0).Style.FontItalic = True
        rt.Cells(nRow, 0).Style.FontSize = 9
        If lColor = True Then
            rt.Cells(nRow, 0).Style.TextColor = Color.Red
        Else
            rt.Cells(nRow, 0).Style.TextColor = Color.Black
        End If
        ' When iLicense is False, the thank-you text in the closing row is replaced by a fixed
        ' credit line. The italic 9-point style and colour still apply.
        If SysVar.iLicense = False Then
            rt.Cells(nRow, 0).Text = "Designed by: Fairhaven Systems Inc."
        End If

        ' [PageNo] and [PageCount] are C1 preview tags filled in at render time. Of the two
        ' alignment settings, the later Right assignment is the one that takes effect.
        rt.Cells(nRow, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cells(nRow, 1).Text = "Page: [PageNo] of [PageCount]"
        rt.Cells(nRow, 1).Style.TextAlignHorz = AlignHorzEnum.Right
        rt.Cells(nRow, 1).Style.FontBold = True
        rt.Cells(nRow, 1).Style.FontSize = 10
        If lColor = True Then
            rt.Cells(nRow, 1).Style.TextColor = Color.Red
        Else
            rt.Cells(nRow, 1).Style.TextColor = Color.Black
        End If
        rt.Cells(nRow, 2).Text = cW.ToString.Trim
        rt.Cells(nRow, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        rt.Cells(nRow, 2).Style.FontBold = True
        rt.Cells(nRow, 2).Style.FontSize = 10
    End Sub

End Class
