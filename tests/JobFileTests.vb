' Jobs 3 to 6: new job, save, open (data versions 0.4 and 0.1 to 0.3), exit's save.

Public Class JobFileTests
    ''' <summary>
    ''' Temp-folder job file that these tests write before reading it back.
    ''' </summary>
    Private ReadOnly FileName As String = Path.Combine(Path.GetTempPath(), "harmcalc-test.job")

    ''' <summary>
    ''' Fills one branch's drive and sets NumBranches to Index. Drives must therefore be added in
    ''' rising index order for the count to end right.
    ''' </summary>
    Private Sub AddDrive(ByVal Index As Short, ByVal Name As String, ByVal Hp As Single)
        [GLOBAL].BrnList(Index).DriveData.DriveType = Name
        [GLOBAL].BrnList(Index).DriveData.DriveHP = Hp
        [GLOBAL].BrnList(Index).DriveData.NumPulses = 12
        [GLOBAL].BrnList(Index).DriveData.DriveCable.Length = 200
        [GLOBAL].NumBranches = Index
    End Sub

    <Fact>
    Public Sub NewJobIsEmptyWithTheInputFormDefaults()
        [GLOBAL].CurJob.JobName = "old"
        [GLOBAL].NumBranches = 3
        [GLOBAL].DataIsDirty = -1
        ' InitCaseVariables must undo the name, branch count and changed flag set just above.
        [GLOBAL].InitCaseVariables()

        Assert.Equal("", [GLOBAL].CurJob.JobName)
        Assert.Equal("", [GLOBAL].CurJob.Customer.FaxNum)
        Assert.Equal(0, [GLOBAL].NumBranches)
        Assert.Equal(0, [GLOBAL].DataIsDirty)
        With [GLOBAL].HarmData.SysData
            Assert.Equal(60.0F, .SysFreq)
            Assert.Equal(480.0F, .SysVolt)
            Assert.Equal(460.0F, .MotorVolt)
            Assert.Equal(12000.0F, .fSCCurr)
            Assert.Equal(0.05F, .TransImp)
            Assert.Equal(0.0F, .LinearLoadValue)
        End With
    End Sub

    <Fact>
    Public Sub SavedJobReadsBackWithItsDrives()
        [GLOBAL].InitCaseVariables()
        [GLOBAL].CurJob.JobName = "Plant A"
        [GLOBAL].CurJob.Customer.City = "Springfield"
        [GLOBAL].HarmData.SysData.TransKVA = 1500
        [GLOBAL].HarmData.SysData.LinearLoadPF = -0.85F
        AddDrive(1, "ATV61", 100)
        AddDrive(2, "ATV71", 50)
        ' SaveData and LoadData are expected to return -1, Visual Basic's True, when they succeed.
        Assert.Equal(-1, Fiomod.SaveData(FileName))

        [GLOBAL].InitCaseVariables()
        ' The job is reset before loading, so every value asserted below must have come from the
        ' file.
        Assert.Equal(-1, Fiomod.LoadData(FileName))
        Assert.Equal("Plant A", [GLOBAL].CurJob.JobName)
        Assert.Equal("Springfield", [GLOBAL].CurJob.Customer.City)
        Assert.Equal(1500.0F, [GLOBAL].HarmData.SysData.TransKVA)
        Assert.Equal(-0.85F, [GLOBAL].HarmData.SysData.LinearLoadPF)
        Assert.Equal(2, [GLOBAL].NumBranches)
        Assert.Equal("ATV71", [GLOBAL].BrnList(2).DriveData.DriveType)
        Assert.Equal(12, [GLOBAL].BrnList(2).DriveData.NumPulses)
        Assert.Equal(200.0F, [GLOBAL].BrnList(1).DriveData.DriveCable.Length)
    End Sub

    ' Writes a file of data version 0.SubVersion in the old layouts: one branch holding the drives.
    Private Sub WriteOldFile(ByVal SubVersion As Short)
        ' Header for the old format. DataVersion 0 together with the sub-version decides which
        ' record layouts follow the header.
        Dim Header As [GLOBAL].DataFileHeader
        Header.DatafileSignature = 12345
        Header.FileHeaderSize = 8
        Header.DataVersion = 0
        Header.DataSubVersion = SubVersion
        ' In the Ver2 layout each branch holds a ten-entry drive array (0 to 9), and NumDrives
        ' counts the entries in use.
        Dim Data As New [GLOBAL].HarmDataRecord_Ver2
        Data.SysData.SysVolt = 480
        Data.SysData.TransKVA = 750
        Data.BrnList = New [GLOBAL].BranchRecord_Ver2(1) {}
        Data.BrnList(1).DriveData = New [GLOBAL].DriveRecord_Ver2(9) {}
        Data.BrnList(1).NumDrives = 2
        Data.BrnList(1).BrnLength = 55
        Data.BrnList(1).DriveData(0).DriveType = HarmCurrDLL.ID_P460
        Data.BrnList(1).DriveData(0).DriveHP = 25
        Data.BrnList(1).DriveData(1).DriveType = HarmCurrDLL.ID_B230
        Data.BrnList(1).DriveData(1).DriveReactor = 3
        ' Branch 0 also gets its ten-entry drive array, so both BrnList entries carry one when the
        ' record is written.
        Data.BrnList(0).DriveData = New [GLOBAL].DriveRecord_Ver2(9) {}

        Dim Num As Integer = FreeFile()
        FileOpen(Num, FileName, OpenMode.Binary, OpenAccess.Write)
        FilePut(Num, Header)
        ' Sub-version 1 writes the older job record, which has no PreparedBy field; its string
        ' fields are all set to empty text.
        If SubVersion = 1 Then
            Dim Job As New [GLOBAL].JobRecord_VER1
            Job.JobName = "Old job" : Job.Location = "" : Job.FieldRep = "" : Job.FieldOffice = "" : Job.JobFile = "" : Job.JobPath = ""
            FilePut(Num, Job)
        Else
            Dim Job As New [GLOBAL].JobRecord
            Job.JobName = "Old job" : Job.PreparedBy = "Me"
            FilePut(Num, Job)
        End If
        ' Only sub-version 3 writes the current energy record with MotorEff. Versions 1 and 2
        ' write the Ver2 record with 0.9 in DemandCost, and the converted job must show that 0.9
        ' as MotorEff.
        If SubVersion = 3 Then
            Dim Energy As New [GLOBAL].EnergyCalcRecord
            Energy.EnergyCost = New Single(6) {} : Energy.FlowRates = New Single(8) {}
            Energy.MotorEff = 0.9F
            FilePut(Num, Energy)
        Else
            Dim Energy As New [GLOBAL].EnergyCalcRecord_VER2
            Energy.EnergyCost = New Single(6) {} : Energy.FlowRates = New Single(8) {}
            Energy.DemandCost = 0.9F
            Energy.FlowRates(8) = 75
            FilePut(Num, Energy)
        End If
        ' File order is header, job record, energy record, then the harm data record.
        FilePut(Num, Data)
        FileClose(Num)
    End Sub

    <Fact>
    Public Sub OldFileOfVersion03IsConverted()
        [GLOBAL].InitCaseVariables()
        WriteOldFile(3)
        Assert.Equal(-1, Fiomod.LoadData(FileName))

        Assert.Equal(750.0F, [GLOBAL].HarmData.SysData.TransKVA)
        ' The single old branch with NumDrives = 2 must become two branches of one drive each. The
        ' ID constants come back as drive names.
        Assert.Equal(2, [GLOBAL].NumBranches)
        Assert.Equal("460V PWM Converter", [GLOBAL].BrnList(1).DriveData.DriveType)
        Assert.Equal("230V SBridge Converter", [GLOBAL].BrnList(2).DriveData.DriveType)
        Assert.Equal(25.0F, [GLOBAL].BrnList(1).DriveData.DriveHP)
        Assert.Equal(3.0F, [GLOBAL].BrnList(2).DriveData.DriveReactor)
        ' Converted drives are expected to get 6 pulses, a 0.05 attenuation and the old branch
        ' length 55.
        Assert.Equal(6, [GLOBAL].BrnList(2).DriveData.NumPulses)
        Assert.Equal(0.05, [GLOBAL].BrnList(2).DriveData.NonCharAttenuation, 6)
        Assert.Equal(55.0F, [GLOBAL].BrnList(2).BrnLength)
        Assert.Equal(0.9F, [GLOBAL].EnergyInput.MotorEff)
    End Sub

    <Theory>
    <InlineData(1, "")>
    <InlineData(2, "Me")>
    Public Sub OldFilesOfVersions01And02AreConverted(ByVal SubVersion As Short, ByVal PreparedBy As String)
        [GLOBAL].InitCaseVariables()
        WriteOldFile(SubVersion)
        Assert.Equal(-1, Fiomod.LoadData(FileName))

        Assert.Equal("Old job", [GLOBAL].CurJob.JobName)
        ' The inline data gives "" for sub-version 1, which has no PreparedBy, and "Me" for
        ' sub-version 2.
        Assert.Equal(PreparedBy, [GLOBAL].CurJob.PreparedBy)
        Assert.Equal(0.9F, [GLOBAL].EnergyInput.MotorEff)
        ' The FlowRates(8) value of 75 from the old energy record must survive the conversion.
        Assert.Equal(75.0F, [GLOBAL].EnergyInput.FlowRates(8))
        Assert.Equal(2, [GLOBAL].NumBranches)
        Assert.Equal("460V PWM Converter", [GLOBAL].BrnList(1).DriveData.DriveType)
    End Sub

    <Fact>
    Public Sub FileThatIsNotAJobIsRefused()
        [GLOBAL].InitCaseVariables()
        File.WriteAllText(FileName, "not a job file at all")
        ' Result starts at 99, so a 0 afterwards can only have come from LoadData.
        Dim Result As Short = 99
        Dim Seen As List(Of String) = Answering("OK", Sub() Result = Fiomod.LoadData(FileName))
        Assert.Equal(0, Result)
        Assert.Single(Seen)
        Assert.Equal(0, [GLOBAL].NumBranches)
    End Sub

    <Fact>
    Public Sub ExitSavesAChangedNamedJobWithoutAsking()
        [GLOBAL].InitCaseVariables()
        [GLOBAL].CurJob.JobName = "Exit job"
        [GLOBAL].DataIsDirty = -1
        If File.Exists(FileName) Then File.Delete(FileName)

        ' With -1 as the second argument the job is saved without a prompt, so no Answering is
        ' needed. A result of 0 means the job was saved; the name must be taken and the flag
        ' cleared.
        Assert.Equal(0, [GLOBAL].QSaveFile(FileName, -1))
        Assert.Equal(FileName, [GLOBAL].Gbl_Filename)
        Assert.Equal(0, [GLOBAL].DataIsDirty)
        [GLOBAL].InitCaseVariables()
        Fiomod.LoadData(FileName)
        Assert.Equal("Exit job", [GLOBAL].CurJob.JobName)
    End Sub

    <Fact>
    Public Sub CancelledSaveKeepsTheChangedJob()
        ' The main window first: the first one's Load clears the changed flag.
        Dim Main As MainForm = Nothing
        ' The main window is built in its own OnUi call, before the job is set up below.
        OnUi(Sub() Main = MainForm.DefInstance)
        OnUi(Sub()
                 [GLOBAL].InitCaseVariables()
                 [GLOBAL].Gbl_Filename = "Unnamed"
                 [GLOBAL].CurJob.JobName = "Unsaved"
                 [GLOBAL].DataIsDirty = -1
             End Sub)
        Try
            ' Exit, then Cancel in the save prompt: the program goes on.
            Assert.Equal({"Save Job?"}, Answering("Cancel", Sub() CallPrivate(Main, "ExitProg")))
            ' New and Open, with the save dialog cancelled: the job and its changed state stay.
            Answering("Cancel", Sub() CallPrivate(Main, "LBL_New_Click", Nothing, EventArgs.Empty))
            ' Cancelling the save dialog that New offers must leave the unsaved job in place.
            Assert.Equal("Unsaved", [GLOBAL].CurJob.JobName)
            Answering("Cancel", Sub() CallPrivate(Main, "LBL_Open_Click", Nothing, EventArgs.Empty))
            Assert.Equal("Unsaved", [GLOBAL].CurJob.JobName)
            Assert.NotEqual(0, [GLOBAL].DataIsDirty)
        Finally
            ' A changed job would make the main window's closing at the end of the run ask where to save.
            [GLOBAL].DataIsDirty = 0
        End Try
    End Sub

    <Fact>
    Public Sub FailedSaveKeepsTheOldName()
        [GLOBAL].Gbl_Filename = "kept.job"
        Dim Result As Short
        ' The folder does not exist, so the save must fail. One message box is answered, the call
        ' must return 2, and the old file name must stay.
        Answering("OK", Sub() Result = [GLOBAL].QSaveFile(Path.Combine(Path.GetTempPath(), "no-such-dir", "x.job"), -1))
        Assert.Equal(2, Result)
        Assert.Equal("kept.job", [GLOBAL].Gbl_Filename)
    End Sub
End Class
