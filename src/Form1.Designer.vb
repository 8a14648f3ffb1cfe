Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnInstall = New System.Windows.Forms.Button
        Me.txtDump = New System.Windows.Forms.TextBox
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.ComFlag = New System.Windows.Forms.ComboBox
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSerial1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtIndexHi1 = New System.Windows.Forms.TextBox
        Me.cmbUnit1 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbHour1 = New System.Windows.Forms.ComboBox
        Me.cmbMinute1 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDevDescription = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDevLocation = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbChObject1 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtMeterName1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmbCaptimeMinute1 = New System.Windows.Forms.ComboBox
        Me.cmbCaptimeHour1 = New System.Windows.Forms.ComboBox
        Me.cmbLpperiod1 = New System.Windows.Forms.ComboBox
        Me.txtMSISDN1 = New System.Windows.Forms.TextBox
        Me.txtDEVMSISDN = New System.Windows.Forms.TextBox
        Me.txtMSISDN2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtPIN = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtDexcellToken = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtIndexLo1 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblUnits1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbSMSinterval1 = New System.Windows.Forms.ComboBox
        Me.pBar = New System.Windows.Forms.ProgressBar
        Me.btnLoadJob = New System.Windows.Forms.Button
        Me.btnSaveJob = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtRepo = New System.Windows.Forms.TextBox
        Me.btnPath = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.btnGSM = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtIndexLo2 = New System.Windows.Forms.TextBox
        Me.txtSerial2 = New System.Windows.Forms.TextBox
        Me.txtIndexHi2 = New System.Windows.Forms.TextBox
        Me.cmbUnit2 = New System.Windows.Forms.ComboBox
        Me.cmbChObject2 = New System.Windows.Forms.ComboBox
        Me.txtMeterName2 = New System.Windows.Forms.TextBox
        Me.cmbCaptimeHour2 = New System.Windows.Forms.ComboBox
        Me.cmbCaptimeMinute2 = New System.Windows.Forms.ComboBox
        Me.cmbLpperiod2 = New System.Windows.Forms.ComboBox
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.cmbSMSinterval2 = New System.Windows.Forms.ComboBox
        Me.cmbHour2 = New System.Windows.Forms.ComboBox
        Me.cmbMinute2 = New System.Windows.Forms.ComboBox
        Me.txtIndexLo3 = New System.Windows.Forms.TextBox
        Me.txtSerial3 = New System.Windows.Forms.TextBox
        Me.txtIndexHi3 = New System.Windows.Forms.TextBox
        Me.cmbUnit3 = New System.Windows.Forms.ComboBox
        Me.cmbChObject3 = New System.Windows.Forms.ComboBox
        Me.txtMeterName3 = New System.Windows.Forms.TextBox
        Me.cmbCaptimeHour3 = New System.Windows.Forms.ComboBox
        Me.cmbCaptimeMinute3 = New System.Windows.Forms.ComboBox
        Me.cmbLpperiod3 = New System.Windows.Forms.ComboBox
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
        Me.cmbSMSinterval3 = New System.Windows.Forms.ComboBox
        Me.cmbHour3 = New System.Windows.Forms.ComboBox
        Me.cmbMinute3 = New System.Windows.Forms.ComboBox
        Me.txtIndexLo4 = New System.Windows.Forms.TextBox
        Me.txtSerial4 = New System.Windows.Forms.TextBox
        Me.txtIndexHi4 = New System.Windows.Forms.TextBox
        Me.cmbUnit4 = New System.Windows.Forms.ComboBox
        Me.cmbChObject4 = New System.Windows.Forms.ComboBox
        Me.txtMeterName4 = New System.Windows.Forms.TextBox
        Me.cmbCaptimeHour4 = New System.Windows.Forms.ComboBox
        Me.cmbCaptimeMinute4 = New System.Windows.Forms.ComboBox
        Me.cmbLpperiod4 = New System.Windows.Forms.ComboBox
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker
        Me.cmbSMSinterval4 = New System.Windows.Forms.ComboBox
        Me.cmbHour4 = New System.Windows.Forms.ComboBox
        Me.cmbMinute4 = New System.Windows.Forms.ComboBox
        Me.channelTabPage = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Channel1 = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblUnits2 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Channel2 = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Channel3 = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lblUnits3 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.lblUnits4 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Channel4 = New System.Windows.Forms.CheckBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.channelTabPage.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnInstall
        '
        Me.btnInstall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnInstall.Location = New System.Drawing.Point(224, 43)
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.Size = New System.Drawing.Size(94, 53)
        Me.btnInstall.TabIndex = 0
        Me.btnInstall.Text = "CONFIGURE"
        Me.ToolTip1.SetToolTip(Me.btnInstall, "After all fields are populated with valid values, perform the configuration of th" & _
                "e logger.")
        Me.btnInstall.UseVisualStyleBackColor = True
        '
        'txtDump
        '
        Me.txtDump.Location = New System.Drawing.Point(347, 133)
        Me.txtDump.Multiline = True
        Me.txtDump.Name = "txtDump"
        Me.txtDump.ReadOnly = True
        Me.txtDump.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDump.Size = New System.Drawing.Size(317, 575)
        Me.txtDump.TabIndex = 1
        '
        'SerialPort1
        '
        '
        'ComFlag
        '
        Me.ComFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComFlag.FormattingEnabled = True
        Me.ComFlag.Location = New System.Drawing.Point(19, 43)
        Me.ComFlag.Name = "ComFlag"
        Me.ComFlag.Size = New System.Drawing.Size(169, 21)
        Me.ComFlag.TabIndex = 2
        '
        'Timer2
        '
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Serial number:"
        '
        'txtSerial1
        '
        Me.txtSerial1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSerial1.Location = New System.Drawing.Point(176, 46)
        Me.txtSerial1.Name = "txtSerial1"
        Me.txtSerial1.Size = New System.Drawing.Size(129, 20)
        Me.txtSerial1.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.txtSerial1, "Serial number of the connected meter (16 chars, UNIQUE)")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Data center phone number:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "1 impulse ="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Index:"
        '
        'txtIndexHi1
        '
        Me.txtIndexHi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndexHi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIndexHi1.Location = New System.Drawing.Point(176, 73)
        Me.txtIndexHi1.Name = "txtIndexHi1"
        Me.txtIndexHi1.Size = New System.Drawing.Size(70, 20)
        Me.txtIndexHi1.TabIndex = 54
        Me.txtIndexHi1.Text = "888888888"
        Me.txtIndexHi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtIndexHi1, "Enter ALL digits as they appear on the meter dial (including preceding zeroes) bu" & _
                "t without the decimal point")
        '
        'cmbUnit1
        '
        Me.cmbUnit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbUnit1.FormattingEnabled = True
        Me.cmbUnit1.Location = New System.Drawing.Point(176, 111)
        Me.cmbUnit1.Name = "cmbUnit1"
        Me.cmbUnit1.Size = New System.Drawing.Size(65, 21)
        Me.cmbUnit1.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmbUnit1, "Quantity of measurement units per single pulse")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(332, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Status:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = """Send SMS"
        '
        'cmbHour1
        '
        Me.cmbHour1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHour1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbHour1.FormattingEnabled = True
        Me.cmbHour1.Location = New System.Drawing.Point(217, 23)
        Me.cmbHour1.Name = "cmbHour1"
        Me.cmbHour1.Size = New System.Drawing.Size(40, 21)
        Me.cmbHour1.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.cmbHour1, "Time of day for sending SMS - must be configured past daily profile start time!")
        '
        'cmbMinute1
        '
        Me.cmbMinute1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinute1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbMinute1.FormattingEnabled = True
        Me.cmbMinute1.Location = New System.Drawing.Point(271, 23)
        Me.cmbMinute1.Name = "cmbMinute1"
        Me.cmbMinute1.Size = New System.Drawing.Size(40, 21)
        Me.cmbMinute1.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.cmbMinute1, "Time of day for sending SMS - must be configured past daily profile start time! E" & _
                "nter manually if not listed.")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(259, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(10, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = ":"
        '
        'txtDevDescription
        '
        Me.txtDevDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDevDescription.Location = New System.Drawing.Point(182, 20)
        Me.txtDevDescription.Name = "txtDevDescription"
        Me.txtDevDescription.Size = New System.Drawing.Size(129, 20)
        Me.txtDevDescription.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtDevDescription, "Unique identifier of the logger (max 8 characters)")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Description:"
        '
        'txtDevLocation
        '
        Me.txtDevLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDevLocation.Location = New System.Drawing.Point(182, 72)
        Me.txtDevLocation.Name = "txtDevLocation"
        Me.txtDevLocation.Size = New System.Drawing.Size(129, 20)
        Me.txtDevLocation.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtDevLocation, "Identifies the logger location (8 chars, UNIQUE)")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Location:"
        '
        'cmbChObject1
        '
        Me.cmbChObject1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChObject1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbChObject1.FormattingEnabled = True
        Me.cmbChObject1.Location = New System.Drawing.Point(176, 139)
        Me.cmbChObject1.Name = "cmbChObject1"
        Me.cmbChObject1.Size = New System.Drawing.Size(94, 21)
        Me.cmbChObject1.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.cmbChObject1, "Choose type of energy source and the related unit")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Measurement units:"
        '
        'txtMeterName1
        '
        Me.txtMeterName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMeterName1.Location = New System.Drawing.Point(176, 19)
        Me.txtMeterName1.Name = "txtMeterName1"
        Me.txtMeterName1.Size = New System.Drawing.Size(129, 20)
        Me.txtMeterName1.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.txtMeterName1, "Descriptive meter name - recommended to use meter type e.g. BKG16A (max 8 charact" & _
                "ers)")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Name:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(142, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "starting daily profile at (h:min)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = """Log meter data every"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.Location = New System.Drawing.Point(224, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(10, 13)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = ":"
        '
        'cmbCaptimeMinute1
        '
        Me.cmbCaptimeMinute1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaptimeMinute1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbCaptimeMinute1.FormattingEnabled = True
        Me.cmbCaptimeMinute1.Location = New System.Drawing.Point(236, 49)
        Me.cmbCaptimeMinute1.Name = "cmbCaptimeMinute1"
        Me.cmbCaptimeMinute1.Size = New System.Drawing.Size(40, 21)
        Me.cmbCaptimeMinute1.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.cmbCaptimeMinute1, "The time when a daily profile starts (enter manually if not listed)")
        '
        'cmbCaptimeHour1
        '
        Me.cmbCaptimeHour1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaptimeHour1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbCaptimeHour1.FormattingEnabled = True
        Me.cmbCaptimeHour1.Location = New System.Drawing.Point(182, 49)
        Me.cmbCaptimeHour1.Name = "cmbCaptimeHour1"
        Me.cmbCaptimeHour1.Size = New System.Drawing.Size(40, 21)
        Me.cmbCaptimeHour1.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.cmbCaptimeHour1, "The time when a daily profile starts")
        '
        'cmbLpperiod1
        '
        Me.cmbLpperiod1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLpperiod1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbLpperiod1.FormattingEnabled = True
        Me.cmbLpperiod1.Location = New System.Drawing.Point(182, 19)
        Me.cmbLpperiod1.Name = "cmbLpperiod1"
        Me.cmbLpperiod1.Size = New System.Drawing.Size(49, 21)
        Me.cmbLpperiod1.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.cmbLpperiod1, "This is the time resolution for logging (enter manually if not listed)")
        '
        'txtMSISDN1
        '
        Me.txtMSISDN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMSISDN1.Location = New System.Drawing.Point(182, 147)
        Me.txtMSISDN1.Name = "txtMSISDN1"
        Me.txtMSISDN1.Size = New System.Drawing.Size(129, 20)
        Me.txtMSISDN1.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtMSISDN1, "Primary phone number of the data center, where SMS will be delivered. Use prefix " & _
                """+"" for international format!")
        '
        'txtDEVMSISDN
        '
        Me.txtDEVMSISDN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDEVMSISDN.Location = New System.Drawing.Point(182, 122)
        Me.txtDEVMSISDN.Name = "txtDEVMSISDN"
        Me.txtDEVMSISDN.Size = New System.Drawing.Size(129, 20)
        Me.txtDEVMSISDN.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtDEVMSISDN, "The own phone number of the SIM card - if already preconfigured in SIM, leave empt" & _
                "y. Use prefix ""+"" for international format!")
        '
        'txtMSISDN2
        '
        Me.txtMSISDN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMSISDN2.Location = New System.Drawing.Point(182, 172)
        Me.txtMSISDN2.Name = "txtMSISDN2"
        Me.txtMSISDN2.Size = New System.Drawing.Size(129, 20)
        Me.txtMSISDN2.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtMSISDN2, "Optional backup data center phone number (in case of invalid primary data center " & _
                "phone number). Use prefix ""+"" for international format!")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "SIM phone number:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(164, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Backup phone number (optional):"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.Location = New System.Drawing.Point(13, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "SIM PIN:"
        '
        'txtPIN
        '
        Me.txtPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPIN.Location = New System.Drawing.Point(182, 96)
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(49, 20)
        Me.txtPIN.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtPIN, "PIN to unlock SIM (4 characters) if required, otherwise leave empty")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.txtDexcellToken)
        Me.GroupBox1.Controls.Add(Me.txtDevLocation)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtDevDescription)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtMSISDN2)
        Me.GroupBox1.Controls.Add(Me.txtPIN)
        Me.GroupBox1.Controls.Add(Me.txtMSISDN1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtDEVMSISDN)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 102)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(317, 203)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "STEP 2 - LOGGER CONFIGURATION"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label47.Location = New System.Drawing.Point(13, 46)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(41, 13)
        Me.Label47.TabIndex = 66
        Me.Label47.Text = "Token:"
        '
        'txtDexcellToken
        '
        Me.txtDexcellToken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDexcellToken.Location = New System.Drawing.Point(182, 46)
        Me.txtDexcellToken.Name = "txtDexcellToken"
        Me.txtDexcellToken.Size = New System.Drawing.Size(129, 20)
        Me.txtDexcellToken.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtDexcellToken, "Gateway token from DexCell EM (20 characters)")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtIndexLo1)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.lblUnits1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtSerial1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtIndexHi1)
        Me.GroupBox2.Controls.Add(Me.cmbUnit1)
        Me.GroupBox2.Controls.Add(Me.cmbChObject1)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtMeterName1)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(317, 166)
        Me.GroupBox2.TabIndex = 47
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "STEP 3.1 - METER CONFIGURATION"
        '
        'txtIndexLo1
        '
        Me.txtIndexLo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndexLo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIndexLo1.ForeColor = System.Drawing.Color.Red
        Me.txtIndexLo1.Location = New System.Drawing.Point(263, 73)
        Me.txtIndexLo1.Name = "txtIndexLo1"
        Me.txtIndexLo1.Size = New System.Drawing.Size(42, 20)
        Me.txtIndexLo1.TabIndex = 55
        Me.txtIndexLo1.Text = "88888"
        Me.ToolTip1.SetToolTip(Me.txtIndexLo1, "Enter ALL digits as they appear on the meter dial (including preceding zeroes) bu" & _
                "t without the decimal point")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.Location = New System.Drawing.Point(248, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 17)
        Me.Label26.TabIndex = 59
        Me.Label26.Text = ","
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(5, 89)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(149, 13)
        Me.Label24.TabIndex = 33
        Me.Label24.Text = "(Enter ALL meter's digits)"
        '
        'lblUnits1
        '
        Me.lblUnits1.AutoSize = True
        Me.lblUnits1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits1.Location = New System.Drawing.Point(248, 114)
        Me.lblUnits1.Name = "lblUnits1"
        Me.lblUnits1.Size = New System.Drawing.Size(22, 13)
        Me.lblUnits1.TabIndex = 32
        Me.lblUnits1.Text = "xxx"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cmbCaptimeHour1)
        Me.GroupBox3.Controls.Add(Me.cmbCaptimeMinute1)
        Me.GroupBox3.Controls.Add(Me.cmbLpperiod1)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 196)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(317, 78)
        Me.GroupBox3.TabIndex = 48
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "STEP 4.1 - LOGGING CONFIGURATION"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label28.Location = New System.Drawing.Point(282, 57)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(15, 13)
        Me.Label28.TabIndex = 70
        Me.Label28.Text = ".""" 
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.Location = New System.Drawing.Point(237, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "minutes"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.cmbSMSinterval1)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.cmbHour1)
        Me.GroupBox4.Controls.Add(Me.cmbMinute1)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 280)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(317, 88)
        Me.GroupBox4.TabIndex = 49
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "STEP 5.1 - SMS CONFIGURATION"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label27.Location = New System.Drawing.Point(259, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 13)
        Me.Label27.TabIndex = 69
        Me.Label27.Text = ".""" 
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DateTimePicker1.Location = New System.Drawing.Point(101, 54)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(156, 20)
        Me.DateTimePicker1.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.DateTimePicker1, "Date of the first SMS sent.")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label23.Location = New System.Drawing.Point(12, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 13)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "starting from"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.Location = New System.Drawing.Point(161, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 13)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "at (h:min)"
        '
        'cmbSMSinterval1
        '
        Me.cmbSMSinterval1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSMSinterval1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbSMSinterval1.FormattingEnabled = True
        Me.cmbSMSinterval1.Location = New System.Drawing.Point(76, 23)
        Me.cmbSMSinterval1.Name = "cmbSMSinterval1"
        Me.cmbSMSinterval1.Size = New System.Drawing.Size(73, 21)
        Me.cmbSMSinterval1.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.cmbSMSinterval1, "Interval for sending SMS.")
        '
        'pBar
        '
        Me.pBar.Location = New System.Drawing.Point(347, 714)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(317, 23)
        Me.pBar.TabIndex = 50
        '
        'btnLoadJob
        '
        Me.btnLoadJob.Location = New System.Drawing.Point(483, 12)
        Me.btnLoadJob.Name = "btnLoadJob"
        Me.btnLoadJob.Size = New System.Drawing.Size(81, 23)
        Me.btnLoadJob.TabIndex = 69
        Me.btnLoadJob.Text = "Load Config"
        Me.ToolTip1.SetToolTip(Me.btnLoadJob, "Populate fields with values from a file with field values (.job) or configuration" & _
                " file (.msf).")
        Me.btnLoadJob.UseVisualStyleBackColor = True
        '
        'btnSaveJob
        '
        Me.btnSaveJob.Location = New System.Drawing.Point(570, 12)
        Me.btnSaveJob.Name = "btnSaveJob"
        Me.btnSaveJob.Size = New System.Drawing.Size(82, 23)
        Me.btnSaveJob.TabIndex = 70
        Me.btnSaveJob.Text = "Save Form"
        Me.ToolTip1.SetToolTip(Me.btnSaveJob, "Save populated field values in a file (.job) for reuse.")
        Me.btnSaveJob.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.Location = New System.Drawing.Point(332, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(221, 13)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "STEP 6 - Configuration file repository:"
        '
        'txtRepo
        '
        Me.txtRepo.Enabled = False
        Me.txtRepo.Location = New System.Drawing.Point(347, 61)
        Me.txtRepo.Name = "txtRepo"
        Me.txtRepo.Size = New System.Drawing.Size(283, 20)
        Me.txtRepo.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.txtRepo, resources.GetString("txtRepo.ToolTip"))
        '
        'btnPath
        '
        Me.btnPath.Location = New System.Drawing.Point(636, 58)
        Me.btnPath.Name = "btnPath"
        Me.btnPath.Size = New System.Drawing.Size(32, 23)
        Me.btnPath.TabIndex = 72
        Me.btnPath.Text = "Set"
        Me.btnPath.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnGSM
        '
        Me.btnGSM.Location = New System.Drawing.Point(395, 12)
        Me.btnGSM.Name = "btnGSM"
        Me.btnGSM.Size = New System.Drawing.Size(75, 23)
        Me.btnGSM.TabIndex = 73
        Me.btnGSM.Text = "GSM TEST"
        Me.ToolTip1.SetToolTip(Me.btnGSM, "Test logger status and GSM signal (repeatable for finding optimal SIM).")
        Me.btnGSM.UseVisualStyleBackColor = True
        Me.btnGSM.Visible = False
        '
        'txtIndexLo2
        '
        Me.txtIndexLo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndexLo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIndexLo2.ForeColor = System.Drawing.Color.Red
        Me.txtIndexLo2.Location = New System.Drawing.Point(263, 73)
        Me.txtIndexLo2.Name = "txtIndexLo2"
        Me.txtIndexLo2.Size = New System.Drawing.Size(42, 20)
        Me.txtIndexLo2.TabIndex = 55
        Me.txtIndexLo2.Text = "88888"
        Me.ToolTip1.SetToolTip(Me.txtIndexLo2, "Enter ALL digits as they appear on the meter dial (including preceding zeroes) bu" & _
                "t without the decimal point")
        '
        'txtSerial2
        '
        Me.txtSerial2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSerial2.Location = New System.Drawing.Point(176, 46)
        Me.txtSerial2.Name = "txtSerial2"
        Me.txtSerial2.Size = New System.Drawing.Size(129, 20)
        Me.txtSerial2.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.txtSerial2, "Serial number of the connected meter (16 chars, UNIQUE)")
        '
        'txtIndexHi2
        '
        Me.txtIndexHi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndexHi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIndexHi2.Location = New System.Drawing.Point(176, 73)
        Me.txtIndexHi2.Name = "txtIndexHi2"
        Me.txtIndexHi2.Size = New System.Drawing.Size(70, 20)
        Me.txtIndexHi2.TabIndex = 54
        Me.txtIndexHi2.Text = "888888888"
        Me.txtIndexHi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtIndexHi2, "Enter ALL digits as they appear on the meter dial (including preceding zeroes) bu" & _
                "t without the decimal point")
        '
        'cmbUnit2
        '
        Me.cmbUnit2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbUnit2.FormattingEnabled = True
        Me.cmbUnit2.Location = New System.Drawing.Point(176, 111)
        Me.cmbUnit2.Name = "cmbUnit2"
        Me.cmbUnit2.Size = New System.Drawing.Size(65, 21)
        Me.cmbUnit2.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmbUnit2, "Quantity of measurement units per single pulse")
        '
        'cmbChObject2
        '
        Me.cmbChObject2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChObject2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbChObject2.FormattingEnabled = True
        Me.cmbChObject2.Location = New System.Drawing.Point(176, 139)
        Me.cmbChObject2.Name = "cmbChObject2"
        Me.cmbChObject2.Size = New System.Drawing.Size(94, 21)
        Me.cmbChObject2.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.cmbChObject2, "Choose type of energy source and the related unit")
        '
        'txtMeterName2
        '
        Me.txtMeterName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMeterName2.Location = New System.Drawing.Point(176, 19)
        Me.txtMeterName2.Name = "txtMeterName2"
        Me.txtMeterName2.Size = New System.Drawing.Size(129, 20)
        Me.txtMeterName2.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.txtMeterName2, "Descriptive meter name - recommended to use meter type e.g. BKG16A (max 8 charact" & _
                "ers)")
        '
        'cmbCaptimeHour2
        '
        Me.cmbCaptimeHour2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaptimeHour2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbCaptimeHour2.FormattingEnabled = True
        Me.cmbCaptimeHour2.Location = New System.Drawing.Point(182, 49)
        Me.cmbCaptimeHour2.Name = "cmbCaptimeHour2"
        Me.cmbCaptimeHour2.Size = New System.Drawing.Size(40, 21)
        Me.cmbCaptimeHour2.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.cmbCaptimeHour2, "The time when a daily profile starts")
        '
        'cmbCaptimeMinute2
        '
        Me.cmbCaptimeMinute2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaptimeMinute2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbCaptimeMinute2.FormattingEnabled = True
        Me.cmbCaptimeMinute2.Location = New System.Drawing.Point(236, 49)
        Me.cmbCaptimeMinute2.Name = "cmbCaptimeMinute2"
        Me.cmbCaptimeMinute2.Size = New System.Drawing.Size(40, 21)
        Me.cmbCaptimeMinute2.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.cmbCaptimeMinute2, "The time when a daily profile starts (enter manually if not listed)")
        '
        'cmbLpperiod2
        '
        Me.cmbLpperiod2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLpperiod2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbLpperiod2.FormattingEnabled = True
        Me.cmbLpperiod2.Location = New System.Drawing.Point(182, 19)
        Me.cmbLpperiod2.Name = "cmbLpperiod2"
        Me.cmbLpperiod2.Size = New System.Drawing.Size(49, 21)
        Me.cmbLpperiod2.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.cmbLpperiod2, "This is the time resolution for logging (enter manually if not listed)")
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DateTimePicker2.Location = New System.Drawing.Point(101, 54)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(156, 20)
        Me.DateTimePicker2.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.DateTimePicker2, "Date of the first SMS sent.")
        '
        'cmbSMSinterval2
        '
        Me.cmbSMSinterval2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSMSinterval2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbSMSinterval2.FormattingEnabled = True
        Me.cmbSMSinterval2.Location = New System.Drawing.Point(76, 23)
        Me.cmbSMSinterval2.Name = "cmbSMSinterval2"
        Me.cmbSMSinterval2.Size = New System.Drawing.Size(73, 21)
        Me.cmbSMSinterval2.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.cmbSMSinterval2, "Interval for sending SMS.")
        '
        'cmbHour2
        '
        Me.cmbHour2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHour2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbHour2.FormattingEnabled = True
        Me.cmbHour2.Location = New System.Drawing.Point(217, 23)
        Me.cmbHour2.Name = "cmbHour2"
        Me.cmbHour2.Size = New System.Drawing.Size(40, 21)
        Me.cmbHour2.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.cmbHour2, "Time of day for sending SMS - must be configured past daily profile start time!")
        '
        'cmbMinute2
        '
        Me.cmbMinute2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinute2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbMinute2.FormattingEnabled = True
        Me.cmbMinute2.Location = New System.Drawing.Point(271, 23)
        Me.cmbMinute2.Name = "cmbMinute2"
        Me.cmbMinute2.Size = New System.Drawing.Size(40, 21)
        Me.cmbMinute2.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.cmbMinute2, "Time of day for sending SMS - must be configured past daily profile start time! E" & _
                "nter manually if not listed.")
        '
        'txtIndexLo3
        '
        Me.txtIndexLo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndexLo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIndexLo3.ForeColor = System.Drawing.Color.Red
        Me.txtIndexLo3.Location = New System.Drawing.Point(263, 73)
        Me.txtIndexLo3.Name = "txtIndexLo3"
        Me.txtIndexLo3.Size = New System.Drawing.Size(42, 20)
        Me.txtIndexLo3.TabIndex = 55
        Me.txtIndexLo3.Text = "88888"
        Me.ToolTip1.SetToolTip(Me.txtIndexLo3, "Enter ALL digits as they appear on the meter dial (including preceding zeroes) bu" & _
                "t without the decimal point")
        '
        'txtSerial3
        '
        Me.txtSerial3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSerial3.Location = New System.Drawing.Point(176, 46)
        Me.txtSerial3.Name = "txtSerial3"
        Me.txtSerial3.Size = New System.Drawing.Size(129, 20)
        Me.txtSerial3.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.txtSerial3, "Serial number of the connected meter (16 chars, UNIQUE)")
        '
        'txtIndexHi3
        '
        Me.txtIndexHi3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndexHi3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIndexHi3.Location = New System.Drawing.Point(176, 73)
        Me.txtIndexHi3.Name = "txtIndexHi3"
        Me.txtIndexHi3.Size = New System.Drawing.Size(70, 20)
        Me.txtIndexHi3.TabIndex = 54
        Me.txtIndexHi3.Text = "888888888"
        Me.txtIndexHi3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtIndexHi3, "Enter ALL digits as they appear on the meter dial (including preceding zeroes) bu" & _
                "t without the decimal point")
        '
        'cmbUnit3
        '
        Me.cmbUnit3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbUnit3.FormattingEnabled = True
        Me.cmbUnit3.Location = New System.Drawing.Point(176, 111)
        Me.cmbUnit3.Name = "cmbUnit3"
        Me.cmbUnit3.Size = New System.Drawing.Size(65, 21)
        Me.cmbUnit3.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmbUnit3, "Quantity of measurement units per single pulse")
        '
        'cmbChObject3
        '
        Me.cmbChObject3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChObject3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbChObject3.FormattingEnabled = True
        Me.cmbChObject3.Location = New System.Drawing.Point(176, 139)
        Me.cmbChObject3.Name = "cmbChObject3"
        Me.cmbChObject3.Size = New System.Drawing.Size(94, 21)
        Me.cmbChObject3.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.cmbChObject3, "Choose type of energy source and the related unit")
        '
        'txtMeterName3
        '
        Me.txtMeterName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMeterName3.Location = New System.Drawing.Point(176, 19)
        Me.txtMeterName3.Name = "txtMeterName3"
        Me.txtMeterName3.Size = New System.Drawing.Size(129, 20)
        Me.txtMeterName3.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.txtMeterName3, "Descriptive meter name - recommended to use meter type e.g. BKG16A (max 8 charact" & _
                "ers)")
        '
        'cmbCaptimeHour3
        '
        Me.cmbCaptimeHour3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaptimeHour3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbCaptimeHour3.FormattingEnabled = True
        Me.cmbCaptimeHour3.Location = New System.Drawing.Point(182, 49)
        Me.cmbCaptimeHour3.Name = "cmbCaptimeHour3"
        Me.cmbCaptimeHour3.Size = New System.Drawing.Size(40, 21)
        Me.cmbCaptimeHour3.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.cmbCaptimeHour3, "The time when a daily profile starts")
        '
        'cmbCaptimeMinute3
        '
        Me.cmbCaptimeMinute3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaptimeMinute3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbCaptimeMinute3.FormattingEnabled = True
        Me.cmbCaptimeMinute3.Location = New System.Drawing.Point(236, 49)
        Me.cmbCaptimeMinute3.Name = "cmbCaptimeMinute3"
        Me.cmbCaptimeMinute3.Size = New System.Drawing.Size(40, 21)
        Me.cmbCaptimeMinute3.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.cmbCaptimeMinute3, "The time when a daily profile starts (enter manually if not listed)")
        '
        'cmbLpperiod3
        '
        Me.cmbLpperiod3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLpperiod3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbLpperiod3.FormattingEnabled = True
        Me.cmbLpperiod3.Location = New System.Drawing.Point(182, 19)
        Me.cmbLpperiod3.Name = "cmbLpperiod3"
        Me.cmbLpperiod3.Size = New System.Drawing.Size(49, 21)
        Me.cmbLpperiod3.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.cmbLpperiod3, "This is the time resolution for logging (enter manually if not listed)")
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DateTimePicker3.Location = New System.Drawing.Point(101, 54)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(156, 20)
        Me.DateTimePicker3.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.DateTimePicker3, "Date of the first SMS sent.")
        '
        'cmbSMSinterval3
        '
        Me.cmbSMSinterval3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSMSinterval3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbSMSinterval3.FormattingEnabled = True
        Me.cmbSMSinterval3.Location = New System.Drawing.Point(76, 23)
        Me.cmbSMSinterval3.Name = "cmbSMSinterval3"
        Me.cmbSMSinterval3.Size = New System.Drawing.Size(73, 21)
        Me.cmbSMSinterval3.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.cmbSMSinterval3, "Interval for sending SMS.")
        '
        'cmbHour3
        '
        Me.cmbHour3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHour3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbHour3.FormattingEnabled = True
        Me.cmbHour3.Location = New System.Drawing.Point(217, 23)
        Me.cmbHour3.Name = "cmbHour3"
        Me.cmbHour3.Size = New System.Drawing.Size(40, 21)
        Me.cmbHour3.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.cmbHour3, "Time of day for sending SMS - must be configured past daily profile start time!")
        '
        'cmbMinute3
        '
        Me.cmbMinute3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinute3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbMinute3.FormattingEnabled = True
        Me.cmbMinute3.Location = New System.Drawing.Point(271, 23)
        Me.cmbMinute3.Name = "cmbMinute3"
        Me.cmbMinute3.Size = New System.Drawing.Size(40, 21)
        Me.cmbMinute3.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.cmbMinute3, "Time of day for sending SMS - must be configured past daily profile start time! E" & _
                "nter manually if not listed.")
        '
        'txtIndexLo4
        '
        Me.txtIndexLo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndexLo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIndexLo4.ForeColor = System.Drawing.Color.Red
        Me.txtIndexLo4.Location = New System.Drawing.Point(263, 73)
        Me.txtIndexLo4.Name = "txtIndexLo4"
        Me.txtIndexLo4.Size = New System.Drawing.Size(42, 20)
        Me.txtIndexLo4.TabIndex = 55
        Me.txtIndexLo4.Text = "88888"
        Me.ToolTip1.SetToolTip(Me.txtIndexLo4, "Enter ALL digits as they appear on the meter dial (including preceding zeroes) bu" & _
                "t without the decimal point")
        '
        'txtSerial4
        '
        Me.txtSerial4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSerial4.Location = New System.Drawing.Point(176, 46)
        Me.txtSerial4.Name = "txtSerial4"
        Me.txtSerial4.Size = New System.Drawing.Size(129, 20)
        Me.txtSerial4.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.txtSerial4, "Serial number of the connected meter (16 chars, UNIQUE)")
        '
        'txtIndexHi4
        '
        Me.txtIndexHi4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndexHi4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtIndexHi4.Location = New System.Drawing.Point(176, 73)
        Me.txtIndexHi4.Name = "txtIndexHi4"
        Me.txtIndexHi4.Size = New System.Drawing.Size(70, 20)
        Me.txtIndexHi4.TabIndex = 54
        Me.txtIndexHi4.Text = "888888888"
        Me.txtIndexHi4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtIndexHi4, "Enter ALL digits as they appear on the meter dial (including preceding zeroes) bu" & _
                "t without the decimal point")
        '
        'cmbUnit4
        '
        Me.cmbUnit4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbUnit4.FormattingEnabled = True
        Me.cmbUnit4.Location = New System.Drawing.Point(176, 111)
        Me.cmbUnit4.Name = "cmbUnit4"
        Me.cmbUnit4.Size = New System.Drawing.Size(65, 21)
        Me.cmbUnit4.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmbUnit4, "Quantity of measurement units per single pulse")
        '
        'cmbChObject4
        '
        Me.cmbChObject4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChObject4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbChObject4.FormattingEnabled = True
        Me.cmbChObject4.Location = New System.Drawing.Point(176, 139)
        Me.cmbChObject4.Name = "cmbChObject4"
        Me.cmbChObject4.Size = New System.Drawing.Size(94, 21)
        Me.cmbChObject4.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.cmbChObject4, "Choose type of energy source and the related unit")
        '
        'txtMeterName4
        '
        Me.txtMeterName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMeterName4.Location = New System.Drawing.Point(176, 19)
        Me.txtMeterName4.Name = "txtMeterName4"
        Me.txtMeterName4.Size = New System.Drawing.Size(129, 20)
        Me.txtMeterName4.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.txtMeterName4, "Descriptive meter name - recommended to use meter type e.g. BKG16A (max 8 charact" & _
                "ers)")
        '
        'cmbCaptimeHour4
        '
        Me.cmbCaptimeHour4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaptimeHour4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbCaptimeHour4.FormattingEnabled = True
        Me.cmbCaptimeHour4.Location = New System.Drawing.Point(182, 49)
        Me.cmbCaptimeHour4.Name = "cmbCaptimeHour4"
        Me.cmbCaptimeHour4.Size = New System.Drawing.Size(40, 21)
        Me.cmbCaptimeHour4.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.cmbCaptimeHour4, "The time when a daily profile starts")
        '
        'cmbCaptimeMinute4
        '
        Me.cmbCaptimeMinute4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaptimeMinute4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbCaptimeMinute4.FormattingEnabled = True
        Me.cmbCaptimeMinute4.Location = New System.Drawing.Point(236, 49)
        Me.cmbCaptimeMinute4.Name = "cmbCaptimeMinute4"
        Me.cmbCaptimeMinute4.Size = New System.Drawing.Size(40, 21)
        Me.cmbCaptimeMinute4.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.cmbCaptimeMinute4, "The time when a daily profile starts (enter manually if not listed)")
        '
        'cmbLpperiod4
        '
        Me.cmbLpperiod4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLpperiod4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbLpperiod4.FormattingEnabled = True
        Me.cmbLpperiod4.Location = New System.Drawing.Point(182, 19)
        Me.cmbLpperiod4.Name = "cmbLpperiod4"
        Me.cmbLpperiod4.Size = New System.Drawing.Size(49, 21)
        Me.cmbLpperiod4.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.cmbLpperiod4, "This is the time resolution for logging (enter manually if not listed)")
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DateTimePicker4.Location = New System.Drawing.Point(101, 54)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(156, 20)
        Me.DateTimePicker4.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.DateTimePicker4, "Date of the first SMS sent.")
        '
        'cmbSMSinterval4
        '
        Me.cmbSMSinterval4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSMSinterval4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbSMSinterval4.FormattingEnabled = True
        Me.cmbSMSinterval4.Location = New System.Drawing.Point(76, 23)
        Me.cmbSMSinterval4.Name = "cmbSMSinterval4"
        Me.cmbSMSinterval4.Size = New System.Drawing.Size(73, 21)
        Me.cmbSMSinterval4.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.cmbSMSinterval4, "Interval for sending SMS.")
        '
        'cmbHour4
        '
        Me.cmbHour4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHour4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbHour4.FormattingEnabled = True
        Me.cmbHour4.Location = New System.Drawing.Point(217, 23)
        Me.cmbHour4.Name = "cmbHour4"
        Me.cmbHour4.Size = New System.Drawing.Size(40, 21)
        Me.cmbHour4.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.cmbHour4, "Time of day for sending SMS - must be configured past daily profile start time!")
        '
        'cmbMinute4
        '
        Me.cmbMinute4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinute4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbMinute4.FormattingEnabled = True
        Me.cmbMinute4.Location = New System.Drawing.Point(271, 23)
        Me.cmbMinute4.Name = "cmbMinute4"
        Me.cmbMinute4.Size = New System.Drawing.Size(40, 21)
        Me.cmbMinute4.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.cmbMinute4, "Time of day for sending SMS - must be configured past daily profile start time! E" & _
                "nter manually if not listed.")
        '
        'channelTabPage
        '
        Me.channelTabPage.Controls.Add(Me.TabPage1)
        Me.channelTabPage.Controls.Add(Me.TabPage2)
        Me.channelTabPage.Controls.Add(Me.TabPage3)
        Me.channelTabPage.Controls.Add(Me.TabPage4)
        Me.channelTabPage.Location = New System.Drawing.Point(7, 324)
        Me.channelTabPage.Name = "channelTabPage"
        Me.channelTabPage.SelectedIndex = 0
        Me.channelTabPage.Size = New System.Drawing.Size(338, 413)
        Me.channelTabPage.TabIndex = 74
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.Channel1)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(330, 387)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Channel 1"
        '
        'Channel1
        '
        Me.Channel1.AutoSize = True
        Me.Channel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Channel1.Location = New System.Drawing.Point(9, 6)
        Me.Channel1.Name = "Channel1"
        Me.Channel1.Size = New System.Drawing.Size(72, 17)
        Me.Channel1.TabIndex = 76
        Me.Channel1.Text = "Enabled"
        Me.Channel1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.Channel2)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(330, 387)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Channel 2"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtIndexLo2)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.lblUnits2)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.txtSerial2)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.txtIndexHi2)
        Me.GroupBox5.Controls.Add(Me.cmbUnit2)
        Me.GroupBox5.Controls.Add(Me.cmbChObject2)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.txtMeterName2)
        Me.GroupBox5.Enabled = False
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(317, 166)
        Me.GroupBox5.TabIndex = 50
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "STEP 3.2 - METER CONFIGURATION"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label25.Location = New System.Drawing.Point(248, 76)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 17)
        Me.Label25.TabIndex = 59
        Me.Label25.Text = ","
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(5, 89)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(149, 13)
        Me.Label29.TabIndex = 33
        Me.Label29.Text = "(Enter ALL meter's digits)"
        '
        'lblUnits2
        '
        Me.lblUnits2.AutoSize = True
        Me.lblUnits2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits2.Location = New System.Drawing.Point(248, 114)
        Me.lblUnits2.Name = "lblUnits2"
        Me.lblUnits2.Size = New System.Drawing.Size(22, 13)
        Me.lblUnits2.TabIndex = 32
        Me.lblUnits2.Text = "xxx"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label31.Location = New System.Drawing.Point(6, 73)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(36, 13)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Index:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(74, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Serial number:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label33.Location = New System.Drawing.Point(6, 114)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 13)
        Me.Label33.TabIndex = 10
        Me.Label33.Text = "1 impulse ="
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 142)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(99, 13)
        Me.Label34.TabIndex = 29
        Me.Label34.Text = "Measurement units:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 13)
        Me.Label35.TabIndex = 30
        Me.Label35.Text = "Name:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.cmbCaptimeHour2)
        Me.GroupBox6.Controls.Add(Me.cmbCaptimeMinute2)
        Me.GroupBox6.Controls.Add(Me.cmbLpperiod2)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Enabled = False
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 196)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(317, 78)
        Me.GroupBox6.TabIndex = 51
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "STEP 4.2 - LOGGING CONFIGURATION"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label36.Location = New System.Drawing.Point(282, 57)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(15, 13)
        Me.Label36.TabIndex = 70
        Me.Label36.Text = ".""" 
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label37.Location = New System.Drawing.Point(237, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 39
        Me.Label37.Text = "minutes"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label38.Location = New System.Drawing.Point(12, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(112, 13)
        Me.Label38.TabIndex = 34
        Me.Label38.Text = """Log meter data every"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label39.Location = New System.Drawing.Point(12, 52)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(142, 13)
        Me.Label39.TabIndex = 32
        Me.Label39.Text = "starting daily profile at (h:min)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label40.Location = New System.Drawing.Point(224, 53)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(10, 13)
        Me.Label40.TabIndex = 37
        Me.Label40.Text = ":"
        '
        'Channel2
        '
        Me.Channel2.AutoSize = True
        Me.Channel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Channel2.Location = New System.Drawing.Point(9, 6)
        Me.Channel2.Name = "Channel2"
        Me.Channel2.Size = New System.Drawing.Size(72, 17)
        Me.Channel2.TabIndex = 77
        Me.Channel2.Text = "Enabled"
        Me.Channel2.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox7.Controls.Add(Me.Label42)
        Me.GroupBox7.Controls.Add(Me.Label43)
        Me.GroupBox7.Controls.Add(Me.cmbSMSinterval2)
        Me.GroupBox7.Controls.Add(Me.Label44)
        Me.GroupBox7.Controls.Add(Me.cmbHour2)
        Me.GroupBox7.Controls.Add(Me.cmbMinute2)
        Me.GroupBox7.Controls.Add(Me.Label45)
        Me.GroupBox7.Enabled = False
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 280)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(317, 88)
        Me.GroupBox7.TabIndex = 52
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "STEP 5.2 - SMS CONFIGURATION"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label41.Location = New System.Drawing.Point(259, 60)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(15, 13)
        Me.Label41.TabIndex = 69
        Me.Label41.Text = ".""" 
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label42.Location = New System.Drawing.Point(12, 57)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(64, 13)
        Me.Label42.TabIndex = 47
        Me.Label42.Text = "starting from"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label43.Location = New System.Drawing.Point(161, 26)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(50, 13)
        Me.Label43.TabIndex = 46
        Me.Label43.Text = "at (h:min)"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label44.Location = New System.Drawing.Point(12, 26)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(63, 13)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = """Send SMS"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label45.Location = New System.Drawing.Point(259, 27)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(10, 13)
        Me.Label45.TabIndex = 23
        Me.Label45.Text = ":"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Controls.Add(Me.Channel3)
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(330, 387)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Channel 3"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label53)
        Me.GroupBox9.Controls.Add(Me.Label54)
        Me.GroupBox9.Controls.Add(Me.Label55)
        Me.GroupBox9.Controls.Add(Me.Label56)
        Me.GroupBox9.Controls.Add(Me.cmbCaptimeHour3)
        Me.GroupBox9.Controls.Add(Me.cmbCaptimeMinute3)
        Me.GroupBox9.Controls.Add(Me.cmbLpperiod3)
        Me.GroupBox9.Controls.Add(Me.Label57)
        Me.GroupBox9.Enabled = False
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(6, 196)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(317, 78)
        Me.GroupBox9.TabIndex = 53
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "STEP 4.3 - LOGGING CONFIGURATION"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label53.Location = New System.Drawing.Point(282, 57)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(15, 13)
        Me.Label53.TabIndex = 70
        Me.Label53.Text = ".""" 
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label54.Location = New System.Drawing.Point(237, 22)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(43, 13)
        Me.Label54.TabIndex = 39
        Me.Label54.Text = "minutes"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label55.Location = New System.Drawing.Point(12, 22)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(112, 13)
        Me.Label55.TabIndex = 34
        Me.Label55.Text = """Log meter data every"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label56.Location = New System.Drawing.Point(12, 52)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(142, 13)
        Me.Label56.TabIndex = 32
        Me.Label56.Text = "starting daily profile at (h:min)"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label57.Location = New System.Drawing.Point(224, 53)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(10, 13)
        Me.Label57.TabIndex = 37
        Me.Label57.Text = ":"
        '
        'Channel3
        '
        Me.Channel3.AutoSize = True
        Me.Channel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Channel3.Location = New System.Drawing.Point(9, 6)
        Me.Channel3.Name = "Channel3"
        Me.Channel3.Size = New System.Drawing.Size(72, 17)
        Me.Channel3.TabIndex = 78
        Me.Channel3.Text = "Enabled"
        Me.Channel3.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label58)
        Me.GroupBox10.Controls.Add(Me.DateTimePicker3)
        Me.GroupBox10.Controls.Add(Me.Label59)
        Me.GroupBox10.Controls.Add(Me.Label60)
        Me.GroupBox10.Controls.Add(Me.cmbSMSinterval3)
        Me.GroupBox10.Controls.Add(Me.Label61)
        Me.GroupBox10.Controls.Add(Me.cmbHour3)
        Me.GroupBox10.Controls.Add(Me.cmbMinute3)
        Me.GroupBox10.Controls.Add(Me.Label62)
        Me.GroupBox10.Enabled = False
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(6, 280)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(317, 88)
        Me.GroupBox10.TabIndex = 54
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "STEP 5.3 - SMS CONFIGURATION"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label58.Location = New System.Drawing.Point(259, 60)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(15, 13)
        Me.Label58.TabIndex = 69
        Me.Label58.Text = ".""" 
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label59.Location = New System.Drawing.Point(12, 57)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(64, 13)
        Me.Label59.TabIndex = 47
        Me.Label59.Text = "starting from"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label60.Location = New System.Drawing.Point(161, 26)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(50, 13)
        Me.Label60.TabIndex = 46
        Me.Label60.Text = "at (h:min)"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label61.Location = New System.Drawing.Point(12, 26)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(63, 13)
        Me.Label61.TabIndex = 20
        Me.Label61.Text = """Send SMS"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label62.Location = New System.Drawing.Point(259, 27)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(10, 13)
        Me.Label62.TabIndex = 23
        Me.Label62.Text = ":"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtIndexLo3)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.lblUnits3)
        Me.GroupBox8.Controls.Add(Me.Label48)
        Me.GroupBox8.Controls.Add(Me.Label49)
        Me.GroupBox8.Controls.Add(Me.txtSerial3)
        Me.GroupBox8.Controls.Add(Me.Label50)
        Me.GroupBox8.Controls.Add(Me.txtIndexHi3)
        Me.GroupBox8.Controls.Add(Me.cmbUnit3)
        Me.GroupBox8.Controls.Add(Me.cmbChObject3)
        Me.GroupBox8.Controls.Add(Me.Label51)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Controls.Add(Me.txtMeterName3)
        Me.GroupBox8.Enabled = False
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(6, 24)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(317, 166)
        Me.GroupBox8.TabIndex = 51
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "STEP 3.3 - METER CONFIGURATION"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.Location = New System.Drawing.Point(248, 76)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 17)
        Me.Label30.TabIndex = 59
        Me.Label30.Text = ","
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Red
        Me.Label46.Location = New System.Drawing.Point(5, 89)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(149, 13)
        Me.Label46.TabIndex = 33
        Me.Label46.Text = "(Enter ALL meter's digits)"
        '
        'lblUnits3
        '
        Me.lblUnits3.AutoSize = True
        Me.lblUnits3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits3.Location = New System.Drawing.Point(248, 114)
        Me.lblUnits3.Name = "lblUnits3"
        Me.lblUnits3.Size = New System.Drawing.Size(22, 13)
        Me.lblUnits3.TabIndex = 32
        Me.lblUnits3.Text = "xxx"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label48.Location = New System.Drawing.Point(6, 73)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(36, 13)
        Me.Label48.TabIndex = 12
        Me.Label48.Text = "Index:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label49.Location = New System.Drawing.Point(6, 49)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(74, 13)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "Serial number:"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label50.Location = New System.Drawing.Point(6, 114)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(60, 13)
        Me.Label50.TabIndex = 10
        Me.Label50.Text = "1 impulse ="
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label51.Location = New System.Drawing.Point(6, 142)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(99, 13)
        Me.Label51.TabIndex = 29
        Me.Label51.Text = "Measurement units:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label52.Location = New System.Drawing.Point(6, 22)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(38, 13)
        Me.Label52.TabIndex = 30
        Me.Label52.Text = "Name:"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Controls.Add(Me.Channel4)
        Me.TabPage4.Controls.Add(Me.GroupBox12)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(330, 387)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Channel 4"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtIndexLo4)
        Me.GroupBox11.Controls.Add(Me.Label63)
        Me.GroupBox11.Controls.Add(Me.Label64)
        Me.GroupBox11.Controls.Add(Me.lblUnits4)
        Me.GroupBox11.Controls.Add(Me.Label66)
        Me.GroupBox11.Controls.Add(Me.Label67)
        Me.GroupBox11.Controls.Add(Me.txtSerial4)
        Me.GroupBox11.Controls.Add(Me.Label68)
        Me.GroupBox11.Controls.Add(Me.txtIndexHi4)
        Me.GroupBox11.Controls.Add(Me.cmbUnit4)
        Me.GroupBox11.Controls.Add(Me.cmbChObject4)
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.Label70)
        Me.GroupBox11.Controls.Add(Me.txtMeterName4)
        Me.GroupBox11.Enabled = False
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(6, 24)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(317, 166)
        Me.GroupBox11.TabIndex = 53
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "STEP 3.4 - METER CONFIGURATION"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label63.Location = New System.Drawing.Point(248, 76)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(13, 17)
        Me.Label63.TabIndex = 59
        Me.Label63.Text = ","
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Red
        Me.Label64.Location = New System.Drawing.Point(5, 89)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(149, 13)
        Me.Label64.TabIndex = 33
        Me.Label64.Text = "(Enter ALL meter's digits)"
        '
        'lblUnits4
        '
        Me.lblUnits4.AutoSize = True
        Me.lblUnits4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits4.Location = New System.Drawing.Point(248, 114)
        Me.lblUnits4.Name = "lblUnits4"
        Me.lblUnits4.Size = New System.Drawing.Size(22, 13)
        Me.lblUnits4.TabIndex = 32
        Me.lblUnits4.Text = "xxx"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label66.Location = New System.Drawing.Point(6, 73)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(36, 13)
        Me.Label66.TabIndex = 12
        Me.Label66.Text = "Index:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label67.Location = New System.Drawing.Point(6, 49)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(74, 13)
        Me.Label67.TabIndex = 4
        Me.Label67.Text = "Serial number:"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label68.Location = New System.Drawing.Point(6, 114)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(60, 13)
        Me.Label68.TabIndex = 10
        Me.Label68.Text = "1 impulse ="
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label69.Location = New System.Drawing.Point(6, 142)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(99, 13)
        Me.Label69.TabIndex = 29
        Me.Label69.Text = "Measurement units:"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label70.Location = New System.Drawing.Point(6, 22)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(38, 13)
        Me.Label70.TabIndex = 30
        Me.Label70.Text = "Name:"
        '
        'Channel4
        '
        Me.Channel4.AutoSize = True
        Me.Channel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Channel4.Location = New System.Drawing.Point(9, 6)
        Me.Channel4.Name = "Channel4"
        Me.Channel4.Size = New System.Drawing.Size(72, 17)
        Me.Channel4.TabIndex = 79
        Me.Channel4.Text = "Enabled"
        Me.Channel4.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label71)
        Me.GroupBox12.Controls.Add(Me.Label72)
        Me.GroupBox12.Controls.Add(Me.Label73)
        Me.GroupBox12.Controls.Add(Me.Label74)
        Me.GroupBox12.Controls.Add(Me.cmbCaptimeHour4)
        Me.GroupBox12.Controls.Add(Me.cmbCaptimeMinute4)
        Me.GroupBox12.Controls.Add(Me.cmbLpperiod4)
        Me.GroupBox12.Controls.Add(Me.Label75)
        Me.GroupBox12.Enabled = False
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(6, 196)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(317, 78)
        Me.GroupBox12.TabIndex = 54
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "STEP 4.4 - LOGGING CONFIGURATION"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label71.Location = New System.Drawing.Point(282, 57)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(15, 13)
        Me.Label71.TabIndex = 70
        Me.Label71.Text = ".""" 
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label72.Location = New System.Drawing.Point(237, 22)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(43, 13)
        Me.Label72.TabIndex = 39
        Me.Label72.Text = "minutes"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label73.Location = New System.Drawing.Point(12, 22)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(112, 13)
        Me.Label73.TabIndex = 34
        Me.Label73.Text = """Log meter data every"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label74.Location = New System.Drawing.Point(12, 52)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(142, 13)
        Me.Label74.TabIndex = 32
        Me.Label74.Text = "starting daily profile at (h:min)"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label75.Location = New System.Drawing.Point(224, 53)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(10, 13)
        Me.Label75.TabIndex = 37
        Me.Label75.Text = ":"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label76)
        Me.GroupBox13.Controls.Add(Me.DateTimePicker4)
        Me.GroupBox13.Controls.Add(Me.Label77)
        Me.GroupBox13.Controls.Add(Me.Label78)
        Me.GroupBox13.Controls.Add(Me.cmbSMSinterval4)
        Me.GroupBox13.Controls.Add(Me.Label79)
        Me.GroupBox13.Controls.Add(Me.cmbHour4)
        Me.GroupBox13.Controls.Add(Me.cmbMinute4)
        Me.GroupBox13.Controls.Add(Me.Label80)
        Me.GroupBox13.Enabled = False
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(6, 280)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(317, 88)
        Me.GroupBox13.TabIndex = 55
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "STEP 5.4 - SMS CONFIGURATION"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label76.Location = New System.Drawing.Point(259, 60)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(15, 13)
        Me.Label76.TabIndex = 69
        Me.Label76.Text = ".""" 
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label77.Location = New System.Drawing.Point(12, 57)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(64, 13)
        Me.Label77.TabIndex = 47
        Me.Label77.Text = "starting from"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label78.Location = New System.Drawing.Point(161, 26)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(50, 13)
        Me.Label78.TabIndex = 46
        Me.Label78.Text = "at (h:min)"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label79.Location = New System.Drawing.Point(12, 26)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(63, 13)
        Me.Label79.TabIndex = 20
        Me.Label79.Text = """Send SMS"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label80.Location = New System.Drawing.Point(259, 27)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(10, 13)
        Me.Label80.TabIndex = 23
        Me.Label80.Text = ":"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 308)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(275, 13)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "STEP 3: Configure at least one logger channel:"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label1)
        Me.GroupBox14.Controls.Add(Me.ComFlag)
        Me.GroupBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(7, 15)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(207, 81)
        Me.GroupBox14.TabIndex = 80
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "STEP 1 - COM and CHANNEL(s)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "COM port:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(686, 771)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.channelTabPage)
        Me.Controls.Add(Me.btnGSM)
        Me.Controls.Add(Me.btnPath)
        Me.Controls.Add(Me.txtRepo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.btnSaveJob)
        Me.Controls.Add(Me.btnLoadJob)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDump)
        Me.Controls.Add(Me.btnInstall)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "X4Installer v1.22d"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.channelTabPage.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
