<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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
	Public WithEvents LBL_Title As System.Windows.Forms.Label
	Public WithEvents LBL_Version As System.Windows.Forms.Label
	Public WithEvents TXT_Disclaimer As System.Windows.Forms.TextBox
	Public WithEvents CMD_OK As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.LBL_Title = New System.Windows.Forms.Label
		Me.LBL_Version = New System.Windows.Forms.Label
		Me.TXT_Disclaimer = New System.Windows.Forms.TextBox
		Me.CMD_OK = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'LBL_Title
		'
		Me.LBL_Title.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBL_Title.Location = New System.Drawing.Point(8, 6)
		Me.LBL_Title.Name = "LBL_Title"
		Me.LBL_Title.Size = New System.Drawing.Size(300, 21)
		Me.LBL_Title.TabIndex = 0
		Me.LBL_Title.Text = "HarmCalc"
		'
		'LBL_Version
		'
		Me.LBL_Version.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBL_Version.Location = New System.Drawing.Point(310, 9)
		Me.LBL_Version.Name = "LBL_Version"
		Me.LBL_Version.Size = New System.Drawing.Size(130, 18)
		Me.LBL_Version.TabIndex = 1
		'
		'TXT_Disclaimer
		'
		Me.TXT_Disclaimer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXT_Disclaimer.Location = New System.Drawing.Point(8, 30)
		Me.TXT_Disclaimer.Multiline = True
		Me.TXT_Disclaimer.Name = "TXT_Disclaimer"
		Me.TXT_Disclaimer.ReadOnly = True
		Me.TXT_Disclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.TXT_Disclaimer.Size = New System.Drawing.Size(432, 112)
		Me.TXT_Disclaimer.TabIndex = 2
		Me.TXT_Disclaimer.TabStop = False
		'
		'CMD_OK
		'
		Me.CMD_OK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CMD_OK.Location = New System.Drawing.Point(450, 112)
		Me.CMD_OK.Name = "CMD_OK"
		Me.CMD_OK.Size = New System.Drawing.Size(76, 30)
		Me.CMD_OK.TabIndex = 3
		Me.CMD_OK.Text = "OK"
		'
		'AboutForm
		'
		Me.AcceptButton = Me.CMD_OK
		Me.ClientSize = New System.Drawing.Size(533, 151)
		Me.Controls.Add(Me.LBL_Title)
		Me.Controls.Add(Me.LBL_Version)
		Me.Controls.Add(Me.TXT_Disclaimer)
		Me.Controls.Add(Me.CMD_OK)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "AboutForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "About HarmCalc"
		Me.TopMost = True
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
