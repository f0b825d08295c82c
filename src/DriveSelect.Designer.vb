<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DriveSelect
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents PB_Add As System.Windows.Forms.Button
	Public WithEvents PB_Edit As System.Windows.Forms.Button
	Public WithEvents PB_Done As System.Windows.Forms.Button
	Public WithEvents PB_Delete As System.Windows.Forms.Button
	Public WithEvents PB_Help As System.Windows.Forms.Button
	Public WithEvents PB_Copy As System.Windows.Forms.Button
	Public WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents HTMLHelp As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.PB_Add = New System.Windows.Forms.Button()
        Me.PB_Edit = New System.Windows.Forms.Button()
        Me.PB_Done = New System.Windows.Forms.Button()
        Me.PB_Delete = New System.Windows.Forms.Button()
        Me.PB_Help = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.PB_Copy = New System.Windows.Forms.Button()
        Me.HTMLHelp = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'PB_Add
        '
        Me.PB_Add.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Add.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Add.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Add.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Add.Location = New System.Drawing.Point(14, 10)
        Me.PB_Add.Name = "PB_Add"
        Me.PB_Add.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Add.Size = New System.Drawing.Size(110, 31)
        Me.PB_Add.TabIndex = 6
        Me.PB_Add.Text = "&Add A Drive"
        Me.ToolTip1.SetToolTip(Me.PB_Add, "Add a Drive")
        Me.PB_Add.UseVisualStyleBackColor = False
        '
        'PB_Edit
        '
        Me.PB_Edit.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Edit.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Edit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Edit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Edit.Location = New System.Drawing.Point(133, 10)
        Me.PB_Edit.Name = "PB_Edit"
        Me.PB_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Edit.Size = New System.Drawing.Size(109, 31)
        Me.PB_Edit.TabIndex = 5
        Me.PB_Edit.Text = "&Edit "
        Me.ToolTip1.SetToolTip(Me.PB_Edit, "Edit Selected Drive")
        Me.PB_Edit.UseVisualStyleBackColor = False
        '
        'PB_Done
        '
        Me.PB_Done.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Done.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Done.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Done.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Done.Location = New System.Drawing.Point(461, 266)
        Me.PB_Done.Name = "PB_Done"
        Me.PB_Done.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Done.Size = New System.Drawing.Size(116, 31)
        Me.PB_Done.TabIndex = 4
        Me.PB_Done.Text = "&Done"
        Me.ToolTip1.SetToolTip(Me.PB_Done, "Return to the Circuit Diagram,  retaining changes")
        Me.PB_Done.UseVisualStyleBackColor = False
        '
        'PB_Delete
        '
        Me.PB_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Delete.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Delete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Delete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Delete.Location = New System.Drawing.Point(370, 10)
        Me.PB_Delete.Name = "PB_Delete"
        Me.PB_Delete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Delete.Size = New System.Drawing.Size(109, 31)
        Me.PB_Delete.TabIndex = 3
        Me.PB_Delete.Text = "De&lete"
        Me.ToolTip1.SetToolTip(Me.PB_Delete, "Delete Selected Drive")
        Me.PB_Delete.UseVisualStyleBackColor = False
        '
        'PB_Help
        '
        Me.PB_Help.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Help.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Help.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PB_Help.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Help.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Help.Location = New System.Drawing.Point(586, 266)
        Me.PB_Help.Name = "PB_Help"
        Me.PB_Help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Help.Size = New System.Drawing.Size(116, 31)
        Me.PB_Help.TabIndex = 2
        Me.PB_Help.Text = "&Help"
        Me.ToolTip1.SetToolTip(Me.PB_Help, "Help ")
        Me.PB_Help.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.HorizontalScrollbar = True
        Me.List1.ItemHeight = 16
        Me.List1.Location = New System.Drawing.Point(14, 49)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(687, 180)
        Me.List1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.List1, "Double-click to Edit Drive")
        '
        'PB_Copy
        '
        Me.PB_Copy.BackColor = System.Drawing.SystemColors.Control
        Me.PB_Copy.Cursor = System.Windows.Forms.Cursors.Default
        Me.PB_Copy.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB_Copy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PB_Copy.Location = New System.Drawing.Point(251, 10)
        Me.PB_Copy.Name = "PB_Copy"
        Me.PB_Copy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PB_Copy.Size = New System.Drawing.Size(109, 31)
        Me.PB_Copy.TabIndex = 1
        Me.PB_Copy.Text = "&Copy"
        Me.PB_Copy.UseVisualStyleBackColor = False
        '
        'DriveSelect
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.CancelButton = Me.PB_Help
        Me.ClientSize = New System.Drawing.Size(736, 328)
        Me.Controls.Add(Me.PB_Add)
        Me.Controls.Add(Me.PB_Edit)
        Me.Controls.Add(Me.PB_Done)
        Me.Controls.Add(Me.PB_Delete)
        Me.Controls.Add(Me.PB_Help)
        Me.Controls.Add(Me.PB_Copy)
        Me.Controls.Add(Me.List1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DriveSelect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drive Definition and Selection "
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
