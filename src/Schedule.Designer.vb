<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Schedule
Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
	Me.components = New System.ComponentModel.Container()
	Dim PrintStyle1 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
	Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Schedule))
	Dim PrintStyle2 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
	Dim PrintStyle3 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
	Dim PrintStyle4 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
	Dim PrintStyle5 As C1.C1Schedule.Printing.PrintStyle = New C1.C1Schedule.Printing.PrintStyle()
	Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
	Me.C1Sch = New C1.Win.C1Schedule.C1Schedule()
	Me.dSched = New DRALEVO.DataSched()
	Me.c1Cal = New C1.Win.C1Schedule.C1Calendar()
	Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
	Me.FileExit = New System.Windows.Forms.ToolStripMenuItem()
	Me.MSMenu = New System.Windows.Forms.MenuStrip()
	Me._DayView = New System.Windows.Forms.ToolStripMenuItem()
	Me._workWeek = New System.Windows.Forms.ToolStripMenuItem()
	Me._week = New System.Windows.Forms.ToolStripMenuItem()
	Me._month = New System.Windows.Forms.ToolStripMenuItem()
	Me._today = New System.Windows.Forms.ToolStripMenuItem()
	Me.splitter1 = New System.Windows.Forms.Splitter()
	Me.ApptBindingSource = New System.Windows.Forms.BindingSource(Me.components)
	Me.SCHEDTableAdapter = New DRALEVO.DataSchedTableAdapters.SCHEDTableAdapter()
	CType(Me.C1Sch, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.C1Sch.DataStorage.AppointmentStorage, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.C1Sch.DataStorage.CategoryStorage, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.C1Sch.DataStorage.ContactStorage, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.C1Sch.DataStorage.LabelStorage, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.C1Sch.DataStorage.OwnerStorage, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.C1Sch.DataStorage.ResourceStorage, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.C1Sch.DataStorage.StatusStorage, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.dSched, System.ComponentModel.ISupportInitialize).BeginInit()
	CType(Me.c1Cal, System.ComponentModel.ISupportInitialize).BeginInit()
	Me.MSMenu.SuspendLayout()
	CType(Me.ApptBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
	Me.SuspendLayout
	'
	'C1Sch
	'
	Me.C1Sch.CalendarInfo.EndDayTime = System.TimeSpan.Parse("22:00:00")
	Me.C1Sch.CalendarInfo.StartDayTime = System.TimeSpan.Parse("06:00:00")
	Me.C1Sch.CalendarInfo.TimeScale = System.TimeSpan.Parse("00:30:00")
	Me.C1Sch.CalendarInfo.WeekStart = System.DayOfWeek.Monday
	Me.C1Sch.CalendarInfo.WorkDays.AddRange(New System.DayOfWeek() {System.DayOfWeek.Monday, System.DayOfWeek.Tuesday, System.DayOfWeek.Wednesday, System.DayOfWeek.Thursday, System.DayOfWeek.Friday})
	Me.C1Sch.DataStorage.AppointmentStorage.DataMember = "SCHED"
	Me.C1Sch.DataStorage.AppointmentStorage.DataSource = Me.dSched
	Me.C1Sch.DataStorage.AppointmentStorage.Mappings.Body.MappingName = "DESCRIPTION"
	Me.C1Sch.DataStorage.AppointmentStorage.Mappings.End.MappingName = "ENDDATE"
	Me.C1Sch.DataStorage.AppointmentStorage.Mappings.Location.MappingName = "UNITNO"
	Me.C1Sch.DataStorage.AppointmentStorage.Mappings.Start.MappingName = "STARTDATE"
	Me.C1Sch.DataStorage.AppointmentStorage.Mappings.Subject.MappingName = "CUST_ID"
	Me.C1Sch.Dock = System.Windows.Forms.DockStyle.Fill
	Me.C1Sch.GroupPageSize = 2
	Me.C1Sch.Location = New System.Drawing.Point(209, 24)
	Me.C1Sch.Margin = New System.Windows.Forms.Padding(2)
	Me.C1Sch.Name = "C1Sch"
	PrintStyle1.Description = "Daily Style"
	PrintStyle1.PreviewImage = CType(resources.GetObject("PrintStyle1.PreviewImage"),System.Drawing.Image)
	PrintStyle1.StyleName = "Daily"
	PrintStyle1.StyleSource = "day.c1d"
	PrintStyle2.Description = "Weekly Style"
	PrintStyle2.PreviewImage = CType(resources.GetObject("PrintStyle2.PreviewImage"),System.Drawing.Image)
	PrintStyle2.StyleName = "Week"
	PrintStyle2.StyleSource = "week.c1d"
	PrintStyle3.Description = "Monthly Style"
	PrintStyle3.PreviewImage = CType(resources.GetObject("PrintStyle3.PreviewImage"),System.Drawing.Image)
	PrintStyle3.StyleName = "Month"
	PrintStyle3.StyleSource = "month.c1d"
	PrintStyle4.Description = "Details Style"
	PrintStyle4.PreviewImage = CType(resources.GetObject("PrintStyle4.PreviewImage"),System.Drawing.Image)
	PrintStyle4.StyleName = "Details"
	PrintStyle4.StyleSource = "details.c1d"
	PrintStyle5.Context = C1.C1Schedule.Printing.PrintContextType.Appointment
	PrintStyle5.Description = "Memo Style"
	PrintStyle5.PreviewImage = CType(resources.GetObject("PrintStyle5.PreviewImage"),System.Drawing.Image)
	PrintStyle5.StyleName = "Memo"
	PrintStyle5.StyleSource = "memo.c1d"
	Me.C1Sch.PrintInfo.PrintStyles.AddRange(New C1.C1Schedule.Printing.PrintStyle() {PrintStyle1, PrintStyle2, PrintStyle3, PrintStyle4, PrintStyle5})
	Me.C1Sch.Settings.FirstVisibleTime = System.TimeSpan.Parse("06:00:00")
	Me.C1Sch.Size = New System.Drawing.Size(910, 721)
	Me.C1Sch.TabIndex = 6
	Me.ToolTip.SetToolTip(Me.C1Sch, "Double click on time slot to enter detail. Right click for extra options.")
	Me.C1Sch.ViewType = C1.Win.C1Schedule.ScheduleViewEnum.WorkWeekView
	'
	'dSched
	'
	Me.dSched.DataSetName = "DataSched"
	Me.dSched.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
	'
	'c1Cal
	'
	Me.c1Cal.AutoSizeElement = C1.Framework.AutoSizeElement.Both
	Me.c1Cal.BoldedDates = New Date(-1) {}
	Me.c1Cal.CalendarDimensions = 3
	Me.c1Cal.Dock = System.Windows.Forms.DockStyle.Left
	Me.c1Cal.ImeMode = System.Windows.Forms.ImeMode.NoControl
	Me.c1Cal.Location = New System.Drawing.Point(0, 24)
	Me.c1Cal.Margin = New System.Windows.Forms.Padding(2)
	Me.c1Cal.MaxSelectionCount = 70
	Me.c1Cal.Name = "c1Cal"
	Me.c1Cal.Schedule = Me.C1Sch
	Me.c1Cal.Size = New System.Drawing.Size(207, 721)
	Me.c1Cal.TabIndex = 4
	Me.c1Cal.VisualStyle = C1.Win.C1Schedule.UI.VisualStyle.Office2007Silver
	'
	'ExitToolStripMenuItem
	'
	Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
	Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
	Me.ExitToolStripMenuItem.Text = "Exit"
	'
	'FileExit
	'
	Me.FileExit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
	Me.FileExit.Name = "FileExit"
	Me.FileExit.Size = New System.Drawing.Size(37, 20)
	Me.FileExit.Text = "File"
	'
	'MSMenu
	'
	Me.MSMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileExit, Me._DayView, Me._workWeek, Me._week, Me._month, Me._today})
	Me.MSMenu.Location = New System.Drawing.Point(0, 0)
	Me.MSMenu.Name = "MSMenu"
	Me.MSMenu.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
	Me.MSMenu.Size = New System.Drawing.Size(1119, 24)
	Me.MSMenu.TabIndex = 7
	'
	'_DayView
	'
	Me._DayView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
	Me._DayView.Image = CType(resources.GetObject("_DayView.Image"),System.Drawing.Image)
	Me._DayView.Name = "_DayView"
	Me._DayView.Size = New System.Drawing.Size(28, 20)
	Me._DayView.Text = "Day View"
	Me._DayView.ToolTipText = "Day View"
	'
	'_workWeek
	'
	Me._workWeek.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
	Me._workWeek.Image = CType(resources.GetObject("_workWeek.Image"),System.Drawing.Image)
	Me._workWeek.Name = "_workWeek"
	Me._workWeek.Size = New System.Drawing.Size(28, 20)
	Me._workWeek.ToolTipText = "Work Week View"
	'
	'_week
	'
	Me._week.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
	Me._week.Image = CType(resources.GetObject("_week.Image"),System.Drawing.Image)
	Me._week.Name = "_week"
	Me._week.Size = New System.Drawing.Size(28, 20)
	Me._week.Text = "toolStripMenuItem1"
	Me._week.ToolTipText = "Week View"
	'
	'_month
	'
	Me._month.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
	Me._month.Image = CType(resources.GetObject("_month.Image"),System.Drawing.Image)
	Me._month.Name = "_month"
	Me._month.Size = New System.Drawing.Size(28, 20)
	Me._month.Text = "toolStripMenuItem1"
	Me._month.ToolTipText = "Month View"
	'
	'_today
	'
	Me._today.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
	Me._today.Name = "_today"
	Me._today.Size = New System.Drawing.Size(50, 20)
	Me._today.Text = "Today"
	'
	'splitter1
	'
	Me.splitter1.ImeMode = System.Windows.Forms.ImeMode.NoControl
	Me.splitter1.Location = New System.Drawing.Point(207, 24)
	Me.splitter1.Margin = New System.Windows.Forms.Padding(2)
	Me.splitter1.Name = "splitter1"
	Me.splitter1.Size = New System.Drawing.Size(2, 721)
	Me.splitter1.TabIndex = 8
	Me.splitter1.TabStop = false
	'
	'ApptBindingSource
	'
	Me.ApptBindingSource.DataMember = "SCHED"
	Me.ApptBindingSource.DataSource = Me.dSched
	'
	'SCHEDTableAdapter
	'
	Me.SCHEDTableAdapter.ClearBeforeFill = true
	'
	'Schedule
	'
	Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 13!)
	Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
	Me.ClientSize = New System.Drawing.Size(1119, 745)
	Me.Controls.Add(Me.C1Sch)
	Me.Controls.Add(Me.splitter1)
	Me.Controls.Add(Me.c1Cal)
	Me.Controls.Add(Me.MSMenu)
	Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
	Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
	Me.Name = "Schedule"
	Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
	Me.Text = "Appointment Schedule"
	CType(Me.C1Sch.DataStorage.AppointmentStorage, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.C1Sch.DataStorage.CategoryStorage, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.C1Sch.DataStorage.ContactStorage, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.C1Sch.DataStorage.LabelStorage, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.C1Sch.DataStorage.OwnerStorage, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.C1Sch.DataStorage.ResourceStorage, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.C1Sch.DataStorage.StatusStorage, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.C1Sch, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.dSched, System.ComponentModel.ISupportInitialize).EndInit()
	CType(Me.c1Cal, System.ComponentModel.ISupportInitialize).EndInit()
	Me.MSMenu.ResumeLayout(false)
	Me.MSMenu.PerformLayout
	CType(Me.ApptBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
	Me.ResumeLayout(false)
	Me.PerformLayout

End Sub
Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Private WithEvents c1Cal As C1.Win.C1Schedule.C1Calendar
    Private WithEvents C1Sch As C1.Win.C1Schedule.C1Schedule
    Private WithEvents _DayView As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FileExit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MSMenu As System.Windows.Forms.MenuStrip
    Private WithEvents _workWeek As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _week As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _month As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _today As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents dSched As DRALEVO.DataSched
    Friend WithEvents ApptBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SCHEDTableAdapter As DRALEVO.DataSchedTableAdapters.SCHEDTableAdapter

End Class
