Partial Friend Class ClickForm
    Inherits System.Windows.Forms.Form

    ' Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PB_Job As System.Windows.Forms.Button
    Public WithEvents PB_Quit As System.Windows.Forms.Button
    Public WithEvents PB_Save As System.Windows.Forms.Button
    Public WithEvents PB_Solve As System.Windows.Forms.Button
    Public WithEvents PB_CalcFull As System.Windows.Forms.Button
    Public WithEvents CB_FREQ As System.Windows.Forms.ComboBox
    Public WithEvents CB_Volts As System.Windows.Forms.ComboBox
    Public WithEvents Txt_PF As System.Windows.Forms.TextBox
    Public WithEvents Txt_xdpp As System.Windows.Forms.TextBox
    Public WithEvents Txt_GenkW As System.Windows.Forms.TextBox
    Public WithEvents Txt_PriVolts As System.Windows.Forms.TextBox
    Public WithEvents TXT_SCAXR As System.Windows.Forms.TextBox
    Public WithEvents TXT_LoadAmps As System.Windows.Forms.TextBox
    Public WithEvents TXT_SCA As System.Windows.Forms.TextBox
    Public WithEvents Txt_XR As System.Windows.Forms.TextBox
    Public WithEvents Txt_percentZ As System.Windows.Forms.TextBox
    Public WithEvents Txt_kva As System.Windows.Forms.TextBox
    Public WithEvents LBL_LinearLoad As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents LBL_NumDrives As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Image3 As System.Windows.Forms.PictureBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents mnuContents As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpSystem As System.Windows.Forms.MenuItem
    Public WithEvents mnuTutorial As System.Windows.Forms.MenuItem
    Public WithEvents hlpmnu As System.Windows.Forms.MenuItem
    Public MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents HTMLHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents Line_Normal As System.Windows.Forms.PictureBox
    Friend WithEvents Line_Generator As System.Windows.Forms.PictureBox
    Friend WithEvents EP1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents drive_sel1 As System.Windows.Forms.PictureBox
    Friend WithEvents drive_sel2 As System.Windows.Forms.PictureBox
    Friend WithEvents drive_sel3 As System.Windows.Forms.PictureBox
    Friend WithEvents drive_sel4 As System.Windows.Forms.PictureBox
    Friend WithEvents drive_sel5 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents lblVotageType As System.Windows.Forms.Label
    Friend WithEvents TXT_SecAmp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnLinearLoad As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblV_Type2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClickForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PB_CalcFull = New System.Windows.Forms.Button
        Me.CB_FREQ = New System.Windows.Forms.ComboBox
        Me.CB_Volts = New System.Windows.Forms.ComboBox
        Me.Txt_PF = New System.Windows.Forms.TextBox
        Me.Txt_xdpp = New System.Windows.Forms.TextBox
        Me.Txt_GenkW = New System.Windows.Forms.TextBox
        Me.Txt_PriVolts = New System.Windows.Forms.TextBox
        Me.TXT_SCAXR = New System.Windows.Forms.TextBox
        Me.TXT_LoadAmps = New System.Windows.Forms.TextBox
        Me.TXT_SCA = New System.Windows.Forms.TextBox
        Me.Txt_XR = New System.Windows.Forms.TextBox
        Me.Txt_percentZ = New System.Windows.Forms.TextBox
        Me.Txt_kva = New System.Windows.Forms.TextBox
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me.PB_Job = New System.Windows.Forms.Button
        Me.PB_Quit = New System.Windows.Forms.Button
        Me.PB_Save = New System.Windows.Forms.Button
        Me.PB_Solve = New System.Windows.Forms.Button
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.btnLinearLoad = New System.Windows.Forms.Button
        Me.TXT_SecAmp = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblV_Type2 = New System.Windows.Forms.Label
        Me.drive_sel5 = New System.Windows.Forms.PictureBox
        Me.drive_sel4 = New System.Windows.Forms.PictureBox
        Me.drive_sel3 = New System.Windows.Forms.PictureBox
        Me.drive_sel2 = New System.Windows.Forms.PictureBox
        Me.drive_sel1 = New System.Windows.Forms.PictureBox
        Me.Line_Normal = New System.Windows.Forms.PictureBox
        Me.Line_Generator = New System.Windows.Forms.PictureBox
        Me.LBL_LinearLoad = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LBL_NumDrives = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblVotageType = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.hlpmnu = New System.Windows.Forms.MenuItem
        Me.mnuContents = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpSystem = New System.Windows.Forms.MenuItem
        Me.mnuTutorial = New System.Windows.Forms.MenuItem
        Me.HTMLHelp = New System.Windows.Forms.HelpProvider
        Me.EP1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TextBox1 = New System.Windows.Forms.TextBox
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.drive_sel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drive_sel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drive_sel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drive_sel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drive_sel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line_Normal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line_Generator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Image1.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PB_CalcFull
        '
        Me.PB_CalcFull.BackColor = System.Drawing.SystemColors.Control
        Me.PB_CalcFull.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_CalcFull.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_CalcFull.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_CalcFull.Location = New System.Drawing.Point(4, 302)
        Me.PB_CalcFull.Name = "PB_CalcFull"
        Me.PB_CalcFull.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_CalcFull.Size = New System.Drawing.Size(68, 29)
        Me.PB_CalcFull.TabIndex = 3
        Me.PB_CalcFull.Text = "<---Calc"
        Me.ToolTip1.SetToolTip(Me.PB_CalcFull, "Calc Full Load Current from Transformer rating")
        Me.PB_CalcFull.UseVisualStyleBackColor = False
        Me.PB_CalcFull.Visible = False
        '
        'CB_FREQ
        '
        Me.CB_FREQ.BackColor = System.Drawing.SystemColors.Window
        Me.CB_FREQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.CB_FREQ.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_FREQ.ForeColor = System.Drawing.Color.SeaGreen
        Me.CB_FREQ.Location = New System.Drawing.Point(163, 207)
        Me.CB_FREQ.Name = "CB_FREQ"
        Me.CB_FREQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_FREQ.Size = New System.Drawing.Size(71, 24)
        Me.CB_FREQ.TabIndex = 6
        Me.CB_FREQ.Text = "Combo1"
        Me.ToolTip1.SetToolTip(Me.CB_FREQ, "Frequency, Hz")
        '
        'CB_Volts
        '
        Me.CB_Volts.BackColor = System.Drawing.SystemColors.Window
        Me.CB_Volts.Cursor = System.Windows.Forms.Cursors.Default
        Me.CB_Volts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Volts.ForeColor = System.Drawing.Color.SeaGreen
        Me.CB_Volts.Location = New System.Drawing.Point(694, 217)
        Me.CB_Volts.Name = "CB_Volts"
        Me.CB_Volts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Volts.Size = New System.Drawing.Size(93, 24)
        Me.CB_Volts.TabIndex = 13
        Me.CB_Volts.Text = "Combo1"
        Me.ToolTip1.SetToolTip(Me.CB_Volts, "Line-Line Voltage At Main Bus")
        '
        'Txt_PF
        '
        Me.Txt_PF.AcceptsReturn = True
        Me.Txt_PF.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_PF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_PF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_PF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_PF.Location = New System.Drawing.Point(720, 177)
        Me.Txt_PF.MaxLength = 0
        Me.Txt_PF.Name = "Txt_PF"
        Me.Txt_PF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_PF.Size = New System.Drawing.Size(59, 23)
        Me.Txt_PF.TabIndex = 12
        Me.Txt_PF.Text = "Txt_PF"
        Me.ToolTip1.SetToolTip(Me.Txt_PF, "Rated Power Factor")
        '
        'Txt_xdpp
        '
        Me.Txt_xdpp.AcceptsReturn = True
        Me.Txt_xdpp.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_xdpp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_xdpp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_xdpp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_xdpp.Location = New System.Drawing.Point(720, 158)
        Me.Txt_xdpp.MaxLength = 0
        Me.Txt_xdpp.Name = "Txt_xdpp"
        Me.Txt_xdpp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_xdpp.Size = New System.Drawing.Size(59, 23)
        Me.Txt_xdpp.TabIndex = 11
        Me.Txt_xdpp.Text = "Txt_xdpp"
        Me.ToolTip1.SetToolTip(Me.Txt_xdpp, "Generator Xd"" in p.u.")
        '
        'Txt_GenkW
        '
        Me.Txt_GenkW.AcceptsReturn = True
        Me.Txt_GenkW.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_GenkW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_GenkW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_GenkW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_GenkW.Location = New System.Drawing.Point(720, 135)
        Me.Txt_GenkW.MaxLength = 0
        Me.Txt_GenkW.Name = "Txt_GenkW"
        Me.Txt_GenkW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_GenkW.Size = New System.Drawing.Size(59, 23)
        Me.Txt_GenkW.TabIndex = 10
        Me.Txt_GenkW.Text = "Txt_GenkW"
        Me.ToolTip1.SetToolTip(Me.Txt_GenkW, "Rated kW")
        '
        'Txt_PriVolts
        '
        Me.Txt_PriVolts.AcceptsReturn = True
        Me.Txt_PriVolts.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_PriVolts.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_PriVolts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_PriVolts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Txt_PriVolts.Location = New System.Drawing.Point(163, 148)
        Me.Txt_PriVolts.MaxLength = 0
        Me.Txt_PriVolts.Name = "Txt_PriVolts"
        Me.Txt_PriVolts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_PriVolts.Size = New System.Drawing.Size(75, 23)
        Me.Txt_PriVolts.TabIndex = 4
        Me.Txt_PriVolts.Text = "13200"
        Me.ToolTip1.SetToolTip(Me.Txt_PriVolts, "Primary Voltage Rating of Transformer and for Short Circuit Amps")
        '
        'TXT_SCAXR
        '
        Me.TXT_SCAXR.AcceptsReturn = True
        Me.TXT_SCAXR.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_SCAXR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_SCAXR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_SCAXR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXT_SCAXR.Location = New System.Drawing.Point(163, 177)
        Me.TXT_SCAXR.MaxLength = 0
        Me.TXT_SCAXR.Name = "TXT_SCAXR"
        Me.TXT_SCAXR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_SCAXR.Size = New System.Drawing.Size(75, 23)
        Me.TXT_SCAXR.TabIndex = 5
        Me.TXT_SCAXR.Text = "TXT_SCAXR"
        Me.ToolTip1.SetToolTip(Me.TXT_SCAXR, "X/R for source")
        '
        'TXT_LoadAmps
        '
        Me.TXT_LoadAmps.AcceptsReturn = True
        Me.TXT_LoadAmps.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_LoadAmps.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_LoadAmps.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_LoadAmps.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXT_LoadAmps.Location = New System.Drawing.Point(365, 198)
        Me.TXT_LoadAmps.MaxLength = 0
        Me.TXT_LoadAmps.Name = "TXT_LoadAmps"
        Me.TXT_LoadAmps.ReadOnly = True
        Me.TXT_LoadAmps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_LoadAmps.Size = New System.Drawing.Size(77, 23)
        Me.TXT_LoadAmps.TabIndex = 2
        Me.TXT_LoadAmps.TabStop = False
        Me.TXT_LoadAmps.Text = "TXT_LoadAmps"
        Me.ToolTip1.SetToolTip(Me.TXT_LoadAmps, "Maximum Load Current, Basis for IEEE 519 Evaluation")
        '
        'TXT_SCA
        '
        Me.TXT_SCA.AcceptsReturn = True
        Me.TXT_SCA.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_SCA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXT_SCA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_SCA.ForeColor = System.Drawing.Color.SeaGreen
        Me.TXT_SCA.Location = New System.Drawing.Point(163, 121)
        Me.TXT_SCA.MaxLength = 0
        Me.TXT_SCA.Name = "TXT_SCA"
        Me.TXT_SCA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXT_SCA.Size = New System.Drawing.Size(75, 23)
        Me.TXT_SCA.TabIndex = 1
        Me.TXT_SCA.Text = "TXT_SCA"
        Me.ToolTip1.SetToolTip(Me.TXT_SCA, "Enter Short Circuit Amps for Source")
        '
        'Txt_XR
        '
        Me.Txt_XR.AcceptsReturn = True
        Me.Txt_XR.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_XR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_XR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_XR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_XR.Location = New System.Drawing.Point(365, 175)
        Me.Txt_XR.MaxLength = 0
        Me.Txt_XR.Name = "Txt_XR"
        Me.Txt_XR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_XR.Size = New System.Drawing.Size(77, 23)
        Me.Txt_XR.TabIndex = 9
        Me.Txt_XR.Text = "Txt_XR"
        Me.ToolTip1.SetToolTip(Me.Txt_XR, "X/R for Transformer")
        '
        'Txt_percentZ
        '
        Me.Txt_percentZ.AcceptsReturn = True
        Me.Txt_percentZ.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_percentZ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_percentZ.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_percentZ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_percentZ.Location = New System.Drawing.Point(365, 151)
        Me.Txt_percentZ.MaxLength = 0
        Me.Txt_percentZ.Name = "Txt_percentZ"
        Me.Txt_percentZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_percentZ.Size = New System.Drawing.Size(77, 23)
        Me.Txt_percentZ.TabIndex = 8
        Me.Txt_percentZ.Text = "Txt_percentZ"
        Me.ToolTip1.SetToolTip(Me.Txt_percentZ, "Percent Impedance for Transformer")
        '
        'Txt_kva
        '
        Me.Txt_kva.AcceptsReturn = True
        Me.Txt_kva.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_kva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_kva.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_kva.ForeColor = System.Drawing.Color.SeaGreen
        Me.Txt_kva.Location = New System.Drawing.Point(365, 128)
        Me.Txt_kva.MaxLength = 0
        Me.Txt_kva.Name = "Txt_kva"
        Me.Txt_kva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_kva.Size = New System.Drawing.Size(77, 23)
        Me.Txt_kva.TabIndex = 7
        Me.Txt_kva.Text = "Txt_kva"
        Me.ToolTip1.SetToolTip(Me.Txt_kva, "Base Rated kVA for Transformer")
        '
        'Image3
        '
        Me.Image3.BackColor = System.Drawing.Color.Transparent
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Location = New System.Drawing.Point(48, 246)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(444, 369)
        Me.Image3.TabIndex = 44
        Me.Image3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Image3, "Click Here to Add/Edit Drives")
        Me.Image3.Visible = False
        '
        'PB_Job
        '
        Me.PB_Job.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Job.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Job.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Job.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Job.Location = New System.Drawing.Point(230, 522)
        Me.PB_Job.Name = "PB_Job"
        Me.PB_Job.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Job.Size = New System.Drawing.Size(173, 33)
        Me.PB_Job.TabIndex = 15
        Me.PB_Job.Text = "&Job Info"
        Me.PB_Job.UseVisualStyleBackColor = False
        '
        'PB_Quit
        '
        Me.PB_Quit.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Quit.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Quit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Quit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Quit.Location = New System.Drawing.Point(614, 522)
        Me.PB_Quit.Name = "PB_Quit"
        Me.PB_Quit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Quit.Size = New System.Drawing.Size(173, 33)
        Me.PB_Quit.TabIndex = 17
        Me.PB_Quit.Text = "E&xit"
        Me.PB_Quit.UseVisualStyleBackColor = False
        '
        'PB_Save
        '
        Me.PB_Save.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Save.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Save.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Save.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Save.Location = New System.Drawing.Point(422, 522)
        Me.PB_Save.Name = "PB_Save"
        Me.PB_Save.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Save.Size = New System.Drawing.Size(173, 33)
        Me.PB_Save.TabIndex = 16
        Me.PB_Save.Text = "S&ave"
        Me.PB_Save.UseVisualStyleBackColor = False
        '
        'PB_Solve
        '
        Me.PB_Solve.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Solve.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Solve.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Solve.ForeColor = System.Drawing.Color.Black
        Me.PB_Solve.Location = New System.Drawing.Point(38, 522)
        Me.PB_Solve.Name = "PB_Solve"
        Me.PB_Solve.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Solve.Size = New System.Drawing.Size(173, 33)
        Me.PB_Solve.TabIndex = 14
        Me.PB_Solve.Text = "&Show Solution"
        Me.PB_Solve.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Controls.Add(Me.TextBox1)
        Me.Picture1.Controls.Add(Me.btnLinearLoad)
        Me.Picture1.Controls.Add(Me.TXT_SecAmp)
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.lblV_Type2)
        Me.Picture1.Controls.Add(Me.drive_sel5)
        Me.Picture1.Controls.Add(Me.drive_sel4)
        Me.Picture1.Controls.Add(Me.drive_sel3)
        Me.Picture1.Controls.Add(Me.drive_sel2)
        Me.Picture1.Controls.Add(Me.drive_sel1)
        Me.Picture1.Controls.Add(Me.Line_Normal)
        Me.Picture1.Controls.Add(Me.Line_Generator)
        Me.Picture1.Controls.Add(Me.PB_CalcFull)
        Me.Picture1.Controls.Add(Me.CB_FREQ)
        Me.Picture1.Controls.Add(Me.CB_Volts)
        Me.Picture1.Controls.Add(Me.Txt_PF)
        Me.Picture1.Controls.Add(Me.Txt_xdpp)
        Me.Picture1.Controls.Add(Me.Txt_GenkW)
        Me.Picture1.Controls.Add(Me.Txt_PriVolts)
        Me.Picture1.Controls.Add(Me.TXT_SCAXR)
        Me.Picture1.Controls.Add(Me.TXT_LoadAmps)
        Me.Picture1.Controls.Add(Me.TXT_SCA)
        Me.Picture1.Controls.Add(Me.Txt_XR)
        Me.Picture1.Controls.Add(Me.Txt_percentZ)
        Me.Picture1.Controls.Add(Me.Txt_kva)
        Me.Picture1.Controls.Add(Me.LBL_LinearLoad)
        Me.Picture1.Controls.Add(Me.Label21)
        Me.Picture1.Controls.Add(Me.Label20)
        Me.Picture1.Controls.Add(Me.Label19)
        Me.Picture1.Controls.Add(Me.Label18)
        Me.Picture1.Controls.Add(Me.LBL_NumDrives)
        Me.Picture1.Controls.Add(Me.Label17)
        Me.Picture1.Controls.Add(Me.Label16)
        Me.Picture1.Controls.Add(Me.Label15)
        Me.Picture1.Controls.Add(Me.Label14)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Controls.Add(Me.Label11)
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Controls.Add(Me.lblVotageType)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Image1)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(10, 10)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(806, 502)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = True
        '
        'btnLinearLoad
        '
        Me.btnLinearLoad.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLinearLoad.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinearLoad.Location = New System.Drawing.Point(694, 287)
        Me.btnLinearLoad.Name = "btnLinearLoad"
        Me.btnLinearLoad.Size = New System.Drawing.Size(81, 79)
        Me.btnLinearLoad.TabIndex = 59
        Me.btnLinearLoad.Text = "Linear Load"
        Me.btnLinearLoad.UseVisualStyleBackColor = True
        '
        'TXT_SecAmp
        '
        Me.TXT_SecAmp.Location = New System.Drawing.Point(365, 218)
        Me.TXT_SecAmp.Name = "TXT_SecAmp"
        Me.TXT_SecAmp.ReadOnly = True
        Me.TXT_SecAmp.Size = New System.Drawing.Size(77, 23)
        Me.TXT_SecAmp.TabIndex = 58
        Me.TXT_SecAmp.TabStop = False
        Me.TXT_SecAmp.Text = "TXT_SecAmp"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(283, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 16)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "Sec. FLA ="
        '
        'lblV_Type2
        '
        Me.lblV_Type2.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblV_Type2.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblV_Type2.Location = New System.Drawing.Point(538, 233)
        Me.lblV_Type2.Name = "lblV_Type2"
        Me.lblV_Type2.Size = New System.Drawing.Size(153, 19)
        Me.lblV_Type2.TabIndex = 56
        Me.lblV_Type2.Text = "(Motor Rated V(L-L))"
        Me.lblV_Type2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'drive_sel5
        '
        Me.drive_sel5.Image = CType(resources.GetObject("drive_sel5.Image"), System.Drawing.Image)
        Me.drive_sel5.Location = New System.Drawing.Point(526, 288)
        Me.drive_sel5.Name = "drive_sel5"
        Me.drive_sel5.Size = New System.Drawing.Size(50, 174)
        Me.drive_sel5.TabIndex = 55
        Me.drive_sel5.TabStop = False
        Me.drive_sel5.Visible = False
        '
        'drive_sel4
        '
        Me.drive_sel4.Image = CType(resources.GetObject("drive_sel4.Image"), System.Drawing.Image)
        Me.drive_sel4.Location = New System.Drawing.Point(431, 288)
        Me.drive_sel4.Name = "drive_sel4"
        Me.drive_sel4.Size = New System.Drawing.Size(48, 159)
        Me.drive_sel4.TabIndex = 54
        Me.drive_sel4.TabStop = False
        Me.drive_sel4.Visible = False
        '
        'drive_sel3
        '
        Me.drive_sel3.Image = CType(resources.GetObject("drive_sel3.Image"), System.Drawing.Image)
        Me.drive_sel3.Location = New System.Drawing.Point(332, 287)
        Me.drive_sel3.Name = "drive_sel3"
        Me.drive_sel3.Size = New System.Drawing.Size(48, 160)
        Me.drive_sel3.TabIndex = 53
        Me.drive_sel3.TabStop = False
        Me.drive_sel3.Visible = False
        '
        'drive_sel2
        '
        Me.drive_sel2.Image = CType(resources.GetObject("drive_sel2.Image"), System.Drawing.Image)
        Me.drive_sel2.Location = New System.Drawing.Point(233, 288)
        Me.drive_sel2.Name = "drive_sel2"
        Me.drive_sel2.Size = New System.Drawing.Size(49, 164)
        Me.drive_sel2.TabIndex = 52
        Me.drive_sel2.TabStop = False
        Me.drive_sel2.Visible = False
        '
        'drive_sel1
        '
        Me.drive_sel1.Image = CType(resources.GetObject("drive_sel1.Image"), System.Drawing.Image)
        Me.drive_sel1.Location = New System.Drawing.Point(138, 287)
        Me.drive_sel1.Name = "drive_sel1"
        Me.drive_sel1.Size = New System.Drawing.Size(47, 166)
        Me.drive_sel1.TabIndex = 51
        Me.drive_sel1.TabStop = False
        Me.drive_sel1.Visible = False
        '
        'Line_Normal
        '
        Me.Line_Normal.BackColor = System.Drawing.Color.Transparent
        Me.Line_Normal.Image = CType(resources.GetObject("Line_Normal.Image"), System.Drawing.Image)
        Me.Line_Normal.Location = New System.Drawing.Point(499, 158)
        Me.Line_Normal.Name = "Line_Normal"
        Me.Line_Normal.Size = New System.Drawing.Size(19, 19)
        Me.Line_Normal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Line_Normal.TabIndex = 50
        Me.Line_Normal.TabStop = False
        '
        'Line_Generator
        '
        Me.Line_Generator.BackColor = System.Drawing.Color.Transparent
        Me.Line_Generator.Image = CType(resources.GetObject("Line_Generator.Image"), System.Drawing.Image)
        Me.Line_Generator.Location = New System.Drawing.Point(518, 158)
        Me.Line_Generator.Name = "Line_Generator"
        Me.Line_Generator.Size = New System.Drawing.Size(20, 19)
        Me.Line_Generator.TabIndex = 49
        Me.Line_Generator.TabStop = False
        '
        'LBL_LinearLoad
        '
        Me.LBL_LinearLoad.BackColor = System.Drawing.Color.Transparent
        Me.LBL_LinearLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBL_LinearLoad.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_LinearLoad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBL_LinearLoad.Location = New System.Drawing.Point(634, 453)
        Me.LBL_LinearLoad.Name = "LBL_LinearLoad"
        Me.LBL_LinearLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_LinearLoad.Size = New System.Drawing.Size(154, 41)
        Me.LBL_LinearLoad.TabIndex = 41
        Me.LBL_LinearLoad.Text = "0.0 Hp @ 0.8 PF"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(653, 101)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(169, 26)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "Standby Generator"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(292, 101)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(99, 26)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Transformer"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(173, 85)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(73, 26)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "Utility"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label18.Location = New System.Drawing.Point(154, 453)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(331, 16)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Click on any Drive Above to Define/Edit Drives"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LBL_NumDrives
        '
        Me.LBL_NumDrives.BackColor = System.Drawing.Color.Transparent
        Me.LBL_NumDrives.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBL_NumDrives.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_NumDrives.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBL_NumDrives.Location = New System.Drawing.Point(480, 473)
        Me.LBL_NumDrives.Name = "LBL_NumDrives"
        Me.LBL_NumDrives.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_NumDrives.Size = New System.Drawing.Size(134, 21)
        Me.LBL_NumDrives.TabIndex = 32
        Me.LBL_NumDrives.Text = "0 Drives Defined"
        Me.LBL_NumDrives.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label17.Location = New System.Drawing.Point(91, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(191, 28)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Normal Source"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label16.Location = New System.Drawing.Point(29, 207)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(125, 24)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Frequency =  "
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(461, 236)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(49, 20)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "PCC 2"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(250, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(68, 23)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "PCC 1"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(634, 177)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(78, 21)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "PF = "
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(643, 158)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(69, 20)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "p.u. Xd"" = "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(653, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(59, 21)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "kW = "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label9.Location = New System.Drawing.Point(521, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(206, 29)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Emergency Source"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(58, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(97, 21)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "X/R =  "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(251, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(105, 24)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Primary FLA ="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label6.Location = New System.Drawing.Point(58, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(97, 21)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "SC Amps =  "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVotageType
        '
        Me.lblVotageType.BackColor = System.Drawing.Color.White
        Me.lblVotageType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVotageType.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVotageType.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblVotageType.Location = New System.Drawing.Point(527, 212)
        Me.lblVotageType.Name = "lblVotageType"
        Me.lblVotageType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVotageType.Size = New System.Drawing.Size(164, 22)
        Me.lblVotageType.TabIndex = 19
        Me.lblVotageType.Text = "Drive Rated Input V(L-L)"
        Me.lblVotageType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(11, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(144, 21)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Primary Volts Base =  "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(288, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(68, 20)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "X/R ="
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(288, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(68, 21)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "%Z ="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label1.Location = New System.Drawing.Point(307, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 21)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "kVA ="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Image1
        '
        Me.Image1.BackColor = System.Drawing.Color.White
        Me.Image1.Controls.Add(Me.Image3)
        Me.Image1.Controls.Add(Me.Image2)
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(87, 17)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(692, 433)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 48
        Me.Image1.TabStop = False
        '
        'Image2
        '
        Me.Image2.BackColor = System.Drawing.Color.Transparent
        Me.Image2.Location = New System.Drawing.Point(396, 111)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(78, 80)
        Me.Image2.TabIndex = 49
        Me.Image2.TabStop = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.hlpmnu})
        '
        'hlpmnu
        '
        Me.hlpmnu.Index = 0
        Me.hlpmnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuContents, Me.mnuHelp, Me.mnuHelpSystem, Me.mnuTutorial})
        Me.hlpmnu.Text = "&Help"
        '
        'mnuContents
        '
        Me.mnuContents.Index = 0
        Me.mnuContents.Shortcut = System.Windows.Forms.Shortcut.CtrlF1
        Me.mnuContents.Text = "Contents"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 1
        Me.mnuHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelp.Text = "General Help"
        '
        'mnuHelpSystem
        '
        Me.mnuHelpSystem.Index = 2
        Me.mnuHelpSystem.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.mnuHelpSystem.Text = "System Data"
        '
        'mnuTutorial
        '
        Me.mnuTutorial.Index = 3
        Me.mnuTutorial.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.mnuTutorial.Text = "Tutorial"
        '
        'EP1
        '
        Me.EP1.ContainerControl = Me
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(570, 287)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(115, 79)
        Me.TextBox1.TabIndex = 60
        Me.TextBox1.Text = "Add linear load to get the expected total demand current."
        '
        'ClickForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(872, 597)
        Me.Controls.Add(Me.PB_Job)
        Me.Controls.Add(Me.PB_Quit)
        Me.Controls.Add(Me.PB_Save)
        Me.Controls.Add(Me.PB_Solve)
        Me.Controls.Add(Me.Picture1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.HTMLHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "ClickForm"
        Me.HTMLHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Diagram"
        Me.TransparencyKey = System.Drawing.Color.LightGray
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.drive_sel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drive_sel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drive_sel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drive_sel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drive_sel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line_Normal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line_Generator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Image1.ResumeLayout(False)
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
