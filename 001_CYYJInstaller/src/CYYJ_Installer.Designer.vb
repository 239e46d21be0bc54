<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CYYJ_Installer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlConfig = New System.Windows.Forms.Panel()
        Me.chkInstallACs = New System.Windows.Forms.CheckBox()
        Me.chkAutoJetways = New System.Windows.Forms.CheckBox()
        Me.gbCompatibility = New System.Windows.Forms.GroupBox()
        Me.rbCompatibility_Single = New System.Windows.Forms.RadioButton()
        Me.rbCompatibility_Multiple = New System.Windows.Forms.RadioButton()
        Me.lblPath_AC = New System.Windows.Forms.Label()
        Me.lblLights = New System.Windows.Forms.Label()
        Me.chkStatic_VFC = New System.Windows.Forms.CheckBox()
        Me.gbLights = New System.Windows.Forms.GroupBox()
        Me.rbLights_Custom = New System.Windows.Forms.RadioButton()
        Me.rbLights_Stock = New System.Windows.Forms.RadioButton()
        Me.gbCompatibility_X = New System.Windows.Forms.GroupBox()
        Me.rbVicPlus_V8 = New System.Windows.Forms.RadioButton()
        Me.rbDefault_X = New System.Windows.Forms.RadioButton()
        Me.rbUTX = New System.Windows.Forms.RadioButton()
        Me.rbORBX_PNW = New System.Windows.Forms.RadioButton()
        Me.gbCompatibility_9 = New System.Windows.Forms.GroupBox()
        Me.rbDefault_9 = New System.Windows.Forms.RadioButton()
        Me.rbUT_CA = New System.Windows.Forms.RadioButton()
        Me.rbBCR_EVI = New System.Windows.Forms.RadioButton()
        Me.rbVicPlus_FS9 = New System.Windows.Forms.RadioButton()
        Me.rbBCRoads = New System.Windows.Forms.RadioButton()
        Me.rbEVIShoreline = New System.Windows.Forms.RadioButton()
        Me.chkDefault = New System.Windows.Forms.CheckBox()
        Me.chkSL_Backup = New System.Windows.Forms.CheckBox()
        Me.lblSL_Name = New System.Windows.Forms.Label()
        Me.tbSL_Name = New System.Windows.Forms.TextBox()
        Me.lblSL = New System.Windows.Forms.Label()
        Me.chkSL_Update = New System.Windows.Forms.CheckBox()
        Me.chkORBX_PNW = New System.Windows.Forms.CheckBox()
        Me.lblCYYJ = New System.Windows.Forms.Label()
        Me.lblModels = New System.Windows.Forms.Label()
        Me.chkAutoGates = New System.Windows.Forms.CheckBox()
        Me.chkDelTemp = New System.Windows.Forms.CheckBox()
        Me.chkPeople = New System.Windows.Forms.CheckBox()
        Me.chkStatic_Other = New System.Windows.Forms.CheckBox()
        Me.chkVehicles = New System.Windows.Forms.CheckBox()
        Me.chkGroundHandling = New System.Windows.Forms.CheckBox()
        Me.chkVIVA = New System.Windows.Forms.CheckBox()
        Me.lblVivaBase_Version = New System.Windows.Forms.Label()
        Me.lblVivaBase = New System.Windows.Forms.Label()
        Me.lblAI_TNG = New System.Windows.Forms.Label()
        Me.chkAI_TNG152 = New System.Windows.Forms.CheckBox()
        Me.chkAI_Courier = New System.Windows.Forms.CheckBox()
        Me.chkStatic_Helicopters = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbAI_VFC_HTAI = New System.Windows.Forms.RadioButton()
        Me.rbAI_VFC_Stock = New System.Windows.Forms.RadioButton()
        Me.chkAI_Military = New System.Windows.Forms.CheckBox()
        Me.chkAI_TNG172 = New System.Windows.Forms.CheckBox()
        Me.chkAI_VFC = New System.Windows.Forms.CheckBox()
        Me.chkAI_GA = New System.Windows.Forms.CheckBox()
        Me.lblAI = New System.Windows.Forms.Label()
        Me.chkAirportVehicles = New System.Windows.Forms.CheckBox()
        Me.chkStatic_Museum = New System.Windows.Forms.CheckBox()
        Me.chkFence = New System.Windows.Forms.CheckBox()
        Me.lblOptions = New System.Windows.Forms.Label()
        Me.btnPath_VIVA = New System.Windows.Forms.Button()
        Me.tbPath_VIVA = New System.Windows.Forms.TextBox()
        Me.btnPath_AC = New System.Windows.Forms.Button()
        Me.tbPath_AC = New System.Windows.Forms.TextBox()
        Me.chkVicPlus_Comp = New System.Windows.Forms.CheckBox()
        Me.chkEVIShoreline = New System.Windows.Forms.CheckBox()
        Me.chkBCRoads = New System.Windows.Forms.CheckBox()
        Me.chkUT = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbVic = New System.Windows.Forms.RadioButton()
        Me.rbUpdate = New System.Windows.Forms.RadioButton()
        Me.rbNew = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbViva_Org = New System.Windows.Forms.RadioButton()
        Me.rbViva_PS = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbFSX = New System.Windows.Forms.RadioButton()
        Me.rbFS9 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCompatibility = New System.Windows.Forms.Label()
        Me.btnPath_Install = New System.Windows.Forms.Button()
        Me.btnPath_FS = New System.Windows.Forms.Button()
        Me.tbPath_Install = New System.Windows.Forms.TextBox()
        Me.tbPath_FS = New System.Windows.Forms.TextBox()
        Me.btnInstall = New System.Windows.Forms.Button()
        Me.lblPath_Install = New System.Windows.Forms.Label()
        Me.lblPath_FS = New System.Windows.Forms.Label()
        Me.pnlConfig.SuspendLayout()
        Me.gbCompatibility.SuspendLayout()
        Me.gbLights.SuspendLayout()
        Me.gbCompatibility_X.SuspendLayout()
        Me.gbCompatibility_9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlConfig
        '
        Me.pnlConfig.Controls.Add(Me.chkInstallACs)
        Me.pnlConfig.Controls.Add(Me.chkAutoJetways)
        Me.pnlConfig.Controls.Add(Me.gbCompatibility)
        Me.pnlConfig.Controls.Add(Me.lblPath_AC)
        Me.pnlConfig.Controls.Add(Me.lblLights)
        Me.pnlConfig.Controls.Add(Me.chkStatic_VFC)
        Me.pnlConfig.Controls.Add(Me.gbLights)
        Me.pnlConfig.Controls.Add(Me.gbCompatibility_X)
        Me.pnlConfig.Controls.Add(Me.gbCompatibility_9)
        Me.pnlConfig.Controls.Add(Me.chkDefault)
        Me.pnlConfig.Controls.Add(Me.chkSL_Backup)
        Me.pnlConfig.Controls.Add(Me.lblSL_Name)
        Me.pnlConfig.Controls.Add(Me.tbSL_Name)
        Me.pnlConfig.Controls.Add(Me.lblSL)
        Me.pnlConfig.Controls.Add(Me.chkSL_Update)
        Me.pnlConfig.Controls.Add(Me.chkORBX_PNW)
        Me.pnlConfig.Controls.Add(Me.lblCYYJ)
        Me.pnlConfig.Controls.Add(Me.lblModels)
        Me.pnlConfig.Controls.Add(Me.chkAutoGates)
        Me.pnlConfig.Controls.Add(Me.chkDelTemp)
        Me.pnlConfig.Controls.Add(Me.chkPeople)
        Me.pnlConfig.Controls.Add(Me.chkStatic_Other)
        Me.pnlConfig.Controls.Add(Me.chkVehicles)
        Me.pnlConfig.Controls.Add(Me.chkGroundHandling)
        Me.pnlConfig.Controls.Add(Me.chkVIVA)
        Me.pnlConfig.Controls.Add(Me.lblVivaBase_Version)
        Me.pnlConfig.Controls.Add(Me.lblVivaBase)
        Me.pnlConfig.Controls.Add(Me.lblAI_TNG)
        Me.pnlConfig.Controls.Add(Me.chkAI_TNG152)
        Me.pnlConfig.Controls.Add(Me.chkAI_Courier)
        Me.pnlConfig.Controls.Add(Me.chkStatic_Helicopters)
        Me.pnlConfig.Controls.Add(Me.GroupBox1)
        Me.pnlConfig.Controls.Add(Me.chkAI_Military)
        Me.pnlConfig.Controls.Add(Me.chkAI_TNG172)
        Me.pnlConfig.Controls.Add(Me.chkAI_VFC)
        Me.pnlConfig.Controls.Add(Me.chkAI_GA)
        Me.pnlConfig.Controls.Add(Me.lblAI)
        Me.pnlConfig.Controls.Add(Me.chkAirportVehicles)
        Me.pnlConfig.Controls.Add(Me.chkStatic_Museum)
        Me.pnlConfig.Controls.Add(Me.chkFence)
        Me.pnlConfig.Controls.Add(Me.lblOptions)
        Me.pnlConfig.Controls.Add(Me.btnPath_VIVA)
        Me.pnlConfig.Controls.Add(Me.tbPath_VIVA)
        Me.pnlConfig.Controls.Add(Me.btnPath_AC)
        Me.pnlConfig.Controls.Add(Me.tbPath_AC)
        Me.pnlConfig.Controls.Add(Me.chkVicPlus_Comp)
        Me.pnlConfig.Controls.Add(Me.chkEVIShoreline)
        Me.pnlConfig.Controls.Add(Me.chkBCRoads)
        Me.pnlConfig.Controls.Add(Me.chkUT)
        Me.pnlConfig.Controls.Add(Me.GroupBox4)
        Me.pnlConfig.Controls.Add(Me.Label2)
        Me.pnlConfig.Controls.Add(Me.GroupBox3)
        Me.pnlConfig.Controls.Add(Me.GroupBox2)
        Me.pnlConfig.Controls.Add(Me.Label1)
        Me.pnlConfig.Controls.Add(Me.lblCompatibility)
        Me.pnlConfig.Controls.Add(Me.btnPath_Install)
        Me.pnlConfig.Controls.Add(Me.btnPath_FS)
        Me.pnlConfig.Controls.Add(Me.tbPath_Install)
        Me.pnlConfig.Controls.Add(Me.tbPath_FS)
        Me.pnlConfig.Controls.Add(Me.btnInstall)
        Me.pnlConfig.Controls.Add(Me.lblPath_Install)
        Me.pnlConfig.Controls.Add(Me.lblPath_FS)
        Me.pnlConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlConfig.Location = New System.Drawing.Point(0, 0)
        Me.pnlConfig.Name = "pnlConfig"
        Me.pnlConfig.Size = New System.Drawing.Size(694, 697)
        Me.pnlConfig.TabIndex = 1
        '
        'chkInstallACs
        '
        Me.chkInstallACs.AutoSize = True
        Me.chkInstallACs.Location = New System.Drawing.Point(76, 467)
        Me.chkInstallACs.Name = "chkInstallACs"
        Me.chkInstallACs.Size = New System.Drawing.Size(100, 17)
        Me.chkInstallACs.TabIndex = 217
        Me.chkInstallACs.Text = "Install Aircraft in"
        Me.chkInstallACs.UseVisualStyleBackColor = True
        '
        'chkAutoJetways
        '
        Me.chkAutoJetways.AutoSize = True
        Me.chkAutoJetways.Checked = True
        Me.chkAutoJetways.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoJetways.Location = New System.Drawing.Point(498, 217)
        Me.chkAutoJetways.Name = "chkAutoJetways"
        Me.chkAutoJetways.Size = New System.Drawing.Size(162, 17)
        Me.chkAutoJetways.TabIndex = 216
        Me.chkAutoJetways.Text = "Animated Jetways (FSX only)"
        Me.chkAutoJetways.UseVisualStyleBackColor = True
        '
        'gbCompatibility
        '
        Me.gbCompatibility.Controls.Add(Me.rbCompatibility_Single)
        Me.gbCompatibility.Controls.Add(Me.rbCompatibility_Multiple)
        Me.gbCompatibility.Location = New System.Drawing.Point(332, 308)
        Me.gbCompatibility.Name = "gbCompatibility"
        Me.gbCompatibility.Size = New System.Drawing.Size(146, 32)
        Me.gbCompatibility.TabIndex = 215
        Me.gbCompatibility.TabStop = False
        '
        'rbCompatibility_Single
        '
        Me.rbCompatibility_Single.AutoSize = True
        Me.rbCompatibility_Single.Location = New System.Drawing.Point(9, 10)
        Me.rbCompatibility_Single.Name = "rbCompatibility_Single"
        Me.rbCompatibility_Single.Size = New System.Drawing.Size(54, 17)
        Me.rbCompatibility_Single.TabIndex = 94
        Me.rbCompatibility_Single.TabStop = True
        Me.rbCompatibility_Single.Text = "Single"
        Me.rbCompatibility_Single.UseVisualStyleBackColor = True
        '
        'rbCompatibility_Multiple
        '
        Me.rbCompatibility_Multiple.AutoSize = True
        Me.rbCompatibility_Multiple.Location = New System.Drawing.Point(79, 10)
        Me.rbCompatibility_Multiple.Name = "rbCompatibility_Multiple"
        Me.rbCompatibility_Multiple.Size = New System.Drawing.Size(61, 17)
        Me.rbCompatibility_Multiple.TabIndex = 95
        Me.rbCompatibility_Multiple.TabStop = True
        Me.rbCompatibility_Multiple.Text = "Multiple"
        Me.rbCompatibility_Multiple.UseVisualStyleBackColor = True
        '
        'lblPath_AC
        '
        Me.lblPath_AC.AutoSize = True
        Me.lblPath_AC.Location = New System.Drawing.Point(46, 421)
        Me.lblPath_AC.Name = "lblPath_AC"
        Me.lblPath_AC.Size = New System.Drawing.Size(81, 13)
        Me.lblPath_AC.TabIndex = 214
        Me.lblPath_AC.Text = "Install Aircraft in"
        '
        'lblLights
        '
        Me.lblLights.AutoSize = True
        Me.lblLights.Location = New System.Drawing.Point(30, 219)
        Me.lblLights.Name = "lblLights"
        Me.lblLights.Size = New System.Drawing.Size(69, 13)
        Me.lblLights.TabIndex = 197
        Me.lblLights.Text = "Airfield Lights"
        '
        'chkStatic_VFC
        '
        Me.chkStatic_VFC.AutoSize = True
        Me.chkStatic_VFC.Checked = True
        Me.chkStatic_VFC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatic_VFC.Location = New System.Drawing.Point(411, 275)
        Me.chkStatic_VFC.Name = "chkStatic_VFC"
        Me.chkStatic_VFC.Size = New System.Drawing.Size(101, 17)
        Me.chkStatic_VFC.TabIndex = 213
        Me.chkStatic_VFC.Text = "Cessnas at VFC"
        Me.chkStatic_VFC.UseVisualStyleBackColor = True
        '
        'gbLights
        '
        Me.gbLights.Controls.Add(Me.rbLights_Custom)
        Me.gbLights.Controls.Add(Me.rbLights_Stock)
        Me.gbLights.Location = New System.Drawing.Point(98, 206)
        Me.gbLights.Name = "gbLights"
        Me.gbLights.Size = New System.Drawing.Size(135, 34)
        Me.gbLights.TabIndex = 196
        Me.gbLights.TabStop = False
        '
        'rbLights_Custom
        '
        Me.rbLights_Custom.AutoSize = True
        Me.rbLights_Custom.Checked = True
        Me.rbLights_Custom.Location = New System.Drawing.Point(6, 11)
        Me.rbLights_Custom.Name = "rbLights_Custom"
        Me.rbLights_Custom.Size = New System.Drawing.Size(60, 17)
        Me.rbLights_Custom.TabIndex = 67
        Me.rbLights_Custom.TabStop = True
        Me.rbLights_Custom.Text = "Custom"
        Me.rbLights_Custom.UseVisualStyleBackColor = True
        '
        'rbLights_Stock
        '
        Me.rbLights_Stock.AutoSize = True
        Me.rbLights_Stock.Location = New System.Drawing.Point(82, 11)
        Me.rbLights_Stock.Name = "rbLights_Stock"
        Me.rbLights_Stock.Size = New System.Drawing.Size(53, 17)
        Me.rbLights_Stock.TabIndex = 66
        Me.rbLights_Stock.TabStop = True
        Me.rbLights_Stock.Text = "Stock"
        Me.rbLights_Stock.UseVisualStyleBackColor = True
        '
        'gbCompatibility_X
        '
        Me.gbCompatibility_X.Controls.Add(Me.rbVicPlus_V8)
        Me.gbCompatibility_X.Controls.Add(Me.rbDefault_X)
        Me.gbCompatibility_X.Controls.Add(Me.rbUTX)
        Me.gbCompatibility_X.Controls.Add(Me.rbORBX_PNW)
        Me.gbCompatibility_X.Location = New System.Drawing.Point(134, 690)
        Me.gbCompatibility_X.Name = "gbCompatibility_X"
        Me.gbCompatibility_X.Size = New System.Drawing.Size(448, 35)
        Me.gbCompatibility_X.TabIndex = 212
        Me.gbCompatibility_X.TabStop = False
        '
        'rbVicPlus_V8
        '
        Me.rbVicPlus_V8.AutoSize = True
        Me.rbVicPlus_V8.Location = New System.Drawing.Point(200, 12)
        Me.rbVicPlus_V8.Name = "rbVicPlus_V8"
        Me.rbVicPlus_V8.Size = New System.Drawing.Size(111, 17)
        Me.rbVicPlus_V8.TabIndex = 213
        Me.rbVicPlus_V8.TabStop = True
        Me.rbVicPlus_V8.Text = "Victoria+ FSX (V8)"
        Me.rbVicPlus_V8.UseVisualStyleBackColor = True
        '
        'rbDefault_X
        '
        Me.rbDefault_X.AutoSize = True
        Me.rbDefault_X.Location = New System.Drawing.Point(6, 12)
        Me.rbDefault_X.Name = "rbDefault_X"
        Me.rbDefault_X.Size = New System.Drawing.Size(59, 17)
        Me.rbDefault_X.TabIndex = 206
        Me.rbDefault_X.TabStop = True
        Me.rbDefault_X.Text = "Default"
        Me.rbDefault_X.UseVisualStyleBackColor = True
        '
        'rbUTX
        '
        Me.rbUTX.AutoSize = True
        Me.rbUTX.Location = New System.Drawing.Point(92, 12)
        Me.rbUTX.Name = "rbUTX"
        Me.rbUTX.Size = New System.Drawing.Size(87, 17)
        Me.rbUTX.TabIndex = 209
        Me.rbUTX.TabStop = True
        Me.rbUTX.Text = "UTX Canada"
        Me.rbUTX.UseVisualStyleBackColor = True
        '
        'rbORBX_PNW
        '
        Me.rbORBX_PNW.AutoSize = True
        Me.rbORBX_PNW.Location = New System.Drawing.Point(335, 12)
        Me.rbORBX_PNW.Name = "rbORBX_PNW"
        Me.rbORBX_PNW.Size = New System.Drawing.Size(107, 17)
        Me.rbORBX_PNW.TabIndex = 208
        Me.rbORBX_PNW.TabStop = True
        Me.rbORBX_PNW.Text = "ORBX FTX PNW"
        Me.rbORBX_PNW.UseVisualStyleBackColor = True
        '
        'gbCompatibility_9
        '
        Me.gbCompatibility_9.Controls.Add(Me.rbDefault_9)
        Me.gbCompatibility_9.Controls.Add(Me.rbUT_CA)
        Me.gbCompatibility_9.Controls.Add(Me.rbBCR_EVI)
        Me.gbCompatibility_9.Controls.Add(Me.rbVicPlus_FS9)
        Me.gbCompatibility_9.Controls.Add(Me.rbBCRoads)
        Me.gbCompatibility_9.Controls.Add(Me.rbEVIShoreline)
        Me.gbCompatibility_9.Location = New System.Drawing.Point(49, 338)
        Me.gbCompatibility_9.Name = "gbCompatibility_9"
        Me.gbCompatibility_9.Size = New System.Drawing.Size(601, 35)
        Me.gbCompatibility_9.TabIndex = 211
        Me.gbCompatibility_9.TabStop = False
        '
        'rbDefault_9
        '
        Me.rbDefault_9.AutoSize = True
        Me.rbDefault_9.Location = New System.Drawing.Point(6, 12)
        Me.rbDefault_9.Name = "rbDefault_9"
        Me.rbDefault_9.Size = New System.Drawing.Size(59, 17)
        Me.rbDefault_9.TabIndex = 206
        Me.rbDefault_9.TabStop = True
        Me.rbDefault_9.Text = "Default"
        Me.rbDefault_9.UseVisualStyleBackColor = True
        '
        'rbUT_CA
        '
        Me.rbUT_CA.AutoSize = True
        Me.rbUT_CA.Location = New System.Drawing.Point(85, 12)
        Me.rbUT_CA.Name = "rbUT_CA"
        Me.rbUT_CA.Size = New System.Drawing.Size(92, 17)
        Me.rbUT_CA.TabIndex = 209
        Me.rbUT_CA.TabStop = True
        Me.rbUT_CA.Text = "UT - Can/Aka"
        Me.rbUT_CA.UseVisualStyleBackColor = True
        '
        'rbBCR_EVI
        '
        Me.rbBCR_EVI.AutoSize = True
        Me.rbBCR_EVI.Location = New System.Drawing.Point(489, 12)
        Me.rbBCR_EVI.Name = "rbBCR_EVI"
        Me.rbBCR_EVI.Size = New System.Drawing.Size(102, 17)
        Me.rbBCR_EVI.TabIndex = 207
        Me.rbBCR_EVI.TabStop = True
        Me.rbBCR_EVI.Text = "BC Roads && EVI"
        Me.rbBCR_EVI.UseVisualStyleBackColor = True
        '
        'rbVicPlus_FS9
        '
        Me.rbVicPlus_FS9.AutoSize = True
        Me.rbVicPlus_FS9.Location = New System.Drawing.Point(198, 12)
        Me.rbVicPlus_FS9.Name = "rbVicPlus_FS9"
        Me.rbVicPlus_FS9.Size = New System.Drawing.Size(66, 17)
        Me.rbVicPlus_FS9.TabIndex = 210
        Me.rbVicPlus_FS9.TabStop = True
        Me.rbVicPlus_FS9.Text = "Victoria+"
        Me.rbVicPlus_FS9.UseVisualStyleBackColor = True
        '
        'rbBCRoads
        '
        Me.rbBCRoads.AutoSize = True
        Me.rbBCRoads.Location = New System.Drawing.Point(287, 12)
        Me.rbBCRoads.Name = "rbBCRoads"
        Me.rbBCRoads.Size = New System.Drawing.Size(73, 17)
        Me.rbBCRoads.TabIndex = 205
        Me.rbBCRoads.TabStop = True
        Me.rbBCRoads.Text = "BC Roads"
        Me.rbBCRoads.UseVisualStyleBackColor = True
        '
        'rbEVIShoreline
        '
        Me.rbEVIShoreline.AutoSize = True
        Me.rbEVIShoreline.Location = New System.Drawing.Point(374, 12)
        Me.rbEVIShoreline.Name = "rbEVIShoreline"
        Me.rbEVIShoreline.Size = New System.Drawing.Size(89, 17)
        Me.rbEVIShoreline.TabIndex = 204
        Me.rbEVIShoreline.TabStop = True
        Me.rbEVIShoreline.Text = "EVI Shoreline"
        Me.rbEVIShoreline.UseVisualStyleBackColor = True
        '
        'chkDefault
        '
        Me.chkDefault.AutoSize = True
        Me.chkDefault.Location = New System.Drawing.Point(37, 735)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(60, 17)
        Me.chkDefault.TabIndex = 203
        Me.chkDefault.Text = "Default"
        Me.chkDefault.UseVisualStyleBackColor = True
        '
        'chkSL_Backup
        '
        Me.chkSL_Backup.AutoSize = True
        Me.chkSL_Backup.Checked = True
        Me.chkSL_Backup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSL_Backup.Location = New System.Drawing.Point(474, 615)
        Me.chkSL_Backup.Name = "chkSL_Backup"
        Me.chkSL_Backup.Size = New System.Drawing.Size(139, 17)
        Me.chkSL_Backup.TabIndex = 202
        Me.chkSL_Backup.Text = "Backup Scenery Library"
        Me.chkSL_Backup.UseVisualStyleBackColor = True
        '
        'lblSL_Name
        '
        Me.lblSL_Name.AutoSize = True
        Me.lblSL_Name.Location = New System.Drawing.Point(272, 619)
        Me.lblSL_Name.Name = "lblSL_Name"
        Me.lblSL_Name.Size = New System.Drawing.Size(35, 13)
        Me.lblSL_Name.TabIndex = 201
        Me.lblSL_Name.Text = "Name"
        '
        'tbSL_Name
        '
        Me.tbSL_Name.Location = New System.Drawing.Point(310, 614)
        Me.tbSL_Name.Name = "tbSL_Name"
        Me.tbSL_Name.Size = New System.Drawing.Size(123, 20)
        Me.tbSL_Name.TabIndex = 200
        '
        'lblSL
        '
        Me.lblSL.AutoSize = True
        Me.lblSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSL.Location = New System.Drawing.Point(282, 592)
        Me.lblSL.Name = "lblSL"
        Me.lblSL.Size = New System.Drawing.Size(122, 13)
        Me.lblSL.TabIndex = 199
        Me.lblSL.Text = "SCENERY LIBRARY"
        '
        'chkSL_Update
        '
        Me.chkSL_Update.AutoSize = True
        Me.chkSL_Update.Location = New System.Drawing.Point(98, 617)
        Me.chkSL_Update.Name = "chkSL_Update"
        Me.chkSL_Update.Size = New System.Drawing.Size(137, 17)
        Me.chkSL_Update.TabIndex = 198
        Me.chkSL_Update.Text = "Update Scenery Library"
        Me.chkSL_Update.UseVisualStyleBackColor = True
        '
        'chkORBX_PNW
        '
        Me.chkORBX_PNW.AutoSize = True
        Me.chkORBX_PNW.Location = New System.Drawing.Point(552, 735)
        Me.chkORBX_PNW.Name = "chkORBX_PNW"
        Me.chkORBX_PNW.Size = New System.Drawing.Size(108, 17)
        Me.chkORBX_PNW.TabIndex = 119
        Me.chkORBX_PNW.Text = "ORBX FTX PNW"
        Me.chkORBX_PNW.UseVisualStyleBackColor = True
        '
        'lblCYYJ
        '
        Me.lblCYYJ.AutoSize = True
        Me.lblCYYJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCYYJ.Location = New System.Drawing.Point(286, 85)
        Me.lblCYYJ.Name = "lblCYYJ"
        Me.lblCYYJ.Size = New System.Drawing.Size(77, 13)
        Me.lblCYYJ.TabIndex = 117
        Me.lblCYYJ.Text = "CYYJ (2011)"
        '
        'lblModels
        '
        Me.lblModels.AutoSize = True
        Me.lblModels.Location = New System.Drawing.Point(389, 414)
        Me.lblModels.Name = "lblModels"
        Me.lblModels.Size = New System.Drawing.Size(44, 13)
        Me.lblModels.TabIndex = 116
        Me.lblModels.Text = "Models:"
        '
        'chkAutoGates
        '
        Me.chkAutoGates.AutoSize = True
        Me.chkAutoGates.Location = New System.Drawing.Point(272, 217)
        Me.chkAutoGates.Name = "chkAutoGates"
        Me.chkAutoGates.Size = New System.Drawing.Size(200, 17)
        Me.chkAutoGates.TabIndex = 115
        Me.chkAutoGates.Text = "Animated Gates in Fences (FS9 only)"
        Me.chkAutoGates.UseVisualStyleBackColor = True
        '
        'chkDelTemp
        '
        Me.chkDelTemp.AutoSize = True
        Me.chkDelTemp.Location = New System.Drawing.Point(471, 661)
        Me.chkDelTemp.Name = "chkDelTemp"
        Me.chkDelTemp.Size = New System.Drawing.Size(171, 17)
        Me.chkDelTemp.TabIndex = 114
        Me.chkDelTemp.Text = "Delete Temporary Files On Exit"
        Me.chkDelTemp.UseVisualStyleBackColor = True
        '
        'chkPeople
        '
        Me.chkPeople.AutoSize = True
        Me.chkPeople.Checked = True
        Me.chkPeople.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPeople.Location = New System.Drawing.Point(453, 246)
        Me.chkPeople.Name = "chkPeople"
        Me.chkPeople.Size = New System.Drawing.Size(59, 17)
        Me.chkPeople.TabIndex = 113
        Me.chkPeople.Text = "People"
        Me.chkPeople.UseVisualStyleBackColor = True
        '
        'chkStatic_Other
        '
        Me.chkStatic_Other.AutoSize = True
        Me.chkStatic_Other.Checked = True
        Me.chkStatic_Other.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatic_Other.Location = New System.Drawing.Point(542, 275)
        Me.chkStatic_Other.Name = "chkStatic_Other"
        Me.chkStatic_Other.Size = New System.Drawing.Size(118, 17)
        Me.chkStatic_Other.TabIndex = 112
        Me.chkStatic_Other.Text = "Other Static Aircraft"
        Me.chkStatic_Other.UseVisualStyleBackColor = True
        '
        'chkVehicles
        '
        Me.chkVehicles.AutoSize = True
        Me.chkVehicles.Checked = True
        Me.chkVehicles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVehicles.Location = New System.Drawing.Point(160, 246)
        Me.chkVehicles.Name = "chkVehicles"
        Me.chkVehicles.Size = New System.Drawing.Size(85, 17)
        Me.chkVehicles.TabIndex = 111
        Me.chkVehicles.Text = "Cars/Trucks"
        Me.chkVehicles.UseVisualStyleBackColor = True
        '
        'chkGroundHandling
        '
        Me.chkGroundHandling.AutoSize = True
        Me.chkGroundHandling.Checked = True
        Me.chkGroundHandling.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroundHandling.Location = New System.Drawing.Point(272, 246)
        Me.chkGroundHandling.Name = "chkGroundHandling"
        Me.chkGroundHandling.Size = New System.Drawing.Size(159, 17)
        Me.chkGroundHandling.TabIndex = 110
        Me.chkGroundHandling.Text = "Ground Handling Equipment"
        Me.chkGroundHandling.UseVisualStyleBackColor = True
        '
        'chkVIVA
        '
        Me.chkVIVA.AutoSize = True
        Me.chkVIVA.Location = New System.Drawing.Point(75, 528)
        Me.chkVIVA.Name = "chkVIVA"
        Me.chkVIVA.Size = New System.Drawing.Size(64, 17)
        Me.chkVIVA.TabIndex = 107
        Me.chkVIVA.Text = "Install in"
        Me.chkVIVA.UseVisualStyleBackColor = True
        '
        'lblVivaBase_Version
        '
        Me.lblVivaBase_Version.AutoSize = True
        Me.lblVivaBase_Version.Location = New System.Drawing.Point(230, 557)
        Me.lblVivaBase_Version.Name = "lblVivaBase_Version"
        Me.lblVivaBase_Version.Size = New System.Drawing.Size(45, 13)
        Me.lblVivaBase_Version.TabIndex = 104
        Me.lblVivaBase_Version.Text = "Version:"
        '
        'lblVivaBase
        '
        Me.lblVivaBase.AutoSize = True
        Me.lblVivaBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVivaBase.Location = New System.Drawing.Point(305, 504)
        Me.lblVivaBase.Name = "lblVivaBase"
        Me.lblVivaBase.Size = New System.Drawing.Size(71, 13)
        Me.lblVivaBase.TabIndex = 103
        Me.lblVivaBase.Text = "VIVA BASE"
        '
        'lblAI_TNG
        '
        Me.lblAI_TNG.AutoSize = True
        Me.lblAI_TNG.Location = New System.Drawing.Point(398, 435)
        Me.lblAI_TNG.Name = "lblAI_TNG"
        Me.lblAI_TNG.Size = New System.Drawing.Size(33, 13)
        Me.lblAI_TNG.TabIndex = 102
        Me.lblAI_TNG.Text = "TNG:"
        '
        'chkAI_TNG152
        '
        Me.chkAI_TNG152.AutoSize = True
        Me.chkAI_TNG152.Location = New System.Drawing.Point(442, 435)
        Me.chkAI_TNG152.Name = "chkAI_TNG152"
        Me.chkAI_TNG152.Size = New System.Drawing.Size(56, 17)
        Me.chkAI_TNG152.TabIndex = 101
        Me.chkAI_TNG152.Text = "C152s"
        Me.chkAI_TNG152.UseVisualStyleBackColor = True
        '
        'chkAI_Courier
        '
        Me.chkAI_Courier.AutoSize = True
        Me.chkAI_Courier.Checked = True
        Me.chkAI_Courier.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAI_Courier.Location = New System.Drawing.Point(147, 435)
        Me.chkAI_Courier.Name = "chkAI_Courier"
        Me.chkAI_Courier.Size = New System.Drawing.Size(59, 17)
        Me.chkAI_Courier.TabIndex = 100
        Me.chkAI_Courier.Text = "Courier"
        Me.chkAI_Courier.UseVisualStyleBackColor = True
        '
        'chkStatic_Helicopters
        '
        Me.chkStatic_Helicopters.AutoSize = True
        Me.chkStatic_Helicopters.Checked = True
        Me.chkStatic_Helicopters.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatic_Helicopters.Location = New System.Drawing.Point(218, 275)
        Me.chkStatic_Helicopters.Name = "chkStatic_Helicopters"
        Me.chkStatic_Helicopters.Size = New System.Drawing.Size(158, 17)
        Me.chkStatic_Helicopters.TabIndex = 97
        Me.chkStatic_Helicopters.Text = "Helicopters (433 Sqn && VIH)"
        Me.chkStatic_Helicopters.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbAI_VFC_HTAI)
        Me.GroupBox1.Controls.Add(Me.rbAI_VFC_Stock)
        Me.GroupBox1.Location = New System.Drawing.Point(433, 402)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(132, 32)
        Me.GroupBox1.TabIndex = 96
        Me.GroupBox1.TabStop = False
        '
        'rbAI_VFC_HTAI
        '
        Me.rbAI_VFC_HTAI.AutoSize = True
        Me.rbAI_VFC_HTAI.Location = New System.Drawing.Point(9, 10)
        Me.rbAI_VFC_HTAI.Name = "rbAI_VFC_HTAI"
        Me.rbAI_VFC_HTAI.Size = New System.Drawing.Size(50, 17)
        Me.rbAI_VFC_HTAI.TabIndex = 94
        Me.rbAI_VFC_HTAI.TabStop = True
        Me.rbAI_VFC_HTAI.Text = "HTAI"
        Me.rbAI_VFC_HTAI.UseVisualStyleBackColor = True
        '
        'rbAI_VFC_Stock
        '
        Me.rbAI_VFC_Stock.AutoSize = True
        Me.rbAI_VFC_Stock.Location = New System.Drawing.Point(62, 10)
        Me.rbAI_VFC_Stock.Name = "rbAI_VFC_Stock"
        Me.rbAI_VFC_Stock.Size = New System.Drawing.Size(69, 17)
        Me.rbAI_VFC_Stock.TabIndex = 95
        Me.rbAI_VFC_Stock.TabStop = True
        Me.rbAI_VFC_Stock.Text = "Freeware"
        Me.rbAI_VFC_Stock.UseVisualStyleBackColor = True
        '
        'chkAI_Military
        '
        Me.chkAI_Military.AutoSize = True
        Me.chkAI_Military.Checked = True
        Me.chkAI_Military.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAI_Military.Location = New System.Drawing.Point(233, 412)
        Me.chkAI_Military.Name = "chkAI_Military"
        Me.chkAI_Military.Size = New System.Drawing.Size(58, 17)
        Me.chkAI_Military.TabIndex = 93
        Me.chkAI_Military.Text = "Military"
        Me.chkAI_Military.UseVisualStyleBackColor = True
        '
        'chkAI_TNG172
        '
        Me.chkAI_TNG172.AutoSize = True
        Me.chkAI_TNG172.Location = New System.Drawing.Point(509, 435)
        Me.chkAI_TNG172.Name = "chkAI_TNG172"
        Me.chkAI_TNG172.Size = New System.Drawing.Size(56, 17)
        Me.chkAI_TNG172.TabIndex = 92
        Me.chkAI_TNG172.Text = "C172s"
        Me.chkAI_TNG172.UseVisualStyleBackColor = True
        '
        'chkAI_VFC
        '
        Me.chkAI_VFC.AutoSize = True
        Me.chkAI_VFC.Location = New System.Drawing.Point(339, 412)
        Me.chkAI_VFC.Name = "chkAI_VFC"
        Me.chkAI_VFC.Size = New System.Drawing.Size(46, 17)
        Me.chkAI_VFC.TabIndex = 91
        Me.chkAI_VFC.Text = "VFC"
        Me.chkAI_VFC.UseVisualStyleBackColor = True
        '
        'chkAI_GA
        '
        Me.chkAI_GA.AutoSize = True
        Me.chkAI_GA.Checked = True
        Me.chkAI_GA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAI_GA.Location = New System.Drawing.Point(147, 413)
        Me.chkAI_GA.Name = "chkAI_GA"
        Me.chkAI_GA.Size = New System.Drawing.Size(41, 17)
        Me.chkAI_GA.TabIndex = 90
        Me.chkAI_GA.Text = "GA"
        Me.chkAI_GA.UseVisualStyleBackColor = True
        '
        'lblAI
        '
        Me.lblAI.AutoSize = True
        Me.lblAI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAI.Location = New System.Drawing.Point(305, 389)
        Me.lblAI.Name = "lblAI"
        Me.lblAI.Size = New System.Drawing.Size(79, 13)
        Me.lblAI.TabIndex = 87
        Me.lblAI.Text = "CUSTOM AI "
        '
        'chkAirportVehicles
        '
        Me.chkAirportVehicles.AutoSize = True
        Me.chkAirportVehicles.Checked = True
        Me.chkAirportVehicles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAirportVehicles.Location = New System.Drawing.Point(34, 246)
        Me.chkAirportVehicles.Name = "chkAirportVehicles"
        Me.chkAirportVehicles.Size = New System.Drawing.Size(99, 17)
        Me.chkAirportVehicles.TabIndex = 86
        Me.chkAirportVehicles.Text = "Airport Vehicles"
        Me.chkAirportVehicles.UseVisualStyleBackColor = True
        '
        'chkStatic_Museum
        '
        Me.chkStatic_Museum.AutoSize = True
        Me.chkStatic_Museum.Checked = True
        Me.chkStatic_Museum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatic_Museum.Location = New System.Drawing.Point(34, 275)
        Me.chkStatic_Museum.Name = "chkStatic_Museum"
        Me.chkStatic_Museum.Size = New System.Drawing.Size(153, 17)
        Me.chkStatic_Museum.TabIndex = 81
        Me.chkStatic_Museum.Text = "Vintage Aircraft at Museum"
        Me.chkStatic_Museum.UseVisualStyleBackColor = True
        '
        'chkFence
        '
        Me.chkFence.AutoSize = True
        Me.chkFence.Checked = True
        Me.chkFence.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFence.Location = New System.Drawing.Point(542, 246)
        Me.chkFence.Name = "chkFence"
        Me.chkFence.Size = New System.Drawing.Size(130, 17)
        Me.chkFence.TabIndex = 80
        Me.chkFence.Text = "Full Perimeter Fencing"
        Me.chkFence.UseVisualStyleBackColor = True
        '
        'lblOptions
        '
        Me.lblOptions.AutoSize = True
        Me.lblOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptions.Location = New System.Drawing.Point(229, 186)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(211, 13)
        Me.lblOptions.TabIndex = 79
        Me.lblOptions.Text = "Optional Scenery and Static Aircraft"
        '
        'btnPath_VIVA
        '
        Me.btnPath_VIVA.Location = New System.Drawing.Point(573, 520)
        Me.btnPath_VIVA.Name = "btnPath_VIVA"
        Me.btnPath_VIVA.Size = New System.Drawing.Size(52, 30)
        Me.btnPath_VIVA.TabIndex = 78
        Me.btnPath_VIVA.Text = "Select"
        Me.btnPath_VIVA.UseVisualStyleBackColor = True
        '
        'tbPath_VIVA
        '
        Me.tbPath_VIVA.Location = New System.Drawing.Point(145, 526)
        Me.tbPath_VIVA.Name = "tbPath_VIVA"
        Me.tbPath_VIVA.Size = New System.Drawing.Size(411, 20)
        Me.tbPath_VIVA.TabIndex = 77
        '
        'btnPath_AC
        '
        Me.btnPath_AC.Location = New System.Drawing.Point(573, 459)
        Me.btnPath_AC.Name = "btnPath_AC"
        Me.btnPath_AC.Size = New System.Drawing.Size(56, 30)
        Me.btnPath_AC.TabIndex = 74
        Me.btnPath_AC.Text = "Select"
        Me.btnPath_AC.UseVisualStyleBackColor = True
        '
        'tbPath_AC
        '
        Me.tbPath_AC.Location = New System.Drawing.Point(182, 464)
        Me.tbPath_AC.Name = "tbPath_AC"
        Me.tbPath_AC.Size = New System.Drawing.Size(378, 20)
        Me.tbPath_AC.TabIndex = 73
        '
        'chkVicPlus_Comp
        '
        Me.chkVicPlus_Comp.AutoSize = True
        Me.chkVicPlus_Comp.Location = New System.Drawing.Point(275, 735)
        Me.chkVicPlus_Comp.Name = "chkVicPlus_Comp"
        Me.chkVicPlus_Comp.Size = New System.Drawing.Size(67, 17)
        Me.chkVicPlus_Comp.TabIndex = 29
        Me.chkVicPlus_Comp.Text = "Victoria+"
        Me.chkVicPlus_Comp.UseVisualStyleBackColor = True
        '
        'chkEVIShoreline
        '
        Me.chkEVIShoreline.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.chkEVIShoreline.AutoSize = True
        Me.chkEVIShoreline.Location = New System.Drawing.Point(103, 735)
        Me.chkEVIShoreline.Name = "chkEVIShoreline"
        Me.chkEVIShoreline.Size = New System.Drawing.Size(95, 17)
        Me.chkEVIShoreline.TabIndex = 28
        Me.chkEVIShoreline.Text = "EVI Shorelines"
        Me.chkEVIShoreline.UseVisualStyleBackColor = True
        '
        'chkBCRoads
        '
        Me.chkBCRoads.AutoSize = True
        Me.chkBCRoads.Location = New System.Drawing.Point(200, 735)
        Me.chkBCRoads.Name = "chkBCRoads"
        Me.chkBCRoads.Size = New System.Drawing.Size(74, 17)
        Me.chkBCRoads.TabIndex = 27
        Me.chkBCRoads.Text = "BC Roads"
        Me.chkBCRoads.UseVisualStyleBackColor = True
        '
        'chkUT
        '
        Me.chkUT.AutoSize = True
        Me.chkUT.Location = New System.Drawing.Point(442, 735)
        Me.chkUT.Name = "chkUT"
        Me.chkUT.Size = New System.Drawing.Size(100, 17)
        Me.chkUT.TabIndex = 21
        Me.chkUT.Text = "Ultimate Terrain"
        Me.chkUT.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbVic)
        Me.GroupBox4.Controls.Add(Me.rbUpdate)
        Me.GroupBox4.Controls.Add(Me.rbNew)
        Me.GroupBox4.Location = New System.Drawing.Point(100, 101)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(497, 34)
        Me.GroupBox4.TabIndex = 68
        Me.GroupBox4.TabStop = False
        '
        'rbVic
        '
        Me.rbVic.AutoSize = True
        Me.rbVic.Location = New System.Drawing.Point(328, 11)
        Me.rbVic.Name = "rbVic"
        Me.rbVic.Size = New System.Drawing.Size(158, 17)
        Me.rbVic.TabIndex = 54
        Me.rbVic.Text = "Update Victoria+ FSX Ver. 7"
        Me.rbVic.UseVisualStyleBackColor = True
        '
        'rbUpdate
        '
        Me.rbUpdate.AutoSize = True
        Me.rbUpdate.Location = New System.Drawing.Point(132, 11)
        Me.rbUpdate.Name = "rbUpdate"
        Me.rbUpdate.Size = New System.Drawing.Size(176, 17)
        Me.rbUpdate.TabIndex = 67
        Me.rbUpdate.TabStop = True
        Me.rbUpdate.Text = "Update existing version of CYYJ"
        Me.rbUpdate.UseVisualStyleBackColor = True
        '
        'rbNew
        '
        Me.rbNew.AutoSize = True
        Me.rbNew.Location = New System.Drawing.Point(6, 11)
        Me.rbNew.Name = "rbNew"
        Me.rbNew.Size = New System.Drawing.Size(99, 17)
        Me.rbNew.TabIndex = 66
        Me.rbNew.TabStop = True
        Me.rbNew.Text = "New installation"
        Me.rbNew.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 662)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 61
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbViva_Org)
        Me.GroupBox3.Controls.Add(Me.rbViva_PS)
        Me.GroupBox3.Location = New System.Drawing.Point(281, 545)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(173, 30)
        Me.GroupBox3.TabIndex = 60
        Me.GroupBox3.TabStop = False
        '
        'rbViva_Org
        '
        Me.rbViva_Org.AutoSize = True
        Me.rbViva_Org.Location = New System.Drawing.Point(11, 10)
        Me.rbViva_Org.Name = "rbViva_Org"
        Me.rbViva_Org.Size = New System.Drawing.Size(60, 17)
        Me.rbViva_Org.TabIndex = 59
        Me.rbViva_Org.TabStop = True
        Me.rbViva_Org.Text = "Original"
        Me.rbViva_Org.UseVisualStyleBackColor = True
        '
        'rbViva_PS
        '
        Me.rbViva_PS.AutoSize = True
        Me.rbViva_PS.Location = New System.Drawing.Point(77, 10)
        Me.rbViva_PS.Name = "rbViva_PS"
        Me.rbViva_PS.Size = New System.Drawing.Size(93, 17)
        Me.rbViva_PS.TabIndex = 58
        Me.rbViva_PS.TabStop = True
        Me.rbViva_PS.Text = "Tom and Ray's"
        Me.rbViva_PS.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbFSX)
        Me.GroupBox2.Controls.Add(Me.rbFS9)
        Me.GroupBox2.Location = New System.Drawing.Point(347, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(110, 34)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        '
        'rbFSX
        '
        Me.rbFSX.AllowDrop = True
        Me.rbFSX.AutoCheck = False
        Me.rbFSX.AutoSize = True
        Me.rbFSX.Location = New System.Drawing.Point(56, 12)
        Me.rbFSX.Name = "rbFSX"
        Me.rbFSX.Size = New System.Drawing.Size(45, 17)
        Me.rbFSX.TabIndex = 53
        Me.rbFSX.TabStop = True
        Me.rbFSX.Text = "FSX"
        Me.rbFSX.UseVisualStyleBackColor = True
        '
        'rbFS9
        '
        Me.rbFS9.AutoCheck = False
        Me.rbFS9.AutoSize = True
        Me.rbFS9.Location = New System.Drawing.Point(6, 12)
        Me.rbFS9.Name = "rbFS9"
        Me.rbFS9.Size = New System.Drawing.Size(44, 17)
        Me.rbFS9.TabIndex = 52
        Me.rbFS9.TabStop = True
        Me.rbFS9.Text = "FS9"
        Me.rbFS9.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(205, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 13)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "FLIGHTSIM VERSION:"
        '
        'lblCompatibility
        '
        Me.lblCompatibility.AutoSize = True
        Me.lblCompatibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompatibility.Location = New System.Drawing.Point(248, 320)
        Me.lblCompatibility.Name = "lblCompatibility"
        Me.lblCompatibility.Size = New System.Drawing.Size(78, 13)
        Me.lblCompatibility.TabIndex = 25
        Me.lblCompatibility.Text = "Compatibility"
        '
        'btnPath_Install
        '
        Me.btnPath_Install.Location = New System.Drawing.Point(555, 144)
        Me.btnPath_Install.Name = "btnPath_Install"
        Me.btnPath_Install.Size = New System.Drawing.Size(56, 30)
        Me.btnPath_Install.TabIndex = 19
        Me.btnPath_Install.Text = "Select"
        Me.btnPath_Install.UseVisualStyleBackColor = True
        '
        'btnPath_FS
        '
        Me.btnPath_FS.Location = New System.Drawing.Point(555, 43)
        Me.btnPath_FS.Name = "btnPath_FS"
        Me.btnPath_FS.Size = New System.Drawing.Size(56, 30)
        Me.btnPath_FS.TabIndex = 18
        Me.btnPath_FS.Text = "Select"
        Me.btnPath_FS.UseVisualStyleBackColor = True
        '
        'tbPath_Install
        '
        Me.tbPath_Install.Location = New System.Drawing.Point(169, 150)
        Me.tbPath_Install.Name = "tbPath_Install"
        Me.tbPath_Install.Size = New System.Drawing.Size(369, 20)
        Me.tbPath_Install.TabIndex = 17
        '
        'tbPath_FS
        '
        Me.tbPath_FS.Location = New System.Drawing.Point(169, 49)
        Me.tbPath_FS.Name = "tbPath_FS"
        Me.tbPath_FS.Size = New System.Drawing.Size(369, 20)
        Me.tbPath_FS.TabIndex = 16
        '
        'btnInstall
        '
        Me.btnInstall.Location = New System.Drawing.Point(295, 653)
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.Size = New System.Drawing.Size(93, 31)
        Me.btnInstall.TabIndex = 13
        Me.btnInstall.Text = "Install"
        Me.btnInstall.UseVisualStyleBackColor = True
        '
        'lblPath_Install
        '
        Me.lblPath_Install.AutoSize = True
        Me.lblPath_Install.Location = New System.Drawing.Point(76, 153)
        Me.lblPath_Install.Name = "lblPath_Install"
        Me.lblPath_Install.Size = New System.Drawing.Size(87, 13)
        Me.lblPath_Install.TabIndex = 6
        Me.lblPath_Install.Text = "Top Level Folder"
        '
        'lblPath_FS
        '
        Me.lblPath_FS.AutoSize = True
        Me.lblPath_FS.Location = New System.Drawing.Point(84, 52)
        Me.lblPath_FS.Name = "lblPath_FS"
        Me.lblPath_FS.Size = New System.Drawing.Size(79, 13)
        Me.lblPath_FS.TabIndex = 5
        Me.lblPath_FS.Text = "FS Base Folder"
        '
        'CYYJ_Installer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 697)
        Me.Controls.Add(Me.pnlConfig)
        Me.Name = "CYYJ_Installer"
        Me.Text = "CYYJ Installer"
        Me.pnlConfig.ResumeLayout(False)
        Me.pnlConfig.PerformLayout()
        Me.gbCompatibility.ResumeLayout(False)
        Me.gbCompatibility.PerformLayout()
        Me.gbLights.ResumeLayout(False)
        Me.gbLights.PerformLayout()
        Me.gbCompatibility_X.ResumeLayout(False)
        Me.gbCompatibility_X.PerformLayout()
        Me.gbCompatibility_9.ResumeLayout(False)
        Me.gbCompatibility_9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
