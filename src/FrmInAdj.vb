' Shows one part's inventory receive and adjustment records in a grid, filled by a parameterised
' query on the part number given to the constructor. Load trims that part number, runs it through
' SysFunc.FillInSpace with length 20 and fills the grid. Receive and Adjust check write access,
' then open an entry dialog with the buttons disabled. When a dialog returns OK, the grid is
' reloaded and the row whose key the dialog left in SysVar.iRetVal is selected.
Imports C1.Win.C1TrueDBGrid
Imports VB = Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Provider

Public Class FrmInAdj

   ''' <summary>
   ''' Load calls ToString on this, so the form must be built with the part-number constructor.
   ''' </summary>
   Private cPartNo As String

   Public Sub New()

      'Required for Windows Form Designer support
      InitializeComponent()

   End Sub

   Friend Sub New(ByVal cCode As String)

      Me.New()

      cPartNo = cCode.ToString()
   End Sub

   Private Sub OpenDatabases()
      Dim l_Continue As Boolean = True
      Dim lods As New DataSet()

      ' Repeats until the fill and binding succeed; each failure shows the error and tries again unless cancelled.
      While l_Continue
         Try

            Using loAda As New VistaDBDataAdapter(), loCmd As New VistaDBCommand("SELECT * FROM INADJ WHERE " & _
               "PARTNO = @PARTNO ORDER BY DATEREC", SysVar.TConn)
            loAda.SelectCommand = loCmd
            ' Uses the value as Load reshaped it through FillInSpace, not the raw constructor
            ' argument.
            loAda.SelectCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString())
            loAda.Fill(lods, "INADJ")
            DbGInAdj.SetDataBinding(lods, "INADJ", True)


            ' Cleared only after both Fill and binding succeed, so any exception leaves the loop
            ' running.
            l_Continue = False

            With loAda
               .Dispose()
            End With
            End Using

         Catch excp As Exception

            ' Retry runs the whole fill again. Cancel leaves the grid as it was before this call.
            If MsgBox(excp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Receive / Adjust Parts Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
               l_Continue = False
            End If

         End Try

      End While

   End Sub
   ''' <summary>
   ''' Called with False before each modal dialog and with True after it closes.
   ''' </summary>
   Private Sub BtnSet(ByVal lSet As Boolean)
      BtnReceive.Enabled = lSet
      BtnAdjust.Enabled = lSet
      BtnBrowse.Enabled = lSet
      BtnExit.Enabled = lSet
   End Sub
   Private Sub FrmInAdj_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
      cPartNo = Nothing
      GC.Collect()
   End Sub
   Private Sub FrmInAdj_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
      If e.KeyCode = Keys.Enter Then
         ' Enter moves focus like Tab. Suppressing the key stops Enter from also reaching the
         ' focused control.
         SendKeys.Send("{Tab}")
         e.SuppressKeyPress = True
         e.Handled = True
      End If
   End Sub

   Private Sub FrmInAdj_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

      ToolTip.SetToolTip(BtnReceive, "Add New. Receive Parts Inventory Item Record")
      ToolTip.SetToolTip(BtnAdjust, "Add New. Adjust Parts Inventory Item Quantity")
      ToolTip.SetToolTip(BtnExit, "Close and Exit Receive / Adjust Parts Inventory Screen")
      ToolTip.SetToolTip(BtnBrowse, "View All Parts - Receive and Adjustment Records")

      cPartNo = cPartNo.ToString().Trim()
      ' The result of this call, not the trimmed code, is the value the query filters on.
      cPartNo = SysFunc.FillInSpace(cPartNo.ToString(), 20)
      OpenDatabases()

      DbGInAdj.FilterBar = True
      SysFunc.SetFilterEscapeChar(DbGInAdj)
      Cursor.Current = Cursors.Default

   End Sub

   Private Sub BtnReceive_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnReceive.Click

      If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
         ' When the POTOPAYABLE setting is on, receiving goes through InPartPay and returns
         ' without the part-specific dialog or row highlight.
         If DBFOpen.ReturnSysValueBoolean("POTOPAYABLE") Then
            Dim frmPartPay As New InPartPay("", "")
            BtnSet(False)

            If frmPartPay.ShowDialog(Me) = DialogResult.OK Then

               OpenDatabases()
            End If
            BtnSet(True)
            frmPartPay.Dispose()
            Exit Sub
         End If


         ' A blank part number makes the button do nothing.
         If cPartNo.ToString.Trim.Length > 0 Then

            Dim InAddAdj As New InAdj(cPartNo, 0, False, True)
            BtnSet(False)

            If InAddAdj.ShowDialog(Me) = DialogResult.OK Then
               OpenDatabases()
               ' Val turns non-numeric text into 0. A key that matches no row leaves the selection
               ' where it was.
               HighlightRec(CLng(Val(SysVar.iRetVal.ToString)))

            End If
            BtnSet(True)
            InAddAdj.Dispose()

         End If

      End If

   End Sub

   Private Sub BtnAdjust_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAdjust.Click

      If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then


         If cPartNo.ToString.Trim.Length > 0 Then

            Dim InAddAdj As New PartAdj(cPartNo.ToString, 0)
            BtnSet(False)

            If InAddAdj.ShowDialog(Me) = DialogResult.OK Then
               OpenDatabases()
               HighlightRec(CLng(Val(SysVar.iRetVal.ToString)))

            End If
            BtnSet(True)
            InAddAdj.Dispose()

         End If

      End If

   End Sub

   Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBrowse.Click
      OpenDatabases()

   End Sub

   Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
      ' Setting DialogResult closes the form when it is shown modally.
      DialogResult = DialogResult.OK
   End Sub

   Private Sub HighlightRec(ByVal nCode As Long)
      ' Find the record and set the current row to that
      Dim nCount As Integer = DbGInAdj.Splits(0).Rows.Count
      If nCount <= 0 Then Exit Sub
      Dim X As Integer, Y As Integer

      X = DbGInAdj.Row
      ' The search starts one row past the current row and wraps. For example, with 5 rows and Row
      ' 3 it checks 4, 0, 1 and 2, then stops back at 3. The current row itself is never compared.
      Y = ((X + 1) Mod nCount)

      Do While Y <> X
         ' Column 0 (ADJID) holds the key that the entry dialogs return in SysVar.iRetVal.
         If CLng(DbGInAdj.Item(Y, 0)) = nCode Then
            Exit Do
         End If

         Y = (Y + 1) Mod nCount
      Loop

      ' If the search finds no match, Y has returned to X, so the row is unchanged.
      DbGInAdj.Row = Y

   End Sub

   Private Sub DbGInAdj_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInAdj.FormatText

      ' Column 9 shows a 1-based row number, so row index 0 displays "1".
      If e.ColIndex = 9 Then
         e.Value = CStr(e.Row + 1)
      End If

   End Sub
End Class
