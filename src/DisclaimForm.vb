' A dialog form whose only shown behaviour is closing itself when Command1 is clicked. DefInstance
' keeps one shared default instance and creates a new form when none exists or the stored one has
' been disposed. The constructor records itself as that instance while DefInstance is creating it,
' or when the form's type declares the assembly's entry point.
Partial Friend Class DisclaimForm

	Public Sub New()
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

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As DisclaimForm
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As DisclaimForm
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New DisclaimForm
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal value As DisclaimForm)
			m_vb6FormDefInstance = value
		End Set
	End Property
#End Region
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        Me.Close()

    End Sub


End Class
