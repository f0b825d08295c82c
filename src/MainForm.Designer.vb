<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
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
	Public WithEvents LBL_Exit As System.Windows.Forms.Label
	Public WithEvents LBL_New As System.Windows.Forms.Label
	Public WithEvents LBL_Open As System.Windows.Forms.Label
	Public WithEvents FileSelect As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents HelpSelect As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents _FileSelect_0 As System.Windows.Forms.MenuItem
	Public WithEvents _FileSelect_1 As System.Windows.Forms.MenuItem
	Public WithEvents _FileSelect_2 As System.Windows.Forms.MenuItem
	Public WithEvents _FileSelect_3 As System.Windows.Forms.MenuItem
	Public WithEvents _FileSelect_4 As System.Windows.Forms.MenuItem
	Public WithEvents MNUFIL As System.Windows.Forms.MenuItem
	Public WithEvents _HelpSelect_1 As System.Windows.Forms.MenuItem
	Public WithEvents _HelpSelect_2 As System.Windows.Forms.MenuItem
	Public WithEvents _HelpSelect_3 As System.Windows.Forms.MenuItem
	Public WithEvents _HelpSelect_4 As System.Windows.Forms.MenuItem
	Public WithEvents _HelpSelect_5 As System.Windows.Forms.MenuItem
	Public WithEvents _HelpSelect_6 As System.Windows.Forms.MenuItem
	Public WithEvents MNUHELP As System.Windows.Forms.MenuItem
    Public MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents HTMLHelp As System.Windows.Forms.HelpProvider
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LBL_Exit = New System.Windows.Forms.Label
        Me.LBL_New = New System.Windows.Forms.Label
        Me.LBL_Open = New System.Windows.Forms.Label
        Me.FileSelect = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me._FileSelect_0 = New System.Windows.Forms.MenuItem
        Me._FileSelect_1 = New System.Windows.Forms.MenuItem
        Me._FileSelect_2 = New System.Windows.Forms.MenuItem
        Me._FileSelect_3 = New System.Windows.Forms.MenuItem
        Me._FileSelect_4 = New System.Windows.Forms.MenuItem
        Me.HelpSelect = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me._HelpSelect_1 = New System.Windows.Forms.MenuItem
        Me._HelpSelect_2 = New System.Windows.Forms.MenuItem
        Me._HelpSelect_3 = New System.Windows.Forms.MenuItem
        Me._HelpSelect_4 = New System.Windows.Forms.MenuItem
        Me._HelpSelect_5 = New System.Windows.Forms.MenuItem
        Me._HelpSelect_6 = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MNUFIL = New System.Windows.Forms.MenuItem
        Me.MNUHELP = New System.Windows.Forms.MenuItem
        Me.HTMLHelp = New System.Windows.Forms.HelpProvider
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.FileSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_Exit
        '
        Me.LBL_Exit.AutoSize = True
        Me.LBL_Exit.BackColor = System.Drawing.Color.Transparent
        Me.LBL_Exit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_Exit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBL_Exit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Exit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBL_Exit.Location = New System.Drawing.Point(55, 126)
        Me.LBL_Exit.Name = "LBL_Exit"
        Me.LBL_Exit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_Exit.Size = New System.Drawing.Size(138, 21)
        Me.LBL_Exit.TabIndex = 2
        Me.LBL_Exit.Text = "Exit the Program"
        '
        'LBL_New
        '
        Me.LBL_New.AutoSize = True
        Me.LBL_New.BackColor = System.Drawing.Color.Transparent
        Me.LBL_New.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_New.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBL_New.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_New.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBL_New.Location = New System.Drawing.Point(55, 36)
        Me.LBL_New.Name = "LBL_New"
        Me.LBL_New.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_New.Size = New System.Drawing.Size(176, 21)
        Me.LBL_New.TabIndex = 1
        Me.LBL_New.Text = "Create a New Job File"
        '
        'LBL_Open
        '
        Me.LBL_Open.AutoSize = True
        Me.LBL_Open.BackColor = System.Drawing.Color.Transparent
        Me.LBL_Open.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_Open.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBL_Open.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Open.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBL_Open.Location = New System.Drawing.Point(55, 82)
        Me.LBL_Open.Name = "LBL_Open"
        Me.LBL_Open.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_Open.Size = New System.Drawing.Size(205, 21)
        Me.LBL_Open.TabIndex = 0
        Me.LBL_Open.Text = "Open an Existing Job File"
        '
        'FileSelect
        '
        '
        '_FileSelect_0
        '
        Me.FileSelect.SetIndex(Me._FileSelect_0, CType(0, Short))
        Me._FileSelect_0.Index = 0
        Me._FileSelect_0.Text = "&Open"
        '
        '_FileSelect_1
        '
        Me.FileSelect.SetIndex(Me._FileSelect_1, CType(1, Short))
        Me._FileSelect_1.Index = 1
        Me._FileSelect_1.Text = "&New"
        '
        '_FileSelect_2
        '
        Me.FileSelect.SetIndex(Me._FileSelect_2, CType(2, Short))
        Me._FileSelect_2.Index = 2
        Me._FileSelect_2.Text = "&Save"
        '
        '_FileSelect_3
        '
        Me.FileSelect.SetIndex(Me._FileSelect_3, CType(3, Short))
        Me._FileSelect_3.Index = 3
        Me._FileSelect_3.Text = "-"
        '
        '_FileSelect_4
        '
        Me.FileSelect.SetIndex(Me._FileSelect_4, CType(4, Short))
        Me._FileSelect_4.Index = 4
        Me._FileSelect_4.Text = "E&xit"
        '
        'HelpSelect
        '
        '
        '_HelpSelect_1
        '
        Me.HelpSelect.SetIndex(Me._HelpSelect_1, CType(1, Short))
        Me._HelpSelect_1.Index = 0
        Me._HelpSelect_1.Shortcut = System.Windows.Forms.Shortcut.CtrlF1
        Me._HelpSelect_1.Text = "Contents"
        '
        '_HelpSelect_2
        '
        Me.HelpSelect.SetIndex(Me._HelpSelect_2, CType(2, Short))
        Me._HelpSelect_2.Index = 1
        Me._HelpSelect_2.Shortcut = System.Windows.Forms.Shortcut.F1
        Me._HelpSelect_2.Text = "On This Form"
        '
        '_HelpSelect_3
        '
        Me.HelpSelect.SetIndex(Me._HelpSelect_3, CType(3, Short))
        Me._HelpSelect_3.Index = 2
        Me._HelpSelect_3.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me._HelpSelect_3.Text = "Tutorial"
        '
        '_HelpSelect_4
        '
        Me.HelpSelect.SetIndex(Me._HelpSelect_4, CType(4, Short))
        Me._HelpSelect_4.Index = 3
        Me._HelpSelect_4.Text = "&Distortion Analysis Topics"
        '
        '_HelpSelect_5
        '
        Me.HelpSelect.SetIndex(Me._HelpSelect_5, CType(5, Short))
        Me._HelpSelect_5.Index = 4
        Me._HelpSelect_5.Text = "-"
        '
        '_HelpSelect_6
        '
        Me.HelpSelect.SetIndex(Me._HelpSelect_6, CType(6, Short))
        Me._HelpSelect_6.Index = 5
        Me._HelpSelect_6.Text = "&About"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNUFIL, Me.MNUHELP})
        '
        'MNUFIL
        '
        Me.MNUFIL.Index = 0
        Me.MNUFIL.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._FileSelect_0, Me._FileSelect_1, Me._FileSelect_2, Me._FileSelect_3, Me._FileSelect_4})
        Me.MNUFIL.Text = "&File"
        '
        'MNUHELP
        '
        Me.MNUHELP.Index = 1
        Me.MNUHELP.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._HelpSelect_1, Me._HelpSelect_2, Me._HelpSelect_3, Me._HelpSelect_4, Me._HelpSelect_5, Me._HelpSelect_6})
        Me.MNUHELP.Text = "&Help"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(364, 195)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBL_Exit)
        Me.Controls.Add(Me.LBL_New)
        Me.Controls.Add(Me.LBL_Open)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(503, 369)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HarmCalc"
        CType(Me.FileSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
