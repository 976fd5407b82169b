''' <summary>
''' A Windows form that shows the stored money totals of one work order, chosen by the number passed
''' to its constructor. On Load, LoadWORec clears every amount label, sets the tax captions from the
''' SysVar settings, and reads that order's WORDER row through SysVar.TConn. It then writes each
''' amount as currency and re-takes the GST caption for the order's own date. Finally the form moves
''' to the screen's top-left corner, shows the order number in its title, and spells the labour
''' caption by SysFunc.RetIsItUS.
''' </summary>
Public Class WOTot

  ''' <summary>
  ''' Set once by the constructor and used as the only filter on the WORDER query.
  ''' </summary>
  Private ReadOnly nWONum As Long

  Public Sub New(ByVal nWo As Long)
    MyBase.New()
    InitializeComponent()
    nWONum = nWo
  End Sub


  Private Sub LoadWORec()
    'set current work order totals
    LblParts.ResetText()
    LblLabour.ResetText()
    LblSupplies.ResetText()
    LblSubTot.ResetText()
    LblGst.ResetText()
    LblPst.ResetText()
    LblLevy.ResetText()
    LblOtherTax1.ResetText()
    LblOtherTax2.ResetText()
    LblOtherTax3.ResetText()
    LblOtherTax4.ResetText()
    LblTotal.ResetText()

    ' The GST caption first uses today's date; the loop below replaces it with the order date's
    ' text when ORDDATE is present. A caption whose setting is blank keeps its designer text.
    If (SysVar.iGstText.ToString.Trim.Length > 0) Then
      LblGstText.Text = (SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & ":")
    End If

    If (SysVar.iPstText.ToString.Trim.Length > 0) Then
      LblPstText.Text = (SysVar.iPstText.ToString.Trim & ":")
    End If

    If (SysVar.iOtherTax1Text.ToString.Trim.Length > 0) Then
      LblOtherTax1Text.Text = (SysVar.iOtherTax1Text.ToString.Trim & ":")
    End If

    If (SysVar.iOtherTax2Text.ToString.Trim.Length > 0) Then
      LblOtherTax2Text.Text = (SysVar.iOtherTax2Text.ToString.Trim & ":")
    End If


    ' True means keep trying the query, not that data has loaded.
    Dim blnLoaded As Boolean = True
    Dim myDataSet As New DataSet
    Dim sSQLStr As String = "SELECT ORDERNUM, PARTS, LABOUR, SUPPLIES, LEVY, SUBTOT, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, ORDDATE FROM WORDER WHERE ORDERNUM = @ORDERNUM"

    ' A failed query shows its error and runs again on Retry; the loop ends once Fill succeeds,
    ' or on Cancel with an empty WORDER table so the amounts stay blank.
    While blnLoaded
      Dim adapter As New VistaDB.Provider.VistaDBDataAdapter
      Try
        adapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQLStr.ToString, SysVar.TConn)
        adapter.SelectCommand.Parameters.AddWithValue("@ORDERNUM", nWONum)
        adapter.Fill(myDataSet, "WORDER")
        blnLoaded = False
      Catch myException As System.Exception
        If MsgBox(myException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
          blnLoaded = False
          ' Adding an empty table lets the lookup of "WORDER" in the loop below succeed with zero
          ' rows.
          myDataSet.Tables.Add("WORDER")
        End If
      Finally
        ' Runs on every pass, including retries, so each attempt builds a fresh adapter and
        ' command.
        If adapter.SelectCommand IsNot Nothing Then
          adapter.SelectCommand.Dispose()
        End If
        adapter.Dispose()
      End Try
    End While

    ' Zero rows leave the labels blank; if several rows matched, the last row's values would show.
    For WorderRec As Integer = 0 To myDataSet.Tables("WORDER").Rows.Count - 1
      ' For example, 1234.5 formats as "$1,234.50".
      LblParts.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("PARTS"), "$###,###,##0.00")
      LblLabour.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("LABOUR"), "$###,###,##0.00")
      LblSupplies.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("SUPPLIES"), "$###,###,##0.00")
      LblLevy.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("LEVY"), "$###,###,##0.00")
      LblSubTot.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("SUBTOT"), "$###,###,##0.00")
      ' The shorter pattern gives the same text, since extra # places only show digits that exist.
      LblGst.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("GST"), "$#,###,##0.00")
      LblPst.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("PST"), "$#,###,##0.00")
      LblOtherTax1.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("OTHERTAX1"), "$#,###,##0.00")
      LblOtherTax2.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("OTHERTAX2"), "$#,###,##0.00")
      LblOtherTax3.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("OTHERTAX3"), "$#,###,##0.00")
      LblOtherTax4.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("OTHERTAX4"), "$#,###,##0.00")
      LblTotal.Text = Format(myDataSet.Tables("WORDER").Rows(WorderRec).Item("TOTAL"), "$###,###,##0.00")


      ' A null ORDDATE keeps the caption computed for today's date.
      If Not (IsDBNull(myDataSet.Tables("WORDER").Rows(WorderRec).Item("ORDDATE"))) Then
        If (SysVar.iGstText.ToString.Trim.Length > 0) Then
          LblGstText.Text = (SysFunc.GetTaxText("GST", CDate(myDataSet.Tables("WORDER").Rows(WorderRec).Item("ORDDATE"))).ToString.Trim & ":")
        End If
      End If

    Next

    myDataSet.Dispose()
  End Sub

  Private Sub WOTot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    LoadWORec()
    Me.Top = 0
    Me.Left = 0
    ' Str puts a leading space before a non-negative number, such as " 1025", and Trim removes it.
    Me.Text = ("Work Order Totals for: " & Str(nWONum).ToString.Trim)

    If SysFunc.RetIsItUS() Then
      LblLabouCap.Text = "Labor:"
    Else
      LblLabouCap.Text = "Labour:"
    End If

    Me.Refresh()
  End Sub

End Class
