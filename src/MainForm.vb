' Runs the program's start window, where menu items and clickable labels open, create, save or
' exit a job. Both routes share the same save-before-leaving checks. Job state lives in shared
' globals: DataIsDirty says whether unsaved changes exist and Gbl_Filename holds the job's path. A
' QSaveFile result of 0 or 1 counts as a successful save. Opening or creating a job hides this
' form and shows ClickForm's default instance, while this form itself sits inside MainMDIForm and
' is reached through a VB6-style DefInstance.
Option Strict Off

Imports Microsoft.VisualBasic.Compatibility

Friend Class MainForm
	Inherits System.Windows.Forms.Form
    Shared m_vb6FormDefInstance As MainForm
    Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates the form lazily, and again after it has been disposed. The flag is raised around
    ''' construction so that New registers the object being built as the default instance.
    ''' </summary>
    Public Shared Property DefInstance() As MainForm
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New MainForm()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As MainForm)
            m_vb6FormDefInstance = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' A form created outside DefInstance becomes the default only if its type declares the
        ' assembly's entry point. The empty Catch lets construction go on if that lookup throws.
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
        ' Reading MainMDIForm.DefInstance may create the MDI parent, which is then shown so this
        ' child has a visible container.
        Me.MdiParent = MainMDIForm.DefInstance
        MainMDIForm.DefInstance.Show()
    End Sub

    Private Sub ExitProg()

        Dim response As Short, Prompt As String

        ' Every path that reaches the End statement terminates the whole process, so the Exit Sub
        ' branches are the only ways the program keeps running.
        If DataIsDirty <> 0 Then
            Prompt = "The circuit has changed." & CRLF & "Do you want to save the present job?"
            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the Yes/No/Cancel button set, which is
            ' why the cases test Yes and No.
            response = MsgBox(Prompt, MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Save Job?")
            Select Case response
                Case MsgBoxResult.Yes
                    ' On a save result of 2 or more, Exit Sub leaves the program running with the
                    ' job still unsaved.
                    If QSaveFile(Gbl_Filename, 0) <= 1 Then
                        MainMDIForm.DefInstance.Close()
                    Else
                        Exit Sub
                    End If
                ' No falls through to End, discarding the changes.
                Case MsgBoxResult.No
                Case Else
                    ' Cancel keeps the program and the job.
                    Exit Sub
            End Select
        Else
            MainMDIForm.DefInstance.Close()
        End If
        End
    End Sub

    'Handles FileSelect.Popup
    Sub FileSelect_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileSelect.Popup
        FileSelect_Click((eventSender), eventArgs)
    End Sub
    'Handles FileSelect.Click
    Sub FileSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileSelect.Click
        Dim result As Short

        ' GetIndex turns the sender into its position in the menu control array, and that position
        ' selects the action.
        Dim Index As Short = FileSelect.GetIndex(eventSender)
        Select Case Index
            Case 0
                OpenJobFile()
            Case 1
                NewJobFile()
            Case 2
                ' Only a save result of 0 or 1 clears the dirty flag.
                result = QSaveFile(Gbl_Filename, 0)
                If result <= 1 Then DataIsDirty = 0
            Case 3
            Case 4
                ExitProg()
                ' ExitProg returns only when the exit is cancelled or the save fails.
                If DataIsDirty = 0 Then MainMDIForm.DefInstance.Close()
        End Select
    End Sub

    Private Sub MainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub MainForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub
    'Handles HelpSelect.Popup
    Sub HelpSelect_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpSelect.Popup
        HelpSelect_Click((eventSender), eventArgs)
    End Sub
    'Handles HelpSelect.Click
    Sub HelpSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpSelect.Click
        ' Index 1 opens the help file's table of contents. Indexes 2 to 4 open its keyword index
        ' at a named topic.
        Dim index As Short = HelpSelect.GetIndex(eventSender)
        Select Case index
            Case 1
                Dim HelpTopic As String
                HelpTopic = Nothing
                Help.ShowHelp(Me, GetHelpFile("HarmCalc.chm"), HelpNavigator.TableOfContents)
            Case 2
                Dim HelpTopic As String
                HelpTopic = "The HarmCalc Main Window"
                Help.ShowHelp(Me, GetHelpFile("HarmCalc.chm"), HelpNavigator.KeywordIndex, HelpTopic)
            Case 3
                Dim HelpTopic As String
                HelpTopic = "HarmCalc Tutorial"
                Help.ShowHelp(Me, GetHelpFile("HarmCalc.chm"), HelpNavigator.KeywordIndex, HelpTopic)
            Case 4
                Dim HelpTopic As String
                HelpTopic = "Harmonic Distortion Analysis Topics"
                Help.ShowHelp(Me, GetHelpFile("HarmCalc.chm"), HelpNavigator.KeywordIndex, HelpTopic)
            Case 5
            Case 6
                AboutForm.DefInstance.ShowDialog()

        End Select
    End Sub
    
    ''' <summary>
    ''' Resets the job state before ClickForm is shown, so the new job starts from the values
    ''' InitCaseVariables sets.
    ''' </summary>
    Private Sub NewJobFile()
        Call InitCaseVariables()
        Gbl_Filename = "Unnamed"
        Me.Hide()
        ClickForm.DefInstance.Show()
    End Sub

    Private Sub OpenJobFile()

        ' Preselects the current job's path, which is "Unnamed" after NewJobFile.
        OpenFileDialog1.FileName = Gbl_Filename

        OpenFileDialog1.Filter = "HarmCalc files (*.job)|*.job"
        OpenFileDialog1.FilterIndex = 1

resample:

        On Error GoTo ErrHandler

        ' Display the Open Dialog form.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim FileName As String = OpenFileDialog1.FileName
            ' Set global name variable to complete path.
            If LoadData(FileName) Then
                Gbl_Filename = FileName
                Me.Hide()
                ClickForm.DefInstance.Show()
            End If
        Else
            Exit Sub
        End If
        Exit Sub
' Any error other than 32755 jumps back to resample and shows the dialog again.
ErrHandler:
        ' User pressed Cancel button.
        If Err.Number <> 32755 Then Resume resample
        Exit Sub
    End Sub

    Private Sub PB_Save_Click()
        Dim result As Short
        result = QSaveFile(Gbl_Filename, 0)
        If result <= 1 Then DataIsDirty = 0
    End Sub


    Private Sub LBL_Exit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LBL_Exit.Click
        ' Restores the colour that MouseDown replaced with red, doing so before ExitProg can end
        ' the program.
        LBL_Exit.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)

        Call ExitProg()
    End Sub

    Private Sub LBL_Exit_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LBL_Exit.MouseDown
        LBL_Exit.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
    End Sub

    Private Sub LBL_New_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LBL_New.Click
        Dim result As Short
        If DataIsDirty <> 0 Then
            ' Assigning False stores 0 here because Option Strict is Off.
            result = QSaveFile(Gbl_Filename, True)
            If result <= 1 Then DataIsDirty = False
        End If
        ' A job whose save failed or was cancelled is kept.
        If DataIsDirty = 0 Then Call NewJobFile()
        LBL_New.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
    End Sub

    Private Sub LBL_New_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LBL_New.MouseDown
        LBL_New.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
    End Sub

    Private Sub LBL_Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LBL_Open.Click
        Dim result As Short
        If DataIsDirty <> 0 Then
            result = QSaveFile(Gbl_Filename, True)
            If result <= 1 Then DataIsDirty = False
        End If
        ' The open dialog appears whatever the save result was, unlike LBL_New_Click, which keeps
        ' the job when the save fails.
        Call OpenJobFile()
        LBL_Open.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
    End Sub

    Private Sub LBL_Open_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LBL_Open.MouseDown
        LBL_Open.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
    End Sub


End Class
