<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditTruck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditTruck))
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label35 = New System.Windows.Forms.Label()
        Me.C1NHoursDue = New C1.Win.C1Input.C1NumericEdit()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CmbKmMpDue = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.C1NMileageDue = New C1.Win.C1Input.C1NumericEdit()
        Me.C1DServiceDue = New C1.Win.C1Input.C1DateEdit()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CmbKmMp = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.C1NMileage = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtSixId = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtRegNo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1DMVDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtVeh_Id = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1NHours = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1NModelYear = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtUnitNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtDecal = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPlateNo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtModel = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C1DInvDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblCustName = New System.Windows.Forms.Label()
        Me.TxtEngineSerial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtBodyStyle = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1DInsTo = New C1.Win.C1Input.C1DateEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1CMake = New C1.Win.C1List.C1Combo()
        Me.C1DIns_From = New C1.Win.C1Input.C1DateEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtIns_Policy = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.BtnMake = New System.Windows.Forms.Button()
        Me.TxtEngineType = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtTransmissionType = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NHoursDue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NMileageDue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DServiceDue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DMVDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NModelYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DInvDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DInsTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CMake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DIns_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(65, 453)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(222, 18)
        Me.Label35.TabIndex = 318
        Me.Label35.Text = "Next Service Due on # of Hours:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NHoursDue
        '
        Me.C1NHoursDue.BackColor = System.Drawing.Color.White
        Me.C1NHoursDue.DataType = GetType(Double)
        Me.C1NHoursDue.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHoursDue.Location = New System.Drawing.Point(288, 453)
        Me.C1NHoursDue.Name = "C1NHoursDue"
        Me.C1NHoursDue.Size = New System.Drawing.Size(142, 19)
        Me.C1NHoursDue.TabIndex = 24
        Me.C1NHoursDue.Tag = "HOURS"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(450, 399)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(63, 18)
        Me.Label32.TabIndex = 317
        Me.Label32.Text = "KM/Miles:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbKmMpDue
        '
        Me.CmbKmMpDue.BackColor = System.Drawing.Color.White
        Me.CmbKmMpDue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmMpDue.Items.AddRange(New Object() {"KM", "M"})
        Me.CmbKmMpDue.Location = New System.Drawing.Point(521, 399)
        Me.CmbKmMpDue.Name = "CmbKmMpDue"
        Me.CmbKmMpDue.Size = New System.Drawing.Size(95, 23)
        Me.CmbKmMpDue.TabIndex = 21
        Me.CmbKmMpDue.Tag = "KMMP"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(10, 399)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(278, 18)
        Me.Label33.TabIndex = 316
        Me.Label33.Text = "Next Service Due on Mileage:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NMileageDue
        '
        Me.C1NMileageDue.BackColor = System.Drawing.Color.White
        Me.C1NMileageDue.DataType = GetType(Double)
        Me.C1NMileageDue.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NMileageDue.Location = New System.Drawing.Point(289, 399)
        Me.C1NMileageDue.Name = "C1NMileageDue"
        Me.C1NMileageDue.Size = New System.Drawing.Size(141, 19)
        Me.C1NMileageDue.TabIndex = 20
        Me.C1NMileageDue.Tag = "MILEAGE"
        '
        'C1DServiceDue
        '
        Me.C1DServiceDue.BackColor = System.Drawing.Color.White
        Me.C1DServiceDue.Calendar.DayNameLength = 1
        Me.C1DServiceDue.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DServiceDue.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DServiceDue.EmptyAsNull = True
        Me.C1DServiceDue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DServiceDue.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DServiceDue.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DServiceDue.Location = New System.Drawing.Point(288, 426)
        Me.C1DServiceDue.Name = "C1DServiceDue"
        Me.C1DServiceDue.Size = New System.Drawing.Size(142, 19)
        Me.C1DServiceDue.TabIndex = 23
        Me.C1DServiceDue.Tag = "SERVICEDUE"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(160, 426)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(127, 18)
        Me.Label31.TabIndex = 315
        Me.Label31.Text = "Next Service Date:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotes.Location = New System.Drawing.Point(146, 500)
        Me.TxtNotes.MaxLength = 300
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNotes.Size = New System.Drawing.Size(861, 96)
        Me.TxtNotes.TabIndex = 25
        Me.TxtNotes.Tag = "NOTES"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(19, 533)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(126, 18)
        Me.Label25.TabIndex = 310
        Me.Label25.Text = "Notes:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(826, 149)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(92, 18)
        Me.Label24.TabIndex = 309
        Me.Label24.Text = "KM/Miles:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbKmMp
        '
        Me.CmbKmMp.BackColor = System.Drawing.Color.White
        Me.CmbKmMp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmMp.Items.AddRange(New Object() {"KM", "M"})
        Me.CmbKmMp.Location = New System.Drawing.Point(919, 149)
        Me.CmbKmMp.Name = "CmbKmMp"
        Me.CmbKmMp.Size = New System.Drawing.Size(88, 23)
        Me.CmbKmMp.TabIndex = 8
        Me.CmbKmMp.Tag = "KMMP"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(535, 151)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(126, 18)
        Me.Label22.TabIndex = 307
        Me.Label22.Text = "Mileage:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NMileage
        '
        Me.C1NMileage.BackColor = System.Drawing.Color.White
        Me.C1NMileage.DataType = GetType(Double)
        Me.C1NMileage.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NMileage.Location = New System.Drawing.Point(662, 151)
        Me.C1NMileage.Name = "C1NMileage"
        Me.C1NMileage.Size = New System.Drawing.Size(154, 19)
        Me.C1NMileage.TabIndex = 7
        Me.C1NMileage.Tag = "MILEAGE"
        '
        'TxtSixId
        '
        Me.TxtSixId.BackColor = System.Drawing.Color.White
        Me.TxtSixId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSixId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSixId.Location = New System.Drawing.Point(146, 151)
        Me.TxtSixId.MaxLength = 8
        Me.TxtSixId.Name = "TxtSixId"
        Me.TxtSixId.Size = New System.Drawing.Size(120, 21)
        Me.TxtSixId.TabIndex = 6
        Me.TxtSixId.Tag = "SIXID"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(19, 151)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(126, 18)
        Me.Label21.TabIndex = 306
        Me.Label21.Text = "Last 6/8 Digits of VIN:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRegNo
        '
        Me.TxtRegNo.BackColor = System.Drawing.Color.White
        Me.TxtRegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRegNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRegNo.Location = New System.Drawing.Point(146, 178)
        Me.TxtRegNo.MaxLength = 15
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.Size = New System.Drawing.Size(174, 21)
        Me.TxtRegNo.TabIndex = 9
        Me.TxtRegNo.Tag = "REGNO"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(19, 178)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(126, 18)
        Me.Label20.TabIndex = 305
        Me.Label20.Text = "Reg. Number:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DMVDate
        '
        Me.C1DMVDate.BackColor = System.Drawing.Color.White
        Me.C1DMVDate.Calendar.DayNameLength = 1
        Me.C1DMVDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DMVDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DMVDate.EmptyAsNull = True
        Me.C1DMVDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DMVDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DMVDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DMVDate.Location = New System.Drawing.Point(518, 320)
        Me.C1DMVDate.Name = "C1DMVDate"
        Me.C1DMVDate.Size = New System.Drawing.Size(143, 19)
        Me.C1DMVDate.TabIndex = 16
        Me.C1DMVDate.Tag = "MVDATE"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(404, 320)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 18)
        Me.Label18.TabIndex = 304
        Me.Label18.Text = "MVI Expiry Date:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVeh_Id
        '
        Me.TxtVeh_Id.BackColor = System.Drawing.Color.White
        Me.TxtVeh_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVeh_Id.Location = New System.Drawing.Point(146, 124)
        Me.TxtVeh_Id.MaxLength = 20
        Me.TxtVeh_Id.Name = "TxtVeh_Id"
        Me.TxtVeh_Id.Size = New System.Drawing.Size(244, 21)
        Me.TxtVeh_Id.TabIndex = 4
        Me.TxtVeh_Id.Tag = "VEH_ID"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(19, 124)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(126, 18)
        Me.Label17.TabIndex = 303
        Me.Label17.Text = "Vehicle ID (VIN):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(535, 70)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 18)
        Me.Label15.TabIndex = 302
        Me.Label15.Text = "Make:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(535, 178)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(126, 18)
        Me.Label14.TabIndex = 301
        Me.Label14.Text = "Hours:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NHours
        '
        Me.C1NHours.BackColor = System.Drawing.Color.White
        Me.C1NHours.DataType = GetType(Double)
        Me.C1NHours.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHours.Location = New System.Drawing.Point(662, 178)
        Me.C1NHours.Name = "C1NHours"
        Me.C1NHours.Size = New System.Drawing.Size(135, 19)
        Me.C1NHours.TabIndex = 10
        Me.C1NHours.Tag = "HOURS"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(535, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(126, 18)
        Me.Label13.TabIndex = 300
        Me.Label13.Text = "Model Year:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NModelYear
        '
        Me.C1NModelYear.BackColor = System.Drawing.Color.White
        Me.C1NModelYear.DataType = GetType(Integer)
        Me.C1NModelYear.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NModelYear.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NModelYear.Location = New System.Drawing.Point(662, 124)
        Me.C1NModelYear.Name = "C1NModelYear"
        Me.C1NModelYear.Size = New System.Drawing.Size(106, 19)
        Me.C1NModelYear.TabIndex = 5
        Me.C1NModelYear.Tag = "MODELYEAR"
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.White
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnitNo.Location = New System.Drawing.Point(146, 70)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(174, 21)
        Me.TxtUnitNo.TabIndex = 0
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 18)
        Me.Label9.TabIndex = 299
        Me.Label9.Text = "UNIT Number:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDecal
        '
        Me.TxtDecal.BackColor = System.Drawing.Color.White
        Me.TxtDecal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDecal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDecal.Location = New System.Drawing.Point(146, 320)
        Me.TxtDecal.MaxLength = 15
        Me.TxtDecal.Name = "TxtDecal"
        Me.TxtDecal.Size = New System.Drawing.Size(174, 21)
        Me.TxtDecal.TabIndex = 15
        Me.TxtDecal.Tag = "DECAL"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(19, 320)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(126, 18)
        Me.Label19.TabIndex = 297
        Me.Label19.Text = "MVI Decal Number:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPlateNo
        '
        Me.TxtPlateNo.BackColor = System.Drawing.Color.White
        Me.TxtPlateNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlateNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlateNo.Location = New System.Drawing.Point(146, 97)
        Me.TxtPlateNo.MaxLength = 15
        Me.TxtPlateNo.Name = "TxtPlateNo"
        Me.TxtPlateNo.Size = New System.Drawing.Size(174, 21)
        Me.TxtPlateNo.TabIndex = 2
        Me.TxtPlateNo.Tag = "MAKE"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(19, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 18)
        Me.Label11.TabIndex = 296
        Me.Label11.Text = "Plate Number:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtModel
        '
        Me.TxtModel.BackColor = System.Drawing.Color.White
        Me.TxtModel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtModel.Location = New System.Drawing.Point(662, 97)
        Me.TxtModel.MaxLength = 20
        Me.TxtModel.Name = "TxtModel"
        Me.TxtModel.Size = New System.Drawing.Size(266, 21)
        Me.TxtModel.TabIndex = 3
        Me.TxtModel.Tag = "MODEL"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(535, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 18)
        Me.Label1.TabIndex = 320
        Me.Label1.Text = "Model:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 379)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1050, 2)
        Me.GroupBox1.TabIndex = 321
        Me.GroupBox1.TabStop = False
        '
        'C1DInvDate
        '
        Me.C1DInvDate.BackColor = System.Drawing.Color.White
        Me.C1DInvDate.Calendar.DayNameLength = 1
        Me.C1DInvDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInvDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DInvDate.EmptyAsNull = True
        Me.C1DInvDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInvDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DInvDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DInvDate.Location = New System.Drawing.Point(864, 401)
        Me.C1DInvDate.Name = "C1DInvDate"
        Me.C1DInvDate.ReadOnly = True
        Me.C1DInvDate.Size = New System.Drawing.Size(143, 19)
        Me.C1DInvDate.TabIndex = 22
        Me.C1DInvDate.Tag = "INVDATE"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(750, 401)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 18)
        Me.Label2.TabIndex = 323
        Me.Label2.Text = "Last Invoice Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 480)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1050, 2)
        Me.GroupBox2.TabIndex = 324
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 614)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1050, 2)
        Me.GroupBox3.TabIndex = 325
        Me.GroupBox3.TabStop = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(384, 633)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 26
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(552, 633)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 27
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 51)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1050, 2)
        Me.GroupBox4.TabIndex = 328
        Me.GroupBox4.TabStop = False
        '
        'LblCustName
        '
        Me.LblCustName.BackColor = System.Drawing.Color.Silver
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.ForeColor = System.Drawing.Color.Navy
        Me.LblCustName.Location = New System.Drawing.Point(288, 18)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(494, 20)
        Me.LblCustName.TabIndex = 329
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblCustName.UseMnemonic = False
        '
        'TxtEngineSerial
        '
        Me.TxtEngineSerial.BackColor = System.Drawing.Color.White
        Me.TxtEngineSerial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEngineSerial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEngineSerial.Location = New System.Drawing.Point(146, 204)
        Me.TxtEngineSerial.MaxLength = 20
        Me.TxtEngineSerial.Name = "TxtEngineSerial"
        Me.TxtEngineSerial.Size = New System.Drawing.Size(244, 21)
        Me.TxtEngineSerial.TabIndex = 11
        Me.TxtEngineSerial.Tag = "ENGINESERIAL"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 205)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 18)
        Me.Label3.TabIndex = 331
        Me.Label3.Text = "Engine Serial #:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBodyStyle
        '
        Me.TxtBodyStyle.BackColor = System.Drawing.Color.White
        Me.TxtBodyStyle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBodyStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBodyStyle.Location = New System.Drawing.Point(146, 231)
        Me.TxtBodyStyle.MaxLength = 20
        Me.TxtBodyStyle.Name = "TxtBodyStyle"
        Me.TxtBodyStyle.Size = New System.Drawing.Size(244, 21)
        Me.TxtBodyStyle.TabIndex = 12
        Me.TxtBodyStyle.Tag = "BODYSTYLE"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 18)
        Me.Label4.TabIndex = 333
        Me.Label4.Text = "Body Style:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DInsTo
        '
        Me.C1DInsTo.BackColor = System.Drawing.Color.White
        Me.C1DInsTo.Calendar.DayNameLength = 1
        Me.C1DInsTo.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInsTo.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DInsTo.EmptyAsNull = True
        Me.C1DInsTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInsTo.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DInsTo.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DInsTo.Location = New System.Drawing.Point(864, 347)
        Me.C1DInsTo.Name = "C1DInsTo"
        Me.C1DInsTo.Size = New System.Drawing.Size(143, 19)
        Me.C1DInsTo.TabIndex = 19
        Me.C1DInsTo.Tag = "INSFROM"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(695, 347)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 18)
        Me.Label6.TabIndex = 337
        Me.Label6.Text = "Insurance Expiry Date:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1CMake
        '
        Me.C1CMake.Caption = ""
        Me.C1CMake.CaptionHeight = 17
        Me.C1CMake.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CMake.ColumnCaptionHeight = 17
        Me.C1CMake.ColumnFooterHeight = 17
        Me.C1CMake.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CMake.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CMake.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CMake.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CMake.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CMake.Images.Add(CType(resources.GetObject("C1CMake.Images"), System.Drawing.Image))
        Me.C1CMake.ItemHeight = 15
        Me.C1CMake.Location = New System.Drawing.Point(662, 70)
        Me.C1CMake.MatchEntryTimeout = CType(2000, Long)
        Me.C1CMake.MaxDropDownItems = CType(5, Short)
        Me.C1CMake.MaxLength = 32767
        Me.C1CMake.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CMake.Name = "C1CMake"
        Me.C1CMake.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CMake.Size = New System.Drawing.Size(202, 21)
        Me.C1CMake.TabIndex = 1
        Me.C1CMake.PropBag = resources.GetString("C1CMake.PropBag")
        '
        'C1DIns_From
        '
        Me.C1DIns_From.BackColor = System.Drawing.Color.White
        Me.C1DIns_From.Calendar.DayNameLength = 1
        Me.C1DIns_From.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DIns_From.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DIns_From.EmptyAsNull = True
        Me.C1DIns_From.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DIns_From.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DIns_From.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DIns_From.Location = New System.Drawing.Point(518, 347)
        Me.C1DIns_From.Name = "C1DIns_From"
        Me.C1DIns_From.Size = New System.Drawing.Size(143, 19)
        Me.C1DIns_From.TabIndex = 18
        Me.C1DIns_From.Tag = "INS_FROM"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(373, 347)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 18)
        Me.Label5.TabIndex = 452
        Me.Label5.Text = "Insurance From Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtIns_Policy
        '
        Me.TxtIns_Policy.BackColor = System.Drawing.Color.White
        Me.TxtIns_Policy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIns_Policy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIns_Policy.Location = New System.Drawing.Point(146, 347)
        Me.TxtIns_Policy.MaxLength = 15
        Me.TxtIns_Policy.Name = "TxtIns_Policy"
        Me.TxtIns_Policy.Size = New System.Drawing.Size(174, 21)
        Me.TxtIns_Policy.TabIndex = 17
        Me.TxtIns_Policy.Tag = "INS_POLICY"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 347)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 18)
        Me.Label7.TabIndex = 454
        Me.Label7.Text = "Insurance Policy #:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnMake
        '
        Me.BtnMake.AccessibleDescription = ""
        Me.BtnMake.AccessibleName = ""
        Me.BtnMake.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMake.Image = CType(resources.GetObject("BtnMake.Image"), System.Drawing.Image)
        Me.BtnMake.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMake.Location = New System.Drawing.Point(870, 70)
        Me.BtnMake.Name = "BtnMake"
        Me.BtnMake.Size = New System.Drawing.Size(28, 22)
        Me.BtnMake.TabIndex = 455
        Me.BtnMake.UseVisualStyleBackColor = False
        '
        'TxtEngineType
        '
        Me.TxtEngineType.BackColor = System.Drawing.Color.White
        Me.TxtEngineType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEngineType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEngineType.Location = New System.Drawing.Point(146, 258)
        Me.TxtEngineType.MaxLength = 20
        Me.TxtEngineType.Name = "TxtEngineType"
        Me.TxtEngineType.Size = New System.Drawing.Size(244, 21)
        Me.TxtEngineType.TabIndex = 13
        Me.TxtEngineType.Tag = "ENGINETYPE"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 259)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 18)
        Me.Label8.TabIndex = 457
        Me.Label8.Text = "Engine Type:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTransmissionType
        '
        Me.TxtTransmissionType.BackColor = System.Drawing.Color.White
        Me.TxtTransmissionType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTransmissionType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTransmissionType.Location = New System.Drawing.Point(146, 285)
        Me.TxtTransmissionType.MaxLength = 20
        Me.TxtTransmissionType.Name = "TxtTransmissionType"
        Me.TxtTransmissionType.Size = New System.Drawing.Size(244, 21)
        Me.TxtTransmissionType.TabIndex = 14
        Me.TxtTransmissionType.Tag = "TRANSMISSION TYPE"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(19, 286)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 18)
        Me.Label10.TabIndex = 459
        Me.Label10.Text = "Transmission Type:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 312)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1050, 2)
        Me.GroupBox5.TabIndex = 460
        Me.GroupBox5.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EditTruck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1050, 668)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.TxtTransmissionType)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtEngineType)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.BtnMake)
        Me.Controls.Add(Me.TxtIns_Policy)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1DIns_From)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1CMake)
        Me.Controls.Add(Me.C1DInsTo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtBodyStyle)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtEngineSerial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.C1DInvDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtModel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.C1NHoursDue)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.CmbKmMpDue)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.C1NMileageDue)
        Me.Controls.Add(Me.C1DServiceDue)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.CmbKmMp)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.C1NMileage)
        Me.Controls.Add(Me.TxtSixId)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtRegNo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.C1DMVDate)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtVeh_Id)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.C1NHours)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.C1NModelYear)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDecal)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtPlateNo)
        Me.Controls.Add(Me.Label11)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditTruck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vehicle (Unit) Information"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NHoursDue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NMileageDue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DServiceDue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DMVDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NModelYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DInvDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DInsTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CMake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DIns_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents C1NHoursDue As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CmbKmMpDue As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents C1NMileageDue As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1DServiceDue As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CmbKmMp As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents C1NMileage As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtSixId As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1DMVDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtVeh_Id As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents C1NHours As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NModelYear As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDecal As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtPlateNo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtModel As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1DInvDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents TxtEngineSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtBodyStyle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1DInsTo As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1CMake As C1.Win.C1List.C1Combo
    Friend WithEvents C1DIns_From As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtIns_Policy As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents BtnMake As System.Windows.Forms.Button
    Friend WithEvents TxtEngineType As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtTransmissionType As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
End Class
