' Edits the linear load settings held in HarmTemp.SysData. On load the stored value goes into the
' HP or kW box according to LinearLoadType, along with the power factor. OK writes the entries
' back and sets DataIsDirty, while Cancel only closes. A full-load button fills both boxes from
' 80% of generator kW or transformer kVA minus the drive loads of all branches. Key filtering and
' the PF text handlers keep the power factor numeric and reset it to 0.8 when out of range.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class LinearLoadDlg
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Private Shared m_vb6FormDefInstance As LinearLoadDlg
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' A new form is created when none exists or the last one was disposed;
	''' m_InitializingDefInstance tells the constructor to register the instance being built.
	''' </summary>
	Public Shared Property DefInstance() As LinearLoadDlg
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New LinearLoadDlg
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
        Set(ByVal value As LinearLoadDlg)
            m_vb6FormDefInstance = value
        End Set
	End Property
	Public Sub New()
		MyBase.New()
		' The first instance becomes the default only when built through DefInstance, or when this
		' form declares the entry point; reflection errors are ignored.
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

		Me.InitializeComponent()
	End Sub
#End Region

	Private Sub CancelBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelBtn.Click
       
		Me.Close()

    End Sub

	Private Sub LinearLoadDlg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Type 1 means the value is in HP, any other type means kW; the unused box gets a single
        ' space.
        If HarmTemp.SysData.LinearLoadType = 1 Then
            Option1.Checked = True
            Option2.Checked = False
            E_HP.Text = VB6.Format(HarmTemp.SysData.LinearLoadValue, "0.0")
            E_KW.Text = " "
        Else
            Option1.Checked = False
            Option2.Checked = True
            E_HP.Text = " "
            E_KW.Text = VB6.Format(HarmTemp.SysData.LinearLoadValue, "0.0")
        End If
        E_PF.Text = VB6.Format(HarmTemp.SysData.LinearLoadPF, "0.00")

    End Sub

    Private Sub OKBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKBtn.Click

        Dim ErrSource As Short

        ' Val yields 0 for text with no leading number, so bad text is stored as 0; ErrSource
        ' records which box to focus if the error path is taken.
        On Error GoTo BadData

        If Option1.Checked Then
            HarmTemp.SysData.LinearLoadType = 1
            ErrSource = 1
            HarmTemp.SysData.LinearLoadValue = Val(E_HP.Text)
        Else
            HarmTemp.SysData.LinearLoadType = 2
            ErrSource = 2
            HarmTemp.SysData.LinearLoadValue = Val(E_KW.Text)
        End If

        ErrSource = 3
        HarmTemp.SysData.LinearLoadPF = Val(E_PF.Text)
        ' Type and value are already written to SysData here; a rejected PF skips only DataIsDirty
        ' and closing.
        If HarmTemp.SysData.LinearLoadPF < -1 Or HarmTemp.SysData.LinearLoadPF > 1 Then
            GoTo BadData
        End If

        DataIsDirty = True
        Me.Close()
        Exit Sub

BadData:

        VB.MsgBox("Data entry error. Check value.")
        Select Case ErrSource
            Case 1
                E_HP.Focus()
            Case 2
                E_KW.Focus()
            Case 3
                E_PF.Focus()
        End Select

    End Sub

    Private Sub PB_FullLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_FullLoad.Click
        Dim I As Integer
        Dim TotalLoad_kW, GenVal As Double
        On Error GoTo Ver_Err_Trap

        ' Determine Running Load
        Dim engine As Double = 0.0
        Dim DriveHP As Double
        Dim PF As Double

        ' BrnList is walked from 1 to NumBranches. With EuroDrive the DriveHP figure is used as
        ' kW, otherwise it is converted at 0.746 kW per HP, and both are divided by 0.95. For
        ' example, 100 HP gives 100*0.746/0.95 ≈ 78.5 kW.
        For I = 1 To NumBranches

            With BrnList(I)
                If EuroDrive Then
                    DriveHP = .DriveData.DriveHP / 0.95
                Else
                    DriveHP = .DriveData.DriveHP * 0.746 / 0.95
                End If
                engine += DriveHP

            End With
        Next I

        ' Calculate available Load for 80%
        If (HarmTemp.SysData.bUseGenerator <> 0) Then
            GenVal = HarmTemp.SysData.fGenkW
        Else
            GenVal = HarmTemp.SysData.TransKVA
        End If

        ' Example: TransKVA 500 and drives of 78.53 give 400-78.53 = 321.47. With PF 0.8 that
        ' shows kW "257.2" and HP "344.7". Zero or negative headroom shows 0.0 in both boxes.
        TotalLoad_kW = GenVal * 0.8 - engine
        If TotalLoad_kW <= 0.0 Then
            E_KW.Text = "0.0"
            E_HP.Text = "0.0"
        Else
            ' An empty or non-numeric PF box reads as 0, making both results 0; Abs keeps negative
            ' PFs from giving negative loads.
            PF = Val(E_PF.Text)
            E_KW.Text = VB6.Format(Math.Abs(TotalLoad_kW * PF), "0.0")
            E_HP.Text = VB6.Format(Math.Abs(TotalLoad_kW * PF / 0.746), "0.0")
        End If

        Exit Sub

Ver_Err_Trap:

        VB.MsgBox("Error encountered in form data: " & Err.Description)

    End Sub

    ''' <summary>
    ''' Only control characters, digits, '.' and '-' pass; any other key beeps and is marked
    ''' handled.
    ''' </summary>
    Private Sub LinearLoadDlg_Validate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim chkChar As Char = e.KeyChar

        If Char.IsControl(chkChar) Or Char.IsDigit(chkChar) Or chkChar = "." Or chkChar = "-" Then Exit Sub

        Call Beep()
        e.Handled = True

    End Sub

    Private Sub E_PF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles E_PF.TextChanged

        Dim l_dPFval As Double

        ' Partial entries are let through so typing can continue. Other non-numeric text is
        ' cleared, and values above 1 reset to 0.8; the lower bound is left to Validating.
        If E_PF.Text = "." Or E_PF.Text = "-" Or E_PF.Text = "-." Then Exit Sub
        If Not IsNumeric(E_PF.Text) Then
            E_PF.Text = ""
        Else

            ' Validate the PF range
            l_dPFval = CType(E_PF.Text, Double)
            If l_dPFval > 1 Then
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                E_PF.Text = "0.8"
            End If

        End If

    End Sub

    Private Sub TXT_PF_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles E_PF.Validating

        Dim l_dPFval As Double

        ' e.Cancel is never set, so focus always moves on. Empty, unconvertible or out-of-range
        ' text becomes 0.8 instead.
        If E_PF.Text = "" Then
            E_PF.Text = "0.8"
        Else
            Try
                ' Validate the PF range
                l_dPFval = CType(E_PF.Text, Double)
                If l_dPFval < -1 Or l_dPFval > 1 Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    E_PF.Text = "0.8"
                End If
            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                E_PF.Text = "0.8"
            End Try
        End If

    End Sub

End Class
