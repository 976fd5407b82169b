''' <summary>
''' MVI decals, service reminders, appointments and the e-mail jobs, run from the main window's
''' menu as a user runs them.
''' </summary>
Public Class DecalsTests

    ''' <summary>
    ''' Answers every message box that opens while it runs: keeps its text and presses the button
    ''' named in Reply (or the first one when that button is not there).
    ''' </summary>
    Private Class Boxes
        Implements IDisposable
        Public ReadOnly Seen As New List(Of String)
        Public Reply As String = "Yes"
        Private ReadOnly tm As New Timer With {.Interval = 150}

        Public Sub New()
            AddHandler tm.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                            Seen.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f).ToString)
                                            Dim aBtn = f.Controls.OfType(Of Button).ToList()
                                            Dim b = aBtn.FirstOrDefault(Function(x) x.Text.Replace("&", "") = Reply)
                                            If b Is Nothing Then b = aBtn.First()
                                            b.PerformClick()
                                        End If
                                    Next
                                End Sub
            tm.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            tm.Dispose()
        End Sub
    End Class

    ''' <summary>Answer, and then closes the screen if the action left it open, so no test hangs.</summary>
    Private Shared Sub Act(Of T As Form)(ByVal act As Action(Of T))
        Answer(Of T)(Sub(f)
                         Try
                             act(f)
                         Finally
                             If Not f.IsDisposed AndAlso f.Visible Then f.DialogResult = DialogResult.Cancel
                         End Try
                     End Sub)
    End Sub

    Private Shared Sub AddCustomer(ByVal cCode As String, ByVal cName As String, ByVal cEmail As String)
        Dim cmd As New VistaDB.Provider.VistaDBCommand("INSERT INTO CUSTOMER (CUST_ID, COMPANY, CONTACT, PHONE, EMAIL, ACTIVE) VALUES (@C, @N, 'Pat', '9025550100', @E, 1)", SysVar.TConn)
        cmd.Parameters.AddWithValue("@C", cCode)
        cmd.Parameters.AddWithValue("@N", cName)
        cmd.Parameters.AddWithValue("@E", cEmail)
        cmd.ExecuteNonQuery()
    End Sub

    Private Shared Function GridValues(ByVal g As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal cCol As String) As List(Of String)
        Dim aList As New List(Of String)
        For i As Integer = 0 To g.Splits(0).Rows.Count - 1
            aList.Add(g(i, cCol).ToString.Trim)
        Next
        Return aList
    End Function

    <Fact>
    Public Sub DecalPurchasedAndAssignedShowsInExpiryLists()
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "")
            Dim m As New FrmMain
            Using bx As New Boxes
                ' Purchase three decals.
                Act(Of FrmDecPurch)(Sub(f)
                                           f.TxtOrderNum.Text = "PO100"
                                           f.TxtFromDecal.Text = "A0001500"
                                           f.TxtToDecal.Text = "A0001502"
                                           f.BtnSave.PerformClick()
                                           f.BtnExit.PerformClick()
                                       End Sub)
                m.MnuDecalPurchase.PerformClick()
                Assert.Equal(3L, CLng(Scalar("SELECT COUNT(*) FROM DECINV WHERE ORDERNUM = 'PO100'")))

                ' Assign the middle one to the customer's truck, expiring in 5 days.
                m.MnuDecalAssignDecal.PerformClick()
                Dim inv = Application.OpenForms.OfType(Of FrmDecInvent).First()
                Application.DoEvents()
                Dim nRow = GridValues(inv.DbGDecals, "DECAL").IndexOf("A0001501")
                inv.DbGDecals.Row = nRow
                Act(Of EditDecal)(Sub(f)
                                         f.TxtCust_Id.Text = "CUST1"
                                         f.TxtVeh_Id.Text = "1FUJA6CV47LX12345"
                                         f.TxtUnitNo.Text = "U12"
                                         f.C1DMVDate.Value = Now.Date.AddDays(5)
                                         f.BtnSave.PerformClick()
                                     End Sub)
                inv.BtnEdit.PerformClick()
                inv.Dispose()
                Assert.Equal("CUST1", Scalar("SELECT CUST_ID FROM DECINV WHERE DECAL = 'A0001501'").ToString.Trim)

                ' Both expiry lists show it.
                Dim aDecal As List(Of String) = Nothing
                Act(Of FrmDecal)(Sub(f)
                                        aDecal = GridValues(f.DbGTruck, "DECALNO")
                                        f.BtnExit.PerformClick()
                                    End Sub)
                m.MnuDecaltoExpire.PerformClick()
                Assert.Equal({"A0001501"}, aDecal)

                Dim aTruck As List(Of String) = Nothing
                Act(Of FrmDispDecal)(Sub(f)
                                            f.C1DFromDate.Value = Now.Date
                                            f.C1DToDate.Value = Now.Date.AddDays(30)
                                            f.TxtCust_Code.Text = "CUST1"
                                            f.BtnLoad.PerformClick()
                                            aTruck = GridValues(f.DbGTruck, "DECAL")
                                            f.BtnExit.PerformClick()
                                        End Sub)
                m.MnuDecalExpiryRange.PerformClick()
                Assert.Equal({"A0001501"}, aTruck)
                Assert.Empty(bx.Seen.Where(Function(s) s.Contains("Error")))
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub AppointmentBookedShowsWhenSchedulerReopensAndIsRemoved()
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "")
            Dim m As New FrmMain
            Using bx As New Boxes
                Act(Of SDetail)(Sub(f)
                                    f.TxtCustId.Text = "CUST1"
                                    f.TxtUnitNo.Text = "U12"
                                    f.TxtDescription.Text = "Brake inspection"
                                    f.BtnSave.PerformClick()
                                End Sub)
                Act(Of Schedule)(Sub(f)
                                     Ctl(Of C1.Win.C1Schedule.C1Schedule)(f, "C1Sch").CreateAppointment()
                                     DirectCast(Ctl(Of MenuStrip)(f, "MSMenu").Items("FileExit"), ToolStripMenuItem).DropDownItems("ExitToolStripMenuItem").PerformClick()
                                 End Sub)
                m.MnuAppointments.PerformClick()
                Assert.Equal("Brake inspection", Scalar("SELECT DESCRIPTION FROM SCHED WHERE CUST_ID = 'CUST1'").ToString.Trim)

                Dim aSeen As New List(Of String)
                Act(Of Schedule)(Sub(f)
                                     For Each a As C1.C1Schedule.Appointment In Ctl(Of C1.Win.C1Schedule.C1Schedule)(f, "C1Sch").DataStorage.AppointmentStorage.Appointments
                                         aSeen.Add(a.Subject.ToString.Trim & "/" & a.Location.ToString.Trim & "/" & a.Body.ToString.Trim)
                                     Next
                                     DirectCast(Ctl(Of MenuStrip)(f, "MSMenu").Items("FileExit"), ToolStripMenuItem).DropDownItems("ExitToolStripMenuItem").PerformClick()
                                 End Sub)
                m.MnuSystemScheduler.PerformClick()
                Assert.Equal({"CUST1/U12/Brake inspection"}, aSeen)

                ' Remove Appointments takes it away again.
                Act(Of RemSDetail)(Sub(f)
                                       f.DtpToDate.Value = Now.Date
                                       f.TxtCustId.Text = "CUST1"
                                       f.BtnRemove.PerformClick()
                                       f.BtnExit.PerformClick()
                                   End Sub)
                m.MnuSystemSchedulerRemove.PerformClick()
                Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM SCHED")))
                Assert.Contains("1 Appointment(s) Removed.", bx.Seen)
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
