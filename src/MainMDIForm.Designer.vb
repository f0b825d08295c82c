Partial Class MainMDIForm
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
	Public WithEvents ItmExit As System.Windows.Forms.MenuItem
	Public WithEvents MNUMAINFILE As System.Windows.Forms.MenuItem
	Public WithEvents helpmnu As System.Windows.Forms.MenuItem
	Public WithEvents MnuHelp As System.Windows.Forms.MenuItem
	Public MainMenu1 As System.Windows.Forms.MainMenu
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMDIForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MNUMAINFILE = New System.Windows.Forms.MenuItem
        Me.ItmExit = New System.Windows.Forms.MenuItem
        Me.MnuHelp = New System.Windows.Forms.MenuItem
        Me.helpmnu = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNUMAINFILE, Me.MnuHelp})
        '
        'MNUMAINFILE
        '
        Me.MNUMAINFILE.Index = 0
        Me.MNUMAINFILE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ItmExit})
        Me.MNUMAINFILE.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.MNUMAINFILE.Text = "&File"
        '
        'ItmExit
        '
        Me.ItmExit.Index = 0
        Me.ItmExit.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ItmExit.Text = "&Exit"
        '
        'MnuHelp
        '
        Me.MnuHelp.Index = 1
        Me.MnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.helpmnu})
        Me.MnuHelp.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.MnuHelp.Text = "&Help"
        '
        'helpmnu
        '
        Me.helpmnu.Index = 0
        Me.helpmnu.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.helpmnu.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.helpmnu.Text = "&Help"
        '
        'MainMDIForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(779, 494)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(70, 286)
        Me.Menu = Me.MainMenu1
        Me.Name = "MainMDIForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zallanex Electric --  HarmCalc V4.5"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
