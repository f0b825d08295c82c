' Jobs 7 to 9: the input form's system data, the linear load dialog and the job information form.
Public Class InputFormTests
    ''' <summary>
    ''' Job file in the temp folder that two tests write and read back. The harness's assembly
    ''' attribute turns off parallel test runs, so both tests don't use it at the same time.
    ''' </summary>
    Private ReadOnly JobFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "harmcalc-input.job")

    ' A new job on a fresh input form, as New does.
    Private Function NewInputForm() As ClickForm
        ' The job is reset first and the default instance is then closed. The next DefInstance
        ' read therefore builds a new form from the reset job, not the form an earlier test
        ' changed.
        [GLOBAL].InitCaseVariables()
        ClickForm.DefInstance.Close()
        Return ClickForm.DefInstance
    End Function

    <Fact>
    Public Sub SystemDataIsReadIntoTheJobOnExit()
        OnUi(Sub()
                 Dim Form As ClickForm = NewInputForm()
                 ' At 1500 kVA the expected amps fit kVA × 1000 / (1.732 × V). That gives 1500000
                 ' / 23901.6 = 62.76 on the 13800 V primary and 1500000 / 831.36 = 1804.27 at the
                 ' default 480 V secondary.
                 Form.Txt_kva.Text = "1500"
                 Form.Txt_percentZ.Text = "5.75"
                 Form.Txt_PriVolts.Text = "13800"
                 Assert.Equal("62.76", Form.TXT_LoadAmps.Text)
                 Assert.Equal("1804.27", Form.TXT_SecAmp.Text)
                 CallPrivate(Form, "Image2_Click", Form.Image2, EventArgs.Empty) ' the source picture: generator
                 ' The asserts below read HarmData, not the form, so quitting must have copied the
                 ' boxes into the job. The -1 is Visual Basic's True for the generator flag.
                 Form.PB_Quit.PerformClick()

                 With [GLOBAL].HarmData.SysData
                     Assert.Equal(1500.0F, .TransKVA)
                     Assert.Equal(0.0575F, .TransImp)
                     Assert.Equal(13800.0F, .fPriVolts)
                     Assert.Equal(480.0F, .SysVolt)
                     Assert.Equal(460.0F, .MotorVolt)
                     Assert.Equal(-1, .bUseGenerator)
                 End With
                 Assert.NotEqual(0, [GLOBAL].DataIsDirty)
             End Sub)
    End Sub

    <Fact>
    Public Sub SourceImpedanceOfTransformerAndGenerator()
        OnUi(Sub()
                 Dim Form As ClickForm = NewInputForm()
                 ' The values go into HarmTemp, which is the record SetupThisSystem is given to
                 ' read. Its results are read back from HarmMod.HarmSysDat.
                 [GLOBAL].HarmTemp.SysData.TransKVA = 1500
                 [GLOBAL].HarmTemp.SysData.TransImp = 0.0575F
                 Assert.True(CallPrivate(Form, "SetupThisSystem"))
                 ' Expected source reactance uses the 12000 A short-circuit current at 13200 V,
                 ' referred to 480 V: 7621.0 × (480/13200)² / 12000 ≈ 0.00084 Ω. The transformer
                 ' adds 0.0575 × 230400 / 1500000 ≈ 0.00883 Ω.
                 Dim Xs As Double = 13200 / Math.Sqrt(3) * (480 / 13200.0) ^ 2 / 12000
                 Dim Xt As Double = 0.0575F * 480 ^ 2 / 1500000.0
                 Assert.Equal(Xs, HarmMod.HarmSysDat.Xs, 9)
                 Assert.Equal(Xt + Xs, HarmMod.HarmSysDat.X, 9)
                 ' Resistance is expected to be the transformer reactance over 5 plus the source
                 ' reactance over 3, about 0.00177 + 0.00028 ≈ 0.00205 Ω.
                 Assert.Equal(Xt / 5 + Xs / 3, HarmMod.HarmSysDat.r, 6)
                 Assert.Equal(120 * 13200 / 480.0, HarmMod.HarmSysDat.BaseCurrent, 3)

                 ' With the generator chosen, the source reactance is expected to be zero and X
                 ' and r come from the generator alone. Rated ≈ 400000 / 1.732 / 480 / 0.8 ≈ 601.4
                 ' A and Z ≈ 230400 / 601.4 / 1000 ≈ 0.383, so X = r ≈ 0.271.
                 [GLOBAL].HarmTemp.SysData.bUseGenerator = -1
                 Assert.True(CallPrivate(Form, "SetupThisSystem"))
                 Dim Rated As Double = 1000 * 400 / 1.732 / 480 / 0.8
                 Dim Z As Double = 480 ^ 2 / Rated / 1000
                 Assert.Equal(Z / Math.Sqrt(2), HarmMod.HarmSysDat.X, 6)
                 Assert.Equal(HarmMod.HarmSysDat.X, HarmMod.HarmSysDat.r, 9)
                 Assert.Equal(0.0, HarmMod.HarmSysDat.Xs)
                 Assert.Equal(Rated, HarmMod.HarmSysDat.BaseCurrent, 2)
             End Sub)
    End Sub

    <Fact>
    Public Sub DriveVoltageListsGiveInputAndMotorVolts()
        OnUi(Sub()
                 Dim Form As ClickForm = NewInputForm()
                 ' Each entry of the default list reads "input (motor)". The two private getters
                 ' split "208 (200)" into 208 and 200.
                 Assert.Contains("480 (460)", Form.CB_Volts.Items.Cast(Of String)())
                 Form.CB_Volts.Text = "208 (200)"
                 Assert.Equal(208, CallPrivate(Form, "GetInputVoltage"))
                 Assert.Equal(200, CallPrivate(Form, "GetMotorVoltage"))

                 ' Index 1 of the frequency list turns EuroDrive on. The voltage list then holds
                 ' single values, so both getters return the same 400.
                 Form.CB_FREQ.SelectedIndex = 1
                 Assert.True([GLOBAL].EuroDrive)
                 Assert.Equal("400", Form.CB_Volts.Text)
                 Assert.Equal(400, CallPrivate(Form, "GetInputVoltage"))
                 Assert.Equal(400, CallPrivate(Form, "GetMotorVoltage"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ReopenedJobKeepsItsDriveVoltage()
        OnUi(Sub()
                 [GLOBAL].InitCaseVariables()
                 [GLOBAL].HarmData.SysData.SysVolt = 208
                 [GLOBAL].HarmData.SysData.MotorVolt = 200
                 ' The job is saved at 208/200, loaded again and the form rebuilt, so the combo
                 ' text must come from the loaded volts. 2775.80 is 1000000 / (1.732 × 208).
                 Fiomod.SaveData(JobFile)
                 [GLOBAL].InitCaseVariables()
                 Fiomod.LoadData(JobFile)
                 ClickForm.DefInstance.Close()
                 Dim Form As ClickForm = ClickForm.DefInstance
                 Assert.Equal("208 (200)", Form.CB_Volts.Text)
                 Assert.Equal("2775.80", Form.TXT_SecAmp.Text)

                 ' A 50 Hz job at 415 V shows the bare "415" on a rebuilt form. Switching back to
                 ' index 0 resets the list to "480 (460)".
                 [GLOBAL].HarmData.SysData.SysFreq = 50
                 [GLOBAL].HarmData.SysData.SysVolt = 415
                 Form.Close()
                 Assert.Equal("415", ClickForm.DefInstance.CB_Volts.Text)
                 ClickForm.DefInstance.CB_FREQ.SelectedIndex = 0
                 Assert.Equal("480 (460)", ClickForm.DefInstance.CB_Volts.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub OutOfRangeEntryGetsTheMessageAndTheDefault()
        Dim Form As ClickForm = Nothing
        ' The form is built in its own OnUi call. That way the text change below runs inside
        ' Answering, whose timer clicks OK on the message box the change raises.
        OnUi(Sub() Form = NewInputForm())
        Dim Seen As List(Of String) = Answering("OK", Sub() Form.Txt_PF.Text = "1.5")
        Assert.Equal({"Invalid Input!"}, Seen)
        ' Once the message is answered, the out-of-range 1.5 is replaced by the 0.8 default.
        OnUi(Sub() Assert.Equal("0.8", Form.Txt_PF.Text))
    End Sub

    <Fact>
    Public Sub DrivesAbove800WattsPerKvaDisableSolve()
        Dim Form As ClickForm = Nothing
        OnUi(Sub()
                 Form = NewInputForm()
                 ' One branch is given a brake rating of 1100 on the 1000 kVA default. At 0.746 kW
                 ' per hp that is about 821 kW, over 800 W per kVA, while 1000 hp gives 746 kW,
                 ' under it.
                 [GLOBAL].NumBranches = 1
                 [GLOBAL].BrnList(1).DriveData.DriveHP = 1100
                 [GLOBAL].BrnList(1).DriveData.DriveBrake = 1100
             End Sub)
        Dim Seen As List(Of String) = Answering("OK", Sub() CallPrivate(Form, "CheckTransformerSize"))
        Assert.Single(Seen)
        OnUi(Sub()
                 Assert.False(Form.PB_Solve.Enabled)
                 [GLOBAL].BrnList(1).DriveData.DriveBrake = 1000
                 ' This call is made outside Answering, so at 1000 the check must raise no message
                 ' box, or the call would wait on it. Solve must be enabled again.
                 CallPrivate(Form, "CheckTransformerSize")
                 Assert.True(Form.PB_Solve.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub LinearLoadFullLoadIsStoredAndShown()
        OnUi(Sub()
                 Dim Form As ClickForm = NewInputForm()
                 [GLOBAL].NumBranches = 1
                 [GLOBAL].BrnList(1).DriveData.DriveHP = 95
                 ' The dialog is shown modeless, so the test can set boxes and press buttons
                 ' directly, without Answering's timer.
                 Dim Dialog As New LinearLoadDlg
                 Dialog.Show()
                 Dialog.E_PF.Text = "0.85"
                 ' Full Load fills E_KW from the PF box. By the formula below that is (800 − 74.6)
                 ' × 0.85 = 616.59, shown as 616.6.
                 Dialog.PB_FullLoad.PerformClick()
                 ' 80 % of 1000 kVA less the drives (95 hp * 0.746 / 0.95), times the PF
                 Assert.Equal(Format((800 - 95 * 0.746 / 0.95) * 0.85, "0.0"), Dialog.E_KW.Text)
                 ' Option2 is expected to store LinearLoadType 2. The negative PF is shown by
                 ' WriteLinearLoadValue as 0.85 with "Lead".
                 Dialog.Option2.Checked = True
                 Dialog.E_KW.Text = "30"
                 Dialog.E_PF.Text = "-0.85"
                 Dialog.OKBtn.PerformClick()
                 Assert.Equal(2, [GLOBAL].HarmTemp.SysData.LinearLoadType)
                 Assert.Equal(30.0F, [GLOBAL].HarmTemp.SysData.LinearLoadValue)
                 CallPrivate(Form, "WriteLinearLoadValue")
                 Assert.Equal("30.0 kW @ 0.85 PF Lead", Form.LBL_LinearLoad.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub LinearLoadSuggestionFollowsTheGeneratorKwOnTheForm()
        Dim Form As ClickForm = Nothing
        OnUi(Sub()
                 Form = NewInputForm()
                 Form.Txt_GenkW.Text = "500"
                 CallPrivate(Form, "Image2_Click", Form.Image2, EventArgs.Empty) ' the generator
                 ' The handler presses Full Load as soon as the dialog appears. Answering's timer
                 ' then clicks OK on the dialog the button opens.
                 AddHandler LinearLoadDlg.DefInstance.Shown, Sub() LinearLoadDlg.DefInstance.PB_FullLoad.PerformClick()
             End Sub)
        ' Expected label: 500 × 0.8 × 0.8 = 320 kW, and 320 / 0.746 = 428.95 hp, shown as 429.0.
        Answering("OK", Sub() Form.btnLinearLoad.PerformClick())
        ' 80 % of 500 kW times the PF 0.8, in hp
        OnUi(Sub() Assert.Equal("429.0 Hp @ 0.80 PF Lag", Form.LBL_LinearLoad.Text))
    End Sub

    <Fact>
    Public Sub LinearLoadPowerFactorOutsideOneIsRefused()
        Dim Dialog As LinearLoadDlg = Nothing
        OnUi(Sub()
                 NewInputForm()
                 Dialog = New LinearLoadDlg
                 Dialog.Show()
                 Dialog.E_HP.Text = "40"
             End Sub)
        Dim Seen As List(Of String) = Answering("OK", Sub()
                                                          ' -1.5 lies outside -1 to 1, so OK must raise one
                                                          ' message box. The job must stay unchanged
                                                          ' (DataIsDirty 0) and the dialog must stay open.
                                                          Dialog.E_PF.Text = "-1.5"
                                                          Dialog.OKBtn.PerformClick()
                                                      End Sub)
        Assert.Single(Seen)
        Assert.Equal(0, [GLOBAL].DataIsDirty)
        OnUi(Sub() Assert.True(Dialog.Visible))
        ' Leaving the dialog validates the PF box again.
        Answering("OK", Sub() Dialog.Close())
    End Sub

    <Fact>
    Public Sub JobInformationOkKeepsEditsCancelDropsThem()
        OnUi(Sub()
                 NewInputForm()
                 [GLOBAL].CurJob.JobName = "Plant A"
                 ' The new default instance shows the job name set on CurJob just before.
                 Dim Info As JobInfo = JobInfo.DefInstance
                 Assert.Equal("Plant A", Info.E_JobName.Text)
                 Info.E_CustName.Text = "Acme"
                 ' Cancel must leave CurJob as InitCaseVariables left it: an empty customer name
                 ' and a clear changed flag.
                 Info.CancelBut.PerformClick()
                 Assert.Equal("", [GLOBAL].CurJob.Customer.Name)
                 Assert.Equal(0, [GLOBAL].DataIsDirty)

                 Info = JobInfo.DefInstance
                 Info.E_CustName.Text = "Acme"
                 Info.E_Phone.Text = "555-0100"
                 ' OK must write the edited boxes back into CurJob and mark the job changed.
                 Info.OKBut.PerformClick()
                 Assert.Equal("Acme", [GLOBAL].CurJob.Customer.Name)
                 Assert.Equal("555-0100", [GLOBAL].CurJob.Customer.PhoneNum)
                 Assert.NotEqual(0, [GLOBAL].DataIsDirty)
             End Sub)
    End Sub

    <Fact>
    Public Sub ReopenedJobWithEmptyFieldsShowsItsInformation()
        OnUi(Sub()
                 NewInputForm()
                 [GLOBAL].CurJob.JobName = "Plant A"
                 ' Only the job name is set, so the other fields are saved empty. After loading
                 ' they must show as empty text.
                 Fiomod.SaveData(JobFile)
                 [GLOBAL].InitCaseVariables()
                 Fiomod.LoadData(JobFile)
                 Dim Info As JobInfo = JobInfo.DefInstance
                 Assert.Equal("Plant A", Info.E_JobName.Text)
                 Assert.Equal("", Info.E_FldRep.Text)
                 Assert.Equal("", Info.E_FAX.Text)
                 Info.CancelBut.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub JobInformationCopiesAndPrints()
        OnUi(Sub()
                 NewInputForm()
                 [GLOBAL].CurJob.JobName = "Plant A"
                 [GLOBAL].CurJob.Customer.City = "Springfield"
                 Dim Info As JobInfo = JobInfo.DefInstance
                 Info.MNUCopy.PerformClick()
                 ' Reading the clipboard needs the STA thread that OnUi provides. Each field is
                 ' expected as its label, a tab, the value and CRLF.
                 Dim Text As String = Clipboard.GetText()
                 Assert.Contains("Job Name" & vbTab & "Plant A" & vbCrLf, Text)
                 Assert.Contains("City" & vbTab & "Springfield" & vbCrLf, Text)

                 ' PreviewPrintController renders pages in memory instead of sending them to a
                 ' printer. That lets the test count the pages, and exactly one is expected.
                 Dim Preview As New System.Drawing.Printing.PreviewPrintController
                 Info.Printer.PrintController = Preview
                 Info.mnuPrint.PerformClick()
                 Assert.Single(Preview.GetPreviewPageInfo())
                 Info.CancelBut.PerformClick()
             End Sub)
    End Sub
End Class
