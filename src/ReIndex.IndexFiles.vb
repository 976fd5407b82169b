' Tracks, for each data file, the date and user of its last re-index in the INDDATE table, and
' shows them in one date box and one user box per file on this form. On load the form opens the
' database exclusively, rebuilds the INDDATE_FILENAME index and fills every pair of boxes from
' INDDATE. After that, UpDateIndDate writes a fresh row for a file and redraws that file's boxes.
' The shared fields vDb and TTable carry the open database and the current table between these
' methods, and lClosed tells FormClosing whether vDb was ever opened. Option Compare Text makes
' every string "=" comparison below case-insensitive.
Option Compare Text

Imports VistaDB.DDA
Imports VistaDB.Provider

Partial Public Class ReIndex
    Inherits System.Windows.Forms.Form

    Private Function LoadSetIndDate() As String

        ' Starts as a single space, so a null IndDate comes back as " " and not as an empty
        ' string.
        LoadSetIndDate = " "
        If Not TTable.Get("IndDate").IsNull Then
            ' The date is shown as two-digit month, two-digit day and four-digit year, separated
            ' by slashes.
            LoadSetIndDate = Format(TTable.Get("IndDate").Value, "MM/dd/yyyy")
        End If

        ' Reads whatever row is current in TTable, so the caller must first position TTable with a
        ' successful Find or a Post.
        Return LoadSetIndDate.ToString

    End Function

    Private Function LoadSetUserId() As String
        ' Reads the UserId column from TTable's current row and trims it, so padding stored in the
        ' column never reaches the text box.
        Return DBFOpen.GetStrData(TTable, "UserId").ToString.Trim
    End Function

    Private Sub UpDateIndDate(ByVal cFile As String)

        ' Replaces the shared TTable, which is closed again at the end of this method. vDb must
        ' already be open, so LoadIndFile has to have succeeded before this is called.
        TTable = vDb.OpenTable("INDDATE", False, False)

        ' Names shorter than 8 characters are padded by SysFunc.FillInSpace before the lookup.
        ' Longer names are used as given.
        If cFile.ToString.Length < 8 Then
            cFile = SysFunc.FillInSpace(cFile.ToString, 8)
        End If

        cFile = cFile.ToString.ToUpper
        ' Upsert keyed on the file name. When a row exists, only its date and user are
        ' overwritten. Otherwise a new row is inserted with all three columns. Either branch ends
        ' with Post, which leaves the written row current so the LoadSetIndDate and LoadSetUserId
        ' calls below read back what was just stored.
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            ' Now.Date drops the time of day, so only the calendar day is stored.
            TTable.PutDateTime("IndDate", Now.Date)
            TTable.PutString("UserId", SysVar.iUserId.ToString)
            TTable.Post()
        Else
            TTable.Insert()
            TTable.PutString("UserId", SysVar.iUserId.ToString)
            TTable.PutString("FileName", cFile.ToString)
            TTable.PutDateTime("IndDate", Now.Date)
            TTable.Post()
        End If

        ' Each block matches the trimmed name against one file label and refreshes only that
        ' file's pair of boxes. A name that matches no label still gets its INDDATE row written,
        ' but nothing on the form changes. Refresh repaints the boxes at once instead of waiting
        ' for the next paint message.
        If cFile.ToString.Trim = "CASH" Then
            TxtCashDate.Text = LoadSetIndDate()
            TxtCashUser.Text = LoadSetUserId()

            TxtCashDate.Refresh()
            TxtCashUser.Refresh()
        End If

        If cFile.ToString.Trim = "CUSTOMER" Then
            TxtCustomerDate.Text = LoadSetIndDate()
            TxtCustomerUser.Text = LoadSetUserId()

            TxtCustomerDate.Refresh()
            TxtCustomerUser.Refresh()
        End If

        If cFile.ToString.Trim = "CASHCUST" Then
            TxtCashCustDate.Text = LoadSetIndDate()
            TxtCashCustUser.Text = LoadSetUserId()

            TxtCashCustDate.Refresh()
            TxtCashCustUser.Refresh()
        End If

        If cFile.ToString.Trim = "DEPOSIT" Then
            TxtDepositDate.Text = LoadSetIndDate()
            TxtDepositUser.Text = LoadSetUserId()

            TxtDepositDate.Refresh()
            TxtDepositUser.Refresh()
        End If


        If cFile.ToString.Trim = "ESTIMATE" Then
            TxtEstimateDate.Text = LoadSetIndDate()
            TxtEstimateUser.Text = LoadSetUserId()

            TxtEstimateDate.Refresh()
            TxtEstimateUser.Refresh()
        End If

        If cFile.ToString.Trim = "INVOICE" Then
            TxtInvoiceDate.Text = LoadSetIndDate()
            TxtInvoiceUser.Text = LoadSetUserId()

            TxtInvoiceDate.Refresh()
            TxtInvoiceUser.Refresh()
        End If

        If cFile.ToString.Trim = "ESTLAB" Then
            TxtEstLabDate.Text = LoadSetIndDate()
            TxtEstLabUser.Text = LoadSetUserId()
            TxtEstLabDate.Refresh()
            TxtEstLabUser.Refresh()
        End If

        If cFile.ToString.Trim = "ESTPART" Then
            TxtEstPartDate.Text = LoadSetIndDate()
            TxtEstPartUser.Text = LoadSetUserId()

            TxtEstPartDate.Refresh()
            TxtEstPartUser.Refresh()
        End If

        ' Same pattern as the blocks above: a match reloads both boxes from the row just posted,
        ' then forces a repaint.
        If cFile.ToString.Trim = "INADJ" Then
            TxtInAdjDate.Text = LoadSetIndDate()
            TxtInAdjUser.Text = LoadSetUserId()

            TxtInAdjDate.Refresh()
            TxtInAdjUser.Refresh()

        End If

        If cFile.ToString.Trim = "INVLAB" Then
            TxtInvLabDate.Text = LoadSetIndDate()
            TxtInvLabUser.Text = LoadSetUserId()
            TxtInvLabDate.Refresh()
            TxtInvLabUser.Refresh()
        End If

        If cFile.ToString.Trim = "PASSWD" Then
            TxtPassWdDate.Text = LoadSetIndDate()
            TxtPasswdUser.Text = LoadSetUserId()
            TxtPassWdDate.Refresh()
            TxtPasswdUser.Refresh()

        End If

        If cFile.ToString.Trim = "PAYTYPE" Then
            TxtPayTypeDate.Text = LoadSetIndDate()
            TxtPayTypeUser.Text = LoadSetUserId()
            TxtPayTypeDate.Refresh()
            TxtPayTypeUser.Refresh()

        End If

        If cFile.ToString.Trim = "INVPART" Then
            TxtInvPartDate.Text = LoadSetIndDate()
            TxtInvPartUser.Text = LoadSetUserId()

            TxtInvPartDate.Refresh()
            TxtInvPartUser.Refresh()

        End If

        If cFile.ToString.Trim = "LABOUR" Then
            TxtLabourDate.Text = LoadSetIndDate()
            TxtLabourUser.Text = LoadSetUserId()

            TxtLabourDate.Refresh()
            TxtLabourUser.Refresh()

        End If

        If cFile.ToString.Trim = "TRANS" Then
            TxtTransDate.Text = LoadSetIndDate()
            TxtTransUser.Text = LoadSetUserId()
            TxtTransDate.Refresh()
            TxtTransUser.Refresh()

        End If
        If cFile.ToString.Trim = "PARTS" Then
            TxtPartsDate.Text = LoadSetIndDate()
            TxtPartsUser.Text = LoadSetUserId()
            TxtPartsDate.Refresh()
            TxtPartsUser.Refresh()
        End If

        If cFile.ToString.Trim = "STAFF" Then
            TxtStaffDate.Text = LoadSetIndDate()
            TxtStaffUser.Text = LoadSetUserId()
            TxtStaffDate.Refresh()
            TxtStaffUser.Refresh()
        End If

        If cFile.ToString.Trim = "VENDOR" Then
            TxtVendorDate.Text = LoadSetIndDate()
            TxtVendorUser.Text = LoadSetUserId()
            TxtVendorDate.Refresh()
            TxtVendorUser.Refresh()
        End If

        If cFile.ToString.Trim = "PAYABLE" Then
            TxtPayableDate.Text = LoadSetIndDate()
            TxtPayableUser.Text = LoadSetUserId()
            TxtPayableDate.Refresh()
            TxtPayableUser.Refresh()
        End If

        If cFile.ToString.Trim = "PAYCASH" Then
            TxtPayCashDate.Text = LoadSetIndDate()
            TxtPayCashUser.Text = LoadSetUserId()
            TxtPayCashDate.Refresh()
            TxtPayCashUser.Refresh()
        End If

        ' The remaining labels follow the same rule, each comparison being independent, so at most
        ' one block can match a given name.
        If cFile.ToString.Trim = "APTYPE" Then
            TxtApTypeDate.Text = LoadSetIndDate()
            TxtApTypeUser.Text = LoadSetUserId()
            TxtApTypeDate.Refresh()
            TxtApTypeUser.Refresh()
        End If

        If cFile.ToString.Trim = "WORDER" Then
            TxtWorderDate.Text = LoadSetIndDate()
            TxtWorderUser.Text = LoadSetUserId()
            TxtWorderDate.Refresh()
            TxtWorderUser.Refresh()
        End If

        If cFile.ToString.Trim = "PO" Then
            TxtPODate.Text = LoadSetIndDate()
            TxtPOUser.Text = LoadSetUserId()
            TxtPODate.Refresh()
            TxtPOUser.Refresh()
        End If

        If cFile.ToString.Trim = "PARTRET" Then
            TxtPartRetDate.Text = LoadSetIndDate()
            TxtPartRetUser.Text = LoadSetUserId()
            TxtPartRetDate.Refresh()
            TxtPartRetUser.Refresh()
        End If

        ' Closes INDDATE but leaves vDb open, so indexing can keep using the same exclusive
        ' connection.
        TTable.Close()

    End Sub

    ''' <summary>
    ''' Returns False only when the database cannot be opened. In that case lClosed is set so that
    ''' FormClosing skips closing a database that was never opened.
    ''' </summary>
    Private Function LoadIndFile() As Boolean
        LoadIndFile = False

        Dim cFile As String

        Try
            ' ExclusiveReadWrite means the open fails while any other connection holds the file.
            ' That is why the Load handler closes the shared database and clears the pools before
            ' calling this.
            vDb = VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath.ToString() & SysVar.iDataFileName.ToString, VistaDB.VistaDBDatabaseOpenMode.ExclusiveReadWrite, Nothing)

        Catch ex As VistaDB.Diagnostic.VistaDBException
            ' ErrorId 117 is handled as the failure to get exclusive access, and the user is asked
            ' to log everyone out. Any other VistaDB error shows its own message.
            If ex.ErrorId = 117 Then
                MsgBox("CANNOT Open Database in exclusive Mode. Log all the users out of the system before proceeding.", MsgBoxStyle.Critical, "System Data File Access")
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "System Data File Access")
            End If
            lClosed = True
            Exit Function
        End Try

        ' Every regular index on INDDATE is dropped and INDDATE_FILENAME is rebuilt on FILENAME,
        ' so the lookups below, and later ones in UpDateIndDate, run against a freshly built
        ' index.
        TTable = vDb.OpenTable("INDDATE", True, False)
        IndexExists()

        TTable.CreateIndex("INDDATE_FILENAME", "FILENAME", False, False)

        TTable.Post()

        ' Each name is padded with spaces to 20 characters before SysFunc.PrepareStr builds the
        ' FILENAME key. When a Find fails, that file's boxes keep whatever text they already had.
        cFile = "CASH                "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtCashDate.Text = LoadSetIndDate()
            TxtCashUser.Text = LoadSetUserId()
        End If

        cFile = "CUSTOMER            "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtCustomerDate.Text = LoadSetIndDate()
            TxtCustomerUser.Text = LoadSetUserId()
        End If

        cFile = "CASHCUST            "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtCashCustDate.Text = LoadSetIndDate()
            TxtCashCustUser.Text = LoadSetUserId()
        End If

        cFile = "DEPOSIT             "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtDepositDate.Text = LoadSetIndDate()
            TxtDepositUser.Text = LoadSetUserId()
        End If

        cFile = "ESTIMATE            "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtEstimateDate.Text = LoadSetIndDate()
            TxtEstimateUser.Text = LoadSetUserId()
        End If

        cFile = "INVOICE             "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtInvoiceDate.Text = LoadSetIndDate()
            TxtInvoiceUser.Text = LoadSetUserId()
        End If

        cFile = "ESTLAB              "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtEstLabDate.Text = LoadSetIndDate()
            TxtEstLabUser.Text = LoadSetUserId()
        End If

        cFile = "ESTPART             "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtEstPartDate.Text = LoadSetIndDate()
            TxtEstPartUser.Text = LoadSetUserId()
        End If

        cFile = "INADJ               "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtInAdjDate.Text = LoadSetIndDate()
            TxtInAdjUser.Text = LoadSetUserId()
        End If

        cFile = "INVLAB              "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtInvLabDate.Text = LoadSetIndDate()
            TxtInvLabUser.Text = LoadSetUserId()
        End If

        cFile = "PASSWD              "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtPassWdDate.Text = LoadSetIndDate()
            TxtPasswdUser.Text = LoadSetUserId()
        End If

        cFile = "PAYTYPE             "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtPayTypeDate.Text = LoadSetIndDate()
            TxtPayTypeUser.Text = LoadSetUserId()
        End If


        cFile = "INVPART             "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtInvPartDate.Text = LoadSetIndDate()
            TxtInvPartUser.Text = LoadSetUserId()
        End If

        cFile = "LABOUR              "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtLabourDate.Text = LoadSetIndDate()
            TxtLabourUser.Text = LoadSetUserId()
        End If

        ' The same lookup is repeated for every remaining file label. Each Find repositions
        ' TTable, so its boxes must be filled before the next Find.
        cFile = "TRANS               "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtTransDate.Text = LoadSetIndDate()
            TxtTransUser.Text = LoadSetUserId()
        End If

        cFile = "PARTS               "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtPartsDate.Text = LoadSetIndDate()
            TxtPartsUser.Text = LoadSetUserId()
        End If


        cFile = "STAFF               "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtStaffDate.Text = LoadSetIndDate()
            TxtStaffUser.Text = LoadSetUserId()
        End If


        cFile = "VENDOR              "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtVendorDate.Text = LoadSetIndDate()
            TxtVendorUser.Text = LoadSetUserId()
        End If

        cFile = "PAYABLE             "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtPayableDate.Text = LoadSetIndDate()
            TxtPayableUser.Text = LoadSetUserId()
        End If

        cFile = "PAYCASH             "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtPayCashDate.Text = LoadSetIndDate()
            TxtPayCashUser.Text = LoadSetUserId()
        End If

        cFile = "APTYPE              "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtApTypeDate.Text = LoadSetIndDate()
            TxtApTypeUser.Text = LoadSetUserId()
        End If

        cFile = "WORDER              "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtWorderDate.Text = LoadSetIndDate()
            TxtWorderUser.Text = LoadSetUserId()
        End If

        cFile = "PO                  "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtPODate.Text = LoadSetIndDate()
            TxtPOUser.Text = LoadSetUserId()
        End If


        cFile = "PARTRET             "
        If TTable.Find("FILENAME:" & SysFunc.PrepareStr(cFile.ToString), "INDDATE_FILENAME", False, False) Then
            TxtPartRetDate.Text = LoadSetIndDate()
            TxtPartRetUser.Text = LoadSetUserId()
        End If

        ' TTable is closed but vDb stays open for the rest of the form's life and is released in
        ' FormClosing.
        TTable.Close()

        LoadIndFile = True

    End Function


    ''' <summary>
    ''' vDb is closed only when LoadIndFile managed to open it. References are then cleared and
    ''' lIndexAllNow is reset, so the form reverts to interactive mode the next time it is shown.
    ''' </summary>
    Private Sub ReIndex_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If lClosed = False Then
            vDb.Close()
        End If
        TTable = Nothing
        vDb = Nothing
        lIndexAllNow = False
        ' The explicit collection is meant to release the dropped table and database objects right
        ' away instead of whenever the collector next runs.
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Order matters here. The shared connection is released first, then lClosed is reset, then the
    ''' exclusive open is attempted, and only after that can an automatic index run start.
    ''' </summary>
    Private Sub ReIndex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnIndex, "Index Files Selected")
        ToolTip.SetToolTip(BtnExit, "Exit Data File Index")

        ' In interactive mode the application-wide database is closed and all VistaDB connection
        ' pools are cleared. A pooled connection would otherwise still hold the file and make the
        ' exclusive open fail.
        If lIndexAllNow = False Then
            SysVar.VDatabase.Close()

            VistaDBConnection.ClearAllPools()
        End If

        lClosed = False

        ' Setting DialogResult ends a modally shown form, so a failed open closes the dialog.
        If Not LoadIndFile() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        ' When lIndexAllNow is set, the index button's handler runs straight away without waiting
        ' for a click.
        If lIndexAllNow = True Then
            BtnIndex_Click(sender, e)
        End If

        ' SysFunc.RetIsItUS chooses between the "Labor" and "Labour" spellings for the two labour
        ' check boxes.
        ChkLabour.Text = IIf(SysFunc.RetIsItUS, "Labor File", "Labour File")
        ChkInvLab.Text = "Invoice Detail - " & IIf(SysFunc.RetIsItUS, "Labor", "Labour")

        Cursor.Current = Cursors.Default


    End Sub


    ''' <summary>
    ''' Opens the named table into the shared TTable, replacing whatever table it held. It returns
    ''' True whenever OpenTable returns, because a failed open surfaces as an exception and not as
    ''' False.
    ''' </summary>
    Private Function OpenExcFile(ByVal cFile As String) As Boolean

        TTable = vDb.OpenTable(cFile.ToString, True, False)
        OpenExcFile = True

    End Function


    ''' <summary>
    ''' Drops each regular index of whatever table TTable currently holds, so TTable must be open
    ''' before this is called.
    ''' </summary>
    Private Sub DelIndFile()

        Dim tIndexColl As IVistaDBIndexCollection
        Dim tIndex As IVistaDBIndexInformation
        tIndexColl = TTable.RegularIndexes
        For Each tIndex In tIndexColl
            TTable.DropIndex(tIndex.Name)
        Next
    End Sub


    ''' <summary>
    ''' Removes every regular index on the current table through DelIndFile, then lets the form
    ''' handle pending window messages before the caller creates new indexes.
    ''' </summary>
    Private Sub IndexExists()

        'Delete the existing indexes

        DelIndFile() 'This will delete all indexes

        'Just for good measure, DoEvents

        Application.DoEvents()
    End Sub

End Class
