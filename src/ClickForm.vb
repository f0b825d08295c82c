Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class ClickForm
	''' <summary>
	''' Input form for utility, transformer, generator and drive data. Edits go into HarmTemp and
	''' reach HarmData only through Save and Exit.
	''' </summary>
	Public Sub New()
		MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                ' Set before InitializeComponent and Show, so code reached from Load through
                ' DefInstance finds this instance instead of constructing another one.
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        ' EntryPoint is Nothing when the assembly has no entry point. The empty
                        ' Catch swallows the resulting exception, and the form is then not
                        ' registered as the default instance.
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Constructing the form makes it an MDI child and shows it at once. Load therefore runs
        ' inside New, and reading DefInstance is enough to display the form.
        Me.MdiParent = MainMDIForm.DefInstance
        MainMDIForm.DefInstance.Show()
        Me.Show()

    End Sub

    Private sbSeaGreen As New SolidBrush(System.Drawing.Color.SeaGreen)
    Private sbWhite As New SolidBrush(System.Drawing.Color.White)
    Private sbBlack As New SolidBrush(System.Drawing.Color.Black)
    Private fLinearLoad As New Font("Arial", 16, FontStyle.Bold)
    Private InSubForm As Short
    Private NumVolts As Short
    Private SourceVolts(5) As String
    Private NumFreqs As Short
    Private FreqStrings(2) As String

    Public Shared Property DefInstance() As ClickForm
        Get
            ' A closed form is disposed, so after PB_Quit the next access builds a new instance,
            ' and its Load rereads HarmData.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New ClickForm()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As ClickForm)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    Private Shared m_vb6FormDefInstance As ClickForm
    Private Shared m_InitializingDefInstance As Boolean
    '------------------------------------------------------------------------------------------------
    Private Function FindFreqFromList(ByRef Freq As Single) As Short
        Dim Minimum As Single
        Dim N, FoundIndex As Short
        ' Finds the nearest frequency within 1000 Hz, with index 1 as the fallback. Val reads "60
        ' Hz" as 60. The strict < keeps the first of two equal distances, so 55 Hz picks 60 Hz
        ' (index 1). The result is 1-based, and the caller subtracts 1.
        Minimum = 1000
        FoundIndex = 1
        For N = 1 To NumFreqs
            If Math.Abs(Freq - Val(Me.FreqStrings(N))) < Minimum Then
                Minimum = CSng(Math.Abs(Freq - Val(Me.FreqStrings(N))))
                FoundIndex = N
            End If
        Next N
        FindFreqFromList = FoundIndex
    End Function

    Private Sub CB_Volts_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_Volts.TextChanged

    End Sub

    ''' <summary>
    ''' A new input voltage changes the secondary full-load amps, so they are recomputed before the
    ''' change is flagged.
    ''' </summary>
    Private Sub CB_VOLTS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_Volts.SelectedIndexChanged
        PB_CalcFull_Click(Nothing, Nothing)
        Clickform_IsChanged = 1
    End Sub

    Private Sub ClickForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim myPen As New System.Drawing.Pen(System.Drawing.Color.SeaGreen, 5)

        Dim myGraphics As Graphics = PB_Job.CreateGraphics
        myGraphics.DrawLine(myPen, 1, 1, 10, 20)
        myGraphics.Dispose()
        myPen.Dispose()
        Dim N, FreqIndex As Short
        Dim SaveIsChanged As Short


        ' Image3 is hidden in the designer and sits inside Image1. It is shown and brought to
        ' front here so that clicks over the drive area reach Image3_Click.
        Image3.Size = New System.Drawing.Size(432, 400)
        Image3.Show()
        Image3.BringToFront()


        HTMLHelp.HelpNamespace = GFV.GetHelpFile("HarmCalc.chm")
        HTMLHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(Me, "Harmonic Analysis Input Form")

        HTMLHelp.SetHelpNavigator(Txt_xdpp, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(Txt_xdpp, "Generator Subtransient Reactance")

        HTMLHelp.SetHelpNavigator(Txt_GenkW, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(Txt_GenkW, "Generator Subtransient Reactance")

        HTMLHelp.SetHelpNavigator(Txt_kva, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(Txt_kva, "32")

        HTMLHelp.SetHelpNavigator(Txt_percentZ, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(Txt_percentZ, "32")

        HTMLHelp.SetHelpNavigator(Txt_XR, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(Txt_XR, "32")

        HTMLHelp.SetHelpNavigator(TXT_SCA, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(TXT_SCA, "")

        HTMLHelp.SetHelpNavigator(TXT_SCAXR, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(TXT_SCAXR, "")

        HTMLHelp.SetHelpNavigator(TXT_LoadAmps, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(TXT_LoadAmps, "")


        'Set all variables from the main data object to the form.
        HarmTemp = HarmData
        'set up this form to be centered in the screen
        Me.Left = CInt(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(MainMDIForm.DefInstance.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2))
        'we need to fill the freq and volt lists
        InSubForm = 0
        InitVoltStrings()
        InitFreqStrings()
        '------------------------------------------------------
        'this disables the change flag for the data page
        Clickform_IsChanged = 0
        'filling the lists below causes this form to set the global
        ' Clickform_IsChanged if the frequency or volts have changed,
        'so the current flag is saved here and restored afterwards.
        '------------------------------------------------------

        SaveIsChanged = Clickform_IsChanged
        'Only fill the list if this is the first time in...
        If Not InSubForm Then

            'CB_FREQ is where the user chooses what freq to use
            'for the program.
            '------------------------------------------------
            CB_FREQ.Items.Clear()
            ' InSubForm was set to 0 above, so this fill always runs. Items go in at N - 1 to map
            ' the 1-based array onto the 0-based list.
            For N = 1 To NumFreqs
                CB_FREQ.Items.Insert(N - 1, FreqStrings(N))
            Next N
            'Now we must set up the freq from the main freq object (HarmTemp)
            FreqIndex = FindFreqFromList(HarmTemp.SysData.SysFreq) - 1
            If FreqIndex < 0 Then
                FreqIndex = 0
            End If
            ' Setting SelectedIndex raises CB_FREQ_SelectedIndexChanged, which sets EuroDrive and
            ' the conversion factor and fills CB_Volts. It also raises TextChanged, which sets
            ' Clickform_IsChanged. The block below then replaces CB_Volts again.
            CB_FREQ.SelectedIndex = FreqIndex
            '------------------------------------------------
            'this is where the user selects the Line-neutral
            'voltage
            'WE must set the right volts depending on the freq
            CB_Volts.Items.Clear()
            For N = 1 To NumVolts

                CB_Volts.Items.Insert(N - 1, SourceVolts(N))
            Next N


            'And we update the Volts field in the main.
            '---------------------------------------------------------
            CB_Volts.Text = VB6.Format(HarmTemp.SysData.SysVolt, "0")
        End If
        ' Str gives non-negative numbers a leading space and always uses '.', and IsNumeric and
        ' CDbl accept both. Each assignment runs that box's TextChanged check, so a stored value
        ' out of range shows the range message during load and is replaced. For example, a stored
        ' 0 short-circuit amps becomes 12000.
        Txt_kva.Text = Str(HarmTemp.SysData.TransKVA)
        ' TransImp is stored as a fraction and shown in percent, so 0.05 appears as 5.
        ' ReadFormVals divides by 100 again.
        Txt_percentZ.Text = Str(HarmTemp.SysData.TransImp * 100)
        Txt_XR.Text = Str(HarmTemp.SysData.TransXonR)
        TXT_SCA.Text = Str(HarmTemp.SysData.fSCCurr)
        TXT_SCAXR.Text = Str(HarmTemp.SysData.fSCXonR)
        TXT_LoadAmps.Text = Str(HarmTemp.SysData.fLoadCurr)
        Txt_GenkW.Text = Str(HarmTemp.SysData.fGenkW)
        Txt_xdpp.Text = Str(HarmTemp.SysData.fGenXdpp)
        Txt_PF.Text = Str(HarmTemp.SysData.fGenPF)
        Txt_PriVolts.Text = Str(HarmTemp.SysData.fPriVolts)
        If HarmTemp.SysData.bUseGenerator <> 0 Then
            Line_Normal.Visible = False
            Line_Generator.Visible = True
        Else
            Line_Normal.Visible = True
            Line_Generator.Visible = False
        End If

        ' Recomputes TXT_LoadAmps from kVA and primary volts, replacing the stored fLoadCurr
        ' written a few lines up.
        PB_CalcFull_Click(Nothing, Nothing)
        ' SaveIsChanged is always 0 here, because the flag was cleared just before it was read.
        ' Restoring it cancels every change flagged by the list fills and text assignments during
        ' load.
        Clickform_IsChanged = SaveIsChanged

        WriteDrivesDefined()
        WriteLinearLoadValue()
        Check_Drives()
        ' LoadMotorVoltage runs last. It clears CB_Volts, refills it from the 60 Hz or 50 Hz list
        ' and selects 480 or 400; the job's own voltage is then selected where the list holds it.
        LoadMotorVoltage()
        N = CB_Volts.FindStringExact(VB6.Format(HarmTemp.SysData.SysVolt, "0") & IIf(CB_FREQ.SelectedIndex = 0, " (" & VB6.Format(HarmTemp.SysData.MotorVolt, "0") & ")", ""))
        If N >= 0 Then CB_Volts.SelectedIndex = N

    End Sub

    Private Sub CB_FREQ_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_FREQ.TextChanged
        Dim varfreq As Single
        'If calculations have been made, we need to show
        'a disclaimer that changing frequency will clear them
        Clickform_IsChanged = 1

        'The frequency is stored in Hz.. we need to store
        ' this in the form since other forma may need to know
        'about frequency.. but the pages themselves always rely
        'on it in the main structure.
        'Check if frequency is valid. If yes, update it..

        varfreq = CSng(Val(CB_FREQ.Text))

        ' Only values strictly between 49 and 70 are copied into HarmTemp. Anything else still
        ' marks the form changed but keeps the previous frequency.
        If varfreq > 49 And varfreq < 70 Then
            HarmTemp.SysData.SysFreq = varfreq
        End If

    End Sub

    ''' <summary>
    ''' MainForm is shown on every close of this form.
    ''' </summary>
    Private Sub ClickForm_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        'If the user closed the form(only way is throgh the EXIT key)
        'then we just load the previous form
        'If the user selected this form via the EXIT Push button,
        'we must have already turned off the MainForm's visibility
        'so nothing will happen in that case
        MainForm.DefInstance.Show()

    End Sub


    Private Sub Image2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image2.Click
        'Toggles between the normal source and the generator.

        If Line_Normal.Visible Then
            ' Line_Normal's visibility is the stored source choice: ReadFormVals maps visible to
            ' bUseGenerator 0 and hidden to -1.
            Line_Normal.Visible = False
            Line_Generator.Visible = True
        Else
            Line_Normal.Visible = True
            Line_Generator.Visible = False
        End If

    End Sub
    Private Sub InitFreqStrings()

        '- --------------------------------------------------
        '    InitFreqStrings
        '
        ' PURPOSE:  MORE OF AN INITIALIZATION THAN "REAL" CALC
        '    THIS ROUTINE CALCULATES THE PROPER STRINGS TO FILL
        '    THE PROPER LISTS. WHICH SET IS USED IS IMPORTANT
        '    ONLY WHEN DRAWING. A WORD OF CAUTION... IF
        '    YOU ADD MORE VOLTAGES OR FREQUENCIES, BE SURE TO
        '    UPDATE GLOBAL.BAS V_FREQ_RATINGS (MAXIMUM VALUE)
        NumFreqs = 2
        FreqStrings(1) = "60 Hz"
        FreqStrings(2) = "50 Hz"


    End Sub


    Private Sub InitVoltStrings()
        '- --------------------------------------------------
        '    InitVoltStrings
        '
        ' PURPOSE:  MORE OF AN INITIALIZATION THAN "REAL" CALC
        '    THIS ROUTINE CALCULATES THE PROPER STRINGS TO FILL
        '    THE PROPER LISTS. WHICH SET IS USED IS IMPORTANT
        '    ONLY WHEN DRAWING. A WORD OF CAUTION... IF
        '    YOU ADD MORE VOLTAGES OR FREQUENCIES, BE SURE TO
        '    UPDATE GLOBAL.BAS V_FREQ_RATINGS (MAXIMUM VALUE)
        'Volts
        NumVolts = 5
        SourceVolts(1) = "208"
        SourceVolts(2) = "240"
        SourceVolts(3) = "400"
        SourceVolts(4) = "480"
        SourceVolts(5) = "600"

    End Sub
    'CB_volts is now going to be the voltage of the
    'INPUT of the drives.
    Private Sub Image3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image3.Click
        Image3.Size = New System.Drawing.Size(432, 400)
        Image1.Refresh()
        'Update the drive rated input voltage.
        'Moved down from the Drive_change event in CB_VOLTS above


        HarmTemp.SysData.SysVolt = GetInputVoltage()
        ' SysVolt and MotorVolt are taken from the current CB_Volts text before the modal drive
        ' dialog opens.
        HarmTemp.SysData.MotorVolt = GetMotorVoltage()

        'Call the driveselect form..
        DriveSelect.DefInstance.ShowDialog()

        'the drive select routine adjusts the global setting
        'for drives. Changing them to anything other than
        'none changes the Clickform_ischanged.
        'We need to check Driveselect_IsChanged to find out
        'if the settings have changed before YOU call the
        'driveselect form.


        If DriveSel_IsChanged Then
            ' -1 marks changes from the drive dialog, and edits on this form set 1. Both count as
            ' dirty when merged into DataIsDirty.
            Clickform_IsChanged = -1
        End If

        ' Runs after the modal dialog returns, so the label, the drive pictures and the
        ' transformer check reflect the new branch list.
        WriteDrivesDefined()
        Check_Drives()
        CheckTransformerSize()
    End Sub
    Private Sub Image4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        LinearLoadDlg.DefInstance.ShowDialog()
        WriteLinearLoadValue()
        Image1.Refresh()
    End Sub

    Public Sub mnuContents_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Popup
        mnuContents_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        System.Windows.Forms.Help.ShowHelp(Me, GFV.GetHelpFile("HarmCalc.chm"), System.Windows.Forms.HelpNavigator.TableOfContents)
    End Sub

    Public Sub MnuHelp_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Popup
        MnuHelp_Click(eventSender, eventArgs)
    End Sub

    Public Sub MnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Dim helpString As String = "Harmonic Analysis Input Form"
        System.Windows.Forms.Help.ShowHelp(Me, GFV.GetHelpFile("HarmCalc.chm"), System.Windows.Forms.HelpNavigator.KeywordIndex, helpString)
    End Sub


    Public Sub mnuHelpSystem_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpSystem.Popup
        mnuHelpSystem_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuHelpSystem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpSystem.Click
        Dim helpString As String = "Distribution System Information"
        System.Windows.Forms.Help.ShowHelp(Me, GFV.GetHelpFile("HarmCalc.chm"), System.Windows.Forms.HelpNavigator.KeywordIndex, helpString)
    End Sub

    Public Sub mnuTutorial_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTutorial.Popup
        mnuTutorial_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuTutorial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTutorial.Click
        Dim helpString As String = "HarmCalc Tutorial"
        System.Windows.Forms.Help.ShowHelp(Me, GFV.GetHelpFile("HarmCalc.chm"), System.Windows.Forms.HelpNavigator.KeywordIndex, helpString)
    End Sub

    ''' <summary>
    ''' This runs from Load and from the kVA, primary volts and input volts handlers, not from its
    ''' button, which the designer keeps hidden. Callers pass Nothing because the arguments are
    ''' unused.
    ''' </summary>
    Private Sub PB_CalcFull_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_CalcFull.Click
        'ByRef is not possible for event handler
        'Arguments

        On Error GoTo L0
        Dim AddKVA As Double
        Dim priVoltsKV As Double
        Dim AddZPerPhase, AddAmpsPrimary As Double
        ' Val reads the leading number and ignores the rest, so an empty box gives 0. A zero
        ' divisor then gives Infinity or NaN, which does not raise and does not reach L0.
        AddKVA = Val(Txt_kva.Text)
        priVoltsKV = Val(Txt_PriVolts.Text) / 1000
        ' Primary full-load amps = kVA / kV / √3. For example, 1500 kVA at 13.2 kV gives 1500 /
        ' 13.2 / 1.732 ≈ 65.61 A.
        AddAmpsPrimary = AddKVA / priVoltsKV / 1.732
        ' The same rating on the drive side, in amps: 1000 × 1500 / 480 / 1.732 ≈ 1804.3 A. This
        ' goes to TXT_SecAmp.
        AddZPerPhase = 1000 * AddKVA / GetInputVoltage() / 1.732

        '1.732 = square root of 3
        TXT_LoadAmps.Text = VB6.Format(AddAmpsPrimary, "0.00")
        TXT_SecAmp.Text = VB6.Format(AddZPerPhase, "0.00")

        Exit Sub

L0:
        MsgBox("Error in values used to compute full load current." & [GLOBAL].CRLF & Err.Description)

    End Sub
    Private Sub PB_Job_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Job.Click

        'Just show it, all sync'ing will be done there too.
        Me.Hide()
        ' The form is hidden without ReadFormVals, so edits stay in the controls and are not
        ' copied to HarmData here.
        JobInfo.DefInstance.Show()

    End Sub
    Private Sub PB_Quit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Quit.Click
        'This tells the main form to exit given that
        'the "I am exiting normally" key (formexit) is
        'set true. If it is not(user hit the X button to
        'the top right), then the mainform is not
        'supposed to quit at all, This will be handled
        'in the unload of the main form menu.
        'We need to sync the forms with the main database
        'and then free up the subforms, and then do the rest.

        'Read all variables from the form into the temp data object.
        ReadFormVals()
        'set up the master data object with this temp one
        'to protect against reading and writing the same data simultaneously.
        HarmData = HarmTemp
        ' Or keeps any earlier dirty state. Clickform_IsChanged may be 1 or -1, and both are
        ' nonzero.
        DataIsDirty = (DataIsDirty Or Clickform_IsChanged)
        ' Closing raises Closed, which shows MainForm. DefInstance rebuilds the disposed instance
        ' on next use.
        DefInstance.Close()

    End Sub
    Private Sub PB_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Save.Click
        Dim savehr As Short

        'Read all variables from the form into the temp data object.
        ReadFormVals()
        'set up the master data object with this temp one
        'to protect against reading and writing the same data simultaneously.
        HarmData = HarmTemp
        DataIsDirty = (DataIsDirty Or Clickform_IsChanged)

        savehr = QSaveFile(Gbl_Filename, (0))
        ' Only a QSaveFile result of 1 or less clears the dirty flag; larger values leave it set.
        If savehr <= 1 Then
            DataIsDirty = 0
        End If

    End Sub
    Private Sub PB_Solve_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Solve.Click

        Dim Sol, N As Short

        'if no drives are selected, exit.
        If NumBranches <= 0 Then
            MsgBox("At least one drive should be selected!")
            Exit Sub
        End If

        'Load up the temp data here... here we must call the
        'input validator to be sure everything checks in...
        'We then set up the TempData object to be used in the
        'calculations.
        '------------------------------------------------------

        If ValidateData() Then
            ' WaveForm is zeroed before every solve, so samples from an earlier solution are not
            ' carried into this one. ReadFormVals must follow, because SetupThisSystem reads only
            ' HarmTemp.
            For N = 0 To WaveForm.Length - 1
                WaveForm(N) = 0#
            Next N
            'set up the output object with this temp one
            'just read from the form variables
            ReadFormVals()
            'should be input data here..
            If SetupThisSystem() Then

                ' These flags use the same -1/0 True/False convention as bUseGenerator. iMaxHarm
                ' is 49.
                HarmMod.OutDat.bUseEvensInCalcs = -1
                HarmMod.OutDat.bUseCancel = 0
                HarmMod.OutDat.iMaxHarm = 49

                'Call the calculation routine that fills the
                'harmonic array to the output object
                DefInstance.Enabled = False
                ' The solver call is synchronous, so the form stays disabled with the wait cursor
                ' until it returns.
                Cursor.Current = Cursors.WaitCursor
                Sol = HarmCurrDLL.SolveSystem(HarmMod.OutDat, HarmMod.PCC1Volt, HarmMod.PCC2Volt, HarmMod.HarmCurr)
                DefInstance.Enabled = True
                Cursor.Current = Cursors.Default
                DefInstance.Cursor = Cursors.WaitCursor
                'show the results
                Me.Hide()
                ' Hide was used rather than Close, which keeps this instance and its entries for
                ' the return from the results form.
                DoHarm.DefInstance.Show()

                DefInstance.Cursor = Cursors.Default

            End If
        Else
            MsgBox("Errors have Occured.")
        End If

    End Sub

    ''' <summary>
    ''' Copies every control into HarmTemp. Save, Exit and Solve all call it before using HarmTemp.
    ''' </summary>
    Private Sub ReadFormVals()
        'CONVERTS TEH FORM VARIABLES TO THE APPROPRIATE
        ' DATA FILES DUE TO THE HARM CURR PROGRAM.
        ' AT THIS POINT WE SHOULD HAVE ALL DATA ON THE
        ' SCREEN THAT WILL DENOTE SOURCE/TRANS/ETC.. THIS MAY
        ' BE DONE IN CONJUNCTION WITH A ONE-LINE DIAGRAM, BUT
        ' NOT NECISSARILY.. THIS DOCUMENT SHOULD PRINT OUT FINE
        ' BY ITSELF.
        ' - --------------------------------------------------------------------
        Dim tempint As Integer
        tempint = GetInputVoltage()
        tempint = GetMotorVoltage()
        'read the form vars and copy then into the global structure

        HarmTemp.SysData.fSCCurr = CSng(Val(TXT_SCA.Text))
        HarmTemp.SysData.fLoadCurr = CSng(Val(TXT_LoadAmps.Text))
        HarmTemp.SysData.TransKVA = CSng(Val(Txt_kva.Text))
        HarmTemp.SysData.TransImp = CSng(Val(Txt_percentZ.Text) / 100)
        HarmTemp.SysData.TransXonR = CSng(Val(Txt_XR.Text))
        HarmTemp.SysData.fGenkW = CSng(Val(Txt_GenkW.Text))
        HarmTemp.SysData.fGenPF = CSng(Val(Txt_PF.Text))
        HarmTemp.SysData.fGenXdpp = CSng(Val(Txt_xdpp.Text))
        HarmTemp.SysData.fSCXonR = CSng(Val(TXT_SCAXR.Text))
        HarmTemp.SysData.fPriVolts = CSng(Val(Txt_PriVolts.Text))
        HarmTemp.SysData.NumPhase = 3
        ' The frequency comes from the selected list text through Val, so "50 Hz" gives 50.
        HarmTemp.SysData.SysFreq = CSng(Val(VB6.GetItemString(CB_FREQ, CB_FREQ.SelectedIndex)))
        HarmTemp.SysData.SysVolt = GetInputVoltage()
        HarmTemp.SysData.MotorVolt = GetMotorVoltage()
        If Line_Normal.Visible Then
            HarmTemp.SysData.bUseGenerator = 0
        Else
            HarmTemp.SysData.bUseGenerator = -1
        End If

    End Sub
    ''' <summary>
    ''' Converts HarmTemp into ohmic impedances and a base current at the drive input voltage in
    ''' HarmSysDat. It needs ReadFormVals to have run first, because it reads only HarmTemp.
    ''' </summary>
    Private Function SetupThisSystem() As Boolean
        'NOTE: this was modified to handle the
        'generator only case.
        '- --------------------------------------------------------------------------
        On Error GoTo L0
        Dim templimp, newimp, pcc1volts As Double
        Dim transimp, tempr, SC_Impedr, kVAbase As Double

        HarmSysDat.iNumPhase = HarmTemp.SysData.NumPhase
        HarmSysDat.fFreq = HarmTemp.SysData.SysFreq
        HarmSysDat.fVLL = HarmTemp.SysData.SysVolt

        HarmSysDat.XfmrXonR = HarmTemp.SysData.TransXonR

        '- -----------------------------------------------------
        '   If using a generator
        'USE GENERATOR TO POWER THE SYSTEM
        '---------------
        'Also need to set the X/R to a fairly high number
        'to account for the generator...
        If HarmTemp.SysData.bUseGenerator Then

            'USE BASE OF KVA OF GENERATOR
            kVAbase = (1000 * HarmTemp.SysData.fGenkW / 1.732 / HarmTemp.SysData.SysVolt / HarmTemp.SysData.fGenPF)

            tempr = HarmTemp.SysData.fGenXdpp * (1000 * HarmTemp.SysData.fGenkW / 745.7 / 100000 / HarmTemp.SysData.TransImp)
            ' kVAbase, computed just above, is the generator's rated line current in amps: 400 kW
            ' at 480 V and 0.8 PF gives 400000 / 1.732 / 480 / 0.8 ≈ 601 A. V² / 601 / 1000 =
            ' 230400 / 601 / 1000 ≈ 0.383 ohm is the generator impedance used as the only source.
            SC_Impedr = HarmTemp.SysData.SysVolt * HarmTemp.SysData.SysVolt / kVAbase / 1000

            tempr = 1


            ' With tempr at 1 the impedance splits evenly, so X = R = SC_Impedr / √2. For example,
            ' 0.383 / 1.414 ≈ 0.271 ohm.
            templimp = SC_Impedr / (Math.Sqrt(1 + (1 / tempr ^ 2)))
            ' This overwrites the short-circuit amps in HarmTemp with the impedance figure.
            ' ReadFormVals reloads fSCCurr from TXT_SCA, so the next save or solve starts from the
            ' entered amps again.
            HarmTemp.SysData.fSCCurr = CSng(SC_Impedr)
            HarmSysDat.X = templimp
            HarmSysDat.r = HarmSysDat.X / tempr
            ' The generator is the only source, so no utility impedance is added.
            HarmSysDat.Xs = 0
            HarmSysDat.Rs = 0
            ' BaseCurrent receives the rated line current in amps, the counterpart of the
            ' transformer-branch BaseCurrent.
            HarmSysDat.BaseCurrent = kVAbase
            '--------------------------------------------------
        Else
            'THIS LETS YOU USE A TRANSFORMER AND SOME SHORT CIRCUIT
            ' DATA TO DEFINE A SYSTEM.
            'THE LOAD FLA HAS BEEN ENTERED IN TERMS OF AMPS IN
            'TRANSFORMER SECONDARY. WE MUST THEREFORE CONVERT
            '  THOSE DATA TO BASE IMPEDANCES...

            HarmSysDat.XfmrKVA = HarmTemp.SysData.TransKVA
            ' XfmrX is per-unit (percent / 100). The next step turns it into ohms at the input
            ' voltage: 0.05 × 480² / (1500 × 1000) = 0.00768 ohm.
            HarmSysDat.XfmrX = HarmTemp.SysData.TransImp
            'IMPEDANCE IS IN PERCENT CONVERT IT TO BASE AT
            ' THE TRANSFORMER 2ND VOLTAGE.
            transimp = HarmSysDat.XfmrX * (HarmSysDat.fVLL ^ 2) / (HarmSysDat.XfmrKVA * 1000)
            'CONVERT THE SC AMPS TO PRIMARY VOLTS 1000 VA
            'NOTE THAT THIS DATA MAY BE IN THE FORM OF SHORT
            ' CIRCUIT KVA AS WELL. IF IT IS, THEN THIS STEP
            'IS DEFINED ALREADY.
            If HarmTemp.SysData.fSCCurr = 0.0# Then
                newimp = 0
                HarmSysDat.Xs = newimp
            Else
                ' Refers the utility short-circuit level to the drive input voltage as a source
                ' reactance in ohms: (Vpri/√3)·(VLL/Vpri)²/Isc. For example, 13200 V primary, 480
                ' V input and 12000 A give 7621 × 0.001322 / 12000 ≈ 0.00084 ohm. A zero fSCCurr
                ' is caught just above, and then the source adds no reactance.
                newimp = HarmTemp.SysData.fPriVolts / Math.Sqrt(3) * (HarmSysDat.fVLL / HarmTemp.SysData.fPriVolts) ^ 2 / HarmTemp.SysData.fSCCurr
                HarmSysDat.Xs = newimp
            End If
            'COMPUTE THE Req VALUE IN BASE TERMS AT THE TRANSFORMER
            'JUST DEAL WITH THE TRANSFORMER
            'AS VB IMPEDANCE IN TERMS OF VOLTS AND KVA
            'New from Deviation from Tech manuacl page 11-11
            HarmSysDat.Rs = HarmSysDat.Xs / HarmTemp.SysData.fSCXonR

            ' Both terms are ohms at the input voltage, so they add directly. Rs above is Xs
            ' divided by the source X/R, which TXT_SCAXR's Validating holds between 0.01 and 1000
            ' when the box is left.
            HarmSysDat.X = transimp + HarmSysDat.Xs
            'THIS RESISTANCE MIGHT BE COMPUTED IN TERMS OF R AS WELL
            'AS X/R..
            'Respective resistances, convert at the end.
            '----------------------------------------
            'Routine should now add the source impedances
            'to this value, and the result is the system impedance.
            '----------------------------------------
            'Finally, we put the base current of the system.
            'This picks up the load current in terms of amps
            'on the secondary of the transformer, and converts
            'it to primary amps so that we are on the same
            'base quantitys.
            HarmSysDat.r = CSng(transimp / HarmTemp.SysData.TransXonR + HarmSysDat.Rs)
            ' pcc1volts is the primary-to-input voltage ratio, not a voltage. 13200 / 480 = 27.5,
            ' so a TXT_LoadAmps value of 65.61 A becomes 65.61 × 27.5 ≈ 1804 A. That is the same
            ' figure PB_CalcFull writes to TXT_SecAmp for a 1500 kVA unit.
            pcc1volts = HarmTemp.SysData.fPriVolts / HarmTemp.SysData.SysVolt
            HarmSysDat.BaseCurrent = HarmTemp.SysData.fLoadCurr * pcc1volts

        End If
        '- --------------------------------------------------------------------------

        'Be sure to set up the drives system load here.. wait
        'until the real solution stage.

        SetupThisSystem = True
        Exit Function
' Any runtime error in the impedance math lands here and returns False, so PB_Solve skips the
' solver. The / operator always divides in floating point, so a zero divisor gives Infinity or NaN
' rather than an error and does not come here.
L0:
        MsgBox("Error Computing System Impedances." & [GLOBAL].CRLF & Err.Description & [GLOBAL].CRLF & "Recheck your system data.")
        SetupThisSystem = False
    End Function


    Private Function ValidateData() As Short
        ValidateData = -1
    End Function

    'These print out what is on the screen. They also
    ' must be updated if the screen is changed...

    Private Sub WriteDrivesDefined()
        Dim out As String
        Dim msg As String
        'The drive list is stored in the branch array

        If NumBranches = 1 Then
            msg = " Drive Defined"
        Else
            msg = " Drives Defined"
        End If

        ' Str adds a leading space for non-negative counts, giving " 1 Drive Defined" or " 0
        ' Drives Defined". Only exactly one uses the singular.
        out = Str(NumBranches) & msg
        LBL_NumDrives.Text = out
    End Sub

    Private Sub WriteLinearLoadValue()

        Dim out As String
        out = VB6.Format(HarmTemp.SysData.LinearLoadValue, "0.0")
        If HarmTemp.SysData.LinearLoadType = 1 Then
            out = out & " Hp @ "
        Else
            out = out & " kW @ "
        End If
        out = out & VB6.Format((Math.Abs(HarmTemp.SysData.LinearLoadPF)), "0.00") & " PF"
        ' The sign of LinearLoadPF carries lead or lag: -0.9 shows as "0.90 PF Lead" and 0.9 as
        ' "0.90 PF Lag". LinearLoadType 1 means Hp, and any other value means kW.
        If HarmTemp.SysData.LinearLoadPF < 0 Then
            out = out & " Lead"
        Else
            out = out & " Lag"
        End If

        LBL_LinearLoad.Text = out
    End Sub

    Private Sub Form_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub Line_normal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ClickForm_Validate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Determine whether the keystroke is a number.
        Dim keyascii As Char = e.KeyChar
        ' KeyPreview is on, so this sees every keystroke for the child text boxes first. Only
        ' digits, '.', '-' and control keys such as Backspace get through, and Handled drops the
        ' rest before the box receives them. Pasted text skips this check and is caught by each
        ' box's TextChanged.
        If Char.IsControl(keyascii) = False _
           And Char.IsDigit(keyascii) = False _
           And keyascii <> "." _
           And keyascii <> "-" Then
            Beep() ' sound invalid character
            e.Handled = True ' discard invalid character.
        End If

    End Sub

    Private Sub TXT_SCA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_SCA.TextChanged
        Dim value As Double

        ' A lone "." or "-" is let through so the user can keep typing. Clearing non-numeric text
        ' raises TextChanged again with empty text, which stops there. A reset to 12000 also
        ' re-raises TextChanged, and 12000 passes.
        If TXT_SCA.Text = "." Or TXT_SCA.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(TXT_SCA.Text) Then

            TXT_SCA.Text = ""
            Exit Sub

        End If

        value = CDbl(TXT_SCA.Text)
        ' This is checked on every keystroke, so typing "0.5" is reset at the first "0". The lower
        ' bound here is 1, while Validating requires 1000.
        If value >= 1000000000.0# Or value < 1 Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            TXT_SCA.Text = "12000"
            Exit Sub
        End If
    End Sub

    Private Sub TXT_SCA_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TXT_SCA.Validating
        Dim value As Double

        If TXT_SCA.Text = "" Then

            EP1.SetError(sender, "This field is required.")
            ' Cancel keeps focus in the empty box until a value is entered. This is the only field
            ' here that blocks leaving when empty; the others fill in a default.
            e.Cancel = True
        Else

            Try
                value = CDbl(TXT_SCA.Text)

                If value < 1000.0# Or value > 1000000000.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    TXT_SCA.Text = "12000"

                End If

            Catch ex As Exception

                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                TXT_SCA.Text = "12000"

            End Try

            ' The error icon is cleared after any non-empty value, including one just reset to
            ' 12000.
            EP1.SetError(sender, "")
        End If
    End Sub

    Private Sub TXT_LoadAmps_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_LoadAmps.TextChanged
        Dim value As Double
        If TXT_LoadAmps.Text = "." Or TXT_LoadAmps.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(TXT_LoadAmps.Text) Then
            TXT_LoadAmps.Text = ""
            Exit Sub
        End If
        value = CDbl(TXT_LoadAmps.Text)
        If value > 1000000.0 Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            TXT_LoadAmps.Text = "120"
            Exit Sub
        End If


    End Sub

    Private Sub TXT_LoadAmps_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TXT_LoadAmps.Validating
        Dim value As Double

        If TXT_LoadAmps.Text = "" Then
            TXT_LoadAmps.Text = "120"
        Else
            Try
                value = CDbl(TXT_LoadAmps.Text)

                If value < 0.0# Or value > 1000000.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    TXT_LoadAmps.Text = "120"
                    Exit Sub

                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                TXT_LoadAmps.Text = "120"
                Exit Sub
            End Try
        End If

    End Sub

    Private Sub Txt_PriVolts_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_PriVolts.TextChanged
        Dim value As Double

        If Txt_PriVolts.Text = "." Or Txt_PriVolts.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(Txt_PriVolts.Text) Then
            Txt_PriVolts.Text = ""
            Exit Sub
        End If
        value = CDbl(Txt_PriVolts.Text)
        If value > 1000000.0# Or value < 1 Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            Txt_PriVolts.Text = "13200"
        End If
        ' There is no Exit Sub after the reset, so full-load amps are recomputed with 13200 as
        ' well as with each accepted keystroke.
        PB_CalcFull_Click(sender, e)

    End Sub

    Private Sub TXT_PriVolts_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txt_PriVolts.Validating
        Dim value As Double

        If Txt_PriVolts.Text = "" Then

            Txt_PriVolts.Text = "13200"

        Else
            Try
                value = CDbl(Txt_PriVolts.Text)

                If value < 1.0# Or value > 1000000.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    Txt_PriVolts.Text = "13200"
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                Txt_PriVolts.Text = "13200"
                Exit Sub
            End Try

        End If
    End Sub

    Private Sub TXT_SCAXR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_SCAXR.TextChanged
        Dim value As Double

        If TXT_SCAXR.Text = "." Or TXT_SCAXR.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(TXT_SCAXR.Text) Then
            TXT_SCAXR.Text = ""
            Exit Sub
        End If
        value = CDbl(TXT_SCAXR.Text)
        ' 0 passes while typing, but Validating replaces anything under 0.01 with 3.00 when the
        ' box is left. SetupThisSystem divides by this X/R.
        If value > 1000.0 Or value < 0 Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            TXT_SCAXR.Text = "3.00"
            Exit Sub
        End If
    End Sub

    Private Sub TXT_SCAXR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TXT_SCAXR.Validating
        Dim value As Double

        If TXT_SCAXR.Text = "" Then
            TXT_SCAXR.Text = "3.00"
        Else
            Try
                value = CDbl(TXT_SCAXR.Text)

                If value < 0.01 Or value > 1000.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    TXT_SCAXR.Text = "3.00"
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                TXT_SCAXR.Text = "3.00"
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The transformer-size check runs here, when the box is left, rather than on every keystroke.
    ''' </summary>
    Private Sub Txt_kva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_kva.LostFocus
        Dim value As Double

        If Txt_kva.Text = "." Or Txt_kva.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(Txt_kva.Text) Then
            Txt_kva.Text = ""
            Exit Sub
        End If
        value = CDbl(Txt_kva.Text)
        If value > 1000000.0# Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            Txt_kva.Text = "1500"

        End If
        PB_CalcFull_Click(Nothing, Nothing)
        CheckTransformerSize()

    End Sub

    Private Sub Txt_kva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_kva.TextChanged
        Dim value As Double

        If Txt_kva.Text = "." Or Txt_kva.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(Txt_kva.Text) Then
            Txt_kva.Text = ""
            Exit Sub
        End If
        value = CDbl(Txt_kva.Text)
        If value > 1000000.0# Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            Txt_kva.Text = "1500"

        End If
        PB_CalcFull_Click(Nothing, Nothing)
    End Sub

    Private Sub TXT_kva_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txt_kva.Validating
        Dim value As Double

        If Txt_kva.Text = "" Then

            ' Empty or out-of-range text becomes 1000 when the box is left, while an over-limit
            ' keystroke in TextChanged becomes 1500.
            Txt_kva.Text = "1000"

        Else

            Try
                value = CDbl(Txt_kva.Text)

                If value < 1.0# Or value > 1000000.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    Txt_kva.Text = "1000"
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                Txt_kva.Text = "1000"
                Exit Sub
            End Try


        End If
    End Sub

    Private Sub Txt_percentZ_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_percentZ.TextChanged
        Dim value As Double

        If Txt_percentZ.Text = "." Or Txt_percentZ.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(Txt_percentZ.Text) Then
            Txt_percentZ.Text = ""
            Exit Sub
        End If
        value = CDbl(Txt_percentZ.Text)
        If value > 100.0# Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            Txt_percentZ.Text = "5.00"
            Exit Sub
        End If

    End Sub

    Private Sub TXT_percentZ_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txt_percentZ.Validating
        Dim value As Double

        If Txt_percentZ.Text = "" Then

            Txt_percentZ.Text = "5.00"

        Else
            Try
                value = CDbl(Txt_percentZ.Text)

                If value < 1.0# Or value > 100.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    Txt_percentZ.Text = "5.00"
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                Txt_percentZ.Text = "5.00"
                Exit Sub
            End Try

        End If
    End Sub

    Private Sub Txt_XR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_XR.TextChanged
        Dim value As Double

        If Txt_XR.Text = "." Or Txt_XR.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(Txt_XR.Text) Then
            Txt_XR.Text = ""
            Exit Sub
        End If
        value = CDbl(Txt_XR.Text)
        If value > 1000.0# Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            Txt_XR.Text = "5.00"
            Exit Sub
        End If
    End Sub

    Private Sub TXT_XR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txt_XR.Validating
        Dim value As Double

        If Txt_XR.Text = "" Then

            Txt_XR.Text = "5.00"

        Else
            Try
                value = CDbl(Txt_XR.Text)

                If value < 0.01 Or value > 1000.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    Txt_XR.Text = "5.00"
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                Txt_XR.Text = "5.00"
                Exit Sub
            End Try
        End If

    End Sub

    Private Sub Txt_GenkW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_GenkW.TextChanged
        Dim value As Double
        If Txt_GenkW.Text = "." Or Txt_GenkW.Text = "-" Then Exit Sub
        'Check if number is alphabetic 
        If Not IsNumeric(Txt_GenkW.Text) Then
            Txt_GenkW.Text = ""
            Exit Sub
        End If
        value = CDbl(Txt_GenkW.Text)
        If value > 1000000.0# Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            Txt_GenkW.Text = "400"
            Exit Sub
        End If
    End Sub

    Private Sub TXT_GenkW_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txt_GenkW.Validating
        Dim value As Double

        If Txt_GenkW.Text = "" Then
            Txt_GenkW.Text = "400"
        Else
            Try
                value = CDbl(Txt_GenkW.Text)

                If value < 1.0# Or value > 1000000.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    Txt_GenkW.Text = "400"
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                Txt_GenkW.Text = "400"
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub Txt_xdpp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_xdpp.TextChanged
        Dim value As Double

        If Txt_xdpp.Text = "." Or Txt_xdpp.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(Txt_xdpp.Text) Then
            Txt_xdpp.Text = ""
            Exit Sub
        End If
        value = CDbl(Txt_xdpp.Text)
        If value > 1000.0# Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            Txt_xdpp.Text = "0.14"
            Exit Sub
        End If
    End Sub

    Private Sub TXT_xdpp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txt_xdpp.Validating
        Dim value As Double

        If Txt_xdpp.Text = "" Then
            Txt_xdpp.Text = "0.14"
        Else
            Try
                value = CDbl(Txt_xdpp.Text)

                If value < 0.0# Or value > 1000.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    Txt_xdpp.Text = "0.14"
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                Txt_xdpp.Text = "0.14"
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub Txt_PF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_PF.TextChanged
        Dim value As Double

        If Txt_PF.Text = "." Or Txt_PF.Text = "-" Then Exit Sub

        'Check if number is alphabetic 
        If Not IsNumeric(Txt_PF.Text) Then
            Txt_PF.Text = ""
            Exit Sub
        End If
        value = CDbl(Txt_PF.Text)
        If value > 1.0# Then
            MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
            Txt_PF.Text = "0.8"
            Exit Sub
        End If
    End Sub

    Private Sub TXT_PF_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txt_PF.Validating
        Dim value As Double

        If Txt_PF.Text = "" Then
            Txt_PF.Text = "0.8"
        Else
            Try
                value = CDbl(Txt_PF.Text)

                ' PF must be 0.2 to 1.0 when the box is left, because the generator base current
                ' divides by it.
                If value < 0.2 Or value > 1.0# Then
                    MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                    Txt_PF.Text = "0.8"
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("Entered value is out of range.", MsgBoxStyle.Critical, "Invalid Input!")
                Txt_PF.Text = "0.8"
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub CB_FREQ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_FREQ.SelectedIndexChanged

        LoadMotorVoltage()
        ' Index 0 is 60 Hz with hp ratings and factor 1.0. Any other index is treated as 50 Hz
        ' with kW ratings, 0.7457 being kW per hp.
        If CB_FREQ.SelectedIndex = 0 Then
            EuroDrive = False

            GFV.g_ConversionFactor = 1.0

        Else
            EuroDrive = True
            GFV.g_ConversionFactor = HPToKW
        End If


    End Sub

    Private Sub drive_sel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drive_sel1.Click
        ' Every drive picture opens the same drive dialog.
        Image3_Click(drive_sel1, New System.EventArgs)
    End Sub

    Private Sub drive_sel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drive_sel2.Click
        Image3_Click(drive_sel2, New System.EventArgs)
    End Sub

    Private Sub drive_sel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drive_sel3.Click
        Image3_Click(drive_sel3, New System.EventArgs)
    End Sub

    Private Sub drive_sel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drive_sel4.Click
        Image3_Click(drive_sel4, New System.EventArgs)
    End Sub

    Private Sub drive_sel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drive_sel5.Click
        Image3_Click(drive_sel5, New System.EventArgs)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub

    Public Sub Check_Drives()
        ' Shows one drive picture per branch, up to five; more than five still shows five. Zero or
        ' a negative count hides them all and turns the Solve text black.
        Select Case NumBranches
            Case 1
                drive_sel1.Visible = True
                drive_sel2.Visible = False
                drive_sel3.Visible = False
                drive_sel4.Visible = False
                drive_sel5.Visible = False
                PB_Solve.ForeColor = Color.SeaGreen
            Case 2
                drive_sel1.Visible = True
                drive_sel2.Visible = True
                drive_sel3.Visible = False
                drive_sel4.Visible = False
                drive_sel5.Visible = False
                PB_Solve.ForeColor = Color.SeaGreen
            Case 3
                drive_sel1.Visible = True
                drive_sel2.Visible = True
                drive_sel3.Visible = True
                drive_sel4.Visible = False
                drive_sel5.Visible = False
                PB_Solve.ForeColor = Color.SeaGreen
            Case 4
                drive_sel1.Visible = True
                drive_sel2.Visible = True
                drive_sel3.Visible = True
                drive_sel4.Visible = True
                drive_sel5.Visible = False
                PB_Solve.ForeColor = Color.SeaGreen
            Case Is >= 5
                drive_sel1.Visible = True
                drive_sel2.Visible = True
                drive_sel3.Visible = True
                drive_sel4.Visible = True
                drive_sel5.Visible = True
                PB_Solve.ForeColor = Color.SeaGreen
            Case Else
                drive_sel1.Visible = False
                drive_sel2.Visible = False
                drive_sel3.Visible = False
                drive_sel4.Visible = False
                drive_sel5.Visible = False
                PB_Solve.ForeColor = Color.Black
        End Select

    End Sub

    Private Sub LoadMotorVoltage()

        Dim aVoltage As Object
        If Voltage_50Hz Is Nothing Or Voltage_60Hz Is Nothing Then
            InitialVoltages()
        End If
        CB_Volts.Items.Clear()
        Select Case CB_FREQ.SelectedIndex
            Case 0
                For Each aVoltage In Voltage_60Hz
                    CB_Volts.Items.Add(Convert.ToString(aVoltage))
                Next
                ' The motor-rated label is shown only with the 60 Hz list, whose motor voltage
                ' GetMotorVoltage reads from the parentheses. 50 Hz entries give one voltage for
                ' both input and motor.
                lblV_Type2.Visible = True
            Case 1
                For Each aVoltage In Voltage_50Hz
                    CB_Volts.Items.Add(Convert.ToString(aVoltage))
                Next
                lblV_Type2.Visible = False
            Case Else
                For Each aVoltage In Voltage_60Hz
                    CB_Volts.Items.Add(Convert.ToString(aVoltage))
                    lblV_Type2.Visible = True
                Next
        End Select

        ' Defaults to 480 V for 60 Hz and 400 V for 50 Hz. FindString matches the first entry
        ' starting with that text, or returns -1 and clears the selection.
        If CB_FREQ.SelectedIndex = 0 Then
            CB_Volts.SelectedIndex = CB_Volts.FindString("480")
        ElseIf CB_FREQ.SelectedIndex = 1 Then
            CB_Volts.SelectedIndex = CB_Volts.FindString("400")
        Else
            CB_Volts.SelectedIndex = 0
        End If

    End Sub


    Private Function GetInputVoltage() As Integer
        'Function to return the Drive voltage from the dropdown list.
        'The list consists both input (line-line) voltage and motor voltage.
        'Input voltage consists of either (208) or (480/220). We need the
        'upper one in case (208/220). So this function takes the first
        'slash/last parenthesis value as input value and returns it.

        'First cut value after forward slash or last parenthesis.
        Dim value As String
        Select Case CB_FREQ.SelectedIndex
            Case 0
                value = CB_Volts.Text
                ' The cut is made only when "(" is not the first character. For example, "208
                ' (200)" gives 208.
                If value.IndexOf("(") > 0 Then
                    value = value.Substring(0, value.IndexOf("("))
                End If
                Return CInt(Val(value))

            Case 1 'Europe.
                ' 50 Hz entries are read whole, and Val stops at the first character that cannot
                ' be part of a number.
                Return CInt(Val(CB_Volts.Text))
            Case Else
                value = CB_Volts.Text
                ' Uses the text before "/", so "480/220" gives 480.
                If value.IndexOf("/") > 0 Then
                    value = value.Substring(0, value.IndexOf("/"))
                End If
                Return CInt(Val(value))
        End Select

    End Function

    Private Function GetMotorVoltage() As Integer
        'Function to return the Drive voltage from the dropdown list.
        'Return integer value.
        'The list consists both input (line-line) voltage and motor voltage.
        'Since the dropdown list has format (208) + " (200)" 
        'it is possible find the last value inside parenthesis. 
        'The motor voltage is in the last %() set.

        Dim value As String
        Dim openP As Integer
        Dim closeP As Integer
        Select Case CB_FREQ.SelectedIndex
            Case 0
                value = CB_Volts.Text
                ' openP is the index after "(", or 0 when there is none. "208 (200)" gives openP 5
                ' and closeP 8, so the substring is "200". Without "(" the whole text is read. A
                ' "(" with no later ")" makes the length negative, and Substring throws.
                openP = value.IndexOf("(") + 1
                closeP = value.IndexOf(")")
                If openP > 0 Then
                    value = value.Substring(openP, closeP - openP)
                End If
                Return CInt(Val(value))
            Case 1 'Europe.
                Return CInt(Val(CB_Volts.Text))
            Case Else
                value = CB_Volts.Text
                openP = value.IndexOf("(") + 1
                closeP = value.IndexOf(")")
                If openP > 0 Then
                    value = value.Substring(openP, closeP - openP)
                End If
                Return CInt(Val(value))
        End Select

    End Function

    Private Function CalculateTotalSystemPower() As Integer
        Dim sum As Double
        Dim cuttoff As Integer
        Dim factor As Double
        Dim k As Integer
        Dim volts, SCcurrent As Double

        sum = 0.0

        For k = 1 To NumBranches
            With BrnList(k)
                sum = sum + (.DriveData.DriveBrake / .DriveData.DriveHP * .DriveData.DriveHP)

            End With
        Next k

        'Check whether it is horsepower or kilowatts.

        If EuroDrive = False Then

            sum = 746.0 * sum
        Else
            sum = 1000.0 * sum
        End If

        cuttoff = CInt(sum)
        'Assign small values for SC for over load. 

        If cuttoff < 746 Then
            factor = 1000.0
        ElseIf cuttoff >= 746 And cuttoff < 37300 Then
            factor = 5000.0
        ElseIf cuttoff >= 37300 And cuttoff < 149200.0 Then
            factor = 10000.0
        ElseIf cuttoff >= 149200.0 And cuttoff < 298400.0 Then
            factor = 18000.0
        ElseIf cuttoff >= 298400.0 And cuttoff < 447600.0 Then
            factor = 30000.0
        ElseIf cuttoff >= 447600.0 And cuttoff < 671400.0 Then
            factor = 42000.0
        ElseIf cuttoff >= 671400.0 And cuttoff < 1193600.0 Then
            factor = 85000.0
        Else
            factor = 100000.0
        End If


        SCcurrent = Val(Txt_percentZ.Text)
        volts = GetInputVoltage()
        CalculateTotalSystemPower = CInt(1.7305 * factor * SCcurrent * volts / 100000.0)
        TXT_SCA.Text = Convert.ToString(factor)


    End Function
    Private Sub lblVotageType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVotageType.Click

    End Sub
    Private Sub Image1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Image1.Paint
        Dim str1 As String
        Dim q As String
        str1 = LBL_LinearLoad.Text
        q = ""

    End Sub
    Private Sub CheckTransformerSize()
        ' If drives selected are higher than allowed transformer size than
        'disable the solve button.
        Dim k As Integer
        Dim cuttoff As Double = 0.0
        If NumBranches >= 1 Then
            For k = 1 To NumBranches
                With BrnList(k)
                    ' DriveBrake / DriveHP * DriveHP reduces to DriveBrake whenever DriveHP is
                    ' nonzero.
                    cuttoff = cuttoff + (.DriveData.DriveBrake / .DriveData.DriveHP * .DriveData.DriveHP)
                End With
            Next
        End If
        'Check whether it is horsepower or kilowatts.

        If EuroDrive = False Then
            ' Uses 746 W per hp for 60 Hz hp ratings, or 1000 W per kW when the 50 Hz choice has
            ' set EuroDrive.
            cuttoff = 746.0 * cuttoff
        Else
            cuttoff = 1000.0 * cuttoff
        End If
        ' The limit is 800 W per kVA of transformer rating. A 1000 kVA unit allows just under
        ' 800000 W, so 1100 hp of drives (1100 × 746 = 820600 W) disables Solve and shows the
        ' message every time this runs.
        If cuttoff >= 800 * Val(Txt_kva.Text) Then
            PB_Solve.Enabled = False
            MsgBox("You need to increase the size of transformer!")
        Else
            PB_Solve.Enabled = True
        End If

    End Sub
    Private Sub btnLinearLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinearLoad.Click
        ' The transformer size is not verified here; this prevents replacing
        ' the transformer when not necessary, especially when the
        ' linear load will be removed later.

        HarmTemp.SysData.TransKVA = CSng(Val(Txt_kva.Text))
        HarmTemp.SysData.fGenkW = CSng(Val(Txt_GenkW.Text))
        ' The kVA, generator kW and source choice are copied into HarmTemp before the dialog, so
        ' HarmTemp matches the screen while the dialog is open.
        If Line_Normal.Visible Then
            HarmTemp.SysData.bUseGenerator = 0
        Else
            HarmTemp.SysData.bUseGenerator = -1
        End If

        LinearLoadDlg.DefInstance.ShowDialog()
        WriteLinearLoadValue()
        Image1.Refresh()
    End Sub

End Class
