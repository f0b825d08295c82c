Option Strict Off
Option Explicit On
Friend Class AboutForm
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then m_vb6FormDefInstance = Me
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As AboutForm
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As AboutForm
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New AboutForm
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As AboutForm)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	''' <summary>
	''' Shows the version and the disclaimer that MainMDIForm_Load sets before this form is first shown.
	''' </summary>
	Private Sub AboutForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Width = GFV.AboutForm_Width
		Me.Height = GFV.AboutForm_Height
		LBL_Version.Text = VersionString
		TXT_Disclaimer.Text = Disclaimer
	End Sub

	Private Sub CMD_OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMD_OK.Click
		Me.Close()
	End Sub
End Class
