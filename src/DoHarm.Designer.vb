Partial Class DoHarm
#Region "Windows Form Designer generated code "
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
    Public WithEvents SuperHexport As System.Windows.Forms.Button
    Public WithEvents TopExportBtn As System.Windows.Forms.Button
    Public WithEvents PB_PrintReport As System.Windows.Forms.Button
    Public WithEvents PB_Done As System.Windows.Forms.Button
    Public WithEvents TDDLimit As System.Windows.Forms.Label
    Public WithEvents VoltLimit As System.Windows.Forms.Label
    Public WithEvents TXTTHD1 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents TxtSCRat As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TxtTDD As System.Windows.Forms.Label
    Public WithEvents TxtTHD2 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents TxtPow As System.Windows.Forms.Label
    Public WithEvents TxtCur As System.Windows.Forms.Label
    Public WithEvents TxtIndu As System.Windows.Forms.Label
    Public WithEvents TxtRes As System.Windows.Forms.Label
    Public WithEvents TxtVolts As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents MI_Print As System.Windows.Forms.MenuItem
    Public WithEvents MI_PrintSetup As System.Windows.Forms.MenuItem
    Public WithEvents Break1 As System.Windows.Forms.MenuItem
    Public WithEvents MI_Close As System.Windows.Forms.MenuItem
    Public WithEvents MNUFile As System.Windows.Forms.MenuItem
    Public WithEvents MNUCOPY As System.Windows.Forms.MenuItem
    Public WithEvents MNUCOPYREPORT As System.Windows.Forms.MenuItem
    Public WithEvents MNUEdit As System.Windows.Forms.MenuItem
    Public WithEvents MI_Contents As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpForm As System.Windows.Forms.MenuItem
    Public WithEvents MI_Break As System.Windows.Forms.MenuItem
    Public WithEvents MI_About As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Public MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents HTMLHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents Printer As System.Drawing.Printing.PrintDocument
    Public WithEvents lblTHDI As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tabDisplay As System.Windows.Forms.TabControl
    Friend WithEvents table_list As System.Windows.Forms.TabPage
    Friend WithEvents BarGraph As System.Windows.Forms.TabPage
    Friend WithEvents picBarGraph As System.Windows.Forms.PictureBox
    Friend WithEvents tabWave As System.Windows.Forms.TabPage
    Friend WithEvents picWave As System.Windows.Forms.PictureBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
	Friend WithEvents GrdHarm As System.Windows.Forms.DataGridView
	Friend WithEvents Excel_Export As System.Windows.Forms.Button
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents TxtSCRAT2 As System.Windows.Forms.Label
	Public WithEvents THDLimit2 As System.Windows.Forms.Label
	Public WithEvents TDDLimit2 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents BTN_PrintPreview As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DoHarm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SuperHexport = New System.Windows.Forms.Button
		Me.TopExportBtn = New System.Windows.Forms.Button
		Me.PB_PrintReport = New System.Windows.Forms.Button
		Me.PB_Done = New System.Windows.Forms.Button
		Me.TDDLimit = New System.Windows.Forms.Label
		Me.VoltLimit = New System.Windows.Forms.Label
		Me.TXTTHD1 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.TxtSCRat = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.TxtTDD = New System.Windows.Forms.Label
		Me.TxtTHD2 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.TxtPow = New System.Windows.Forms.Label
		Me.TxtCur = New System.Windows.Forms.Label
		Me.TxtIndu = New System.Windows.Forms.Label
		Me.TxtRes = New System.Windows.Forms.Label
		Me.TxtVolts = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
		Me.MNUFile = New System.Windows.Forms.MenuItem
		Me.MI_Print = New System.Windows.Forms.MenuItem
		Me.MI_PrintSetup = New System.Windows.Forms.MenuItem
		Me.Break1 = New System.Windows.Forms.MenuItem
		Me.MI_Close = New System.Windows.Forms.MenuItem
		Me.MNUEdit = New System.Windows.Forms.MenuItem
		Me.MNUCOPY = New System.Windows.Forms.MenuItem
		Me.MNUCOPYREPORT = New System.Windows.Forms.MenuItem
		Me.mnuHelp = New System.Windows.Forms.MenuItem
		Me.MI_Contents = New System.Windows.Forms.MenuItem
		Me.mnuHelpForm = New System.Windows.Forms.MenuItem
		Me.MI_Break = New System.Windows.Forms.MenuItem
		Me.MI_About = New System.Windows.Forms.MenuItem
		Me.HTMLHelp = New System.Windows.Forms.HelpProvider
		Me.Printer = New System.Drawing.Printing.PrintDocument
		Me.lblTHDI = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.tabDisplay = New System.Windows.Forms.TabControl
		Me.table_list = New System.Windows.Forms.TabPage
		Me.GrdHarm = New System.Windows.Forms.DataGridView
		Me.BarGraph = New System.Windows.Forms.TabPage
		Me.picBarGraph = New System.Windows.Forms.PictureBox
		Me.tabWave = New System.Windows.Forms.TabPage
		Me.picWave = New System.Windows.Forms.PictureBox
		Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
		Me.BTN_PrintPreview = New System.Windows.Forms.Button
		Me.Excel_Export = New System.Windows.Forms.Button
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.Label9 = New System.Windows.Forms.Label
		Me.TxtSCRAT2 = New System.Windows.Forms.Label
		Me.THDLimit2 = New System.Windows.Forms.Label
		Me.TDDLimit2 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
		Me.tabDisplay.SuspendLayout()
		Me.table_list.SuspendLayout()
		CType(Me.GrdHarm, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BarGraph.SuspendLayout()
		CType(Me.picBarGraph, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabWave.SuspendLayout()
		CType(Me.picWave, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'SuperHexport
		'
		Me.SuperHexport.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.SuperHexport.Cursor = System.Windows.Forms.Cursors.Default
		Me.SuperHexport.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SuperHexport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SuperHexport.Location = New System.Drawing.Point(364, 569)
		Me.SuperHexport.Name = "SuperHexport"
		Me.SuperHexport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SuperHexport.Size = New System.Drawing.Size(116, 57)
		Me.SuperHexport.TabIndex = 30
		Me.SuperHexport.Text = "SuperHarm"
		Me.ToolTip1.SetToolTip(Me.SuperHexport, "Export for SuperHarm")
		Me.SuperHexport.UseVisualStyleBackColor = False
		'
		'TopExportBtn
		'
		Me.TopExportBtn.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.TopExportBtn.Cursor = System.Windows.Forms.Cursors.Default
		Me.TopExportBtn.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TopExportBtn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TopExportBtn.Location = New System.Drawing.Point(491, 569)
		Me.TopExportBtn.Name = "TopExportBtn"
		Me.TopExportBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TopExportBtn.Size = New System.Drawing.Size(93, 57)
		Me.TopExportBtn.TabIndex = 29
		Me.TopExportBtn.Text = "TOP file"
		Me.ToolTip1.SetToolTip(Me.TopExportBtn, "Export for TOP")
		Me.TopExportBtn.UseVisualStyleBackColor = False
		'
		'PB_PrintReport
		'
		Me.PB_PrintReport.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.PB_PrintReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.PB_PrintReport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PB_PrintReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PB_PrintReport.Location = New System.Drawing.Point(131, 569)
		Me.PB_PrintReport.Name = "PB_PrintReport"
		Me.PB_PrintReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PB_PrintReport.Size = New System.Drawing.Size(93, 57)
		Me.PB_PrintReport.TabIndex = 28
		Me.PB_PrintReport.Text = "&Print Report"
		Me.ToolTip1.SetToolTip(Me.PB_PrintReport, "Send Printed Report to Default Printer")
		Me.PB_PrintReport.UseVisualStyleBackColor = False
		'
		'PB_Done
		'
		Me.PB_Done.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.PB_Done.Cursor = System.Windows.Forms.Cursors.Default
		Me.PB_Done.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PB_Done.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PB_Done.Location = New System.Drawing.Point(243, 569)
		Me.PB_Done.Name = "PB_Done"
		Me.PB_Done.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PB_Done.Size = New System.Drawing.Size(93, 57)
		Me.PB_Done.TabIndex = 0
		Me.PB_Done.Text = "&Done"
		Me.ToolTip1.SetToolTip(Me.PB_Done, "Close display and return")
		Me.PB_Done.UseVisualStyleBackColor = False
		'
		'TDDLimit
		'
		Me.TDDLimit.AutoSize = True
		Me.TDDLimit.BackColor = System.Drawing.SystemColors.Control
		Me.TDDLimit.Cursor = System.Windows.Forms.Cursors.Default
		Me.TDDLimit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TDDLimit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TDDLimit.Location = New System.Drawing.Point(354, 439)
		Me.TDDLimit.Name = "TDDLimit"
		Me.TDDLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TDDLimit.Size = New System.Drawing.Size(70, 16)
		Me.TDDLimit.TabIndex = 33
		Me.TDDLimit.Text = "TDD Limit"
		'
		'VoltLimit
		'
		Me.VoltLimit.AutoSize = True
		Me.VoltLimit.BackColor = System.Drawing.SystemColors.Control
		Me.VoltLimit.Cursor = System.Windows.Forms.Cursors.Default
		Me.VoltLimit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.VoltLimit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.VoltLimit.Location = New System.Drawing.Point(354, 415)
		Me.VoltLimit.Name = "VoltLimit"
		Me.VoltLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.VoltLimit.Size = New System.Drawing.Size(69, 16)
		Me.VoltLimit.TabIndex = 32
		Me.VoltLimit.Text = "THD Limit"
		'
		'TXTTHD1
		'
		Me.TXTTHD1.BackColor = System.Drawing.SystemColors.Window
		Me.TXTTHD1.Cursor = System.Windows.Forms.Cursors.Default
		Me.TXTTHD1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTTHD1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TXTTHD1.Location = New System.Drawing.Point(269, 416)
		Me.TXTTHD1.Name = "TXTTHD1"
		Me.TXTTHD1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TXTTHD1.Size = New System.Drawing.Size(67, 21)
		Me.TXTTHD1.TabIndex = 27
		Me.TXTTHD1.Text = "THD"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label8.Location = New System.Drawing.Point(22, 414)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(221, 17)
		Me.Label8.TabIndex = 26
		Me.Label8.Text = "PCC1: THD (Voltage Distortion):"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label7.Location = New System.Drawing.Point(30, 108)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(160, 21)
		Me.Label7.TabIndex = 25
		'
		'TxtSCRat
		'
		Me.TxtSCRat.BackColor = System.Drawing.SystemColors.Window
		Me.TxtSCRat.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtSCRat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtSCRat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtSCRat.Location = New System.Drawing.Point(269, 394)
		Me.TxtSCRat.Name = "TxtSCRat"
		Me.TxtSCRat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtSCRat.Size = New System.Drawing.Size(67, 21)
		Me.TxtSCRat.TabIndex = 23
		Me.TxtSCRat.Text = "SCRAT"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label6.Location = New System.Drawing.Point(22, 393)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(228, 16)
		Me.Label6.TabIndex = 22
		Me.Label6.Text = "PCC1: Isc/IL (Short Circuit Ratio):"
		'
		'TxtTDD
		'
		Me.TxtTDD.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTDD.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtTDD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtTDD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTDD.Location = New System.Drawing.Point(269, 438)
		Me.TxtTDD.Name = "TxtTDD"
		Me.TxtTDD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTDD.Size = New System.Drawing.Size(67, 21)
		Me.TxtTDD.TabIndex = 2
		Me.TxtTDD.Text = "TDD"
		'
		'TxtTHD2
		'
		Me.TxtTHD2.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTHD2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtTHD2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtTHD2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTHD2.Location = New System.Drawing.Point(269, 509)
		Me.TxtTHD2.Name = "TxtTHD2"
		Me.TxtTHD2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTHD2.Size = New System.Drawing.Size(67, 20)
		Me.TxtTHD2.TabIndex = 3
		Me.TxtTHD2.Text = "THD"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label17.Location = New System.Drawing.Point(22, 438)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(221, 21)
		Me.Label17.TabIndex = 20
		Me.Label17.Text = "PCC1: TDD (Current Distortion):"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label16.Location = New System.Drawing.Point(22, 508)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(221, 20)
		Me.Label16.TabIndex = 19
		Me.Label16.Text = "PCC2: THD (Voltage Distortion):"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label15.Location = New System.Drawing.Point(365, 91)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(57, 21)
		Me.Label15.TabIndex = 18
		Me.Label15.Text = "kW"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label14.Location = New System.Drawing.Point(365, 73)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(362, 21)
		Me.Label14.TabIndex = 17
		Me.Label14.Text = "Amps   Add linear load to get 80% FLA on transformer."
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label13.Location = New System.Drawing.Point(365, 53)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(80, 21)
		Me.Label13.TabIndex = 16
		Me.Label13.Text = "µHenries"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label12.Location = New System.Drawing.Point(367, 33)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(57, 21)
		Me.Label12.TabIndex = 15
		Me.Label12.Text = "mOhms"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label11.Location = New System.Drawing.Point(365, 14)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(176, 20)
		Me.Label11.TabIndex = 14
		Me.Label11.Text = "Volts RMS @ Drive bus"
		'
		'TxtPow
		'
		Me.TxtPow.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPow.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtPow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtPow.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtPow.Location = New System.Drawing.Point(273, 92)
		Me.TxtPow.Name = "TxtPow"
		Me.TxtPow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtPow.Size = New System.Drawing.Size(81, 21)
		Me.TxtPow.TabIndex = 13
		Me.TxtPow.Text = "Power"
		'
		'TxtCur
		'
		Me.TxtCur.BackColor = System.Drawing.SystemColors.Window
		Me.TxtCur.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtCur.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtCur.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtCur.Location = New System.Drawing.Point(273, 73)
		Me.TxtCur.Name = "TxtCur"
		Me.TxtCur.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtCur.Size = New System.Drawing.Size(81, 21)
		Me.TxtCur.TabIndex = 12
		Me.TxtCur.Text = "Curr"
		'
		'TxtIndu
		'
		Me.TxtIndu.BackColor = System.Drawing.SystemColors.Window
		Me.TxtIndu.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtIndu.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtIndu.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtIndu.Location = New System.Drawing.Point(273, 53)
		Me.TxtIndu.Name = "TxtIndu"
		Me.TxtIndu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtIndu.Size = New System.Drawing.Size(81, 21)
		Me.TxtIndu.TabIndex = 11
		Me.TxtIndu.Text = "Indu"
		'
		'TxtRes
		'
		Me.TxtRes.BackColor = System.Drawing.SystemColors.Window
		Me.TxtRes.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtRes.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtRes.Location = New System.Drawing.Point(273, 33)
		Me.TxtRes.Name = "TxtRes"
		Me.TxtRes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtRes.Size = New System.Drawing.Size(81, 21)
		Me.TxtRes.TabIndex = 10
		Me.TxtRes.Text = "Res"
		'
		'TxtVolts
		'
		Me.TxtVolts.BackColor = System.Drawing.SystemColors.Window
		Me.TxtVolts.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtVolts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtVolts.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtVolts.Location = New System.Drawing.Point(273, 14)
		Me.TxtVolts.Name = "TxtVolts"
		Me.TxtVolts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtVolts.Size = New System.Drawing.Size(81, 20)
		Me.TxtVolts.TabIndex = 9
		Me.TxtVolts.Text = "Volts"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label5.Location = New System.Drawing.Point(41, 92)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(160, 21)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Total  Drive Power:"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(41, 73)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(184, 21)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "RMS AC Line Current:"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(41, 53)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(179, 21)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Per Phase Inductance:"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label2.Location = New System.Drawing.Point(41, 33)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(179, 21)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Per Phase Resistance:"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(43, 11)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(183, 21)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "3 phase Line-Line Voltage:"
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNUFile, Me.MNUEdit, Me.mnuHelp})
		'
		'MNUFile
		'
		Me.MNUFile.Index = 0
		Me.MNUFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Print, Me.MI_PrintSetup, Me.Break1, Me.MI_Close})
		Me.MNUFile.Text = "&File"
		'
		'MI_Print
		'
		Me.MI_Print.Index = 0
		Me.MI_Print.Shortcut = System.Windows.Forms.Shortcut.CtrlP
		Me.MI_Print.Text = "&Print"
		'
		'MI_PrintSetup
		'
		Me.MI_PrintSetup.Index = 1
		Me.MI_PrintSetup.Text = "Print &Setup"
		'
		'Break1
		'
		Me.Break1.Index = 2
		Me.Break1.Text = "-"
		'
		'MI_Close
		'
		Me.MI_Close.Index = 3
		Me.MI_Close.Text = "&Close"
		'
		'MNUEdit
		'
		Me.MNUEdit.Index = 1
		Me.MNUEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNUCOPY, Me.MNUCOPYREPORT})
		Me.MNUEdit.Text = "&Edit"
		'
		'MNUCOPY
		'
		Me.MNUCOPY.Index = 0
		Me.MNUCOPY.Shortcut = System.Windows.Forms.Shortcut.CtrlC
		Me.MNUCOPY.Text = "&Copy"
		'
		'MNUCOPYREPORT
		'
		Me.MNUCOPYREPORT.Index = 1
		Me.MNUCOPYREPORT.Text = "Copy &Report"
		'
		'mnuHelp
		'
		Me.mnuHelp.Index = 2
		Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Contents, Me.mnuHelpForm, Me.MI_Break, Me.MI_About})
		Me.mnuHelp.Text = "&Help"
		'
		'MI_Contents
		'
		Me.MI_Contents.Index = 0
		Me.MI_Contents.Text = "&Contents"
		'
		'mnuHelpForm
		'
		Me.mnuHelpForm.Index = 1
		Me.mnuHelpForm.Shortcut = System.Windows.Forms.Shortcut.F1
		Me.mnuHelpForm.Text = "On This Form"
		'
		'MI_Break
		'
		Me.MI_Break.Index = 2
		Me.MI_Break.Text = "-"
		'
		'MI_About
		'
		Me.MI_About.Index = 3
		Me.MI_About.Text = "&About"
		'
		'lblTHDI
		'
		Me.lblTHDI.BackColor = System.Drawing.SystemColors.Window
		Me.lblTHDI.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTHDI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTHDI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTHDI.Location = New System.Drawing.Point(269, 534)
		Me.lblTHDI.Name = "lblTHDI"
		Me.lblTHDI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTHDI.Size = New System.Drawing.Size(67, 21)
		Me.lblTHDI.TabIndex = 23
		Me.lblTHDI.Text = "THDI"
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label19.Location = New System.Drawing.Point(22, 533)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(221, 16)
		Me.Label19.TabIndex = 22
		Me.Label19.Text = "PCC2: TDD (Current Distortion):"
		'
		'tabDisplay
		'
		Me.tabDisplay.Controls.Add(Me.table_list)
		Me.tabDisplay.Controls.Add(Me.BarGraph)
		Me.tabDisplay.Controls.Add(Me.tabWave)
		Me.tabDisplay.Location = New System.Drawing.Point(19, 118)
		Me.tabDisplay.Name = "tabDisplay"
		Me.tabDisplay.SelectedIndex = 0
		Me.tabDisplay.Size = New System.Drawing.Size(560, 276)
		Me.tabDisplay.TabIndex = 35
		'
		'table_list
		'
		Me.table_list.Controls.Add(Me.GrdHarm)
		Me.table_list.Location = New System.Drawing.Point(4, 25)
		Me.table_list.Name = "table_list"
		Me.table_list.Size = New System.Drawing.Size(552, 247)
		Me.table_list.TabIndex = 0
		Me.table_list.Text = "Table"
		'
		'GrdHarm
		'
		Me.GrdHarm.AllowUserToAddRows = False
		Me.GrdHarm.AllowUserToDeleteRows = False
		Me.GrdHarm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.GrdHarm.DefaultCellStyle = DataGridViewCellStyle1
		Me.GrdHarm.Location = New System.Drawing.Point(2, 6)
		Me.GrdHarm.Name = "GrdHarm"
		Me.GrdHarm.ReadOnly = True
		Me.GrdHarm.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
		Me.GrdHarm.RowHeadersVisible = False
		Me.GrdHarm.RowTemplate.Height = 24
		Me.GrdHarm.Size = New System.Drawing.Size(544, 233)
		Me.GrdHarm.TabIndex = 0
		'
		'BarGraph
		'
		Me.BarGraph.Controls.Add(Me.picBarGraph)
		Me.BarGraph.Location = New System.Drawing.Point(4, 25)
		Me.BarGraph.Name = "BarGraph"
		Me.BarGraph.Size = New System.Drawing.Size(552, 247)
		Me.BarGraph.TabIndex = 1
		Me.BarGraph.Text = "Bar Graph"
		'
		'picBarGraph
		'
		Me.picBarGraph.Location = New System.Drawing.Point(9, 10)
		Me.picBarGraph.Name = "picBarGraph"
		Me.picBarGraph.Size = New System.Drawing.Size(542, 226)
		Me.picBarGraph.TabIndex = 0
		Me.picBarGraph.TabStop = False
		'
		'tabWave
		'
		Me.tabWave.Controls.Add(Me.picWave)
		Me.tabWave.Location = New System.Drawing.Point(4, 25)
		Me.tabWave.Name = "tabWave"
		Me.tabWave.Size = New System.Drawing.Size(552, 247)
		Me.tabWave.TabIndex = 2
		Me.tabWave.Text = "Wave Form"
		'
		'picWave
		'
		Me.picWave.Location = New System.Drawing.Point(0, 10)
		Me.picWave.Name = "picWave"
		Me.picWave.Size = New System.Drawing.Size(541, 226)
		Me.picWave.TabIndex = 0
		Me.picWave.TabStop = False
		'
		'PrintPreviewDialog1
		'
		Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
		Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
		Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
		Me.PrintPreviewDialog1.Document = Me.Printer
		Me.PrintPreviewDialog1.Enabled = True
		Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
		Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
		Me.PrintPreviewDialog1.Visible = False
		'
		'BTN_PrintPreview
		'
		Me.BTN_PrintPreview.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.BTN_PrintPreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BTN_PrintPreview.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTN_PrintPreview.Location = New System.Drawing.Point(19, 569)
		Me.BTN_PrintPreview.Name = "BTN_PrintPreview"
		Me.BTN_PrintPreview.Size = New System.Drawing.Size(93, 57)
		Me.BTN_PrintPreview.TabIndex = 36
		Me.BTN_PrintPreview.Text = "Print Preview"
		Me.BTN_PrintPreview.UseVisualStyleBackColor = False
		'
		'Excel_Export
		'
		Me.Excel_Export.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.Excel_Export.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Excel_Export.Location = New System.Drawing.Point(594, 569)
		Me.Excel_Export.Name = "Excel_Export"
		Me.Excel_Export.Size = New System.Drawing.Size(87, 57)
		Me.Excel_Export.TabIndex = 39
		Me.Excel_Export.Text = "Excel CSV"
		Me.Excel_Export.UseVisualStyleBackColor = False
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label9.Location = New System.Drawing.Point(22, 486)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(228, 16)
		Me.Label9.TabIndex = 40
		Me.Label9.Text = "PCC2: Isc/IL (Short Circuit Ratio):"
		'
		'TxtSCRAT2
		'
		Me.TxtSCRAT2.BackColor = System.Drawing.SystemColors.Window
		Me.TxtSCRAT2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtSCRAT2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtSCRAT2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtSCRAT2.Location = New System.Drawing.Point(270, 481)
		Me.TxtSCRAT2.Name = "TxtSCRAT2"
		Me.TxtSCRAT2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtSCRAT2.Size = New System.Drawing.Size(67, 21)
		Me.TxtSCRAT2.TabIndex = 41
		Me.TxtSCRAT2.Text = "SCRAT2"
		'
		'THDLimit2
		'
		Me.THDLimit2.AutoSize = True
		Me.THDLimit2.BackColor = System.Drawing.SystemColors.Control
		Me.THDLimit2.Cursor = System.Windows.Forms.Cursors.Default
		Me.THDLimit2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.THDLimit2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.THDLimit2.Location = New System.Drawing.Point(352, 508)
		Me.THDLimit2.Name = "THDLimit2"
		Me.THDLimit2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.THDLimit2.Size = New System.Drawing.Size(77, 16)
		Me.THDLimit2.TabIndex = 42
		Me.THDLimit2.Text = "THD Limit2"
		'
		'TDDLimit2
		'
		Me.TDDLimit2.AutoSize = True
		Me.TDDLimit2.BackColor = System.Drawing.SystemColors.Control
		Me.TDDLimit2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TDDLimit2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TDDLimit2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TDDLimit2.Location = New System.Drawing.Point(351, 539)
		Me.TDDLimit2.Name = "TDDLimit2"
		Me.TDDLimit2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TDDLimit2.Size = New System.Drawing.Size(74, 16)
		Me.TDDLimit2.TabIndex = 43
		Me.TDDLimit2.Text = "TDDLimit2"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(351, 481)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(222, 16)
		Me.Label10.TabIndex = 44
		Me.Label10.Text = "Based on Transformer impedance"
		'
		'PrintDialog1
		'
		Me.PrintDialog1.UseEXDialog = True
		'
		'DoHarm
		'
		Me.AcceptButton = Me.PB_Done
		Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
		Me.AutoSize = True
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(727, 634)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.TDDLimit2)
		Me.Controls.Add(Me.THDLimit2)
		Me.Controls.Add(Me.TxtSCRAT2)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Excel_Export)
		Me.Controls.Add(Me.BTN_PrintPreview)
		Me.Controls.Add(Me.tabDisplay)
		Me.Controls.Add(Me.SuperHexport)
		Me.Controls.Add(Me.TopExportBtn)
		Me.Controls.Add(Me.PB_PrintReport)
		Me.Controls.Add(Me.PB_Done)
		Me.Controls.Add(Me.TDDLimit)
		Me.Controls.Add(Me.VoltLimit)
		Me.Controls.Add(Me.TXTTHD1)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.TxtSCRat)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.TxtTDD)
		Me.Controls.Add(Me.TxtTHD2)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.TxtPow)
		Me.Controls.Add(Me.TxtCur)
		Me.Controls.Add(Me.TxtIndu)
		Me.Controls.Add(Me.TxtRes)
		Me.Controls.Add(Me.TxtVolts)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblTHDI)
		Me.Controls.Add(Me.Label19)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(145, 149)
		Me.MaximizeBox = False
		Me.Menu = Me.MainMenu1
		Me.MinimizeBox = False
		Me.Name = "DoHarm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Harmonic Distortion Report"
		Me.tabDisplay.ResumeLayout(False)
		Me.table_list.ResumeLayout(False)
		CType(Me.GrdHarm, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BarGraph.ResumeLayout(False)
		CType(Me.picBarGraph, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabWave.ResumeLayout(False)
		CType(Me.picWave, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
