Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.SensorData = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PressureUnits = New System.Windows.Forms.ComboBox()
        Me.TempUnits = New System.Windows.Forms.ComboBox()
        Me.PressureLabel = New System.Windows.Forms.Label()
        Me.TempBlueLabel = New System.Windows.Forms.Label()
        Me.FamilyCmboBox = New System.Windows.Forms.ComboBox()
        Me.comportselect = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.ManualStop = New System.Windows.Forms.RadioButton()
        Me.FileName = New System.Windows.Forms.Label()
        Me.TimeStop = New System.Windows.Forms.RadioButton()
        Me.MinutesStop = New System.Windows.Forms.RadioButton()
        Me.SamplesStop = New System.Windows.Forms.RadioButton()
        Me.ArchiveTime = New System.Windows.Forms.RadioButton()
        Me.ArchiveEachSample = New System.Windows.Forms.RadioButton()
        Me.UpdateInterval = New System.Windows.Forms.NumericUpDown()
        Me.saveDateName = New System.Windows.Forms.Button()
        Me.AddressDropDn = New System.Windows.Forms.ComboBox()
        Me.multRead = New System.Windows.Forms.RadioButton()
        Me.singleRead = New System.Windows.Forms.RadioButton()
        Me.chart = New System.Windows.Forms.Button()
        Me.ScrollGraph = New System.Windows.Forms.Button()
        Me.AvgSamplesCheckBox = New System.Windows.Forms.CheckBox()
        Me.AverageSamplesTxt = New System.Windows.Forms.NumericUpDown()
        Me.DemoBTN = New System.Windows.Forms.Button()
        Me.ReadTypeBox = New System.Windows.Forms.ComboBox()
        Me.AvgBox = New System.Windows.Forms.Panel()
        Me.HelpBtn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DateUpDn = New System.Windows.Forms.DateTimePicker()
        Me.TimeUpDn = New System.Windows.Forms.DateTimePicker()
        Me.MinutesUpDn = New System.Windows.Forms.NumericUpDown()
        Me.SamplesUpDn = New System.Windows.Forms.NumericUpDown()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.updateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WriteTimer = New System.Windows.Forms.Timer(Me.components)
        Me.updateScreen = New System.Windows.Forms.Timer(Me.components)
        Me.TareButton = New System.Windows.Forms.Button()
        Me.RecWindowHide = New System.Windows.Forms.Button()
        Me.onTopCheck = New System.Windows.Forms.CheckBox()
        Me.StopBtn = New System.Windows.Forms.Label()
        Me.RecordBtn = New System.Windows.Forms.Label()
        Me.SaveBox = New System.Windows.Forms.GroupBox()
        Me.SensorData.SuspendLayout()
        CType(Me.UpdateInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AverageSamplesTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AvgBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.MinutesUpDn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SamplesUpDn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SensorData
        '
        Me.SensorData.BackColor = System.Drawing.SystemColors.Window
        Me.SensorData.Controls.Add(Me.Label7)
        Me.SensorData.Controls.Add(Me.Label6)
        Me.SensorData.Controls.Add(Me.PressureUnits)
        Me.SensorData.Controls.Add(Me.TempUnits)
        Me.SensorData.Controls.Add(Me.PressureLabel)
        Me.SensorData.Controls.Add(Me.TempBlueLabel)
        Me.SensorData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorData.Location = New System.Drawing.Point(11, 45)
        Me.SensorData.Margin = New System.Windows.Forms.Padding(4)
        Me.SensorData.Name = "SensorData"
        Me.SensorData.Padding = New System.Windows.Forms.Padding(4)
        Me.SensorData.Size = New System.Drawing.Size(476, 178)
        Me.SensorData.TabIndex = 4
        Me.SensorData.TabStop = False
        Me.SensorData.Text = "Sensor Data"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(75, 19)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Temperature"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(335, 19)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Pressure"
        '
        'PressureUnits
        '
        Me.PressureUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PressureUnits.FormattingEnabled = True
        Me.PressureUnits.Location = New System.Drawing.Point(245, 149)
        Me.PressureUnits.Margin = New System.Windows.Forms.Padding(4)
        Me.PressureUnits.Name = "PressureUnits"
        Me.PressureUnits.Size = New System.Drawing.Size(215, 21)
        Me.PressureUnits.TabIndex = 7
        '
        'TempUnits
        '
        Me.TempUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TempUnits.FormattingEnabled = True
        Me.TempUnits.Location = New System.Drawing.Point(9, 149)
        Me.TempUnits.Margin = New System.Windows.Forms.Padding(4)
        Me.TempUnits.Name = "TempUnits"
        Me.TempUnits.Size = New System.Drawing.Size(200, 21)
        Me.TempUnits.TabIndex = 6
        '
        'PressureLabel
        '
        Me.PressureLabel.AutoEllipsis = True
        Me.PressureLabel.BackColor = System.Drawing.Color.DarkBlue
        Me.PressureLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PressureLabel.Enabled = False
        Me.PressureLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.PressureLabel.Location = New System.Drawing.Point(245, 41)
        Me.PressureLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PressureLabel.Name = "PressureLabel"
        Me.PressureLabel.Size = New System.Drawing.Size(215, 101)
        Me.PressureLabel.TabIndex = 5
        Me.PressureLabel.Text = "0xFFFFFF"
        Me.PressureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TempBlueLabel
        '
        Me.TempBlueLabel.BackColor = System.Drawing.Color.DarkBlue
        Me.TempBlueLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TempBlueLabel.Enabled = False
        Me.TempBlueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempBlueLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TempBlueLabel.Location = New System.Drawing.Point(8, 41)
        Me.TempBlueLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TempBlueLabel.Name = "TempBlueLabel"
        Me.TempBlueLabel.Size = New System.Drawing.Size(201, 101)
        Me.TempBlueLabel.TabIndex = 4
        Me.TempBlueLabel.Text = "000.0°F"
        Me.TempBlueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FamilyCmboBox
        '
        Me.FamilyCmboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FamilyCmboBox.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.FamilyCmboBox.FormattingEnabled = True
        Me.FamilyCmboBox.Location = New System.Drawing.Point(279, 16)
        Me.FamilyCmboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FamilyCmboBox.Name = "FamilyCmboBox"
        Me.FamilyCmboBox.Size = New System.Drawing.Size(205, 21)
        Me.FamilyCmboBox.TabIndex = 5
        Me.ToolTips.SetToolTip(Me.FamilyCmboBox, "Choose the part number for the unit on the Eval Board")
        '
        'comportselect
        '
        Me.comportselect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comportselect.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.comportselect.FormattingEnabled = True
        Me.comportselect.Location = New System.Drawing.Point(29, 16)
        Me.comportselect.Margin = New System.Windows.Forms.Padding(4)
        Me.comportselect.Name = "comportselect"
        Me.comportselect.Size = New System.Drawing.Size(204, 21)
        Me.comportselect.Sorted = True
        Me.comportselect.TabIndex = 24
        Me.ToolTips.SetToolTip(Me.comportselect, "Choose the communications port to communicate with the EVAL PCB")
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(11, 243)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 53)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Start Reading"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(119, 248)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Sample Rate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(194, 270)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "ms"
        '
        'SaveFile
        '
        Me.SaveFile.DefaultExt = "csv"
        '
        'ManualStop
        '
        Me.ManualStop.AutoSize = True
        Me.ManualStop.Location = New System.Drawing.Point(4, 121)
        Me.ManualStop.Margin = New System.Windows.Forms.Padding(4)
        Me.ManualStop.Name = "ManualStop"
        Me.ManualStop.Size = New System.Drawing.Size(91, 17)
        Me.ManualStop.TabIndex = 49
        Me.ManualStop.TabStop = True
        Me.ManualStop.Text = "Manual Stop"
        Me.ToolTips.SetToolTip(Me.ManualStop, "Records data until the user stops revording")
        Me.ManualStop.UseVisualStyleBackColor = True
        '
        'FileName
        '
        Me.FileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FileName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FileName.Location = New System.Drawing.Point(126, 164)
        Me.FileName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FileName.Name = "FileName"
        Me.FileName.Size = New System.Drawing.Size(348, 20)
        Me.FileName.TabIndex = 47
        Me.FileName.Text = "!"
        Me.FileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTips.SetToolTip(Me.FileName, "Specify where the data will be saved by depressing ""File Output""")
        '
        'TimeStop
        '
        Me.TimeStop.AutoSize = True
        Me.TimeStop.Location = New System.Drawing.Point(4, 86)
        Me.TimeStop.Margin = New System.Windows.Forms.Padding(4)
        Me.TimeStop.Name = "TimeStop"
        Me.TimeStop.Size = New System.Drawing.Size(133, 17)
        Me.TimeStop.TabIndex = 40
        Me.TimeStop.TabStop = True
        Me.TimeStop.Text = "Stop Recording After"
        Me.ToolTips.SetToolTip(Me.TimeStop, "Stops recording when the computers date and time are after the given time")
        Me.TimeStop.UseVisualStyleBackColor = True
        '
        'MinutesStop
        '
        Me.MinutesStop.AutoSize = True
        Me.MinutesStop.Location = New System.Drawing.Point(4, 51)
        Me.MinutesStop.Margin = New System.Windows.Forms.Padding(4)
        Me.MinutesStop.Name = "MinutesStop"
        Me.MinutesStop.Size = New System.Drawing.Size(264, 17)
        Me.MinutesStop.TabIndex = 39
        Me.MinutesStop.TabStop = True
        Me.MinutesStop.Text = "Stop Recording After                              minutes"
        Me.ToolTips.SetToolTip(Me.MinutesStop, "Records for a given amount of time in minutes and stops recording                           " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                     ")
        Me.MinutesStop.UseVisualStyleBackColor = True
        '
        'SamplesStop
        '
        Me.SamplesStop.AutoSize = True
        Me.SamplesStop.Location = New System.Drawing.Point(4, 16)
        Me.SamplesStop.Margin = New System.Windows.Forms.Padding(4)
        Me.SamplesStop.Name = "SamplesStop"
        Me.SamplesStop.Size = New System.Drawing.Size(264, 17)
        Me.SamplesStop.TabIndex = 38
        Me.SamplesStop.TabStop = True
        Me.SamplesStop.Text = "Stop Recording After                              samples"
        Me.ToolTips.SetToolTip(Me.SamplesStop, "Records a given amount of samples and stops recording")
        Me.SamplesStop.UseVisualStyleBackColor = True
        '
        'ArchiveTime
        '
        Me.ArchiveTime.AutoSize = True
        Me.ArchiveTime.Location = New System.Drawing.Point(4, 63)
        Me.ArchiveTime.Margin = New System.Windows.Forms.Padding(4)
        Me.ArchiveTime.Name = "ArchiveTime"
        Me.ArchiveTime.Size = New System.Drawing.Size(96, 17)
        Me.ArchiveTime.TabIndex = 11
        Me.ArchiveTime.TabStop = True
        Me.ArchiveTime.Text = "Record Every :"
        Me.ToolTips.SetToolTip(Me.ArchiveTime, "Records latest reading after the timer has expired")
        Me.ArchiveTime.UseVisualStyleBackColor = True
        '
        'ArchiveEachSample
        '
        Me.ArchiveEachSample.AutoSize = True
        Me.ArchiveEachSample.Location = New System.Drawing.Point(4, 19)
        Me.ArchiveEachSample.Margin = New System.Windows.Forms.Padding(4)
        Me.ArchiveEachSample.Name = "ArchiveEachSample"
        Me.ArchiveEachSample.Size = New System.Drawing.Size(130, 17)
        Me.ArchiveEachSample.TabIndex = 10
        Me.ArchiveEachSample.TabStop = True
        Me.ArchiveEachSample.Text = "Record Every Sample"
        Me.ToolTips.SetToolTip(Me.ArchiveEachSample, "Records every sample at the current sample rate")
        Me.ArchiveEachSample.UseVisualStyleBackColor = True
        '
        'UpdateInterval
        '
        Me.UpdateInterval.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateInterval.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpdateInterval.Location = New System.Drawing.Point(119, 267)
        Me.UpdateInterval.Margin = New System.Windows.Forms.Padding(2)
        Me.UpdateInterval.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UpdateInterval.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.UpdateInterval.Name = "UpdateInterval"
        Me.UpdateInterval.Size = New System.Drawing.Size(69, 23)
        Me.UpdateInterval.TabIndex = 31
        Me.UpdateInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTips.SetToolTip(Me.UpdateInterval, "The rate at which samples are taken. ")
        Me.UpdateInterval.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'saveDateName
        '
        Me.saveDateName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveDateName.Location = New System.Drawing.Point(5, 164)
        Me.saveDateName.Margin = New System.Windows.Forms.Padding(4)
        Me.saveDateName.Name = "saveDateName"
        Me.saveDateName.Size = New System.Drawing.Size(113, 20)
        Me.saveDateName.TabIndex = 48
        Me.saveDateName.Text = "File Output"
        Me.ToolTips.SetToolTip(Me.saveDateName, "Changes where archive files are stored and the name of the archive file.")
        Me.saveDateName.UseVisualStyleBackColor = True
        '
        'AddressDropDn
        '
        Me.AddressDropDn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AddressDropDn.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressDropDn.FormattingEnabled = True
        Me.AddressDropDn.Location = New System.Drawing.Point(240, 241)
        Me.AddressDropDn.Margin = New System.Windows.Forms.Padding(4)
        Me.AddressDropDn.Name = "AddressDropDn"
        Me.AddressDropDn.Size = New System.Drawing.Size(123, 21)
        Me.AddressDropDn.TabIndex = 38
        Me.ToolTips.SetToolTip(Me.AddressDropDn, "Displays what address has been chosen to communicate with the EVAL board")
        '
        'multRead
        '
        Me.multRead.AutoSize = True
        Me.multRead.Location = New System.Drawing.Point(5, 31)
        Me.multRead.Margin = New System.Windows.Forms.Padding(4)
        Me.multRead.Name = "multRead"
        Me.multRead.Size = New System.Drawing.Size(102, 17)
        Me.multRead.TabIndex = 42
        Me.multRead.TabStop = True
        Me.multRead.Text = "Multiple Reads"
        Me.ToolTips.SetToolTip(Me.multRead, "Specifies if the ""Start Recording"" button takes 1 sample or multiple samples")
        Me.multRead.UseVisualStyleBackColor = True
        '
        'singleRead
        '
        Me.singleRead.AutoSize = True
        Me.singleRead.Location = New System.Drawing.Point(5, 4)
        Me.singleRead.Margin = New System.Windows.Forms.Padding(4)
        Me.singleRead.Name = "singleRead"
        Me.singleRead.Size = New System.Drawing.Size(86, 17)
        Me.singleRead.TabIndex = 41
        Me.singleRead.TabStop = True
        Me.singleRead.Text = "Single Read"
        Me.ToolTips.SetToolTip(Me.singleRead, "Specifies if the ""Start Recording"" button takes 1 sample or multiple samples")
        Me.singleRead.UseVisualStyleBackColor = True
        '
        'chart
        '
        Me.chart.Enabled = False
        Me.chart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.chart.Location = New System.Drawing.Point(369, 273)
        Me.chart.Margin = New System.Windows.Forms.Padding(4)
        Me.chart.Name = "chart"
        Me.chart.Size = New System.Drawing.Size(109, 26)
        Me.chart.TabIndex = 40
        Me.chart.Text = "Bar Graph"
        Me.ToolTips.SetToolTip(Me.chart, "Opens and Closes  bar graph display")
        Me.chart.UseVisualStyleBackColor = True
        Me.chart.Visible = False
        '
        'ScrollGraph
        '
        Me.ScrollGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ScrollGraph.Location = New System.Drawing.Point(369, 305)
        Me.ScrollGraph.Margin = New System.Windows.Forms.Padding(4)
        Me.ScrollGraph.Name = "ScrollGraph"
        Me.ScrollGraph.Size = New System.Drawing.Size(109, 26)
        Me.ScrollGraph.TabIndex = 41
        Me.ScrollGraph.Text = "Line Graph"
        Me.ToolTips.SetToolTip(Me.ScrollGraph, "Opens and Closes Line Graph Display")
        Me.ScrollGraph.UseVisualStyleBackColor = True
        '
        'AvgSamplesCheckBox
        '
        Me.AvgSamplesCheckBox.AutoSize = True
        Me.AvgSamplesCheckBox.Location = New System.Drawing.Point(8, 4)
        Me.AvgSamplesCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.AvgSamplesCheckBox.Name = "AvgSamplesCheckBox"
        Me.AvgSamplesCheckBox.Size = New System.Drawing.Size(112, 17)
        Me.AvgSamplesCheckBox.TabIndex = 0
        Me.AvgSamplesCheckBox.Text = "Average Samples"
        Me.ToolTips.SetToolTip(Me.AvgSamplesCheckBox, "Averages values for the Line and Bar graphs.  It also averages the pressure displ" &
        "ay except when displaying Raw(decimal)  or raw(Hex) values")
        Me.AvgSamplesCheckBox.UseVisualStyleBackColor = True
        '
        'AverageSamplesTxt
        '
        Me.AverageSamplesTxt.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AverageSamplesTxt.Location = New System.Drawing.Point(21, 23)
        Me.AverageSamplesTxt.Margin = New System.Windows.Forms.Padding(4)
        Me.AverageSamplesTxt.Maximum = New Decimal(New Integer() {999990, 0, 0, 0})
        Me.AverageSamplesTxt.Name = "AverageSamplesTxt"
        Me.AverageSamplesTxt.Size = New System.Drawing.Size(87, 22)
        Me.AverageSamplesTxt.TabIndex = 45
        Me.AverageSamplesTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTips.SetToolTip(Me.AverageSamplesTxt, "The rate at which samples are taken. ")
        Me.AverageSamplesTxt.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'DemoBTN
        '
        Me.DemoBTN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.DemoBTN.Location = New System.Drawing.Point(368, 338)
        Me.DemoBTN.Margin = New System.Windows.Forms.Padding(4)
        Me.DemoBTN.Name = "DemoBTN"
        Me.DemoBTN.Size = New System.Drawing.Size(109, 26)
        Me.DemoBTN.TabIndex = 47
        Me.DemoBTN.Text = "Demo Mode"
        Me.ToolTips.SetToolTip(Me.DemoBTN, "Opens and Closes Line Graph Display")
        Me.DemoBTN.UseVisualStyleBackColor = True
        '
        'ReadTypeBox
        '
        Me.ReadTypeBox.AutoCompleteCustomSource.AddRange(New String() {"Two Byte Read", "Three Byte Read", "Four Byte Read"})
        Me.ReadTypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReadTypeBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadTypeBox.FormattingEnabled = True
        Me.ReadTypeBox.Items.AddRange(New Object() {"Two Byte Read", "Three Byte Read", "Four Byte Read"})
        Me.ReadTypeBox.Location = New System.Drawing.Point(120, 122)
        Me.ReadTypeBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ReadTypeBox.Name = "ReadTypeBox"
        Me.ReadTypeBox.Size = New System.Drawing.Size(160, 21)
        Me.ReadTypeBox.TabIndex = 30
        Me.ToolTips.SetToolTip(Me.ReadTypeBox, "Two Byte Read - Return 14 Bits of Pressure" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Three Byte Read - Returns 14 Bits of Pressure and 8 MSB of Tem" &
        "perature" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Four Byte Read - Returns 14 Bits of Pressure and 10 bits of Temperature")
        Me.ReadTypeBox.Visible = False
        '
        'AvgBox
        '
        Me.AvgBox.Controls.Add(Me.AverageSamplesTxt)
        Me.AvgBox.Controls.Add(Me.AvgSamplesCheckBox)
        Me.AvgBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgBox.Location = New System.Drawing.Point(227, 308)
        Me.AvgBox.Margin = New System.Windows.Forms.Padding(4)
        Me.AvgBox.Name = "AvgBox"
        Me.AvgBox.Size = New System.Drawing.Size(124, 56)
        Me.AvgBox.TabIndex = 43
        '
        'HelpBtn
        '
        Me.HelpBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.HelpBtn.Location = New System.Drawing.Point(369, 243)
        Me.HelpBtn.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpBtn.Name = "HelpBtn"
        Me.HelpBtn.Size = New System.Drawing.Size(109, 26)
        Me.HelpBtn.TabIndex = 33
        Me.HelpBtn.Text = "FAQ / EULA"
        Me.HelpBtn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ManualStop)
        Me.Panel1.Controls.Add(Me.saveDateName)
        Me.Panel1.Controls.Add(Me.FileName)
        Me.Panel1.Controls.Add(Me.DateUpDn)
        Me.Panel1.Controls.Add(Me.TimeUpDn)
        Me.Panel1.Controls.Add(Me.MinutesUpDn)
        Me.Panel1.Controls.Add(Me.SamplesUpDn)
        Me.Panel1.Controls.Add(Me.TimeStop)
        Me.Panel1.Controls.Add(Me.MinutesStop)
        Me.Panel1.Controls.Add(Me.ReadTypeBox)
        Me.Panel1.Controls.Add(Me.SamplesStop)
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 511)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(481, 194)
        Me.Panel1.TabIndex = 0
        '
        'DateUpDn
        '
        Me.DateUpDn.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateUpDn.Location = New System.Drawing.Point(307, 82)
        Me.DateUpDn.Margin = New System.Windows.Forms.Padding(4)
        Me.DateUpDn.Name = "DateUpDn"
        Me.DateUpDn.Size = New System.Drawing.Size(153, 22)
        Me.DateUpDn.TabIndex = 44
        '
        'TimeUpDn
        '
        Me.TimeUpDn.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TimeUpDn.Location = New System.Drawing.Point(159, 82)
        Me.TimeUpDn.Margin = New System.Windows.Forms.Padding(4)
        Me.TimeUpDn.Name = "TimeUpDn"
        Me.TimeUpDn.ShowUpDown = True
        Me.TimeUpDn.Size = New System.Drawing.Size(143, 22)
        Me.TimeUpDn.TabIndex = 43
        '
        'MinutesUpDn
        '
        Me.MinutesUpDn.Location = New System.Drawing.Point(160, 45)
        Me.MinutesUpDn.Margin = New System.Windows.Forms.Padding(4)
        Me.MinutesUpDn.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.MinutesUpDn.Name = "MinutesUpDn"
        Me.MinutesUpDn.Size = New System.Drawing.Size(101, 22)
        Me.MinutesUpDn.TabIndex = 42
        Me.MinutesUpDn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinutesUpDn.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'SamplesUpDn
        '
        Me.SamplesUpDn.Location = New System.Drawing.Point(160, 16)
        Me.SamplesUpDn.Margin = New System.Windows.Forms.Padding(4)
        Me.SamplesUpDn.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.SamplesUpDn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SamplesUpDn.Name = "SamplesUpDn"
        Me.SamplesUpDn.Size = New System.Drawing.Size(101, 22)
        Me.SamplesUpDn.TabIndex = 41
        Me.SamplesUpDn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SamplesUpDn.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.NumericUpDown3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.NumericUpDown2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.NumericUpDown1)
        Me.Panel2.Controls.Add(Me.ArchiveTime)
        Me.Panel2.Controls.Add(Me.ArchiveEachSample)
        Me.Panel2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(3, 398)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(481, 105)
        Me.Panel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(289, 37)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 19)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Seconds"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(291, 60)
        Me.NumericUpDown3.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown3.TabIndex = 16
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(225, 37)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Minutes"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(226, 60)
        Me.NumericUpDown2.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(47, 22)
        Me.NumericUpDown2.TabIndex = 14
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 37)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Hours"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(160, 60)
        Me.NumericUpDown1.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(61, 22)
        Me.NumericUpDown1.TabIndex = 12
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.multRead)
        Me.Panel3.Controls.Add(Me.singleRead)
        Me.Panel3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(111, 308)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(113, 56)
        Me.Panel3.TabIndex = 39
        '
        'WriteTimer
        '
        Me.WriteTimer.Interval = 10000000
        '
        'updateScreen
        '
        Me.updateScreen.Interval = 50
        '
        'TareButton
        '
        Me.TareButton.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TareButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.TareButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TareButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TareButton.Location = New System.Drawing.Point(240, 270)
        Me.TareButton.Margin = New System.Windows.Forms.Padding(4)
        Me.TareButton.Name = "TareButton"
        Me.TareButton.Size = New System.Drawing.Size(123, 23)
        Me.TareButton.TabIndex = 44
        Me.TareButton.Text = "Perform Auto Zero"
        Me.TareButton.UseVisualStyleBackColor = False
        '
        'RecWindowHide
        '
        Me.RecWindowHide.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RecWindowHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecWindowHide.Location = New System.Drawing.Point(6, 371)
        Me.RecWindowHide.Margin = New System.Windows.Forms.Padding(4)
        Me.RecWindowHide.Name = "RecWindowHide"
        Me.RecWindowHide.Size = New System.Drawing.Size(111, 19)
        Me.RecWindowHide.TabIndex = 45
        Me.RecWindowHide.Text = "Hide Recording Info"
        Me.RecWindowHide.UseVisualStyleBackColor = True
        '
        'onTopCheck
        '
        Me.onTopCheck.AutoSize = True
        Me.onTopCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.onTopCheck.Location = New System.Drawing.Point(349, 373)
        Me.onTopCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.onTopCheck.Name = "onTopCheck"
        Me.onTopCheck.Size = New System.Drawing.Size(128, 17)
        Me.onTopCheck.TabIndex = 46
        Me.onTopCheck.Text = "Keep Window On Top"
        Me.onTopCheck.UseVisualStyleBackColor = True
        '
        'StopBtn
        '
        Me.StopBtn.ForeColor = System.Drawing.Color.White
        Me.StopBtn.Image = CType(resources.GetObject("StopBtn.Image"), System.Drawing.Image)
        Me.StopBtn.Location = New System.Drawing.Point(19, 298)
        Me.StopBtn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(81, 75)
        Me.StopBtn.TabIndex = 36
        Me.StopBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StopBtn.Visible = False
        '
        'RecordBtn
        '
        Me.RecordBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordBtn.ForeColor = System.Drawing.Color.White
        Me.RecordBtn.Image = CType(resources.GetObject("RecordBtn.Image"), System.Drawing.Image)
        Me.RecordBtn.Location = New System.Drawing.Point(19, 298)
        Me.RecordBtn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RecordBtn.Name = "RecordBtn"
        Me.RecordBtn.Size = New System.Drawing.Size(81, 75)
        Me.RecordBtn.TabIndex = 35
        Me.RecordBtn.Text = "REC"
        Me.RecordBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveBox
        '
        Me.SaveBox.Location = New System.Drawing.Point(2, 397)
        Me.SaveBox.Name = "SaveBox"
        Me.SaveBox.Size = New System.Drawing.Size(493, 308)
        Me.SaveBox.TabIndex = 48
        Me.SaveBox.TabStop = False
        '
        'Main
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(497, 712)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DemoBTN)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.onTopCheck)
        Me.Controls.Add(Me.RecWindowHide)
        Me.Controls.Add(Me.TareButton)
        Me.Controls.Add(Me.AvgBox)
        Me.Controls.Add(Me.ScrollGraph)
        Me.Controls.Add(Me.chart)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.AddressDropDn)
        Me.Controls.Add(Me.HelpBtn)
        Me.Controls.Add(Me.UpdateInterval)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.comportselect)
        Me.Controls.Add(Me.FamilyCmboBox)
        Me.Controls.Add(Me.SensorData)
        Me.Controls.Add(Me.StopBtn)
        Me.Controls.Add(Me.RecordBtn)
        Me.Controls.Add(Me.SaveBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(679, 895)
        Me.MinimumSize = New System.Drawing.Size(513, 39)
        Me.Name = "Main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "SoldaVik Eval Software"
        Me.SensorData.ResumeLayout(False)
        Me.SensorData.PerformLayout()
        CType(Me.UpdateInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AverageSamplesTxt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AvgBox.ResumeLayout(False)
        Me.AvgBox.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.MinutesUpDn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SamplesUpDn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
