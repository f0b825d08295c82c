Partial Class JobInfo
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'The first instance of the start-up form becomes the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'This form is an MDI child; load and show its parent.
		Me.MdiParent = MainMDIForm.DefInstance
		MainMDIForm.DefInstance.Show()
		Me.Show()
	End Sub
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
	Public WithEvents CancelBut As System.Windows.Forms.Button
	Public WithEvents OKBut As System.Windows.Forms.Button
	Public WithEvents E_PREPARED As System.Windows.Forms.TextBox
	Public WithEvents E_FldOffice As System.Windows.Forms.TextBox
	Public WithEvents E_FldRep As System.Windows.Forms.TextBox
	Public WithEvents E_Location As System.Windows.Forms.TextBox
	Public WithEvents E_JobName As System.Windows.Forms.TextBox
	Public WithEvents E_Address1 As System.Windows.Forms.TextBox
	Public WithEvents E_FAX As System.Windows.Forms.TextBox
	Public WithEvents E_Phone As System.Windows.Forms.TextBox
	Public WithEvents E_Contact As System.Windows.Forms.TextBox
	Public WithEvents E_Zip As System.Windows.Forms.TextBox
	Public WithEvents E_State As System.Windows.Forms.TextBox
	Public WithEvents E_City As System.Windows.Forms.TextBox
	Public WithEvents E_Address2 As System.Windows.Forms.TextBox
	Public WithEvents E_CustName As System.Windows.Forms.TextBox
	Public WithEvents HelpLine As System.Windows.Forms.Label
	Public WithEvents _Label1_14 As System.Windows.Forms.Label
	Public WithEvents _Label1_13 As System.Windows.Forms.Label
	Public WithEvents _Label1_12 As System.Windows.Forms.Label
	Public WithEvents _Label1_11 As System.Windows.Forms.Label
	Public WithEvents _Label1_10 As System.Windows.Forms.Label
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents _Label1_7 As System.Windows.Forms.Label
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents MNUEdit As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents MI_Close As System.Windows.Forms.MenuItem
	Public WithEvents MNUBrk As System.Windows.Forms.MenuItem
	Public WithEvents mnuPrint As System.Windows.Forms.MenuItem
	Public WithEvents mnuPrintSetup As System.Windows.Forms.MenuItem
	Public WithEvents MNUFile As System.Windows.Forms.MenuItem
	Public WithEvents MNUCopy As System.Windows.Forms.MenuItem
	Public WithEvents _MNUEdit_300 As System.Windows.Forms.MenuItem
	Public WithEvents MI_CONTENTS As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpForm As System.Windows.Forms.MenuItem
	Public WithEvents MI_BRAKE1 As System.Windows.Forms.MenuItem
	Public WithEvents MI_About As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Public MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Printer As System.Drawing.Printing.PrintDocument
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobInfo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CancelBut = New System.Windows.Forms.Button
        Me.OKBut = New System.Windows.Forms.Button
        Me.E_PREPARED = New System.Windows.Forms.TextBox
        Me.E_FldOffice = New System.Windows.Forms.TextBox
        Me.E_FldRep = New System.Windows.Forms.TextBox
        Me.E_Location = New System.Windows.Forms.TextBox
        Me.E_JobName = New System.Windows.Forms.TextBox
        Me.E_Address1 = New System.Windows.Forms.TextBox
        Me.E_FAX = New System.Windows.Forms.TextBox
        Me.E_Phone = New System.Windows.Forms.TextBox
        Me.E_Contact = New System.Windows.Forms.TextBox
        Me.E_Zip = New System.Windows.Forms.TextBox
        Me.E_State = New System.Windows.Forms.TextBox
        Me.E_City = New System.Windows.Forms.TextBox
        Me.E_Address2 = New System.Windows.Forms.TextBox
        Me.E_CustName = New System.Windows.Forms.TextBox
        Me.HelpLine = New System.Windows.Forms.Label
        Me._Label1_14 = New System.Windows.Forms.Label
        Me._Label1_13 = New System.Windows.Forms.Label
        Me._Label1_12 = New System.Windows.Forms.Label
        Me._Label1_11 = New System.Windows.Forms.Label
        Me._Label1_10 = New System.Windows.Forms.Label
        Me._Label1_9 = New System.Windows.Forms.Label
        Me._Label1_8 = New System.Windows.Forms.Label
        Me._Label1_7 = New System.Windows.Forms.Label
        Me._Label1_6 = New System.Windows.Forms.Label
        Me._Label1_5 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me._Label1_4 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.MNUEdit = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me._MNUEdit_300 = New System.Windows.Forms.MenuItem
        Me.MNUCopy = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MNUFile = New System.Windows.Forms.MenuItem
        Me.MI_Close = New System.Windows.Forms.MenuItem
        Me.MNUBrk = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuPrintSetup = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.MI_CONTENTS = New System.Windows.Forms.MenuItem
        Me.mnuHelpForm = New System.Windows.Forms.MenuItem
        Me.MI_BRAKE1 = New System.Windows.Forms.MenuItem
        Me.MI_About = New System.Windows.Forms.MenuItem
        Me.Printer = New System.Drawing.Printing.PrintDocument
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MNUEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelBut
        '
        Me.CancelBut.BackColor = System.Drawing.SystemColors.Control
        Me.CancelBut.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CancelBut, "CancelBut")
        Me.CancelBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelBut.Name = "CancelBut"
        Me.ToolTip1.SetToolTip(Me.CancelBut, resources.GetString("CancelBut.ToolTip"))
        Me.CancelBut.UseVisualStyleBackColor = False
        '
        'OKBut
        '
        Me.OKBut.BackColor = System.Drawing.SystemColors.Control
        Me.OKBut.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.OKBut, "OKBut")
        Me.OKBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKBut.Name = "OKBut"
        Me.ToolTip1.SetToolTip(Me.OKBut, resources.GetString("OKBut.ToolTip"))
        Me.OKBut.UseVisualStyleBackColor = False
        '
        'E_PREPARED
        '
        Me.E_PREPARED.AcceptsReturn = True
        Me.E_PREPARED.BackColor = System.Drawing.SystemColors.Window
        Me.E_PREPARED.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_PREPARED.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_PREPARED, "E_PREPARED")
        Me.E_PREPARED.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_PREPARED.Name = "E_PREPARED"
        Me.ToolTip1.SetToolTip(Me.E_PREPARED, resources.GetString("E_PREPARED.ToolTip"))
        '
        'E_FldOffice
        '
        Me.E_FldOffice.AcceptsReturn = True
        Me.E_FldOffice.BackColor = System.Drawing.SystemColors.Window
        Me.E_FldOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_FldOffice.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_FldOffice, "E_FldOffice")
        Me.E_FldOffice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_FldOffice.Name = "E_FldOffice"
        Me.ToolTip1.SetToolTip(Me.E_FldOffice, resources.GetString("E_FldOffice.ToolTip"))
        '
        'E_FldRep
        '
        Me.E_FldRep.AcceptsReturn = True
        Me.E_FldRep.BackColor = System.Drawing.SystemColors.Window
        Me.E_FldRep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_FldRep.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_FldRep, "E_FldRep")
        Me.E_FldRep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_FldRep.Name = "E_FldRep"
        Me.ToolTip1.SetToolTip(Me.E_FldRep, resources.GetString("E_FldRep.ToolTip"))
        '
        'E_Location
        '
        Me.E_Location.AcceptsReturn = True
        Me.E_Location.BackColor = System.Drawing.SystemColors.Window
        Me.E_Location.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_Location.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_Location, "E_Location")
        Me.E_Location.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_Location.Name = "E_Location"
        Me.ToolTip1.SetToolTip(Me.E_Location, resources.GetString("E_Location.ToolTip"))
        '
        'E_JobName
        '
        Me.E_JobName.BackColor = System.Drawing.SystemColors.Window
        Me.E_JobName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_JobName.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_JobName, "E_JobName")
        Me.E_JobName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_JobName.Name = "E_JobName"
        Me.ToolTip1.SetToolTip(Me.E_JobName, resources.GetString("E_JobName.ToolTip"))
        '
        'E_Address1
        '
        Me.E_Address1.AcceptsReturn = True
        Me.E_Address1.BackColor = System.Drawing.SystemColors.Window
        Me.E_Address1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_Address1.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_Address1, "E_Address1")
        Me.E_Address1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_Address1.Name = "E_Address1"
        Me.ToolTip1.SetToolTip(Me.E_Address1, resources.GetString("E_Address1.ToolTip"))
        '
        'E_FAX
        '
        Me.E_FAX.AcceptsReturn = True
        Me.E_FAX.BackColor = System.Drawing.SystemColors.Window
        Me.E_FAX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_FAX.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_FAX, "E_FAX")
        Me.E_FAX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_FAX.Name = "E_FAX"
        Me.ToolTip1.SetToolTip(Me.E_FAX, resources.GetString("E_FAX.ToolTip"))
        '
        'E_Phone
        '
        Me.E_Phone.AcceptsReturn = True
        Me.E_Phone.BackColor = System.Drawing.SystemColors.Window
        Me.E_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_Phone.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_Phone, "E_Phone")
        Me.E_Phone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_Phone.Name = "E_Phone"
        Me.ToolTip1.SetToolTip(Me.E_Phone, resources.GetString("E_Phone.ToolTip"))
        '
        'E_Contact
        '
        Me.E_Contact.AcceptsReturn = True
        Me.E_Contact.BackColor = System.Drawing.SystemColors.Window
        Me.E_Contact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_Contact.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_Contact, "E_Contact")
        Me.E_Contact.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_Contact.Name = "E_Contact"
        Me.ToolTip1.SetToolTip(Me.E_Contact, resources.GetString("E_Contact.ToolTip"))
        '
        'E_Zip
        '
        Me.E_Zip.AcceptsReturn = True
        Me.E_Zip.BackColor = System.Drawing.SystemColors.Window
        Me.E_Zip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_Zip.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_Zip, "E_Zip")
        Me.E_Zip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_Zip.Name = "E_Zip"
        Me.ToolTip1.SetToolTip(Me.E_Zip, resources.GetString("E_Zip.ToolTip"))
        '
        'E_State
        '
        Me.E_State.AcceptsReturn = True
        Me.E_State.BackColor = System.Drawing.SystemColors.Window
        Me.E_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_State.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_State, "E_State")
        Me.E_State.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_State.Name = "E_State"
        Me.ToolTip1.SetToolTip(Me.E_State, resources.GetString("E_State.ToolTip"))
        '
        'E_City
        '
        Me.E_City.AcceptsReturn = True
        Me.E_City.BackColor = System.Drawing.SystemColors.Window
        Me.E_City.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_City.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_City, "E_City")
        Me.E_City.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_City.Name = "E_City"
        Me.ToolTip1.SetToolTip(Me.E_City, resources.GetString("E_City.ToolTip"))
        '
        'E_Address2
        '
        Me.E_Address2.AcceptsReturn = True
        Me.E_Address2.BackColor = System.Drawing.SystemColors.Window
        Me.E_Address2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_Address2.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_Address2, "E_Address2")
        Me.E_Address2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_Address2.Name = "E_Address2"
        Me.ToolTip1.SetToolTip(Me.E_Address2, resources.GetString("E_Address2.ToolTip"))
        '
        'E_CustName
        '
        Me.E_CustName.AcceptsReturn = True
        Me.E_CustName.BackColor = System.Drawing.SystemColors.Window
        Me.E_CustName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.E_CustName.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.E_CustName, "E_CustName")
        Me.E_CustName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.E_CustName.Name = "E_CustName"
        '
        'HelpLine
        '
        Me.HelpLine.BackColor = System.Drawing.SystemColors.Control
        Me.HelpLine.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.HelpLine, "HelpLine")
        Me.HelpLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpLine.Name = "HelpLine"
        '
        '_Label1_14
        '
        Me._Label1_14.BackColor = System.Drawing.Color.Transparent
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_14, "_Label1_14")
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_14, CType(14, Short))
        Me._Label1_14.Name = "_Label1_14"
        '
        '_Label1_13
        '
        Me._Label1_13.BackColor = System.Drawing.Color.Transparent
        Me._Label1_13.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_13, "_Label1_13")
        Me._Label1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_13, CType(13, Short))
        Me._Label1_13.Name = "_Label1_13"
        '
        '_Label1_12
        '
        Me._Label1_12.BackColor = System.Drawing.Color.Transparent
        Me._Label1_12.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_12, "_Label1_12")
        Me._Label1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_12, CType(12, Short))
        Me._Label1_12.Name = "_Label1_12"
        '
        '_Label1_11
        '
        Me._Label1_11.BackColor = System.Drawing.Color.Transparent
        Me._Label1_11.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_11, "_Label1_11")
        Me._Label1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_11, CType(11, Short))
        Me._Label1_11.Name = "_Label1_11"
        '
        '_Label1_10
        '
        Me._Label1_10.BackColor = System.Drawing.Color.Transparent
        Me._Label1_10.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_10, "_Label1_10")
        Me._Label1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_10, CType(10, Short))
        Me._Label1_10.Name = "_Label1_10"
        '
        '_Label1_9
        '
        Me._Label1_9.BackColor = System.Drawing.Color.Transparent
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_9, "_Label1_9")
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_9, CType(9, Short))
        Me._Label1_9.Name = "_Label1_9"
        '
        '_Label1_8
        '
        Me._Label1_8.BackColor = System.Drawing.Color.Transparent
        Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_8, "_Label1_8")
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_8, CType(8, Short))
        Me._Label1_8.Name = "_Label1_8"
        '
        '_Label1_7
        '
        Me._Label1_7.BackColor = System.Drawing.Color.Transparent
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_7, "_Label1_7")
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_7, CType(7, Short))
        Me._Label1_7.Name = "_Label1_7"
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.Color.Transparent
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_6, "_Label1_6")
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
        Me._Label1_6.Name = "_Label1_6"
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.Transparent
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_5, "_Label1_5")
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Name = "_Label1_5"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_0, "_Label1_0")
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Name = "_Label1_0"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.Transparent
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_4, "_Label1_4")
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Name = "_Label1_4"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.Transparent
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_3, "_Label1_3")
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Name = "_Label1_3"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_2, "_Label1_2")
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Name = "_Label1_2"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_1, "_Label1_1")
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Name = "_Label1_1"
        '
        '_MNUEdit_300
        '
        Me.MNUEdit.SetIndex(Me._MNUEdit_300, CType(300, Short))
        Me._MNUEdit_300.Index = 1
        Me._MNUEdit_300.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNUCopy})
        resources.ApplyResources(Me._MNUEdit_300, "_MNUEdit_300")
        '
        'MNUCopy
        '
        Me.MNUCopy.Index = 0
        resources.ApplyResources(Me.MNUCopy, "MNUCopy")
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNUFile, Me._MNUEdit_300, Me.mnuHelp})
        '
        'MNUFile
        '
        Me.MNUFile.Index = 0
        Me.MNUFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Close, Me.MNUBrk, Me.mnuPrint, Me.mnuPrintSetup})
        resources.ApplyResources(Me.MNUFile, "MNUFile")
        '
        'MI_Close
        '
        Me.MI_Close.Index = 0
        resources.ApplyResources(Me.MI_Close, "MI_Close")
        '
        'MNUBrk
        '
        Me.MNUBrk.Index = 1
        resources.ApplyResources(Me.MNUBrk, "MNUBrk")
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 2
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        '
        'mnuPrintSetup
        '
        Me.mnuPrintSetup.Index = 3
        resources.ApplyResources(Me.mnuPrintSetup, "mnuPrintSetup")
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_CONTENTS, Me.mnuHelpForm, Me.MI_BRAKE1, Me.MI_About})
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'MI_CONTENTS
        '
        Me.MI_CONTENTS.Index = 0
        resources.ApplyResources(Me.MI_CONTENTS, "MI_CONTENTS")
        '
        'mnuHelpForm
        '
        Me.mnuHelpForm.Index = 1
        resources.ApplyResources(Me.mnuHelpForm, "mnuHelpForm")
        '
        'MI_BRAKE1
        '
        Me.MI_BRAKE1.Index = 2
        resources.ApplyResources(Me.MI_BRAKE1, "MI_BRAKE1")
        '
        'MI_About
        '
        Me.MI_About.Index = 3
        resources.ApplyResources(Me.MI_About, "MI_About")
        '
        'JobInfo
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.OKBut)
        Me.Controls.Add(Me.E_PREPARED)
        Me.Controls.Add(Me.E_FldOffice)
        Me.Controls.Add(Me.E_FldRep)
        Me.Controls.Add(Me.E_Location)
        Me.Controls.Add(Me.E_JobName)
        Me.Controls.Add(Me.E_Address1)
        Me.Controls.Add(Me.E_FAX)
        Me.Controls.Add(Me.E_Phone)
        Me.Controls.Add(Me.E_Contact)
        Me.Controls.Add(Me.E_Zip)
        Me.Controls.Add(Me.E_State)
        Me.Controls.Add(Me.E_City)
        Me.Controls.Add(Me.E_Address2)
        Me.Controls.Add(Me.E_CustName)
        Me.Controls.Add(Me.HelpLine)
        Me.Controls.Add(Me._Label1_14)
        Me.Controls.Add(Me._Label1_13)
        Me.Controls.Add(Me._Label1_12)
        Me.Controls.Add(Me._Label1_11)
        Me.Controls.Add(Me._Label1_10)
        Me.Controls.Add(Me._Label1_9)
        Me.Controls.Add(Me._Label1_8)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Menu = Me.MainMenu1
        Me.Name = "JobInfo"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TopMost = True
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MNUEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
