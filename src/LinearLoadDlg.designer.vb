Partial Class LinearLoadDlg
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LinearLoadDlg))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.E_PF = New System.Windows.Forms.TextBox
        Me.E_KW = New System.Windows.Forms.TextBox
        Me.E_HP = New System.Windows.Forms.TextBox
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.PB_FullLoad = New System.Windows.Forms.Button
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.OKBtn = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'E_PF
        '
        Me.E_PF.AcceptsReturn = True
        Me.E_PF.BackColor = System.Drawing.SystemColors.Window
        Me.E_PF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.E_PF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_PF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_PF.Location = New System.Drawing.Point(86, 127)
        Me.E_PF.MaxLength = 0
        Me.E_PF.Name = "E_PF"
        Me.E_PF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.E_PF.Size = New System.Drawing.Size(50, 23)
        Me.E_PF.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.E_PF, "Power Factor, (- for Leading)")
        '
        'E_KW
        '
        Me.E_KW.AcceptsReturn = True
        Me.E_KW.BackColor = System.Drawing.SystemColors.Window
        Me.E_KW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.E_KW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_KW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_KW.Location = New System.Drawing.Point(86, 79)
        Me.E_KW.MaxLength = 0
        Me.E_KW.Name = "E_KW"
        Me.E_KW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.E_KW.Size = New System.Drawing.Size(98, 23)
        Me.E_KW.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.E_KW, "Load in kW")
        '
        'E_HP
        '
        Me.E_HP.AcceptsReturn = True
        Me.E_HP.BackColor = System.Drawing.SystemColors.Window
        Me.E_HP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.E_HP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_HP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_HP.Location = New System.Drawing.Point(86, 39)
        Me.E_HP.MaxLength = 0
        Me.E_HP.Name = "E_HP"
        Me.E_HP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.E_HP.Size = New System.Drawing.Size(98, 23)
        Me.E_HP.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.E_HP, "Load in Hp")
        '
        'Option2
        '
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(29, 79)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(78, 21)
        Me.Option2.TabIndex = 2
        Me.Option2.TabStop = True
        Me.Option2.Text = "kW"
        Me.ToolTip1.SetToolTip(Me.Option2, "Define Load in kW")
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option1
        '
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(29, 30)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(68, 40)
        Me.Option1.TabIndex = 1
        Me.Option1.TabStop = True
        Me.Option1.Text = "Hp"
        Me.ToolTip1.SetToolTip(Me.Option1, "Define Load in HP")
        Me.Option1.UseVisualStyleBackColor = False
        '
        'PB_FullLoad
        '
        Me.PB_FullLoad.BackColor = System.Drawing.SystemColors.Control
        Me.PB_FullLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_FullLoad.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_FullLoad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_FullLoad.Location = New System.Drawing.Point(262, 30)
        Me.PB_FullLoad.Name = "PB_FullLoad"
        Me.PB_FullLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_FullLoad.Size = New System.Drawing.Size(258, 40)
        Me.PB_FullLoad.TabIndex = 10
        Me.PB_FullLoad.Text = "Calc 80% Load on Transformer"
        Me.PB_FullLoad.UseVisualStyleBackColor = False
        '
        'CancelBtn
        '
        Me.CancelBtn.BackColor = System.Drawing.SystemColors.Control
        Me.CancelBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelBtn.Location = New System.Drawing.Point(146, 217)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelBtn.Size = New System.Drawing.Size(88, 30)
        Me.CancelBtn.TabIndex = 8
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = False
        '
        'OKBtn
        '
        Me.OKBtn.BackColor = System.Drawing.SystemColors.Control
        Me.OKBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKBtn.Location = New System.Drawing.Point(29, 217)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKBtn.Size = New System.Drawing.Size(87, 30)
        Me.OKBtn.TabIndex = 7
        Me.OKBtn.Text = "OK"
        Me.OKBtn.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.E_PF)
        Me.Frame1.Controls.Add(Me.E_KW)
        Me.Frame1.Controls.Add(Me.E_HP)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(19, 10)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(222, 198)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Load Definition"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(208, 21)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "(Lagging 1 ... 0 ... -1 Leading)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(22, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(58, 31)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "PF =   "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(259, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(261, 129)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(574, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(169, 104)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "If adding in specific Motor Loads, add 10% to 15% to account for the motor effici" & _
            "ency. For example: 100 HP / 0.9 = 111 HP"
        '
        'LinearLoadDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(766, 278)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PB_FullLoad)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "LinearLoadDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Linear Load Definition"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PB_FullLoad As System.Windows.Forms.Button
	Public WithEvents CancelBtn As System.Windows.Forms.Button
	Public WithEvents OKBtn As System.Windows.Forms.Button
	Public WithEvents E_PF As System.Windows.Forms.TextBox
	Public WithEvents E_KW As System.Windows.Forms.TextBox
	Public WithEvents E_HP As System.Windows.Forms.TextBox
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
#End Region 
End Class
