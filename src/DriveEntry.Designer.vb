Partial Class DriveEntry
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DriveEntry))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CB_HP = New System.Windows.Forms.ComboBox
        Me.CB_Type = New System.Windows.Forms.ComboBox
        Me.E_BrakeHP = New System.Windows.Forms.TextBox
        Me.CB_Pulse = New System.Windows.Forms.ComboBox
        Me.TB_LR = New System.Windows.Forms.TextBox
        Me.TB_DLR = New System.Windows.Forms.TextBox
        Me.CB_UNIT = New System.Windows.Forms.ComboBox
        Me.PB_Delete = New System.Windows.Forms.Button
        Me.PB_CANCEL = New System.Windows.Forms.Button
        Me.E_CABLENGTH = New System.Windows.Forms.TextBox
        Me.PB_Done = New System.Windows.Forms.Button
        Me.ComboBoxFilter = New System.Windows.Forms.ComboBox
        Me.lblUnit_DCL = New System.Windows.Forms.Label
        Me.CK_DLR = New System.Windows.Forms.CheckBox
        Me.CK_LR = New System.Windows.Forms.CheckBox
        Me.RB_LineReactor = New System.Windows.Forms.RadioButton
        Me.RB_None = New System.Windows.Forms.RadioButton
        Me.RB_Broadband = New System.Windows.Forms.RadioButton
        Me.CK_INTDCL = New System.Windows.Forms.CheckBox
        Me.lbl_BuiltIn_DCL = New System.Windows.Forms.Label
        Me.lblUNIT_BuiltInLR = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_BuiltIn_LR = New System.Windows.Forms.Label
        Me.lblUNIT_BuiltInDCL = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.LabelLengthUnit = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MNUHelp = New System.Windows.Forms.MenuItem
        Me.MI_Contents = New System.Windows.Forms.MenuItem
        Me.MI_Break = New System.Windows.Forms.MenuItem
        Me.MI_About = New System.Windows.Forms.MenuItem
        Me.ErrProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl_Total_LR = New System.Windows.Forms.Label
        Me.lblUnit_TotalLR = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.RB_DeltaDelta = New System.Windows.Forms.RadioButton
        Me.RB_wyeDelta = New System.Windows.Forms.RadioButton
        Me.CB_Attenuate = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lbl_Total_LRZ = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'CB_HP
        '
        Me.CB_HP.BackColor = System.Drawing.SystemColors.Window
        Me.CB_HP.Cursor = System.Windows.Forms.Cursors.Default
        Me.CB_HP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_HP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_HP.ForeColor = System.Drawing.Color.Blue
        Me.CB_HP.Location = New System.Drawing.Point(12, 82)
        Me.CB_HP.Name = "CB_HP"
        Me.CB_HP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_HP.Size = New System.Drawing.Size(135, 22)
        Me.CB_HP.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.CB_HP, "Select the Drive HP rating")
        '
        'CB_Type
        '
        Me.CB_Type.BackColor = System.Drawing.SystemColors.HighlightText
        Me.CB_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.CB_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Type.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Type.ForeColor = System.Drawing.Color.Blue
        Me.CB_Type.Location = New System.Drawing.Point(12, 37)
        Me.CB_Type.Name = "CB_Type"
        Me.CB_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Type.Size = New System.Drawing.Size(109, 22)
        Me.CB_Type.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.CB_Type, "Select the Drive Type")
        '
        'E_BrakeHP
        '
        Me.E_BrakeHP.AcceptsReturn = True
        Me.E_BrakeHP.BackColor = System.Drawing.SystemColors.Window
        Me.E_BrakeHP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_BrakeHP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.E_BrakeHP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_BrakeHP.ForeColor = System.Drawing.Color.Blue
        Me.E_BrakeHP.Location = New System.Drawing.Point(155, 85)
        Me.E_BrakeHP.MaxLength = 0
        Me.E_BrakeHP.Name = "E_BrakeHP"
        Me.E_BrakeHP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.E_BrakeHP.Size = New System.Drawing.Size(88, 20)
        Me.E_BrakeHP.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.E_BrakeHP, "Enter actual load")
        '
        'CB_Pulse
        '
        Me.CB_Pulse.BackColor = System.Drawing.SystemColors.Window
        Me.CB_Pulse.Cursor = System.Windows.Forms.Cursors.Default
        Me.CB_Pulse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Pulse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Pulse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CB_Pulse.Location = New System.Drawing.Point(12, 131)
        Me.CB_Pulse.Name = "CB_Pulse"
        Me.CB_Pulse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Pulse.Size = New System.Drawing.Size(65, 22)
        Me.CB_Pulse.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.CB_Pulse, "No. pulses in the rectifier")
        '
        'TB_LR
        '
        Me.TB_LR.AcceptsReturn = True
        Me.TB_LR.BackColor = System.Drawing.SystemColors.Window
        Me.TB_LR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_LR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_LR.Enabled = False
        Me.TB_LR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_LR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TB_LR.Location = New System.Drawing.Point(150, 51)
        Me.TB_LR.MaxLength = 0
        Me.TB_LR.Name = "TB_LR"
        Me.TB_LR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_LR.Size = New System.Drawing.Size(64, 20)
        Me.TB_LR.TabIndex = 7
        Me.TB_LR.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TB_LR, "External line reactor (%Z or mH).")
        '
        'TB_DLR
        '
        Me.TB_DLR.AcceptsReturn = True
        Me.TB_DLR.BackColor = System.Drawing.SystemColors.Window
        Me.TB_DLR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_DLR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_DLR.Enabled = False
        Me.TB_DLR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_DLR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TB_DLR.Location = New System.Drawing.Point(137, 27)
        Me.TB_DLR.MaxLength = 0
        Me.TB_DLR.Name = "TB_DLR"
        Me.TB_DLR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_DLR.Size = New System.Drawing.Size(64, 20)
        Me.TB_DLR.TabIndex = 7
        Me.TB_DLR.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TB_DLR, "External DCL (%Z or mH).")
        '
        'CB_UNIT
        '
        Me.CB_UNIT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_UNIT.ImeMode = System.Windows.Forms.ImeMode.On
        Me.CB_UNIT.Location = New System.Drawing.Point(220, 50)
        Me.CB_UNIT.Name = "CB_UNIT"
        Me.CB_UNIT.Size = New System.Drawing.Size(96, 22)
        Me.CB_UNIT.TabIndex = 10
        Me.CB_UNIT.Text = "µH"
        Me.ToolTip1.SetToolTip(Me.CB_UNIT, "LR and DCL units (%Z or µH).")
        '
        'PB_Delete
        '
        Me.PB_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Delete.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Delete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Delete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Delete.Location = New System.Drawing.Point(511, 399)
        Me.PB_Delete.Name = "PB_Delete"
        Me.PB_Delete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Delete.Size = New System.Drawing.Size(64, 27)
        Me.PB_Delete.TabIndex = 14
        Me.PB_Delete.Text = "De&lete"
        Me.ToolTip1.SetToolTip(Me.PB_Delete, "Delete the Drive")
        Me.PB_Delete.UseVisualStyleBackColor = False
        '
        'PB_CANCEL
        '
        Me.PB_CANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.PB_CANCEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PB_CANCEL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_CANCEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_CANCEL.Location = New System.Drawing.Point(591, 399)
        Me.PB_CANCEL.Name = "PB_CANCEL"
        Me.PB_CANCEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_CANCEL.Size = New System.Drawing.Size(64, 27)
        Me.PB_CANCEL.TabIndex = 15
        Me.PB_CANCEL.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.PB_CANCEL, "Return to Harmonic Input Menu.")
        Me.PB_CANCEL.UseVisualStyleBackColor = False
        '
        'E_CABLENGTH
        '
        Me.E_CABLENGTH.AcceptsReturn = True
        Me.E_CABLENGTH.BackColor = System.Drawing.SystemColors.Window
        Me.E_CABLENGTH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_CABLENGTH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.E_CABLENGTH.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_CABLENGTH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_CABLENGTH.Location = New System.Drawing.Point(14, 54)
        Me.E_CABLENGTH.MaxLength = 0
        Me.E_CABLENGTH.Name = "E_CABLENGTH"
        Me.E_CABLENGTH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.E_CABLENGTH.Size = New System.Drawing.Size(54, 20)
        Me.E_CABLENGTH.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.E_CABLENGTH, "0.03 ohms/1000' assumed")
        '
        'PB_Done
        '
        Me.PB_Done.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Done.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Done.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Done.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Done.Location = New System.Drawing.Point(423, 399)
        Me.PB_Done.Name = "PB_Done"
        Me.PB_Done.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Done.Size = New System.Drawing.Size(64, 27)
        Me.PB_Done.TabIndex = 13
        Me.PB_Done.Text = "&Done"
        Me.ToolTip1.SetToolTip(Me.PB_Done, "Return to the Harmonic Input Menu")
        Me.PB_Done.UseVisualStyleBackColor = False
        '
        'ComboBoxFilter
        '
        Me.ComboBoxFilter.Enabled = False
        Me.ComboBoxFilter.FormattingEnabled = True
        Me.ComboBoxFilter.Items.AddRange(New Object() {"None", "Line Reactor (LR)", "DC Link Choke (DCL)", "MTE Matrix Filter", "TCI Harmonic Filter", "Broadband Filter, generic"})
        Me.ComboBoxFilter.Location = New System.Drawing.Point(210, 93)
        Me.ComboBoxFilter.Name = "ComboBoxFilter"
        Me.ComboBoxFilter.Size = New System.Drawing.Size(106, 22)
        Me.ComboBoxFilter.TabIndex = 18
        Me.ComboBoxFilter.Visible = False
        '
        'lblUnit_DCL
        '
        Me.lblUnit_DCL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnit_DCL.Location = New System.Drawing.Point(207, 29)
        Me.lblUnit_DCL.Name = "lblUnit_DCL"
        Me.lblUnit_DCL.Size = New System.Drawing.Size(47, 25)
        Me.lblUnit_DCL.TabIndex = 17
        Me.lblUnit_DCL.Text = "µH"
        Me.lblUnit_DCL.UseMnemonic = False
        '
        'CK_DLR
        '
        Me.CK_DLR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CK_DLR.Location = New System.Drawing.Point(8, 18)
        Me.CK_DLR.Name = "CK_DLR"
        Me.CK_DLR.Size = New System.Drawing.Size(123, 38)
        Me.CK_DLR.TabIndex = 16
        Me.CK_DLR.Text = "DCLink Reactor (DCL)"
        '
        'CK_LR
        '
        Me.CK_LR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CK_LR.Location = New System.Drawing.Point(29, 70)
        Me.CK_LR.Name = "CK_LR"
        Me.CK_LR.Size = New System.Drawing.Size(119, 20)
        Me.CK_LR.TabIndex = 15
        Me.CK_LR.Text = "Line Reactor (LR)"
        '
        'RB_LineReactor
        '
        Me.RB_LineReactor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_LineReactor.Location = New System.Drawing.Point(6, 48)
        Me.RB_LineReactor.Name = "RB_LineReactor"
        Me.RB_LineReactor.Size = New System.Drawing.Size(104, 24)
        Me.RB_LineReactor.TabIndex = 14
        Me.RB_LineReactor.Text = "Line Reactor"
        '
        'RB_None
        '
        Me.RB_None.BackColor = System.Drawing.Color.Transparent
        Me.RB_None.Checked = True
        Me.RB_None.Cursor = System.Windows.Forms.Cursors.Default
        Me.RB_None.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_None.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RB_None.Location = New System.Drawing.Point(6, 22)
        Me.RB_None.Name = "RB_None"
        Me.RB_None.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RB_None.Size = New System.Drawing.Size(76, 20)
        Me.RB_None.TabIndex = 9
        Me.RB_None.TabStop = True
        Me.RB_None.Text = "None"
        Me.RB_None.UseVisualStyleBackColor = False
        '
        'RB_Broadband
        '
        Me.RB_Broadband.BackColor = System.Drawing.Color.Transparent
        Me.RB_Broadband.Cursor = System.Windows.Forms.Cursors.Default
        Me.RB_Broadband.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Broadband.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RB_Broadband.Location = New System.Drawing.Point(6, 86)
        Me.RB_Broadband.Name = "RB_Broadband"
        Me.RB_Broadband.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RB_Broadband.Size = New System.Drawing.Size(198, 35)
        Me.RB_Broadband.TabIndex = 8
        Me.RB_Broadband.TabStop = True
        Me.RB_Broadband.Text = "ATV680/ATV980 or Broadband Filter"
        Me.RB_Broadband.UseVisualStyleBackColor = False
        '
        'CK_INTDCL
        '
        Me.CK_INTDCL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CK_INTDCL.Location = New System.Drawing.Point(12, 159)
        Me.CK_INTDCL.Name = "CK_INTDCL"
        Me.CK_INTDCL.Size = New System.Drawing.Size(120, 21)
        Me.CK_INTDCL.TabIndex = 18
        Me.CK_INTDCL.Text = "Use Internal DCL"
        Me.CK_INTDCL.UseVisualStyleBackColor = True
        '
        'lbl_BuiltIn_DCL
        '
        Me.lbl_BuiltIn_DCL.BackColor = System.Drawing.Color.LightGray
        Me.lbl_BuiltIn_DCL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BuiltIn_DCL.Location = New System.Drawing.Point(138, 160)
        Me.lbl_BuiltIn_DCL.Name = "lbl_BuiltIn_DCL"
        Me.lbl_BuiltIn_DCL.Size = New System.Drawing.Size(64, 20)
        Me.lbl_BuiltIn_DCL.TabIndex = 11
        Me.lbl_BuiltIn_DCL.Text = "0.0"
        '
        'lblUNIT_BuiltInLR
        '
        Me.lblUNIT_BuiltInLR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUNIT_BuiltInLR.Location = New System.Drawing.Point(209, 185)
        Me.lblUNIT_BuiltInLR.Name = "lblUNIT_BuiltInLR"
        Me.lblUNIT_BuiltInLR.Size = New System.Drawing.Size(34, 16)
        Me.lblUNIT_BuiltInLR.TabIndex = 17
        Me.lblUNIT_BuiltInLR.Text = "µH"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Built-in LR"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BuiltIn_LR
        '
        Me.lbl_BuiltIn_LR.BackColor = System.Drawing.Color.LightGray
        Me.lbl_BuiltIn_LR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BuiltIn_LR.Location = New System.Drawing.Point(138, 185)
        Me.lbl_BuiltIn_LR.Name = "lbl_BuiltIn_LR"
        Me.lbl_BuiltIn_LR.Size = New System.Drawing.Size(64, 20)
        Me.lbl_BuiltIn_LR.TabIndex = 11
        Me.lbl_BuiltIn_LR.Text = "0.0"
        '
        'lblUNIT_BuiltInDCL
        '
        Me.lblUNIT_BuiltInDCL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUNIT_BuiltInDCL.Location = New System.Drawing.Point(209, 161)
        Me.lblUNIT_BuiltInDCL.Name = "lblUNIT_BuiltInDCL"
        Me.lblUNIT_BuiltInDCL.Size = New System.Drawing.Size(34, 16)
        Me.lblUNIT_BuiltInDCL.TabIndex = 17
        Me.lblUNIT_BuiltInDCL.Text = "µH"
        Me.lblUNIT_BuiltInDCL.UseMnemonic = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(329, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(156, 33)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Step 2: Transformer Connections"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(9, 114)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(61, 15)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Pulses:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(36, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(170, 21)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Step 1: Drive Configuration"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(152, 66)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(104, 15)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Load Power (HP):"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(674, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(252, 18)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Step 4: Additional Harmonic Mitigation "
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(14, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(128, 34)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Approximate Input Cable Length"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(9, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(95, 15)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = " Drive Type:"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(9, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(144, 15)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Drive Rated Power (HP):"
        '
        'LabelLengthUnit
        '
        Me.LabelLengthUnit.BackColor = System.Drawing.Color.Transparent
        Me.LabelLengthUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLengthUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLengthUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelLengthUnit.Location = New System.Drawing.Point(572, 179)
        Me.LabelLengthUnit.Name = "LabelLengthUnit"
        Me.LabelLengthUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLengthUnit.Size = New System.Drawing.Size(76, 24)
        Me.LabelLengthUnit.TabIndex = 10
        Me.LabelLengthUnit.Text = "Feet"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNUHelp})
        '
        'MNUHelp
        '
        Me.MNUHelp.Index = 0
        Me.MNUHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Contents, Me.MI_Break, Me.MI_About})
        Me.MNUHelp.Text = "&Help"
        '
        'MI_Contents
        '
        Me.MI_Contents.Index = 0
        Me.MI_Contents.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MI_Contents.Text = "&Help"
        '
        'MI_Break
        '
        Me.MI_Break.Index = 1
        Me.MI_Break.Text = "-"
        '
        'MI_About
        '
        Me.MI_About.Index = 2
        Me.MI_About.Text = "&About"
        '
        'ErrProvider
        '
        Me.ErrProvider.ContainerControl = Me
        Me.ErrProvider.DataMember = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(297, 24)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Branch Circuit Configuration"
        '
        'lbl_Total_LR
        '
        Me.lbl_Total_LR.BackColor = System.Drawing.Color.LightGray
        Me.lbl_Total_LR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Total_LR.Location = New System.Drawing.Point(31, 16)
        Me.lbl_Total_LR.Name = "lbl_Total_LR"
        Me.lbl_Total_LR.Size = New System.Drawing.Size(64, 20)
        Me.lbl_Total_LR.TabIndex = 31
        Me.lbl_Total_LR.Text = "0.0"
        '
        'lblUnit_TotalLR
        '
        Me.lblUnit_TotalLR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnit_TotalLR.Location = New System.Drawing.Point(101, 16)
        Me.lblUnit_TotalLR.Name = "lblUnit_TotalLR"
        Me.lblUnit_TotalLR.Size = New System.Drawing.Size(34, 16)
        Me.lblUnit_TotalLR.TabIndex = 32
        Me.lblUnit_TotalLR.Text = "µH"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(501, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(130, 21)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Step 3: Cable Length"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(15, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(126, 28)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "6-Pulse Connections for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Multiple Drives"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(14, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(111, 14)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "12- Pulse Options For"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(14, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(129, 17)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Non-Char. % Cancel:"
        '
        'RB_DeltaDelta
        '
        Me.RB_DeltaDelta.BackColor = System.Drawing.Color.Transparent
        Me.RB_DeltaDelta.Cursor = System.Windows.Forms.Cursors.Default
        Me.RB_DeltaDelta.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_DeltaDelta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RB_DeltaDelta.Location = New System.Drawing.Point(18, 51)
        Me.RB_DeltaDelta.Name = "RB_DeltaDelta"
        Me.RB_DeltaDelta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RB_DeltaDelta.Size = New System.Drawing.Size(89, 17)
        Me.RB_DeltaDelta.TabIndex = 10
        Me.RB_DeltaDelta.TabStop = True
        Me.RB_DeltaDelta.Text = "Delta-Delta"
        Me.RB_DeltaDelta.UseVisualStyleBackColor = False
        '
        'RB_wyeDelta
        '
        Me.RB_wyeDelta.BackColor = System.Drawing.Color.Transparent
        Me.RB_wyeDelta.Cursor = System.Windows.Forms.Cursors.Default
        Me.RB_wyeDelta.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_wyeDelta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RB_wyeDelta.Location = New System.Drawing.Point(18, 74)
        Me.RB_wyeDelta.Name = "RB_wyeDelta"
        Me.RB_wyeDelta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RB_wyeDelta.Size = New System.Drawing.Size(89, 17)
        Me.RB_wyeDelta.TabIndex = 11
        Me.RB_wyeDelta.TabStop = True
        Me.RB_wyeDelta.Text = "Wye-Delta"
        Me.RB_wyeDelta.UseVisualStyleBackColor = False
        '
        'CB_Attenuate
        '
        Me.CB_Attenuate.BackColor = System.Drawing.SystemColors.Window
        Me.CB_Attenuate.Cursor = System.Windows.Forms.Cursors.Default
        Me.CB_Attenuate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Attenuate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CB_Attenuate.Location = New System.Drawing.Point(11, 64)
        Me.CB_Attenuate.Name = "CB_Attenuate"
        Me.CB_Attenuate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Attenuate.Size = New System.Drawing.Size(145, 22)
        Me.CB_Attenuate.TabIndex = 12
        Me.CB_Attenuate.Text = "Combo1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.RB_DeltaDelta)
        Me.GroupBox1.Controls.Add(Me.RB_wyeDelta)
        Me.GroupBox1.Location = New System.Drawing.Point(324, 121)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(161, 100)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "6 Pulse Options"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.CB_Attenuate)
        Me.GroupBox2.Location = New System.Drawing.Point(325, 230)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(162, 105)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "12 Pulse Options"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBoxFilter)
        Me.GroupBox3.Controls.Add(Me.RB_Broadband)
        Me.GroupBox3.Controls.Add(Me.CK_LR)
        Me.GroupBox3.Controls.Add(Me.RB_LineReactor)
        Me.GroupBox3.Controls.Add(Me.RB_None)
        Me.GroupBox3.Controls.Add(Me.CB_UNIT)
        Me.GroupBox3.Controls.Add(Me.TB_LR)
        Me.GroupBox3.Location = New System.Drawing.Point(668, 121)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(322, 121)
        Me.GroupBox3.TabIndex = 38
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Input Reactors or Filters"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CK_DLR)
        Me.GroupBox4.Controls.Add(Me.TB_DLR)
        Me.GroupBox4.Controls.Add(Me.lblUnit_DCL)
        Me.GroupBox4.Location = New System.Drawing.Point(668, 268)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(322, 61)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Additional External DC Choke"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.lblUNIT_BuiltInLR)
        Me.GroupBox5.Controls.Add(Me.CB_Type)
        Me.GroupBox5.Controls.Add(Me.lbl_BuiltIn_LR)
        Me.GroupBox5.Controls.Add(Me.lbl_BuiltIn_DCL)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.CB_HP)
        Me.GroupBox5.Controls.Add(Me.lblUNIT_BuiltInDCL)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.CK_INTDCL)
        Me.GroupBox5.Controls.Add(Me.E_BrakeHP)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.CB_Pulse)
        Me.GroupBox5.Location = New System.Drawing.Point(30, 121)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(256, 214)
        Me.GroupBox5.TabIndex = 40
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Drive Configuration"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(14, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 65)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "For simulations with multiple drives set the length field to zero."
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.lbl_Total_LRZ)
        Me.GroupBox6.Controls.Add(Me.lblUnit_TotalLR)
        Me.GroupBox6.Controls.Add(Me.lbl_Total_LR)
        Me.GroupBox6.Location = New System.Drawing.Point(668, 353)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(322, 72)
        Me.GroupBox6.TabIndex = 42
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Total Equivalent Line Reactor"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(105, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 14)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "%Z"
        '
        'lbl_Total_LRZ
        '
        Me.lbl_Total_LRZ.BackColor = System.Drawing.Color.LightGray
        Me.lbl_Total_LRZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Total_LRZ.Location = New System.Drawing.Point(31, 46)
        Me.lbl_Total_LRZ.Name = "lbl_Total_LRZ"
        Me.lbl_Total_LRZ.Size = New System.Drawing.Size(64, 20)
        Me.lbl_Total_LRZ.TabIndex = 33
        Me.lbl_Total_LRZ.Text = "0.0"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.E_CABLENGTH)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Location = New System.Drawing.Point(493, 121)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(154, 159)
        Me.GroupBox7.TabIndex = 43
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Cable Length"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(31, 352)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(209, 28)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "To convert mH to µH multiply by 1000." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For example: 0.2 mH is 200 µH."
        '
        'DriveEntry
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton = Me.PB_CANCEL
        Me.ClientSize = New System.Drawing.Size(1180, 551)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PB_Delete)
        Me.Controls.Add(Me.PB_CANCEL)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabelLengthUnit)
        Me.Controls.Add(Me.PB_Done)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(230, 235)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "DriveEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drive Information"
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region 
End Class
