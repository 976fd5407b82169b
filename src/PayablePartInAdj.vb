''' <summary>
''' Shows the details of one part line from an inventory adjustment record. The constructor stores
''' the adjustment id. On Load the form sets the exit tooltip and calls LoadInAdjRec, which reads
''' the matching INADJ row into the part, quantity and cost controls, looks up the part description,
''' and then locks those controls. Enter moves focus like Tab, and BtnExit closes the form with OK.
''' </summary>
Public Class PayablePartInAdj

    Private nAdjId As Long

    Public Sub New(ByVal nId As Long)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nAdjId = nId

    End Sub

    Private Sub LoadInAdjRec()
        Dim Tbl As VistaDB.DDA.IVistaDBTable
        Dim ssPart, strPart As String

        Tbl = OpenOneFile("INADJ")

        ' If no row matches, every control keeps its designer default and stays editable, but the
        ' table is still closed below.
        If Tbl.Find("ADJID:" & nAdjId, "INADJ_ADJID", False, False) Then
            ssPart = GetStrData(Tbl, "PartNo").ToString.Trim
            '' Part No.
            TxtPartNo.Text = ssPart.ToString.Trim

            '' QTY
            C1NQty.Value = GetInt64Data(Tbl, "Qty")

            '' COST
            C1NCost.Value = GetDoubleData(Tbl, "Cost")

            '' Core Qty
            C1NCoreQty.Value = GetInt64Data(Tbl, "CoreQty")

            '' Core Cost
            C1NCoreCost.Value = GetDoubleData(Tbl, "CoreCost")

            '' Total Core Cost
            C1NTotalCore.Value = GetDoubleData(Tbl, "TotalCore")

            '' Total Parts Cost
            C1NTotalPart.Value = GetDoubleData(Tbl, "TotalPart")


            '' Get Part Description
            ssPart = FillInSpace(ssPart.ToString, 20)
            ' The trimmed part number is already shown in TxtPartNo; only the lookup key goes
            ' through FillInSpace with width 20 before searching PARTS by PARTNO.
            strPart = ReturnNameOrDecription("PARTS", "PARTNO", ssPart.ToString, "DESCRIPT", "")
            LblPart.Text = strPart.ToString.Trim

            TxtPartNo.ReadOnly = True
            C1NCoreCost.ReadOnly = True
            C1NCoreQty.ReadOnly = True
            C1NCost.ReadOnly = True
            C1NQty.ReadOnly = True
            C1NTotalCore.ReadOnly = True
            C1NTotalPart.ReadOnly = True

        End If
        ' Close and Dispose run whether or not the record was found, so the table never stays
        ' open.
        Tbl.Close()
        Tbl.Dispose()

    End Sub

    Private Sub PayablePartInAdj_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        nAdjId = 0
        System.GC.Collect()

    End Sub
    '----------------------------------------------------------------------------------------------
    'Purpose: Allows Enter Key to have same functionality as Tab
    '----------------------------------------------------------------------------------------------
    Private Sub PayablePartInAdj_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter key is replaced by a Tab keystroke, and SuppressKeyPress keeps the Enter
            ' itself from reaching the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PayablePartInAdj_Load(sender As Object, e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit View Parts Payable Line Detail")
        LoadInAdjRec()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns OK to
        ' the caller.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
