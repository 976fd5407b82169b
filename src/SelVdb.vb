' Lets the user choose the company data file at startup: the current file, a file listed from the
' data folder, one chosen through the DataPath dialog, a new set, or the bundled sample. An older
' file is upgraded in place before the form closes with OK or No. A name ending in 5 is first
' copied to a VDB6 name by ChangeDBFNAme. CreateTransferXML then checks the SYSVALUE update level,
' drops indexes and exports the tables listed in aFile to an XML file beside the data file.
' ImportToNewStruXML loads that XML into a copy of BLANK.VDB6, swaps the copy in for the data file
' and has UpdateSysValDefaults step SYSUpdate up to 134, using the state CreateTransferXML left in
' this form's fields.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Convert
Imports System.String
Imports System.IO
Imports System.Data.OleDb
Imports VistaDB.VistaDBType
Imports VistaDB.DDA
Imports VistaDB.Engine.Core.SQL
Imports Microsoft.VisualBasic.DateAndTime
''' <summary>
''' Under Option Compare Text, the = operator and the InStr calls in this class ignore case, but
''' .NET string methods such as EndsWith and Replace do not. The upgrade fields below are filled by
''' CreateTransferXML and read later by UpdateSysValDefaults, so one form instance has to carry the
''' whole upgrade.
''' </summary>
Public Class SelVdb
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Folder whose files are listed in LstFile. Only the path constructor sets it, and
    ''' Loadvdbfilelist expects it to end with exactly one separator character.
    ''' </summary>
    Private cDataPath As String
    ''' <summary>
    ''' Leaves cDataPath unset, so a form built this way throws when Load reaches Loadvdbfilelist
    ''' with a non-empty data path.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Stores the folder to list. ToString on a Nothing argument throws here, before the form is
    ''' shown.
    ''' </summary>
    Friend Sub New(ByVal cPath As String)
        Me.New()
        Me.cDataPath = cPath.ToString
    End Sub
    ''' <summary>
    ''' Table names for the XML transfer, held in slots 1 to 69 with slot 0 unused. The export loop
    ''' and the import loop both run 1 To 69, so adding a table means raising this bound and both
    ''' loop limits together.
    ''' </summary>
    Dim aFile(69) As String
    ''' <summary>
    ''' Cell-provider defaults in rows 1 to 15, with row 0 and column 0 unused. Column 1 is the
    ''' provider code, column 2 the company name, and column 3 the suffix stored in CELLPROV.ATSmtp.
    ''' </summary>
    Dim aServer(15, 3) As String
    ''' <summary>
    ''' Runs from Load, so both arrays are filled before any upgrade step reads them.
    ''' </summary>
    Private Sub LoadDBFileList()
        ' Entry 10 (SYSVALUE) is the table whose SYSUpdate field drives the whole upgrade chain.
        aFile(1) = "CASH"
        aFile(2) = "CUSTOMER"
        aFile(3) = "CASHCUST"
        aFile(4) = "DEPOSIT"
        aFile(5) = "EMPNOTE"
        aFile(6) = "ESTIMATE"
        aFile(7) = "ESTLAB"
        aFile(8) = "PASSWD"
        aFile(9) = "PAYTYPE"
        aFile(10) = "SYSVALUE"
        aFile(11) = "TRANS"
        aFile(12) = "ESTPART"
        aFile(13) = "INADJ"
        aFile(14) = "INTEREST"
        aFile(15) = "INVLAB"
        aFile(16) = "INVNOTE"
        aFile(17) = "INVOICE"
        aFile(18) = "INVPART"
        aFile(19) = "LABOUR"
        aFile(20) = "PARTS"
        aFile(21) = "STAFF"
        aFile(22) = "VENDOR"
        aFile(23) = "PAYABLE"
        aFile(24) = "PAYDET"
        aFile(25) = "PAYCASH"
        aFile(26) = "APTYPE"
        aFile(27) = "WORDER"
        aFile(28) = "WORDDET"
        aFile(29) = "PO"
        aFile(30) = "PODET"
        aFile(31) = "GRLAYOUT"
        aFile(32) = "TRUCK"
        aFile(33) = "CCNUM"
        aFile(34) = "PARTRET"
        aFile(35) = "PARTRDET"
        aFile(36) = "COREADJ"
        aFile(37) = "EMPHOURS"
        aFile(38) = "SUBLET"
        aFile(39) = "DECAL"
        aFile(40) = "CUSTAPP"
        aFile(41) = "WREQUEST"
        aFile(42) = "DECPURCH"
        aFile(43) = "DECINV"
        aFile(44) = "COLLET"
        aFile(45) = "MAINTSCH"
        aFile(46) = "TROWN"
        aFile(47) = "WOLAB"
        aFile(48) = "WOPART"
        aFile(49) = "PARTCAT"
        aFile(50) = "OFFSET"
        aFile(51) = "TRDOC"
        aFile(52) = "PARTPIC"
        aFile(53) = "GCODE"
        aFile(54) = "CUSTDOC"
        aFile(55) = "TRMAKE"
        aFile(56) = "LABPART"
        aFile(57) = "TXTMSG"
        aFile(58) = "CELLPROV"
        aFile(59) = "CROSSPART"
        aFile(60) = "REOPEN"
        aFile(61) = "CUSTMSG"
        aFile(62) = "POTYPE"
        aFile(63) = "INDDATE"
        aFile(64) = "LABCAT"
        aFile(65) = "PAYABLEDET"
        aFile(66) = "LETTERS"
        aFile(67) = "INVCALL"
        aFile(68) = "POINVWO"
        aFile(69) = "FEES"
        '
        Dim i As Integer
        ' Blanks every cell first, so a row not assigned below holds "" instead of Nothing and its
        ' ToString calls later do not throw.
        For i = 1 To 15
            aServer(i, 1) = ""
            aServer(i, 2) = ""
            aServer(i, 3) = ""
        Next
        ' The 118 and 120 steps in UpdateSysValDefaults insert each of these rows into CELLPROV
        ' unless a row with the same provider code already exists.
        aServer(1, 1) = "SASKTEL"
        aServer(1, 2) = "SASKTEL"
        aServer(1, 3) = "@sms.sasktel.com"
        aServer(2, 1) = "MTELECOM"
        aServer(2, 2) = "MANITOBA TELECOM"
        aServer(2, 3) = "@text.mtsmobility.com"
        aServer(3, 1) = "NBTEL"
        aServer(3, 2) = "NBTEL"
        aServer(3, 3) = "@wirefree.informe.ca"
        aServer(4, 1) = "PAGENET"
        aServer(4, 2) = "PAGENET"
        aServer(4, 3) = "@pagegate.pagenet.ca"
        aServer(5, 1) = "METRO PCS"
        aServer(5, 2) = "METRO PCS"
        aServer(5, 3) = "@mymetropcs.com"
        aServer(6, 1) = "T-MOBILE"
        aServer(6, 2) = "T-MOBILE"
        aServer(6, 3) = "@tmomail.net"
        aServer(7, 1) = "VERIZON"
        aServer(7, 2) = "VERIZON"
        aServer(7, 3) = "@vtext.com"
        aServer(8, 1) = "AT&T"
        aServer(8, 2) = "AT&T"
        aServer(8, 3) = "@txt.att.net"
        aServer(9, 1) = "SPRINT"
        aServer(9, 2) = "SPRINT"
        aServer(9, 3) = "@messaging.sprintpcs.com"
        aServer(10, 1) = "NEXTEL"
        aServer(10, 2) = "NEXTEL"
        aServer(10, 3) = "@messaging.nextel.com"
        aServer(11, 1) = "CRICKET"
        aServer(11, 2) = "CRICKET"
        aServer(11, 3) = "@sms.mycricket.com"
        aServer(12, 1) = "US CELLULAR"
        aServer(12, 2) = "US CELLULAR"
        aServer(12, 3) = "@email.uscc.net"
        aServer(13, 1) = "US MOBILITY"
        aServer(13, 2) = "US MOBILITY"
        aServer(13, 3) = "@mobilecomm.net"
        aServer(14, 1) = "ALLTEL"
        aServer(14, 2) = "ALLTEL"
        aServer(14, 3) = "@message.alltel.com"
        aServer(15, 1) = "MTS MOBILITY"
        aServer(15, 2) = "MTS MOBILITY"
        aServer(15, 3) = "@text.mtsmobility.com"
    End Sub
    ''' <summary>
    ''' Adds the data folder's file names to LstFile. Only files with the same extension as the
    ''' current data file are shown, and nothing is added when the folder does not exist.
    ''' </summary>
    Private Sub Loadvdbfilelist()

        Dim cPath As String
        ' Drops the last character, the trailing separator, before the existence check. For
        ' example, "C:\TRS\" becomes "C:\TRS". An empty cDataPath gives a length of -1, which Mid$
        ' rejects.
        cPath = Mid$(cDataPath.ToString, 1, cDataPath.ToString.Length - 1)
        If Directory.Exists(cPath.ToString) Then
            Dim drInfo As New DirectoryInfo(cPath.ToString)
            ' The extension test is made on an upper-cased copy, so "acme.vdb5" also selects the
            ' *.VDB5 listing.
            If SysVar.iDataFileName.ToString.ToUpper.EndsWith("VDB5") Then
                Dim arFiles As FileInfo() = drInfo.GetFiles("*.VDB5")
                Dim fRes As FileInfo
                Dim cFil As String
                For Each fRes In arFiles
                    cFil = fRes.Name
                    LstFile.Items.Add(cFil.ToString)
                Next
            Else
                Dim arFiles As FileInfo() = drInfo.GetFiles("*.VDB6")
                Dim fRes As FileInfo
                Dim cFil As String
                For Each fRes In arFiles
                    cFil = fRes.Name
                    LstFile.Items.Add(cFil.ToString)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the upgrade state and both lookup arrays when the form closes, then forces a
    ''' collection. Nothing in the class can be reused after this.
    ''' </summary>
    Private Sub SelVdb_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        aFile = Nothing
        cInvText = Nothing
        cEstText = Nothing
        cWoText = Nothing
        cDataPath = Nothing
        nUpDate = Nothing
        aServer = Nothing
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Fills the lookup arrays and shows the current data file, taken from SysVar, in LblPath. It
    ''' then lists the folder's files, or shows a placeholder when no current path is recorded.
    ''' </summary>
    Private Sub SelVdb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadDBFileList()

        ToolTip.SetToolTip(BtnNext, "Check your Selection and proceed to open or create company data file")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Truck Repair Shop Invoicing System")
        ToolTip.SetToolTip(ChkSample, "Check to Open a Sample Data file to learn how the system works.")
        LblPath.Text = ""
        ' Path and name are simply joined, so iDataFilePath is expected to end with a separator.
        If SysVar.iDataFilePath.ToString.Trim.Length > 0 Then
            LblPath.Text = SysVar.iDataFilePath.ToString.Trim & SysVar.iDataFileName.ToString.Trim
        End If
        LblPath.Refresh()
        ' The legal texts must be "" rather than Nothing, because UpdateSysValDefaults calls
        ' ToString on them even when CreateTransferXML never filled them.
        nUpDate = 0
        cEstText = ""
        cInvText = ""
        cWoText = ""
        ' The "Open current" option stays usable only when a current file path is known.
        If LblPath.Text.ToString.Trim.ToString.Length > 0 Then
            ChkCurr.Enabled = True
            Loadvdbfilelist()
        Else
            ' LstFile_DoubleClick and LstFile_KeyDown compare against this text, ignoring case,
            ' and do nothing when it is selected.
            LstFile.Items.Add("No Files found")
            ChkCurr.Enabled = False
            LblPath.Text = "No data files. Please create new company file"
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Closes the form with No, which the caller gets back as the result of ShowDialog.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    ''' <summary>
    ''' Runs the branch for the checked option. A No result means nothing was opened or a VDB5 file
    ''' was renamed. OK means a file is ready. Leaving through cExit leaves DialogResult unset, so
    ''' the form stays open.
    ''' </summary>
    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click

        Dim bAct As Boolean = False

        ' The CheckedChanged handlers clear the other three boxes whenever one is checked, so
        ' normally only one of the branches below does any work.
        If ChkExisting.Checked = True Then
            Dim Dp As New DataPath
            If Dp.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                bAct = True
                ' A VDB5 name is copied to a VDB6 name, and the rest of the upgrade then works on
                ' that new name. The form still closes with No in this case even when the upgrade
                ' succeeds.
                If SysVar.iDataFileName.ToString.Trim.EndsWith("5") Then
                    ChangeDBFNAme()
                    bAct = False
                End If

                ' CreateTransferXML returns True only when it has exported the data and placed
                ' BLANK.VDB6. A file already at level 134 returns False and is opened as it is.
                If CreateTransferXML() Then
                    ImportToNewStruXML()
                End If
            End If
            Dp.Dispose()
        End If

        ' Result is OK when the NewSet dialog reports OK. This class itself creates no file.
        If ChkNew.Checked = True Then
            Dim Ns As New NewSet
            If Ns.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                bAct = True
            End If
            Ns.Dispose()
        End If
        '
        If ChkCurr.Checked = True Then
            ' LblPath holds path plus file name as set in Load, or the "No data files" text, which
            ' fails the File.Exists test.
            Dim cPath As String
            cPath = LblPath.Text.ToString.Trim
            Try
                ' Error text shown by the Catch below covers any exception thrown by the rename or
                ' the upgrade, not only a missing path.
                If File.Exists(cPath.ToString) Then
                    bAct = True
                    If SysVar.iDataFileName.ToString.Trim.EndsWith("5") Then
                        ChangeDBFNAme()
                        bAct = False
                    End If
                    If CreateTransferXML() Then
                        ImportToNewStruXML()
                    End If
                End If
            Catch ex As Exception
                ' The full exception text, stack trace included, is shown to the user.
                MsgBox("Cannot Find System Data File Path:" & ex.ToString, MsgBoxStyle.Critical, "Open Company Data File")
            End Try
            ' Stays on the form when the file was missing, when the open failed, or when a VDB5
            ' rename took place.
            If Not bAct Then
                GoTo cExit
            End If
        End If
        ' GetSampleFile always returns True, so this option always closes the form with OK unless
        ' a file operation throws.
        If ChkSample.Checked Then
            bAct = True
            GetSampleFile()
        End If

        ' OK tells the caller that SysVar now names the file to open.
        If bAct Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            DialogResult = System.Windows.Forms.DialogResult.No
        End If
cExit:
    End Sub

    ''' <summary>
    ''' Makes sure a TRSDATA folder under My Documents holds SAMPLE.VDB6, then points SysVar at it.
    ''' The bundled copy in the application folder is copied only when the target is absent, so work
    ''' done in an existing sample is kept.
    ''' </summary>
    Private Function GetSampleFile() As Boolean

        Dim cPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        cPath = cPath.ToString.Trim & "\TRSDATA"
        ' Either branch ends with the same SysVar values. Only the folder creation and the file
        ' copy differ.
        If Directory.Exists(cPath.ToString) Then
            If Not File.Exists(cPath.ToString & "\SAMPLE.VDB6") Then

                ' Throws if the application folder has no SAMPLE.VDB6, and the exception
                ' propagates to BtnNext_Click.
                File.Copy(Application.StartupPath & "\SAMPLE.VDB6", cPath.ToString & "\SAMPLE.VDB6")
                SysVar.iDataFilePath = cPath.ToString & "\"
                SysVar.iDataFileName = "SAMPLE.VDB6"
            Else
                SysVar.iDataFilePath = cPath.ToString & "\"
                SysVar.iDataFileName = "SAMPLE.VDB6"
            End If

        Else
            ' New folder, so the copy cannot collide with an existing sample.
            Directory.CreateDirectory(cPath.ToString())
            File.Copy(Application.StartupPath & "\SAMPLE.VDB6", cPath.ToString & "\SAMPLE.VDB6")
            SysVar.iDataFilePath = cPath.ToString & "\"
            SysVar.iDataFileName = "SAMPLE.VDB6"
        End If
        ' No failure path returns False; errors surface as exceptions instead.
        Return True
    End Function

    ''' <summary>
    ''' Checking one option unchecks the other three. Unchecking raises their own handlers, which do
    ''' nothing because they act only on a check.
    ''' </summary>
    Private Sub ChkExisting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkExisting.CheckedChanged
        If ChkExisting.Checked = True Then
            ChkNew.Checked = False
            ChkCurr.Checked = False
            ChkSample.Checked = False

        End If
    End Sub

    Private Sub ChkNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNew.CheckedChanged
        If ChkNew.Checked = True Then
            ChkExisting.Checked = False
            ChkCurr.Checked = False
            ChkSample.Checked = False
        End If
    End Sub

    Private Sub ChkCurr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCurr.CheckedChanged
        If ChkCurr.Checked = True Then
            ChkExisting.Checked = False
            ChkNew.Checked = False
            ChkSample.Checked = False
        End If
    End Sub

    Private Sub ChkSample_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSample.CheckedChanged
        If ChkSample.Checked = True Then
            ChkExisting.Checked = False
            ChkNew.Checked = False
            ChkCurr.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Turns a VDB5 data file into a VDB6 one beside it. It first saves a copy as BACKINV.VDB6,
    ''' then copies the file to the same name ending in 6 and records the new name in Path.Txt and
    ''' DataFile.Txt in the user data folder. Finally it packs the new file. The VDB5 original is
    ''' left on disk.
    ''' </summary>
    Private Sub ChangeDBFNAme()
        MsgBox("Please Log all users out of Truck Repair Shop Invoicing System", MsgBoxStyle.Information, "System Data File Upgrade")
        ' Folder for the Path.Txt and DataFile.Txt records. It is joined without a separator, so
        ' it is expected to end with one.
        Dim cPath As String = SysFunc.ReturnUserDataPath().ToString.Trim()
        Dim frmStat As New FrmStatus
        frmStat.Show("Upgrading Data File.... Please wait.....")
        Dim cDatFileName As String
        Dim cCurPath As String = SysVar.iDataFilePath.ToString.Trim
        Dim cCurFile As String = SysVar.iDataFileName.ToString.Trim
        Dim CFotal As String = cCurPath.ToString.Trim & cCurFile.ToString.Trim
        ' The backup name is rebuilt on each run, and File.Copy below does not overwrite, so any
        ' earlier backup has to be deleted first.
        If File.Exists(cCurPath.ToString.Trim() & "\BACKINV.VDB6") Then
            File.Delete(cCurPath.ToString.Trim() & "\BACKINV.VDB6")
        End If
        ' The backup is taken before anything else touches the file.
        File.Copy(CFotal.ToString.Trim(), cCurPath.ToString & "BACKINV.VDB6")
        ' Swaps only the final character: "ACME.VDB5" becomes "ACME.VDB" and then "ACME.VDB6".
        ' File.Copy throws if that name already exists.
        cCurFile = Mid$(cCurFile.ToString(), 1, cCurFile.ToString.Length - 1)
        cCurFile = cCurFile.ToString & "6"
        cDatFileName = cCurPath.ToString.Trim & cCurFile.ToString.Trim
        ' From here on SysVar names the copy, so CreateTransferXML and ImportToNewStruXML work on
        ' the VDB6 file.
        File.Copy(CFotal.ToString.Trim(), cDatFileName.ToString.Trim())
        SysVar.iDataFilePath = cCurPath.ToString.Trim()
        SysVar.iDataFileName = cCurFile.ToString.Trim()
        ' Write stores each value as a quoted, comma-separated field. Path.Txt gets the folder
        ' followed by the file name.
        FileOpen(1, cPath.ToString & "Path.Txt", OpenMode.Output)
        Write(1, SysVar.iDataFilePath.ToString)
        Write(1, SysVar.iDataFileName.ToString)
        FileClose(1)
        ' DataFile.Txt gets the file name written twice.
        FileOpen(1, cPath.ToString & "DataFile.Txt", OpenMode.Output)
        Write(1, SysVar.iDataFileName.ToString)
        Write(1, SysVar.iDataFileName.ToString)
        FileClose(1)
        System.Windows.Forms.Application.DoEvents()
        ' Packs the new copy through the DDA engine, then clears the engine's connection list so
        ' no handle stays open for the exclusive open in CreateTransferXML.
        VistaDB.DDA.VistaDBEngine.Connections.OpenDDA.PackDatabase(SysVar.iDataFilePath.ToString & SysVar.iDataFileName.ToString, Nothing, False, Nothing)

        VistaDB.DDA.VistaDBEngine.Connections.Clear()
        If SysVar.iDataFilePath.ToString.Trim.Length > 0 Then
            LblPath.Text = SysVar.iDataFilePath.ToString.Trim & SysVar.iDataFileName.ToString.Trim
        End If
        ' When AABSG.TXT is missing from the user data folder, it is copied from the sibling
        ' folder whose path has "6.0\" replaced by "5.0\". The copy throws when that source file
        ' does not exist.
        cCurPath = SysFunc.ReturnUserDataPath().ToString()

        If Not File.Exists(cCurPath.ToString & "AABSG.TXT") Then
            cPath = cCurPath.ToString
            cPath = cPath.ToString.Replace("6.0\", "5.0\")
            File.Copy(cPath.ToString.Trim & "AABSG.TXT", cCurPath.ToString & "AABSG.TXT")
        End If
        System.GC.Collect()
        frmStat.Dispose()

    End Sub
    ''' <summary>
    ''' SYSVALUE legal texts for invoices, estimates and work orders, captured by CreateTransferXML
    ''' from levels up to 114 and written to the new file by UpdateSysValDefaults.
    ''' </summary>
    Dim cInvText As String
    Dim cEstText As String
    Dim cWoText As String
    ''' <summary>
    ''' Target update level. CreateTransferXML sets it to 134 before it can return True, and
    ''' UpdateSysValDefaults compares the step levels against it.
    ''' </summary>
    Dim nUpDate As Long
    ''' <summary>
    ''' True when the file started at level 114; UpdateSysValDefaults then turns on ShowDollarsWO.
    ''' </summary>
    Dim bShowDolWo As Boolean
    ''' <summary>
    ''' Decides whether the data file needs the upgrade and, if so, exports its tables to XML and
    ''' places a BLANK.VDB6 template beside it. It returns True only in that case. A file already at
    ''' level 134, a file open elsewhere, or any VistaDB error returns False, and the data file then
    ''' still has the indexes this method may have dropped.
    ''' </summary>
    Private Function CreateTransferXML() As Boolean
        Dim cDbfName As String = SysVar.iDataFileName.ToString()
        ' Builds the XML name from the part before the first dot: for "ACME.VDB6", InStr gives 5,
        ' and Mid$(…, 1, 4) & ".XML" gives "ACME.XML". A name with no dot just gets ".XML"
        ' appended.
        Dim nRet As Integer = InStr(cDbfName.ToString(), ".", CompareMethod.Text)
        If nRet > 0 Then
            cDbfName = Mid$(cDbfName.ToString(), 1, nRet - 1) & ".XML"
        Else
            cDbfName = cDbfName.ToString & ".XML"
        End If
        Dim bAct As Boolean
        Dim xDefUp As Boolean
        Dim VDbTran As VistaDB.DDA.IVistaDBDatabase = Nothing
        Dim frmStat As FrmStatus = Nothing
        Try
            ' The exclusive open fails while another user has the file open; the outer Catch
            ' reports that case.
            VDbTran = VistaDBEngine.Connections.OpenDDA.OpenDatabase(SysVar.iDataFilePath.ToString & SysVar.iDataFileName.ToString, VistaDB.VistaDBDatabaseOpenMode.ExclusiveReadWrite, Nothing)
            Dim tTab As VistaDB.DDA.IVistaDBTable
            tTab = VDbTran.OpenTable("SYSVALUE", False, False)
            ' Makes sure SYSVALUE has a row, so First positions on a record before SYSUpdate is
            ' read.
            If tTab.RowCount = 0 Then
                tTab.Insert()
                tTab.Post()
            End If
            tTab.First()
            ' SYSUpdate holds the data file's upgrade level, compared below against the target of
            ' 134.
            nUpDate = DBFOpen.GetInt64Data(tTab, "SYSUpdate")
            ' Already at the target level: a BLANK.VDB6 left from an earlier run is removed, and
            ' False is returned without exporting anything.
            If nUpDate = 134 Then
                If File.Exists(SysVar.iDataFilePath.ToString & "BLANK.VDB6") Then
                    File.Delete(SysVar.iDataFilePath.ToString & "BLANK.VDB6")
                End If
                tTab.Close()
                VDbTran.Close()
                xDefUp = False
                bAct = xDefUp
                GoTo cExit
            End If
            ' Every later step in UpdateSysValDefaults is gated on this target value.
            nUpDate = 134
            bShowDolWo = (DBFOpen.GetInt64Data(tTab, "SYSUpdate") = 114)
            ' Files at level 114 or lower have their split legal-text fields joined with a space
            ' and kept in the form fields, and are marked 115. UpdateSysValDefaults writes the
            ' texts back once the new structure is in place.
            If DBFOpen.GetInt64Data(tTab, "SYSUpdate") <= 114 Then
                If DBFOpen.LockRecord(tTab, "Systems File Record") Then
                    cInvText = DBFOpen.GetStrData(tTab, "InvText").ToString.Trim & " " & DBFOpen.GetStrData(tTab, "InvText2").ToString.Trim
                    cEstText = DBFOpen.GetStrData(tTab, "EstText").ToString.Trim & " " & DBFOpen.GetStrData(tTab, "EstText2").ToString.Trim
                    cWoText = DBFOpen.GetStrData(tTab, "WordText1").ToString.Trim & " " & DBFOpen.GetStrData(tTab, "WordText2").ToString.Trim
                    ' Marked 115 only when the record lock succeeds. Otherwise the level stays as
                    ' it was and the texts stay "".
                    tTab.PutInt64("SYSUPDATE", 115)
                    tTab.Post()
                    tTab.Unlock(tTab.CurrentRow.RowId)
                End If
            End If
            ' The table and database are closed before the reopen below, which needs the file free
            ' of this handle.
            tTab.Close()
            tTab.Dispose()
            VDbTran.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            frmStat = New FrmStatus
            frmStat.Show("Upgrading Data File.... Please wait.....")
            Try
                ' The exclusive handle is closed first and the file is reopened for the export.
                ' Error 117 ends the upgrade here, with a request to log other users out. Any
                ' other error is passed to the outer handler.
                VDbTran = VistaDBEngine.Connections.OpenDDA.OpenDatabase(SysVar.iDataFilePath.ToString & SysVar.iDataFileName.ToString, VistaDB.VistaDBDatabaseOpenMode.ExclusiveReadWrite, Nothing)
            Catch ex As VistaDB.Diagnostic.VistaDBException
                ' A failure here cannot be retried inside this method. The user has to run the
                ' upgrade again after the others log out.
                Dim nEr As Integer
                nEr = ex.ErrorId
                If nEr = 117 Then
                    MsgBox("CANNOT Open Database in Exclusive Mode. Data file open by another user.  Please log all the users out of the Truck Repair Shop Invoicing System before proceeding.", MsgBoxStyle.Critical, "System Data File Access")
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    frmStat.Dispose()
                    frmStat = Nothing
                    bAct = False
                    Return bAct
                End If
                ' Rethrows to the outer handler, which disposes the status form and shows the
                ' error text.
                Throw
            End Try
            ' Indexes on PARTS, CUSTOMER and PAYABLE are dropped before the export, and stay
            ' dropped in this file whether or not the import succeeds.
            DropAllIndexes(VDbTran)
            ' Delete all indexes first
            VDbTran.ClearXmlTransferList()
            Dim i As Integer
            ' Exactly the 69 names filled by LoadDBFileList are exported. A table missing from
            ' aFile is not carried into the new file.
            For i = 1 To 69
                VDbTran.AddToXmlTransferList(aFile(i).ToString())
            Next
            ' The XML file is written next to the data file. ImportToNewStruXML rebuilds the same
            ' name to read it.
            VDbTran.ExportXml(SysVar.iDataFilePath.ToString() & cDbfName.ToString, VistaDB.DDA.VistaDBXmlWriteMode.Structure)
            VDbTran.Close()
            VDbTran.Dispose()
            frmStat.Dispose()
            bAct = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As VistaDB.Diagnostic.VistaDBException
            bAct = False
            If VDbTran IsNot Nothing Then VDbTran.Dispose()
            If frmStat IsNot Nothing Then frmStat.Dispose()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox("CANNOT Open Database. Database locked by Another User. " & ex.Message, MsgBoxStyle.Critical, "System Data File Access")
        End Try
cExit:
        ' File.Copy does not overwrite, so a BLANK.VDB6 already in the data folder makes this
        ' throw. The level-134 branch and ImportToNewStruXML's handler remove it.
        If bAct Then
            System.IO.File.Copy(Application.StartupPath & "\BLANK.VDB6", SysVar.iDataFilePath.ToString & "BLANK.VDB6")
        End If
        ' Forcing collection and finalizers and clearing the provider pools releases any lingering
        ' file handles before the import opens BLANK.VDB6 and replaces the data file.
        GC.Collect(2, GCCollectionMode.Forced)
        VistaDB.Provider.VistaDBConnection.ClearAllPools()
        GC.WaitForPendingFinalizers()
        System.Windows.Forms.Application.DoEvents()

        Return bAct
    End Function
    ''' <summary>
    ''' Loads the exported XML into BLANK.VDB6 and replaces the data file with that template. It
    ''' then steps the system record up to the current level through UpdateSysValDefaults and runs
    ''' the ReIndex dialog. It must follow a True result from CreateTransferXML on the same form,
    ''' which leaves the XML and the blank file in place.
    ''' </summary>
    Private Sub ImportToNewStruXML()
        Dim cDbfName As String = SysVar.iDataFileName.ToString()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim VDbTran As VistaDB.DDA.IVistaDBDatabase = Nothing
        Dim frmStat As FrmStatus = New FrmStatus
        frmStat.Show("Upgrading Data File.... Please wait.....")
        ' Same name rule as CreateTransferXML, so both methods agree on the XML file: "ACME.VDB6"
        ' gives "ACME.XML".
        Dim nRet As Integer = InStr(cDbfName.ToString(), ".", CompareMethod.Text)
        If nRet > 0 Then
            cDbfName = Mid$(cDbfName.ToString(), 1, nRet - 1) & ".XML"
        Else
            cDbfName = cDbfName.ToString & ".XML"
        End If
        Try
            ' The template has no other users, so the exclusive open fails only on file or engine
            ' errors, which the handler reports.
            VDbTran = VistaDBEngine.Connections.OpenDDA.OpenDatabase(SysVar.iDataFilePath.ToString & "BLANK.VDB6", VistaDB.VistaDBDatabaseOpenMode.ExclusiveReadWrite, Nothing)
            VDbTran.ClearXmlTransferList()


            Dim i As Integer
            For i = 1 To 69
                VDbTran.AddToXmlTransferList(aFile(i).ToString())
            Next
            ' Reads the XML into the blank file's tables using the IgnoreSchema read mode. The
            ' same 69-name list limits which tables are read.
            VDbTran.ImportXml(SysVar.iDataFilePath.ToString() & cDbfName.ToString, VistaDB.DDA.VistaDBXmlReadMode.IgnoreSchema, True)
            VDbTran.Close()
        Catch ex As VistaDB.Diagnostic.VistaDBException
            MsgBox("CANNOT Open Database. Database locked by Another User." & ex.Message, MsgBoxStyle.Critical, "System Data File Access")
            If VDbTran IsNot Nothing Then VDbTran.Dispose()
            ' The data file is kept. The blank file is removed, because the next upgrade copies it
            ' again and File.Copy does not overwrite.
            If File.Exists(SysVar.iDataFilePath.ToString.Trim & "BLANK.VDB6") Then
                File.Delete(SysVar.iDataFilePath.ToString.Trim & "BLANK.VDB6")
            End If
            frmStat.Dispose()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End Try
        ' Runs only after a successful import, so the old data file is deleted only once its rows
        ' are in the template.
        If File.Exists(SysVar.iDataFilePath.ToString.Trim & SysVar.iDataFileName.ToString) Then
            File.Delete(SysVar.iDataFilePath.ToString.Trim & SysVar.iDataFileName.ToString)
        End If
        ' The filled template takes the data file's name, and the template itself is removed so
        ' the next upgrade can copy a fresh one.
        File.Copy(SysVar.iDataFilePath.ToString & "BLANK.VDB6", SysVar.iDataFilePath.ToString & SysVar.iDataFileName.ToString)
        File.Delete(SysVar.iDataFilePath.ToString.Trim & "BLANK.VDB6")
        ' Releases pooled connections and pending finalizers so the exclusive open in
        ' UpdateSysValDefaults can get the replaced file.
        GC.Collect(2, GCCollectionMode.Forced)
        GC.WaitForPendingFinalizers()
        System.Windows.Forms.Application.DoEvents()
        VistaDB.Provider.VistaDBConnection.ClearAllPools()
        ' Must run after the swap, because it opens the file by its SysVar name and expects the
        ' template's columns, such as LegalInv, AssignedUser and PaidDate.
        UpdateSysValDefaults()
        ' The three tables whose indexes were dropped before the export depend on this rebuild.
        Dim ReInd As New ReIndex(True)
        If ReInd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
        ReInd.Dispose()
        frmStat.Dispose()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Shown even when the ReIndex dialog was cancelled.
        MsgBox("Update Complete. Please Re-Index all Files", MsgBoxStyle.Information, "DRALEVO System Data Upgrade")
    End Sub
    ''' <summary>
    ''' Clears every regular index from PARTS, CUSTOMER and PAYABLE in the open database. The
    ''' database handle must already be open in exclusive mode.
    ''' </summary>
    Private Sub DropAllIndexes(ByVal vDb As VistaDB.DDA.IVistaDBDatabase)
        Dim VTb As VistaDB.DDA.IVistaDBTable
        VTb = vDb.OpenTable("PARTS", False, False)
        DelIndFile(VTb)
        VTb.Close()

        VTb = vDb.OpenTable("CUSTOMER", False, False)
        DelIndFile(VTb)
        VTb.Close()

        VTb = vDb.OpenTable("PAYABLE", False, False)
        DelIndFile(VTb)
        VTb.Close()
        VTb.Dispose()
    End Sub
    ''' <summary>
    ''' Drops each regular index named in the table's RegularIndexes collection.
    ''' </summary>
    Private Sub DelIndFile(ByVal tTable As VistaDB.DDA.IVistaDBTable)
        Dim tIndexColl As VistaDB.DDA.IVistaDBIndexCollection = tTable.RegularIndexes
        Dim tIndex As VistaDB.DDA.IVistaDBIndexInformation

        '// Delete all indexes from the table
        For Each tIndex In tIndexColl
            tTable.DropIndex(tIndex.Name)
        Next
    End Sub
    ''' <summary>
    ''' Brings the SYSVALUE record and the affected tables from the imported level up to 134, one
    ''' numbered step after another. Most steps test nSysUpdate, the level read once at the start,
    ''' and not the level the earlier steps write. So one pass runs every step from the starting
    ''' level upward. For example, a file at 115 runs the 117, 118, 119, 120, 122, 130 and 133 steps
    ''' and ends at 134.
    ''' </summary>
    Private Sub UpdateSysValDefaults()
        Dim nSysUpdate As Long
        Dim xDb As VistaDB.DDA.IVistaDBDatabase
        xDb = VistaDBEngine.Connections.OpenDDA.OpenDatabase(SysVar.iDataFilePath.ToString & SysVar.iDataFileName.ToString, VistaDB.VistaDBDatabaseOpenMode.ExclusiveReadWrite, Nothing)
        Dim vTab As VistaDB.DDA.IVistaDBTable
        vTab = xDb.OpenTable("SYSVALUE", False, False)
        If vTab.RowCount = 0 Then
            vTab.Insert()
            vTab.Post()
        End If
        vTab.First()
        ' Snapshot of the level as imported. Steps that must see the progress of earlier steps
        ' read the field again instead.
        nSysUpdate = DBFOpen.GetInt64Data(vTab, "SYSUpdate")
        ' Set by CreateTransferXML when the file started at exactly 114.
        If bShowDolWo Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutBoolean("ShowDollarsWO", True)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' Reads the live field. CreateTransferXML marked files at level 114 or lower as 115 and
        ' captured their texts, so this writes those texts into the new single legal-text columns.
        ' Blank texts are skipped.
        If DBFOpen.GetInt64Data(vTab, "SYSUpdate") = 115 Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                If cInvText.ToString.Trim.Length > 0 Then
                    vTab.PutString("LegalInv", cInvText.ToString.Trim)
                End If
                If cEstText.ToString.Trim.Length > 0 Then
                    vTab.PutString("LegalEst", cEstText.ToString.Trim)
                End If
                If cWoText.ToString.Trim.Length > 0 Then
                    vTab.PutString("LegalWo", cWoText.ToString.Trim)
                End If

                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' Each single-level step like this one only writes the level number, for a target equal to
        ' that level.
        If nUpDate = 116 Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 116)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' Live level test: a file below 117 is marked 117, and every INADJ row with a
        ' PayableInvoice value gets PayInvBlank set to False. The loop advances even when a row
        ' lock fails.
        If (DBFOpen.GetInt64Data(vTab, "SYSUpdate") < 117) And (nUpDate > 117) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 117)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
                Dim ITab As VistaDB.DDA.IVistaDBTable
                ITab = xDb.OpenTable("INADJ", False, False)
                ITab.ActiveIndex = "INADJ_ADJID"
                ITab.First()
                While ITab.EndOfTable = False
                    If DBFOpen.GetStrData(ITab, "PayableInvoice").ToString.Trim.Length > 0 Then
                        If DBFOpen.LockRecord(ITab, "Parts Adjustment") Then
                            ITab.PutBoolean("PayInvBlank", False)
                            ITab.Post()
                            ITab.Unlock(ITab.CurrentRow.RowId)
                        End If
                    End If
                    ITab.Next()
                End While
                ITab.Close()
                ITab.Dispose()
            End If
        End If
        ' Renumbers parts, customers and payables from 1 in table order, with no index set. It
        ' copies each invoice's InvDate into its 'I' TRANS row, seeds CELLPROV, and stores the
        ' next free numbers in SYSVALUE.
        If (nUpDate >= 119) And (DBFOpen.GetInt64Data(vTab, "SYSUpdate") < 118) Then

            Dim TransTab As VistaDB.DDA.IVistaDBTable
            TransTab = xDb.OpenTable("TRANS", False, False)
            Dim ITab As VistaDB.DDA.IVistaDBTable
            ITab = xDb.OpenTable("INVOICE", False, False)
            ITab.ActiveIndex = "INVOICE_INVOICE"
            ITab.First()
            Dim nInvoice As Long
            Dim dInvdate As Date
            While ITab.EndOfTable = False
                If Not ITab.Get("InvDate").IsNull Then
                    nInvoice = DBFOpen.GetInt64Data(ITab, "Invoice")
                    dInvdate = CType(ITab.Get("InvDate").Value, Date)
                    ' The search key pairs the invoice number with transaction type I, so only the
                    ' invoice's own A/R row gets the date.
                    If TransTab.Find("INVOICE: " & nInvoice.ToString & ";TRANSTYPE:'I'", "TRANS_INVOICE", False, False) Then
                        If DBFOpen.LockRecord(TransTab, "A/R Transaction Record") Then
                            TransTab.PutDateTime("InvDate", dInvdate)
                            TransTab.Post()
                            TransTab.Unlock(TransTab.CurrentRow.RowId)
                        End If
                    End If
                End If
                ITab.Next()
            End While
            TransTab.Close()
            TransTab.Dispose()
            ITab.Close()
            ITab.Dispose()
            Dim PartsTab As VistaDB.DDA.IVistaDBTable
            PartsTab = xDb.OpenTable("PARTS", False, False)
            Dim nParts As Long = 1
            Dim nCustnum As Long = 1
            Dim nPayId As Long = 1
            PartsTab.First()
            ' The counter rises even when a row's lock fails, so such a row keeps its old id and
            ' leaves a gap. With three parts all locked, the ids are 1, 2 and 3, and SYSVALUE's
            ' PartId becomes 4.
            While PartsTab.EndOfTable = False
                If DBFOpen.LockRecord(PartsTab, "Parts Inventory Record") Then
                    PartsTab.PutInt64("PartId", nParts)
                    PartsTab.Post()
                    PartsTab.Unlock(PartsTab.CurrentRow.RowId)
                End If
                nParts = nParts + 1
                PartsTab.Next()
            End While
            PartsTab.Close()
            PartsTab.Dispose()
            Dim CustTab As VistaDB.DDA.IVistaDBTable
            CustTab = xDb.OpenTable("CUSTOMER", False, False)
            CustTab.First()
            While CustTab.EndOfTable = False
                If DBFOpen.LockRecord(CustTab, "Customer Record") Then
                    CustTab.PutInt64("CustNum", nCustnum)
                    CustTab.Post()
                    CustTab.Unlock(CustTab.CurrentRow.RowId)
                End If
                nCustnum = nCustnum + 1
                CustTab.Next()
            End While
            CustTab.Close()
            CustTab.Dispose()
            Dim PayTab As VistaDB.DDA.IVistaDBTable
            PayTab = xDb.OpenTable("PAYABLE", False, False)
            PayTab.First()
            While PayTab.EndOfTable = False
                If DBFOpen.LockRecord(PayTab, "Payable Record") Then
                    PayTab.PutInt64("PayableId", nPayId)
                    PayTab.Post()
                    PayTab.Unlock(PayTab.CurrentRow.RowId)
                End If
                nPayId = nPayId + 1
                PayTab.Next()
            End While
            PayTab.Close()
            PayTab.Dispose()
            Dim PrTab As VistaDB.DDA.IVistaDBTable
            PrTab = xDb.OpenTable("CELLPROV", False, False)
            PrTab.ActiveIndex = "CELLPROV_CELLPROVIDER"
            Dim i As Integer
            ' The provider code is passed through SysFunc.FillInSpace with width 20 and
            ' SysFunc.PrepareStr for the lookup, but stored trimmed. The padded value is written
            ' back into aServer, so the 120 step pads an already-processed code.
            For i = 1 To 15
                aServer(i, 1) = SysFunc.FillInSpace(aServer(i, 1).ToString, 20)
                If PrTab.Find("CELLPROVIDER:" & SysFunc.PrepareStr(aServer(i, 1).ToString), "CELLPROV_CELLPROVIDER", False, False) = False Then
                    PrTab.Insert()
                    PrTab.PutString("CellProvider", aServer(i, 1).ToString.Trim)
                    PrTab.PutString("Company", aServer(i, 2).ToString.Trim)
                    PrTab.PutString("ATSmtp", aServer(i, 3).ToString.Trim)
                    PrTab.Post()
                    PrTab.Unlock(PrTab.CurrentRow.RowId)
                End If
            Next
            PrTab.Close()
            PrTab.Dispose()
            ' Next free numbers are one past the last assigned: N rows give N+1.
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 118)
                vTab.PutInt64("PartId", nParts)
                vTab.PutInt64("CustNum", nCustnum)
                vTab.PutInt64("PayableId", nPayId)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If

        End If
        ' Copies each TROWN row's Cust_Id from its TRUCK row, looked up by TruckId. Rows whose
        ' truck is not found or has a blank Cust_Id are left alone.
        If (nUpDate >= 119) And (nSysUpdate <= 119) Then
            Dim dRowId As Long
            Dim cTruckOid As String
            Dim TruckTab As VistaDB.DDA.IVistaDBTable
            TruckTab = xDb.OpenTable("TRUCK", False, False)
            Dim TlienTab As VistaDB.DDA.IVistaDBTable
            TlienTab = xDb.OpenTable("TROWN", False, False)
            TlienTab.First()
            While TlienTab.EndOfTable = False
                cTruckOid = ""
                dRowId = DBFOpen.GetInt64Data(TlienTab, "TruckId")
                If TruckTab.Find("TRUCKID:" & dRowId, "TRUCK_TRUCKID", False, False) Then
                    cTruckOid = DBFOpen.GetStrData(TruckTab, "Cust_Id").ToString.Trim
                End If
                If cTruckOid.ToString.Trim.Length > 0 Then
                    If DBFOpen.LockRecord(TlienTab, "Truck Lien Record") Then
                        TlienTab.PutString("Cust_Id", cTruckOid.ToString)
                        TlienTab.Post()
                        TlienTab.Unlock(TlienTab.CurrentRow.RowId)
                    End If
                End If
                TlienTab.Next()
            End While
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 119)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
            TlienTab.Close()
            TlienTab.Dispose()
            TruckTab.Close()
            TruckTab.Dispose()
        End If
        ' Repeats the renumbering and provider seeding of the 118 step for files at 119 or lower.
        ' It does not store the next free numbers in SYSVALUE.
        If (nUpDate >= 120) And (nSysUpdate <= 119) Then
            Dim PartsTab As VistaDB.DDA.IVistaDBTable
            PartsTab = xDb.OpenTable("PARTS", False, False)
            Dim nParts As Long = 1
            Dim nCustnum As Long = 1
            Dim nPayId As Long = 1
            PartsTab.First()
            While PartsTab.EndOfTable = False
                If DBFOpen.LockRecord(PartsTab, "Parts Inventory Record") Then
                    PartsTab.PutInt64("PartId", nParts)
                    PartsTab.Post()
                    PartsTab.Unlock(PartsTab.CurrentRow.RowId)
                End If
                nParts = nParts + 1
                PartsTab.Next()
            End While
            PartsTab.Close()
            PartsTab.Dispose()
            Dim CustTab As VistaDB.DDA.IVistaDBTable
            CustTab = xDb.OpenTable("CUSTOMER", False, False)
            CustTab.First()
            While CustTab.EndOfTable = False
                If DBFOpen.LockRecord(CustTab, "Customer Record") Then
                    CustTab.PutInt64("CustNum", nCustnum)
                    CustTab.Post()
                    CustTab.Unlock(CustTab.CurrentRow.RowId)
                End If
                nCustnum = nCustnum + 1
                CustTab.Next()
            End While
            CustTab.Close()
            CustTab.Dispose()
            Dim PayTab As VistaDB.DDA.IVistaDBTable
            PayTab = xDb.OpenTable("PAYABLE", False, False)
            PayTab.First()
            While PayTab.EndOfTable = False
                If DBFOpen.LockRecord(PayTab, "Payable Record") Then
                    PayTab.PutInt64("PayableId", nPayId)
                    PayTab.Post()
                    PayTab.Unlock(PayTab.CurrentRow.RowId)
                End If
                nPayId = nPayId + 1
                PayTab.Next()
            End While
            PayTab.Close()
            PayTab.Dispose()
            Dim PrTab As VistaDB.DDA.IVistaDBTable
            PrTab = xDb.OpenTable("CELLPROV", False, False)
            PrTab.ActiveIndex = "CELLPROV_CELLPROVIDER"
            Dim i As Integer
            For i = 1 To 15
                aServer(i, 1) = SysFunc.FillInSpace(aServer(i, 1).ToString, 20)
                If PrTab.Find("CELLPROVIDER:" & SysFunc.PrepareStr(aServer(i, 1).ToString), "CELLPROV_CELLPROVIDER", False, False) = False Then
                    PrTab.Insert()
                    PrTab.PutString("CellProvider", aServer(i, 1).ToString.Trim)
                    PrTab.PutString("Company", aServer(i, 2).ToString.Trim)
                    PrTab.PutString("ATSmtp", aServer(i, 3).ToString.Trim)
                    PrTab.Post()
                    PrTab.Unlock(PrTab.CurrentRow.RowId)
                End If
            Next
            PrTab.Close()
            PrTab.Dispose()
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 120)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        If nUpDate = 121 Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 121)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' Copies each work order's UserId, trimmed and upper-cased, into AssignedUser, after
        ' marking the level 122.
        If (nUpDate >= 122) And (nSysUpdate <= 121) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 122)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
            Dim WoTab As VistaDB.DDA.IVistaDBTable
            WoTab = xDb.OpenTable("WORDER", False, False)
            WoTab.ActiveIndex = "WORDER_ORDERNUM"
            WoTab.First()
            Dim cUserId As String
            While WoTab.EndOfTable = False
                cUserId = DBFOpen.GetStrData(WoTab, "UserId").ToString.Trim.ToUpper
                WoTab.PutString("AssignedUser", cUserId.ToString)
                WoTab.Post()
                WoTab.Unlock(WoTab.CurrentRow.RowId)
                WoTab.Next()
            End While
            WoTab.Close()
            WoTab.Dispose()
        End If
        If (nUpDate = 123) And (nSysUpdate <= 122) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 123)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' Seeds the two extra tax labels for a target of exactly 124.
        If (nUpDate = 124) And (nSysUpdate <= 123) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutString("OtherTax3Text", "TIRE TAX")
                vTab.PutString("OtherTax4Text", "EHF")
                vTab.PutInt64("SYSUPDATE", 124)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' A target of 125 sets the work-order print format and sets the line count to 35.
        If (nUpDate = 125) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutString("WoFormat", "FORMAT 1")
                vTab.PutInt64("WoLines", 35)
                vTab.PutInt64("SYSUPDATE", 125)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' The format and line count are filled only where they are blank or zero, so values set by
        ' the user survive.
        If (nUpDate = 126) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 126)
                If DBFOpen.GetStrData(vTab, "WoFormat").ToString.Trim.Length = 0 Then
                    vTab.PutString("WoFormat", "FORMAT 1")
                End If
                If DBFOpen.GetInt64Data(vTab, "WoLines") = 0 Then
                    vTab.PutInt64("WoLines", 30)
                End If
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        If (nUpDate = 127) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 127)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' Sets the four print and levy flags on, and fills the format, line count and tax labels
        ' only where they are empty.
        If (nUpDate = 128 Or nUpDate = 129) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 129)
                vTab.PutBoolean("PrintNameOnEstimate", True)
                vTab.PutBoolean("PrintNameOnWorkOrder", True)
                vTab.PutBoolean("PrintNameOnInvoice", True)
                vTab.PutBoolean("GstOnLevy", True)
                If DBFOpen.GetStrData(vTab, "WoFormat").ToString.Trim.Length = 0 Then
                    vTab.PutString("WoFormat", "FORMAT 1")
                End If
                If DBFOpen.GetInt64Data(vTab, "WoLines") = 0 Then
                    vTab.PutInt64("WoLines", 25)
                End If
                If DBFOpen.GetStrData(vTab, "OtherTax3Text").ToString.Trim.Length = 0 Then
                    vTab.PutString("OtherTax3Text", "TIRE TAX")
                End If
                If DBFOpen.GetStrData(vTab, "OtherTax4Text").ToString.Trim.Length = 0 Then
                    vTab.PutString("OtherTax4Text", "EHF")
                End If
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' Sets GstOnLevy along with any blank default it fills. For each PAID payable it then sets
        ' PaidDate to the latest PAYDET PayDate.
        If (nUpDate >= 130) And (nSysUpdate <= 129) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 130)
                If DBFOpen.GetStrData(vTab, "WoFormat").ToString.Trim.Length = 0 Then
                    vTab.PutString("WoFormat", "FORMAT 1")
                    vTab.PutBoolean("GstOnLevy", True)
                End If
                If DBFOpen.GetInt64Data(vTab, "WoLines") = 0 Then
                    vTab.PutInt64("WoLines", 25)
                End If
                If DBFOpen.GetStrData(vTab, "OtherTax3Text").ToString.Trim.Length = 0 Then
                    vTab.PutString("OtherTax3Text", "TIRE TAX")
                    vTab.PutBoolean("GstOnLevy", True)
                End If
                If DBFOpen.GetStrData(vTab, "OtherTax4Text").ToString.Trim.Length = 0 Then
                    vTab.PutString("OtherTax4Text", "EHF")
                    vTab.PutBoolean("GstOnLevy", True)
                End If
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
                Dim PayID As Long
                ' Set once before the loop: a paid payable with a null InvDate starts from the
                ' date the previous paid payable ended with, or today for the first one.
                Dim dChkDate As Date = Now.Date
                Dim PayTab As VistaDB.DDA.IVistaDBTable
                PayTab = xDb.OpenTable("PAYABLE", False, False)
                PayTab.ActiveIndex = "PAYABLE_PAYID"
                Dim PayDTab As VistaDB.DDA.IVistaDBTable
                PayDTab = xDb.OpenTable("PAYDET", False, False)
                PayTab.First()
                While PayTab.EndOfTable = False
                    If DBFOpen.GetStrData(PayTab, "Status").ToString.Trim.ToUpper = "PAID" Then
                        If Not PayTab.Get("InvDate").IsNull Then
                            dChkDate = CType(PayTab.Get("InvDate").Value, Date)
                        End If
                        PayID = DBFOpen.GetInt64Data(PayTab, "PayId")
                        PayDTab.ActiveIndex = "PAYDET_PAYID"
                        If PayDTab.Find("PAYID:" & PayID, "PAYDET_PAYID", False, False) Then
                            ' Walks the PAYDET rows while PayId still matches. For example, with
                            ' InvDate 3 Jan and pay dates 5 Jan and 10 Jan, PaidDate becomes 10
                            ' Jan. A pay date equal to the running date also replaces it.
                            While DBFOpen.GetInt64Data(PayDTab, "PayId") = PayID And (PayDTab.EndOfTable = False)
                                If Not PayDTab.Get("PayDate").IsNull Then
                                    If CType(PayDTab.Get("PayDate").Value, Date).Date >= dChkDate.Date Then
                                        dChkDate = CType(PayDTab.Get("PayDate").Value, Date)
                                    End If
                                End If
                                PayDTab.Next()
                            End While
                        End If
                        If DBFOpen.LockRecord(PayTab, "Payable") Then
                            PayTab.PutDateTime("PaidDate", dChkDate.Date)
                            PayTab.Post()
                            PayTab.Unlock(PayTab.CurrentRow.RowId)
                        End If
                    End If
                    PayTab.Next()
                End While
                PayTab.Close()
                PayTab.Dispose()
                PayDTab.Close()
                PayDTab.Dispose()
            End If
        End If
        ' Has no starting-level test, so it runs on every pass. The POINVWO search prevents a
        ' second link for the same PO and invoice, and SupYn is only ever set to True, so
        ' repeating it adds nothing.
        If (nUpDate >= 130) Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 133)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
                Dim dBlankDate As Date = Now.Date
                Dim PoTab As VistaDB.DDA.IVistaDBTable
                PoTab = xDb.OpenTable("PO", False, False)
                PoTab.ActiveIndex = "PO_PONUM"
                Dim PoInvTab As VistaDB.DDA.IVistaDBTable
                PoInvTab = xDb.OpenTable("POINVWO", False, False)
                PoInvTab.ActiveIndex = "POINVWO_PONUM"
                Dim PonNum As Long
                Dim nInvNum As Long
                Dim bActFound As Boolean
                PoTab.First()
                While PoTab.EndOfTable = False
                    nInvNum = DBFOpen.GetInt64Data(PoTab, "Invoice")
                    PonNum = DBFOpen.GetInt64Data(PoTab, "PONUM")
                    If DBFOpen.GetInt64Data(PoTab, "Invoice") > 0 Then
                        bActFound = False
                        ' Scans the PO's link rows for one with the same invoice number. A PO
                        ' without any link row, or without a matching one, gets an INV link
                        ' inserted.
                        If PoInvTab.Find("PONUM: " & PonNum.ToString, "POINVWO_PONUM", False, False) Then
                            While DBFOpen.GetInt64Data(PoInvTab, "PONUM") = PonNum And (PoInvTab.EndOfTable = False)
                                If DBFOpen.GetInt64Data(PoInvTab, "Invoice") = nInvNum Then
                                    bActFound = True
                                    Exit While
                                End If
                                PoInvTab.Next()
                            End While
                        End If
                        If Not bActFound Then
                            PoInvTab.Insert()
                            PoInvTab.PutInt64("PONum", PonNum)
                            PoInvTab.PutInt64("Invoice", nInvNum)
                            PoInvTab.PutString("POType", "INV")
                            PoInvTab.Post()
                            PoInvTab.Unlock(PoInvTab.CurrentRow.RowId)
                        End If
                    End If
                    PoTab.Next()
                End While
                PoTab.Close()
                PoTab.Dispose()
                PoInvTab.Close()
                PoInvTab.Dispose()
                ' Update WO
                Dim nWoNum As Long
                Dim InvTab As VistaDB.DDA.IVistaDBTable
                InvTab = xDb.OpenTable("INVOICE", False, False)
                Dim ILABTab As VistaDB.DDA.IVistaDBTable
                ILABTab = xDb.OpenTable("INVLAB", False, False)
                InvTab.First()
                ' Copies the invoice's SupYn flag down to each of its INVLAB rows. Lines are only
                ' switched on, never off.
                While InvTab.EndOfTable = False
                    nWoNum = DBFOpen.GetInt64Data(InvTab, "Invoice")
                    If DBFOpen.GetBooleanData(InvTab, "SupYn") Then
                        ILABTab.ActiveIndex = "INVLAB_INVOICE"
                        If ILABTab.Find("INVOICE:" & nWoNum, "INVLAB_INVOICE", False, False) Then
                            While nWoNum = DBFOpen.GetInt64Data(ILABTab, "Invoice") And (ILABTab.EndOfTable = False)
                                If DBFOpen.LockRecord(ILABTab, "Invoice Labour") Then
                                    ILABTab.PutBoolean("SupYn", True)
                                    ILABTab.Post()
                                    ILABTab.Unlock(ILABTab.CurrentRow.RowId)
                                End If
                                ILABTab.Next()
                            End While
                        End If
                    End If
                    InvTab.Next()
                End While
                InvTab.Close()
                InvTab.Dispose()
                ILABTab.Close()
                ILABTab.Dispose()

                Dim WLABTab As VistaDB.DDA.IVistaDBTable
                WLABTab = xDb.OpenTable("WOLAB", False, False)
                Dim WoTab As VistaDB.DDA.IVistaDBTable
                WoTab = xDb.OpenTable("WORDER", False, False)
                WoTab.First()
                ' Same copy from work-order headers to their WOLAB rows, matched on ORDERNUM.
                While WoTab.EndOfTable = False
                    nWoNum = DBFOpen.GetInt64Data(WoTab, "ORDERNUM")
                    If DBFOpen.GetBooleanData(WoTab, "SupYn") Then
                        WLABTab.ActiveIndex = "WOLAB_ORDERNUM"
                        If WLABTab.Find("ORDERNUM:" & nWoNum, "WOLAB_ORDERNUM", False, False) Then
                            While nWoNum = DBFOpen.GetInt64Data(WLABTab, "OrderNum") And (WLABTab.EndOfTable = False)
                                If DBFOpen.LockRecord(WLABTab, "Work Order Labour") Then
                                    WLABTab.PutBoolean("SupYn", True)
                                    WLABTab.Post()
                                    WLABTab.Unlock(WLABTab.CurrentRow.RowId)
                                End If
                                WLABTab.Next()
                            End While
                        End If
                    End If
                    WoTab.Next()
                End While
                WoTab.Close()
                WoTab.Dispose()
                WLABTab.Close()
                WLABTab.Dispose()
                Dim ELABTab As VistaDB.DDA.IVistaDBTable
                ELABTab = xDb.OpenTable("ESTLAB", False, False)
                Dim EstTab As VistaDB.DDA.IVistaDBTable
                EstTab = xDb.OpenTable("ESTIMATE", False, False)
                EstTab.First()
                ' Same copy from estimates to their ESTLAB rows, matched on ESTNUM.
                While EstTab.EndOfTable = False
                    nWoNum = DBFOpen.GetInt64Data(EstTab, "ESTNUM")
                    If DBFOpen.GetBooleanData(EstTab, "SupYn") Then
                        ELABTab.ActiveIndex = "ESTLAB_ESTNUM"
                        If ELABTab.Find("ESTNUM:" & nWoNum, "ESTLAB_ESTNUM", False, False) Then
                            While nWoNum = DBFOpen.GetInt64Data(ELABTab, "EstNum") And (ELABTab.EndOfTable = False)
                                If DBFOpen.LockRecord(ELABTab, "Estimates Labour") Then
                                    ELABTab.PutBoolean("SupYn", True)
                                    ELABTab.Post()
                                    ELABTab.Unlock(ELABTab.CurrentRow.RowId)
                                End If
                                ELABTab.Next()
                            End While
                        End If
                    End If
                    EstTab.Next()
                End While
                EstTab.Close()
                EstTab.Dispose()
                ELABTab.Close()
                ELABTab.Dispose()
            End If

        End If
        ' Live test: only a record the 133 step actually marked is raised to 134, which is the
        ' level CreateTransferXML treats as current. A failed lock leaves the level lower, so the
        ' next open upgrades again.
        If DBFOpen.GetInt64Data(vTab, "SYSUpdate") = 133 Then
            If DBFOpen.LockRecord(vTab, "Systems File Record") Then
                vTab.PutInt64("SYSUPDATE", 134)
                vTab.Post()
                vTab.Unlock(vTab.CurrentRow.RowId)
            End If
        End If
        ' Closing the handles here releases the exclusive open before the ReIndex dialog runs.
        vTab.Close()
        vTab.Dispose()
        xDb.Close()
        xDb.Dispose()

    End Sub
    ''' <summary>
    ''' Opens the double-clicked file from the current data path, running the rename and upgrade
    ''' steps as needed. Only the file name is taken from the list; the folder stays
    ''' SysVar.iDataFilePath.
    ''' </summary>
    Private Sub LstFile_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstFile.DoubleClick
        If LstFile.SelectedIndex >= 0 Then
            Dim cOpenFile As String = LstFile.SelectedItem
            ' The placeholder added by Load is not a file.
            If cOpenFile.ToString.Trim.ToUpper = "NO FILES FOUND" Then
                Exit Sub
            End If
            SysVar.iDataFileName = cOpenFile.ToString.Trim
            Dim bAct As Boolean = True
            ' A VDB5 choice is renamed and upgraded, and the form then closes with No, as in
            ' BtnNext_Click.
            If cOpenFile.ToString.Trim.EndsWith("5") Then
                ChangeDBFNAme()
                bAct = False
            End If
            If CreateTransferXML() Then
                ImportToNewStruXML()
            End If
            ' Any selection other than the placeholder closes the form, even when the upgrade
            ' stopped on an error.
            If bAct Then
                DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                DialogResult = System.Windows.Forms.DialogResult.No
            End If

        End If
    End Sub

    ''' <summary>
    ''' Enter in the list does the same as a double-click; other keys are ignored.
    ''' </summary>
    Private Sub LstFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LstFile.KeyDown
        If e.KeyCode = Keys.Enter Then
            If LstFile.SelectedIndex >= 0 Then
                Dim cOpenFile As String = LstFile.SelectedItem
                If cOpenFile.ToString.Trim.ToUpper = "NO FILES FOUND" Then
                    Exit Sub
                End If
                SysVar.iDataFileName = cOpenFile.ToString.Trim
                Dim bAct As Boolean = True
                If cOpenFile.ToString.Trim.EndsWith("5") Then
                    ChangeDBFNAme()
                    bAct = False
                End If

                If CreateTransferXML() Then
                    ImportToNewStruXML()
                End If
                If bAct Then
                    DialogResult = System.Windows.Forms.DialogResult.OK
                Else
                    DialogResult = System.Windows.Forms.DialogResult.No
                End If
            End If
        End If
    End Sub


End Class
