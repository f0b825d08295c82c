' Holds the designer-built half of the DriveEntry form: its control fields, the disposal of the
' designer's component container, a shared default-instance reference and per-form arrays and
' flags. The constructor first decides whether the new form becomes the shared default instance.
' It then builds the controls with IsInitializing raised, so any code that reads that flag during
' setup sees True. The arrays are sized here but not filled, and the NumDriveType and NumHPStrings
' counts beside them start at zero.
Imports VB = Microsoft.VisualBasic

Partial Friend Class DriveEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so the component container is
        ' released then and skipped when the finalizer calls with False.
        If Disposing Then
            'Do not remove the following object
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not Disposing is set, so the base Form releases its own resources either
        ' way.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is created and placed by InitializeComponent, and WithEvents lets handlers
    ''' bind to them with Handles clauses.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CB_HP As System.Windows.Forms.ComboBox
    Public WithEvents CB_Type As System.Windows.Forms.ComboBox
    Public WithEvents E_BrakeHP As System.Windows.Forms.TextBox
    Public WithEvents CB_Pulse As System.Windows.Forms.ComboBox
    Public WithEvents RB_None As System.Windows.Forms.RadioButton
    Public WithEvents RB_Broadband As System.Windows.Forms.RadioButton
    Public WithEvents PB_Delete As System.Windows.Forms.Button
    Public WithEvents PB_CANCEL As System.Windows.Forms.Button
    Public WithEvents E_CABLENGTH As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents LabelLengthUnit As System.Windows.Forms.Label
    Public WithEvents MI_Contents As System.Windows.Forms.MenuItem
    Public WithEvents MI_Break As System.Windows.Forms.MenuItem
    Public WithEvents MI_About As System.Windows.Forms.MenuItem
    Public WithEvents MNUHelp As System.Windows.Forms.MenuItem
    Public MainMenu1 As System.Windows.Forms.MainMenu
    Public WithEvents PB_Done As System.Windows.Forms.Button
    Friend WithEvents CK_DLR As System.Windows.Forms.CheckBox
    Friend WithEvents CK_LR As System.Windows.Forms.CheckBox
    Friend WithEvents RB_LineReactor As System.Windows.Forms.RadioButton
    Public WithEvents TB_LR As System.Windows.Forms.TextBox
    Public WithEvents TB_DLR As System.Windows.Forms.TextBox
    Friend WithEvents CB_UNIT As System.Windows.Forms.ComboBox
    Friend WithEvents ErrProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_BuiltIn_DCL As System.Windows.Forms.Label
    Friend WithEvents lbl_BuiltIn_LR As System.Windows.Forms.Label
    Friend WithEvents lblUnit_DCL As System.Windows.Forms.Label
    Friend WithEvents lblUNIT_BuiltInLR As System.Windows.Forms.Label
    Friend WithEvents lblUNIT_BuiltInDCL As System.Windows.Forms.Label
    Friend WithEvents CK_INTDCL As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Total_LR As System.Windows.Forms.Label
    Friend WithEvents lblUnit_TotalLR As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lbl_Total_LRZ As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFilter As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Shared by all DriveEntry instances: the single form treated as the default instance, and a
    ''' flag that, when True, makes the next constructed form take that role.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As DriveEntry
    Private Shared m_InitializingDefInstance As Boolean

    Dim NumDriveType As Short 'number of types of drives available
    'there will always be 6, so just index
    Dim DriveTypeStrings(200) As String 'holds displayed names of types
    ''' <summary>
    ''' Paired by index with DriveTypeStrings, and a VB bound of 200 gives both arrays 201 entries,
    ''' indexed 0 to 200.
    ''' </summary>
    Dim DriveTypeEnable(200) As Short 'holds if high harmonic motor is toggled on
    Dim NumHPStrings As Short 'number of HP strings in the list
    'there will always be 10, so just index
    Dim DriveHPStrings(250) As String 'holds displayed HP 
    ''' <summary>
    ''' Shares its index with DriveHPStrings, and both hold 251 entries, indexed 0 to 250.
    ''' </summary>
    Dim DriveHPEnable(250) As Short 'holds if this HP is used

    ''' <summary>
    ''' These six arrays use the same 0 to 250 bounds as the HP arrays, so one HP index can address
    ''' all of them.
    ''' </summary>
    Dim DriveLuhy(250) As Double
    Dim DriveDCLuhy(250) As Double
    Dim DriveDefLR(250) As Double
    Dim DriveDefDCL(250) As Double
    Dim DriveCuf(250) As Double
    Dim DrivePower(250) As Double
    ''' <summary>
    ''' In a combined Dim the trailing As Double applies to both names, so all four variables are
    ''' Double and start at 0.
    ''' </summary>
    Dim dLRInMicroHenry, dDCLInMicroHenry As Double
    Dim dBuildInDCLInMicroHenry, dBuildInLRInMicroHenry As Double
    Dim bInInit As Short
    Dim BrakeChange As Short
    Dim bUnitChanged As Boolean = False
    Dim PresentUnit As UNITS = UNITS.PZ
    Dim bEnterData As Boolean = False
    Dim IsInitializing As Boolean = False 'used to differentiate between use program or system initialization

    Public Sub New()
        MyBase.New()
        ' Only the first qualifying form becomes the default instance, and later instances leave
        ' it unchanged.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' EntryPoint is Nothing when the executing assembly has no entry point, so reading
                ' DeclaringType throws. The empty Catch swallows that, and the form is then not
                ' made the default.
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
        IsInitializing = True
        InitializeComponent()
        ' Lowered only after every control exists; until then the flag reads True for any event
        ' raised while InitializeComponent assigns properties.
        IsInitializing = False
    End Sub
End Class
