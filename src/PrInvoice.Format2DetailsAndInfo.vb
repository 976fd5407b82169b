' Option Compare Text makes every string comparison here case-insensitive, including the
' license-code test in FillCustInfo. Four functions build the body sections of a second invoice
' layout as C1 preview RenderTables: labour lines from INVLAB, parts lines from INVPART, the
' customer address block and the vehicle block. Each function takes a table from its caller,
' styles it, fills its cells and returns the same table. The labour and parts functions both add
' to the shared counter nFormat2Lines, and the parts function pads with blank rows based on that
' counter. The customer and vehicle blocks read the current invoice record through DBFOpen on
' SysVar.TInvoiceTable and look up the CUSTOMER table by a padded Cust_Id.
Option Compare Text
Imports C1.C1Preview
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports VistaDB
Partial Public Class PrInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows 0 and 1 are header rows: a centred section title spanning all four columns, then the
    ''' column captions. Labour rows are written from row 2 down, and each one adds one to
    ''' nFormat2Lines.
    ''' </summary>
    Private Function FillLabourDetailFormat2(ByVal rDetail As RenderTable) As RenderTable
        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        ' Marks the two header rows as a page header so that they repeat at the top of each page
        ' if the table breaks across pages.
        rDetail.RowGroups(0, 2).PageHeader = True

        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).SpanCols = 4
        rDetail.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default

        ' The section title uses the US spelling when SysFunc.RetIsItUS is True and the other
        ' spelling otherwise.
        If SysFunc.RetIsItUS = True Then
            rDetail.Cells(0, 0).Text = "LABOR DETAIL"
        Else
            rDetail.Cells(0, 0).Text = "LABOUR DETAIL"
        End If

        ' lColor sets the title colour to red; the black set a few lines above is replaced here in
        ' both branches.
        If lColor = True Then
            rDetail.Rows(0).Style.TextColor = Color.Red
        Else
            rDetail.Rows(0).Style.TextColor = Color.Black
        End If

        rDetail.Rows(0).Style.FontBold = True

        rDetail.Cells(1, 0).Text = "HOURS"
        rDetail.Cells(1, 1).Text = "DESCRIPTION"
        rDetail.Cells(1, 2).Text = "PER HOUR"
        rDetail.Cells(1, 3).Text = "AMOUNT"
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Rows(1).Style.TextColor = Color.Black
        rDetail.Rows(1).Style.BackColor = Color.LightGray
        ' The description column gets most of the width and is the only one that word-wraps, so
        ' long descriptions grow the row height instead of the width.
        rDetail.Cols(0).Width = 0.9
        rDetail.Cols(1).Width = 5
        rDetail.Cols(2).Width = 0.9
        rDetail.Cols(3).Width = 1.2

        rDetail.Rows(1).Style.FontBold = True
        rDetail.Rows(1).Style.FontBold = True
        rDetail.Rows(1).Style.GridLines.Top = LineDef.Default
        ' lHoriZontal decides whether lines are drawn between rows; the caption row's bottom line
        ' and the per-row line removal below both follow it.
        If lHoriZontal = True Then
            rDetail.Rows(1).Style.GridLines.Bottom = LineDef.Default
        Else
            rDetail.Rows(1).Style.GridLines.Bottom = LineDef.Empty
        End If
        rDetail.Cols(1).Style.WordWrap = True

        ' Data rows start at index 2, below the two header rows.
        Dim nRowCount As Integer = 2
        Dim lTryNow As Boolean = True
        Dim InvLabDataSet As DataSet
        Dim SqlStatement As String
        Dim k As Integer

        InvLabDataSet = New DataSet
        ' nInvoice is joined into the SQL text as it stands. There is no ORDER BY, so the lines
        ' print in the order the database returns them.
        SqlStatement = "SELECT" &
                        " INVOICE" &
                        ", HOURS" &
                        ", DESCRIPT" &
                        ", EACH" &
                        ", PRICE " &
                        "FROM " & "INVLAB WHERE INVOICE = " & nInvoice

        ' Only a successful Fill or the user's Cancel ends this loop. An error that keeps happening
        ' shows the message box again on every Retry.
        Do While lTryNow
            Try
                ' A new adapter is made on each attempt and is disposed only after a successful
                ' Fill. An exception raised by Fill jumps to the Catch before Dispose runs.
                With New VistaDBDataAdapter() With {
                    .SelectCommand = New VistaDBCommand(SqlStatement.ToString(), SysVar.TConn)
                }
                ' Use base class' Fill method to load the table from the database
                    .Fill(InvLabDataSet, "INVLAB")
                    ' Clearing lTryNow here ends the retry loop only when Fill completed without
                    ' throwing.
                    lTryNow = False
                    .Dispose()

                End With

            Catch ex As Exception
                ' Retry leaves lTryNow True, so the query runs again. Cancel ends the loop and
                ' guarantees an INVLAB table exists, so the row loop below finds zero rows and
                ' prints only the headers.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryNow = False
                    ' The Contains check avoids a duplicate-name error if a failed Fill had
                    ' already created the table.
                    If Not InvLabDataSet.Tables.Contains("INVLAB") Then InvLabDataSet.Tables.Add("INVLAB")
                End If
            End Try
        Loop

        ' With zero rows, this loop does not run and nFormat2Lines is unchanged.
        For k = 0 To InvLabDataSet.Tables("INVLAB").Rows.Count - 1
            ' The "#" placeholders print nothing for zero, so 0 hours shows blank and 1234.5 shows
            ' "1,234.5". EACH and PRICE use "0.00" and always show cents: 0 gives "$0.00", 1234.5
            ' gives "$1,234.50".
            rDetail.Cells(nRowCount, 0).Text = Format(InvLabDataSet.Tables("INVLAB").Rows(k)("HOURS"), "###,###.##")
            ' A DBNull description becomes an empty string through ToString.
            rDetail.Cells(nRowCount, 1).Text = InvLabDataSet.Tables("INVLAB").Rows(k)("DESCRIPT").ToString.Trim
            rDetail.Cells(nRowCount, 2).Text = Format(InvLabDataSet.Tables("INVLAB").Rows(k)("EACH"), "$###,###,##0.00")
            rDetail.Cells(nRowCount, 3).Text = Format(InvLabDataSet.Tables("INVLAB").Rows(k)("PRICE"), "$###,###,##0.00")

            rDetail.Rows(nRowCount).Style.FontBold = False
            If lHoriZontal = False Then
                ' Removing the horizontal lines on each data row is how the "no horizontal lines"
                ' option takes effect. The header rows keep their own lines.
                rDetail.Rows(nRowCount).Style.GridLines.Horz = LineDef.Empty
            End If
            nRowCount = nRowCount + 1
            ' nFormat2Lines is shared with FillPartsDetailFormat2, whose blank-row padding counts
            ' these labour lines too if this runs first.
            nFormat2Lines += 1

        Next
        InvLabDataSet.Dispose()

        Return rDetail
    End Function
    ''' <summary>
    ''' Same layout and retry loop as the labour table, with quantity instead of hours. Differences:
    ''' the title row also has a top line, the query is sorted, and blank rows are added at the end
    ''' until nFormat2Lines passes 6.
    ''' </summary>
    Private Function FillPartsDetailFormat2(ByVal rDetail As RenderTable) As RenderTable
        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        rDetail.RowGroups(0, 2).PageHeader = True

        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).SpanCols = 4
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default
        rDetail.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(0, 0).Text = "PARTS DETAIL"
        If lColor = True Then
            rDetail.Rows(0).Style.TextColor = Color.Red
        Else
            rDetail.Rows(0).Style.TextColor = Color.Black
        End If

        rDetail.Rows(1).Style.TextColor = Color.Black
        rDetail.Rows(1).Style.BackColor = Color.LightGray
        rDetail.Cells(1, 0).Text = "QTY"
        rDetail.Cells(1, 1).Text = "DESCRIPTION"
        rDetail.Cells(1, 2).Text = "EACH"
        rDetail.Cells(1, 3).Text = "AMOUNT"
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(0).Width = 0.9
        rDetail.Cols(1).Width = 5
        rDetail.Cols(2).Width = 0.9
        rDetail.Cols(3).Width = 1.2

        rDetail.Rows(0).Style.FontBold = True
        rDetail.Rows(1).Style.FontBold = True
        rDetail.Cols(1).Style.WordWrap = True

        rDetail.Rows(1).Style.GridLines.Top = LineDef.Default
        If lHoriZontal = True Then
            rDetail.Rows(1).Style.GridLines.Bottom = LineDef.Default
        Else
            rDetail.Rows(1).Style.GridLines.Bottom = LineDef.Empty
        End If

        Dim nRowCount As Integer = 2
        Dim lTryNow As Boolean = True
        Dim InvLabDataSet As DataSet
        Dim SqlStatement As String
        Dim k As Integer

        InvLabDataSet = New DataSet
        SqlStatement = "SELECT" &
                        " INVOICE" &
                        ", DETID" &
                        ", PARTGROUP" &
                        ", QTY" &
                        ", DESCRIPT" &
                        ", EACH" &
                        ", PRICE " &
                        "FROM " & "INVPART WHERE INVOICE = " & nInvoice

        ' With lDieselPro, parts print strictly in DETID order. Otherwise they are grouped by
        ' PARTGROUP and ordered by DETID within each group.
        If lDieselPro = True Then
            SqlStatement = SqlStatement & " ORDER BY DETID"
        Else
            SqlStatement = SqlStatement & " ORDER BY PARTGROUP, DETID"
        End If

        Do While lTryNow
            Try


                ' The retry behaviour matches the labour query: Retry runs the query again, and
                ' Cancel leaves an empty INVPART table, so no part rows are printed.
                With New VistaDBDataAdapter() With {
                    .SelectCommand = New VistaDBCommand(SqlStatement.ToString(), SysVar.TConn)
                }
                ' Use base class' Fill method to load the table from the database
                    .Fill(InvLabDataSet, "INVPART")
                    lTryNow = False
                    .Dispose()

                End With

            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryNow = False
                    If Not InvLabDataSet.Tables.Contains("INVPART") Then InvLabDataSet.Tables.Add("INVPART")
                End If
            End Try
        Loop

        For k = 0 To InvLabDataSet.Tables("INVPART").Rows.Count - 1
            ' The quantity format has no decimal places, so a fractional quantity is shown as a
            ' whole number. 1500 prints "1,500", and 0 prints blank.
            rDetail.Cells(nRowCount, 0).Text = Format(InvLabDataSet.Tables("INVPART").Rows(k)("QTY"), "###,###,###")
            rDetail.Cells(nRowCount, 1).Text = InvLabDataSet.Tables("INVPART").Rows(k)("DESCRIPT").ToString.Trim
            rDetail.Cells(nRowCount, 2).Text = Format(InvLabDataSet.Tables("INVPART").Rows(k)("EACH"), "$###,###,##0.00")
            rDetail.Cells(nRowCount, 3).Text = Format(InvLabDataSet.Tables("INVPART").Rows(k)("PRICE"), "$###,###,##0.00")

            rDetail.Rows(nRowCount).Style.FontBold = False
            If lHoriZontal = False Then
                rDetail.Rows(nRowCount).Style.GridLines.Horz = LineDef.Empty
            End If
            nRowCount = nRowCount + 1
            nFormat2Lines += 1
        Next
        InvLabDataSet.Dispose()
        ' Padding keeps the detail area at least seven lines tall. If the counter is 3 (for
        ' example, one labour line and two part lines), four blank rows are added and the counter
        ' ends at 7. A counter of 7 or more adds nothing.
        If nFormat2Lines <= 6 Then
            nFormat2Lines = nFormat2Lines
            Do While nFormat2Lines <= 6
                ' Writing a single space into the description cell creates the row, so each pass
                ' extends the table by one empty line.
                rDetail.Cells(nRowCount, 1).Text = " "
                nRowCount = nRowCount + 1
                nFormat2Lines = nFormat2Lines + 1
            Loop
        End If

        Return rDetail

    End Function
    ''' <summary>
    ''' Row 1 receives up to six address lines and row 2 receives the phone and "Attn:" lines. If
    ''' the invoice's Cust_Id is blank, the address comes from the invoice record itself; otherwise
    ''' it is read from the CUSTOMER table.
    ''' </summary>
    Private Function FillCustInfo(ByVal rCust As RenderTable) As RenderTable
        ' Slots 1 to 6 are used and slot 0 is never read. They are set to empty strings first so
        ' that unfilled slots can still be concatenated below.
        Dim sCustInfo(6) As String
        Dim strPhone As String = ""
        Dim sName As String = ""
        Dim sCustId As String = ""
        Dim sCityProvPostal As String = ""
        Dim nCount As Integer
        Dim nLine As Integer
        For nLine = 1 To 6
            sCustInfo(nLine) = ""
        Next
        If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim.Length = 0 Then
            nCount = 1

            sCustInfo(nCount) = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Company").ToString.Trim
            nCount = nCount + 1
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Comp2").ToString.Trim.Length > 0 Then
                sCustInfo(nCount) = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Comp2").ToString.Trim
                nCount = nCount + 1
            End If

            sCustInfo(nCount) = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr1").ToString.Trim
            nCount = nCount + 1
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr2").ToString.Trim.Length > 0 Then
                sCustInfo(nCount) = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr2").ToString.Trim
                nCount = nCount + 1
            End If
            sCityProvPostal = SysFunc.CityProv(DBFOpen.GetStrData(SysVar.TInvoiceTable, "City").ToString(), DBFOpen.GetStrData(SysVar.TInvoiceTable, "Province").ToString(), DBFOpen.GetStrData(SysVar.TInvoiceTable, "PostalCode").ToString)
            ' A city/province/postal result of one character or less after trimming is not
            ' printed.
            If sCityProvPostal.ToString.Trim.Length > 1 Then
                sCustInfo(nCount) = sCityProvPostal.ToString
            End If

            ' In this branch, sName and sCustId stay empty, so "Attn:" prints with no name and no
            ' customer id follows the company.
            strPhone = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TInvoiceTable, "Phone").ToString)
        Else
            sCustId = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim
            ' The key goes through FillInSpace with width 20 before being used as the parameter,
            ' the same treatment FillVehicleInfo gives it for its CUSTOMER lookups.
            sCustId = SysFunc.FillInSpace(sCustId.ToString, 20)

            Dim InvLabDataSet As DataSet
            Dim i As Integer
            Dim SqlStatement As String
            Dim strParameters As String
            Dim sCustFields As String


            InvLabDataSet = New DataSet
            sCustFields = "CUST_ID, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, CELLNO, CONTACT"

            strParameters = "SELECT " & sCustFields.ToString &
                        " FROM " & "CUSTOMER WHERE CUST_ID = @CustId"

            ' Unlike the detail queries, this makes one attempt with no retry. On error, it shows
            ' the message and adds an empty CUSTOMER table, leaving all address slots blank.
            Try
                Dim cmdCust As New VistaDBCommand(strParameters.ToString(), SysVar.TConn)
                cmdCust.Parameters.AddWithValue("@CustId", sCustId.ToString)

                With New VistaDBDataAdapter() With {
                    .SelectCommand = cmdCust
                }
                ' Use base class' Fill method to load the table from the database
                    .Fill(InvLabDataSet, "CUSTOMER")
                    .Dispose()
                End With

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If Not InvLabDataSet.Tables.Contains("CUSTOMER") Then InvLabDataSet.Tables.Add("CUSTOMER")
            End Try


            ' Each matching row restarts at slot 1 and overwrites the slots, phone and name, so if
            ' several rows match, the last row's values win. If no row matches, everything stays
            ' blank.
            For i = 0 To InvLabDataSet.Tables("CUSTOMER").Rows.Count - 1
                nCount = 1
                sCustInfo(nCount) = InvLabDataSet.Tables("CUSTOMER").Rows(i)("COMPANY").ToString.Trim
                nCount = nCount + 1
                If InvLabDataSet.Tables("CUSTOMER").Rows(i)("COMP2").ToString.Trim.Length > 0 Then
                    sCustInfo(nCount) = InvLabDataSet.Tables("CUSTOMER").Rows(i)("COMP2").ToString.Trim
                    nCount = nCount + 1
                End If

                sCustInfo(nCount) = InvLabDataSet.Tables("CUSTOMER").Rows(i)("ADDR1").ToString.Trim
                nCount = nCount + 1
                If InvLabDataSet.Tables("CUSTOMER").Rows(i)("ADDR2").ToString.Trim.Length > 0 Then
                    sCustInfo(nCount) = InvLabDataSet.Tables("CUSTOMER").Rows(i)("ADDR2").ToString.Trim
                    nCount = nCount + 1
                End If
                sCityProvPostal = SysFunc.CityProv(InvLabDataSet.Tables("CUSTOMER").Rows(i)("CITY").ToString, InvLabDataSet.Tables("CUSTOMER").Rows(i)("PROVINCE").ToString, InvLabDataSet.Tables("CUSTOMER").Rows(i)("POSTALCODE").ToString)
                If sCityProvPostal.ToString.Trim.Length > 1 Then
                    sCustInfo(nCount) = sCityProvPostal.ToString
                End If

                strPhone = SysFunc.ReturnPhoneFormat(InvLabDataSet.Tables("CUSTOMER").Rows(i)("PHONE").ToString)
                If InvLabDataSet.Tables("CUSTOMER").Rows(i)("CELLNO").ToString.Trim.Length > 0 Then
                    ' When a cell number exists, it is appended to the main phone on the same
                    ' line, as in "<phone>  Cell: <cell>".
                    strPhone = strPhone.ToString.Trim & "  Cell: " & SysFunc.ReturnPhoneFormat(InvLabDataSet.Tables("CUSTOMER").Rows(i)("CELLNO").ToString).ToString.Trim
                End If
                sName = InvLabDataSet.Tables("CUSTOMER").Rows(i)("CONTACT").ToString.Trim
                ' Only for this one license code is the fax number appended to the contact name on
                ' the "Attn:" line; the comparison is case-insensitive under Option Compare Text.
                If SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-PLACEHOLDER" Then
                    If InvLabDataSet.Tables("CUSTOMER").Rows(i)("FAX").ToString.Trim.Length > 0 Then
                        sName = sName & "  FAX: " & SysFunc.ReturnPhoneFormat(InvLabDataSet.Tables("CUSTOMER").Rows(i)("FAX").ToString).ToString.Trim
                    End If
                End If
            Next
            InvLabDataSet.Dispose()
        End If

        ' Row 0 is a one-space spacer above the address.
        rCust.Cells(0, 0).Text = " "

        Dim sCustNo As String = ""
        ' Each of the six slots becomes one indented line, joined by newlines with none after the
        ' last. Empty slots still produce indented blank lines, so the block is always six lines
        ' tall. The other branch puts the customer id on the first line after the company name.
        If lPrCustIdOnInvoice = False Then
            Dim iCount As Integer
            For iCount = 1 To 6
                If (iCount = 6) Then
                    sCustNo = sCustNo.ToString + "           " + sCustInfo(iCount).ToString
                Else
                    sCustNo = sCustNo.ToString + "           " + sCustInfo(iCount).ToString + vbNewLine
                End If
            Next
        Else
            ' In the walk-in branch sCustId is empty, so this line ends with spaces and no id.
            sCustNo = "           " + sCustInfo(1).ToString + "          " + sCustId.ToString.Trim + vbNewLine
            Dim iCount As Integer
            For iCount = 2 To 6
                If (iCount = 6) Then
                    sCustNo = sCustNo.ToString + "           " + sCustInfo(iCount).ToString
                Else
                    sCustNo = sCustNo.ToString + "           " + sCustInfo(iCount).ToString + vbNewLine
                End If
            Next
        End If

        rCust.Cells(1, 0).Text = sCustNo.ToString
        ' The "Telephone:" line is included only when a phone was found, but the "Attn:" line is
        ' always added, even with an empty name. sCityProvPostal is reused here as the text
        ' buffer.
        If strPhone.ToString.ToString.Trim.Length > 0 Then
            sCityProvPostal = "Telephone: " & strPhone.ToString.Trim & vbNewLine
        Else
            sCityProvPostal = ""
        End If
        sCityProvPostal = sCityProvPostal.ToString + "Attn: " & sName.ToString.Trim & vbNewLine
        rCust.Cells(2, 0).Text = sCityProvPostal.ToString
        ' Bottom alignment pushes the phone and attention lines to the foot of their cell.
        rCust.Cells(2, 0).Style.TextAlignVert = AlignVertEnum.Bottom
        rCust.Style.FontBold = True
        Return rCust
    End Function
    ''' <summary>
    ''' Fills a four-column grid of label, value, label and value for the invoice's vehicle. Rows 0
    ''' to 3 are fixed; the rows below depend on IsItSTCInv.
    ''' </summary>
    Private Function FillVehicleInfo(ByVal vInfo As RenderTable) As RenderTable
        Dim strPstNo As String = ""
        Dim nRecMove As Integer

        ' The PST number comes from the invoice first. When that is blank and the invoice has a
        ' Cust_Id, it falls back to the PSTNO field of the matching CUSTOMER record.
        If DBFOpen.GetStrData(SysVar.TInvoiceTable, "PstNo").ToString.Trim.Length > 0 Then
            strPstNo = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PstNo").ToString.Trim
        End If

        If strPstNo.ToString.Trim.Length = 0 Then
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim.Length > 0 Then
                Dim strCustId As String = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString
                strCustId = SysFunc.FillInSpace(strCustId.ToString, 20)
                Dim strCustRecord As String = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", strCustId.ToString, "PSTNO", "").ToString.Trim
                If strCustRecord.ToString.Trim.Length > 0 Then
                    strPstNo = strCustRecord.ToString.Trim
                End If
            End If
        End If

        ' Only column 1 gets a fixed share of the width.
        vInfo.Cols(1).Size = "18%"
        vInfo.Style.MeasureTrailingSpaces = True

        vInfo.Cols(2).CellStyle.Padding.Left = "3mm"
        vInfo.Cols(1).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(3).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(2).Style.FontBold = True

        nRecMove = 0
        vInfo.Cells(nRecMove, 0).Text = "Plate No.: "
        vInfo.Cells(nRecMove, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PlateNo").ToString.Trim
        vInfo.Cells(nRecMove, 2).Text = "Mileage: "
        ' The distance unit is appended straight after the number, so 123456 with "KM" gives
        ' "123,456KM". A mileage of 0 prints only the unit.
        vInfo.Cells(nRecMove, 3).Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Mileage"), "#,###,###") & DBFOpen.GetStrData(SysVar.TInvoiceTable, "KmMp").ToString.Trim

        nRecMove = nRecMove + 1
        vInfo.Cells(nRecMove, 0).Text = "Make: "
        vInfo.Cells(nRecMove, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Make").ToString.Trim
        vInfo.Cells(nRecMove, 2).Text = "Unit #: "
        vInfo.Cells(nRecMove, 3).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "UnitNo").ToString.Trim

        nRecMove = nRecMove + 1
        vInfo.Cells(nRecMove, 0).Text = "Vehicle ID: "
        vInfo.Cells(nRecMove, 1).Style.FontSize = 8
        vInfo.Cells(nRecMove, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Veh_Id").ToString.Trim

        vInfo.Cells(nRecMove, 2).Text = "Year: "
        ' "####" prints 2015 as "2015" and prints 0 as blank.
        vInfo.Cells(nRecMove, 3).Text = Format(DBFOpen.GetInt32Data(SysVar.TInvoiceTable, "Year"), "####")

        nRecMove = nRecMove + 1
        vInfo.Cells(nRecMove, 0).Text = "Reg. No.: "
        vInfo.Cells(nRecMove, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "RegNo").ToString.Trim
        ' The claim number replaces the P.O. number when the invoice is flagged as an insurance
        ' invoice or already has a claim number.
        If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "InsInv") = True Or (DBFOpen.GetStrData(SysVar.TInvoiceTable, "ClaimNo").ToString.Trim.Length > 0) Then
            vInfo.Cells(nRecMove, 2).Text = "Claim #: "
            vInfo.Cells(nRecMove, 3).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "ClaimNo").ToString.Trim
        Else
            vInfo.Cells(nRecMove, 2).Text = "P.O #: "
            vInfo.Cells(nRecMove, 3).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PONum").ToString.Trim
        End If

        nRecMove = nRecMove + 1
        vInfo.Cells(nRecMove, 0).Text = "Model: "
        vInfo.Cells(nRecMove, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Model").ToString.Trim
        ' For STC invoices, row 4 shows the customer's DOT_NO and rows 5 and 6 show the insurance
        ' policy and its dates. Otherwise, rows 4 to 6 show hours, MVI decal and expiry, engine
        ' serial and the PST number. The PST number is printed only in that second layout.
        If IsItSTCInv() = True Then
            vInfo.Cells(nRecMove, 2).Text = "DOT: "
            Dim strCustId As String = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim
            strCustId = SysFunc.FillInSpace(strCustId.ToString, 20)
            vInfo.Cells(nRecMove, 3).Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", strCustId.ToString, "DOT_NO", "").ToString.Trim
            nRecMove = nRecMove + 1
            vInfo.Cells(nRecMove, 0).Text = "Ins Policy #: "
            vInfo.Cells(nRecMove, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Ins_Policy").ToString.Trim
            vInfo.Cells(nRecMove, 2).Text = "Ins. From: "
            ' A null date leaves the value cell empty rather than formatting a null.
            If Not SysVar.TInvoiceTable.Get("Ins_From").IsNull Then
                vInfo.Cells(nRecMove, 3).Text = Format(SysVar.TInvoiceTable.Get("Ins_From").Value, "MMM dd,yyyy")
            End If
            nRecMove = nRecMove + 1
            vInfo.Cells(nRecMove, 2).Text = "Ins. To: "
            If Not SysVar.TInvoiceTable.Get("InsTo").IsNull Then
                vInfo.Cells(nRecMove, 3).Text = Format(SysVar.TInvoiceTable.Get("InsTo").Value, "MMM dd, yyyy")
            End If
        Else
            vInfo.Cells(nRecMove, 2).Text = "Hours: "
            ' Hours use optional digits, so 0 prints blank and 1234.5 prints "1,234.5".
            vInfo.Cells(nRecMove, 3).Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Hours"), "###,###,###.##")

            nRecMove = nRecMove + 1
            vInfo.Cells(nRecMove, 0).Text = "MVI Decal: "
            vInfo.Cells(nRecMove, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Decal").ToString.Trim
            vInfo.Cells(nRecMove, 2).Text = "MVI Expiry: "
            If Not SysVar.TInvoiceTable.Get("MvDate").IsNull Then
                vInfo.Cells(nRecMove, 3).Text = Format(SysVar.TInvoiceTable.Get("MvDate").Value, "MMM dd,yyyy")
            End If
            nRecMove = nRecMove + 1
            vInfo.Cells(nRecMove, 0).Text = "Eng. Serial #: "
            vInfo.Cells(nRecMove, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "EngineSerial").ToString.Trim
            If strPstNo.ToString.Trim.Length > 0 Then
                ' The label text comes from SysVar.iPstText, and the row is filled only when a PST
                ' number was found.
                vInfo.Cells(nRecMove, 2).Text = SysVar.iPstText.ToString.Trim + ": "
                vInfo.Cells(nRecMove, 3).Text = strPstNo.ToString.Trim
            End If
        End If
        ' The whole table is made bold and 9-point, on top of the bold already set on label
        ' columns 0 and 2.
        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 9

        ' In colour mode the label columns turn blue and the value columns black. Otherwise the
        ' table keeps its default text colour.
        If lColor = True Then
            vInfo.Cols(0).Style.TextColor = Color.Blue
            vInfo.Cols(2).Style.TextColor = Color.Blue
            vInfo.Cols(1).Style.TextColor = Color.Black
            vInfo.Cols(3).Style.TextColor = Color.Black
        End If

        Return vInfo
    End Function
End Class
