' Shows one customer's outstanding invoice balance in a dialog. The constructor that takes a code
' stores the customer id, and Load then normalizes that id. Load shows the id with the company
' name looked up in CUSTOMER. ProcessCustInvBalance reads the customer's due, closed and unvoided
' invoices and fills the two numeric controls. The id field is shared by these steps, so Load
' depends on the code constructor having set it first.
Option Compare Text

Public Class DispBal
  Dim cCustId As String

  Public Sub New()
    InitializeComponent()
  End Sub

  Friend Sub New(ByVal cCode As String)
    Me.New()
    cCustId = cCode.ToString()
  End Sub

  Private Sub DispBal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    cCustId = Nothing

    GC.Collect()
  End Sub

  Private Sub DispBal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ToolTip.SetToolTip(BtnExit, "Close and Exit Display Customer Outstanding Balance")
    Cursor.Current = Cursors.WaitCursor
    ' The id is upper-cased and, when shorter than 20 characters, passed to SysFunc.FillInSpace
    ' with width 20, so the same value serves both the CUSTOMER lookup and the INVOICE filter.
    cCustId = cCustId.ToString().Trim.ToUpper
    If cCustId.ToString.Length < 20 Then cCustId = SysFunc.FillInSpace(cCustId.ToString(), 20)
    LblCust.Text = cCustId.ToString.Trim & "   " & DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "").ToString.Trim
    ProcessCustInvBalance()
    Cursor.Current = Cursors.Default
  End Sub

  Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
    ' Setting DialogResult closes the form when it is shown as a dialog.
    DialogResult = Windows.Forms.DialogResult.OK
  End Sub

  Private Sub ProcessCustInvBalance()
    Cursor.Current = Cursors.WaitCursor
    Dim lFound As Boolean = True
    Dim nTotOutstand As Double = 0.0
    Dim nInvCnt As Integer
    Dim nTotBadDebt As Double = 0.0
    Dim xSQL, cFields As String
    Dim dsCustInv As DataSet = New DataSet
    cFields = "CUST_ID, INVSTAT, STATUS, OUTSTAND, AMT_PAID, BADDEBT, VOID"
    xSQL = "SELECT " & cFields.ToString() & " FROM INVOICE WHERE STATUS = 'DUE ' AND CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " AND INVSTAT = 'CLOSED' AND VOID = False"
    ' A failed Fill shows the error and runs the query again if the user chooses Retry; Cancel
    ' leaves without reading the balance.
    Do While lFound
      Try
        Dim da_CustInv = New VistaDB.Provider.VistaDBDataAdapter
        da_CustInv.SelectCommand = New VistaDB.Provider.VistaDBCommand(xSQL.ToString(), SysVar.TConn)
        da_CustInv.Fill(dsCustInv, "INVOICE")
        lFound = False
        da_CustInv.Dispose()
      Catch ex As Exception
        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
          Cursor.Current = Cursors.Default
          dsCustInv.Dispose()
          Exit Sub
        End If
      End Try
    Loop
    For nInvCnt = 0 To dsCustInv.Tables("INVOICE").Rows.Count - 1
      ' Every matched row adds OUTSTAND to the total, and rows flagged BADDEBT also add it to the
      ' bad-debt sum, so bad debt is included in the total rather than kept apart from it. For
      ' example, rows of 120.50 (bad debt) and 79.25 give 199.75 outstanding and 120.50 bad debt,
      ' with each sum rounded to 2 places after every addition.
      If dsCustInv.Tables("INVOICE").Rows(nInvCnt).Item("BADDEBT") = True Then
        nTotBadDebt += dsCustInv.Tables("INVOICE").Rows(nInvCnt).Item("OUTSTAND")
        nTotBadDebt = Math.Round(nTotBadDebt, 2)
      End If
      nTotOutstand += dsCustInv.Tables("INVOICE").Rows(nInvCnt).Item("OUTSTAND")
      nTotOutstand = Math.Round(nTotOutstand, 2)
    Next
    C1NOutstand.Value = nTotOutstand
    C1NIncBadDebt.Value = nTotBadDebt
    Cursor.Current = Cursors.Default
    dsCustInv.Dispose()

  End Sub

End Class
