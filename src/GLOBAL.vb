Option Strict Off
Option Explicit On
Module [GLOBAL]

#Region "Data file records"
    ' Records written and read with FilePut/FileGet: fixed arrays carry VBFixedArray, -1/0 flags are Shorts.

    Public Structure DataFileHeader
        Dim DatafileSignature As Short
        Dim FileHeaderSize As Short
        Dim DataVersion As Short
        Dim DataSubVersion As Short
    End Structure

    Public Structure CustomerRecord
        Dim Name As String
        Dim Addr1 As String
        Dim Addr2 As String
        Dim City As String
        Dim State As String
        Dim Zip As String
        Dim Contact As String
        Dim PhoneNum As String
        Dim FaxNum As String
    End Structure

    Public Structure JobRecord
        Dim JobName As String
        Dim Location As String
        Dim FieldRep As String
        Dim FieldOffice As String
        Dim PreparedBy As String
        Dim JobFile As String
        Dim JobPath As String
        Dim Customer As CustomerRecord
    End Structure

    ' Job record of data version 0.1: no PreparedBy.
    Public Structure JobRecord_VER1
        Dim JobName As String
        Dim Location As String
        Dim FieldRep As String
        Dim FieldOffice As String
        Dim JobFile As String
        Dim JobPath As String
        Dim Customer As CustomerRecord
    End Structure

    Public Structure SysDataRecord
        Dim SysFreq As Single
        Dim SysVolt As Single
        Dim MotorVolt As Single
        Dim NumPhase As Short
        Dim TransKVA As Single
        Dim TransImp As Single ' a fraction: 0.05 is 5 %Z
        Dim TransXonR As Single
        Dim fSCCurr As Single
        Dim fSCXonR As Single
        Dim fLoadCurr As Single
        Dim fGenkW As Single
        Dim fGenXdpp As Single
        Dim fGenPF As Single
        Dim fPriVolts As Single
        Dim bUseGenerator As Short
        Dim LinearLoadValue As Single
        Dim LinearLoadType As Short ' 1 = hp, else kW
        Dim LinearLoadPF As Single ' negative = leading
    End Structure

    Public Structure HarmDataRecord
        Dim SysData As SysDataRecord
    End Structure

    Public Structure CableDef
        Dim Length As Single ' feet
        Dim Type As Short
        Dim Phases As Short
        Dim Conduit As Short
        Dim SizeIndex As Short
    End Structure

    Public Structure DriveRecord
        Dim DriveType As String
        Dim DriveHP As Single
        Dim DriveBrake As Single
        Dim Power As Double
        Dim NumPulses As Short
        Dim HasBroadBand As Short
        Dim HasLineReactor As Short
        Dim HasLineReactorExt As Short
        Dim HasDCLinkLR As Short
        Dim HasDCLinkLRExt As Short
        Dim WyeDelta As Short
        Dim NonCharAttenuation As Double
        Dim DriveReactor As Single
        Dim CalcR As Single
        Dim CalcX As Single
        Dim Cdc As Double
        Dim Ldc As Double
        Dim LdcExt As Double
        Dim LineReactor As Double
        Dim LineReactorExt As Double
        Dim DriveCable As CableDef
    End Structure

    Public Structure BranchRecord
        Dim DriveData As DriveRecord
        Dim BrnCable As CableDef
        Dim BrnLength As Single
        Dim BrnR As Single
        Dim BrnUseCable As Short
        Dim BrnX As Single
        Dim iDataVers As Short
    End Structure

    ' Drive and branch records of data versions 0.1 to 0.3: the drive type is a numeric code
    ' (HarmCurrDLL's ID_ constants) and one branch holds up to ten drives.
    Public Structure DriveRecord_Ver2
        Dim CalcR As Single
        Dim CalcX As Single
        Dim DriveBrake As Single
        Dim DriveCable As CableDef
        Dim DriveHP As Single
        Dim DriveReactor As Single
        Dim DriveType As Short
    End Structure

    Public Structure BranchRecord_Ver2
        Dim NumDrives As Short
        <VBFixedArray(9)> Dim DriveData() As DriveRecord_Ver2
        Dim BrnCable As CableDef
        Dim BrnLength As Single
        Dim BrnR As Single
        Dim BrnUseCable As Short
        Dim BrnX As Single
        Dim iDataVers As Short
    End Structure

    Public Structure HarmDataRecord_Ver2
        Dim SysData As SysDataRecord
        <VBFixedArray(1)> Dim BrnList() As BranchRecord_Ver2
    End Structure

    Public Structure EnergyCalcRecord
        Dim iDataVers As Short
        Dim bIsValid As Short
        Dim bIsDirty As Short
        Dim bCalcROI As Short
        Dim DriveHP As Single
        Dim DriveCost As Single
        Dim ROI As Single
        Dim Payback As Single
        Dim DriveEff As Single
        Dim MotorEff As Single
        <VBFixedArray(6)> Dim EnergyCost() As Single
        Dim AnnualHours As Single
        Dim NumFlows As Short
        <VBFixedArray(8)> Dim FlowRates() As Single
        Dim iAltType As Short
        Dim iAltNumber As Short
    End Structure

    ' Energy record of data versions 0.1 and 0.2: DemandCost where MotorEff now stands, no alternative.
    Public Structure EnergyCalcRecord_VER2
        Dim iDataVers As Short
        Dim bIsValid As Short
        Dim bIsDirty As Short
        Dim bCalcROI As Short
        Dim DriveHP As Single
        Dim DriveCost As Single
        Dim ROI As Single
        Dim Payback As Single
        Dim DriveEff As Single
        Dim DemandCost As Single
        <VBFixedArray(6)> Dim EnergyCost() As Single
        Dim AnnualHours As Single
        Dim NumFlows As Short
        <VBFixedArray(8)> Dim FlowRates() As Single
    End Structure
#End Region

#Region "Solution output"
    Public Structure SSysOutputData
        Dim fFreq As Single
        Dim fVoltFund As Single
        Dim iNumPhase As Short
        Dim fCurTHD As Single
        Dim fCurFund As Single
        Dim fVPCC1THD As Single
        Dim fVPCC2THD As Single
        Dim iMaxHarm As Short
        Dim fFullLoad As Single
        Dim fKFact As Single
        Dim fSCRatio As Single
        Dim fSourceL As Single
        Dim fSourceR As Single
        Dim fRMSCur As Single
        Dim fRMSVolt As Single
        Dim fPower As Single
        Dim fdcPower As Single
        Dim fTHDIPCC2 As Single
        Dim bUseEvensInCalcs As Short
        Dim bUseCancel As Short
    End Structure

    Public Enum FREQ
        HZ50
        HZ60
    End Enum

    Public Enum DriveType
        IEC
        NEC
    End Enum
#End Region

#Region "Globals"
    Public HarmData As HarmDataRecord
    Public HarmTemp As HarmDataRecord
    Public CurJob As JobRecord
    Public EnergyInput As EnergyCalcRecord
    Public BrnList() As BranchRecord
    Public NumBranches As Short
    Public MaxBranches As Short

    ' The drive being edited in DriveSelect and DriveEntry.
    Public HarmDriveSpec As DriveRecord
    Public HarmThisDrive As Short
    Public HarmDriveVolt As Single
    Public HarmMotorVolt As Single
    Public HarmFreq As Single
    Public HarmDrivePhases As Short
    Public HarmDriveIsValid As Short
    Public HarmDriveDeleted As Short

    Public DriveSel_IsChanged As Short
    Public Clickform_IsChanged As Short
    Public DataIsDirty As Short
    Public Gbl_Filename As String = "Unnamed"
    Public EuroDrive As Boolean

    Public WaveForm(512) As Double
    Public CHarmCurr(49) As Cmath.Complex
    Public BroadBandAttenuation(49) As Double
    ' The reported fundamental includes the linear load (HarmCurrDLL.SolveSystem).
    Public buseLinearLoad As Boolean = True

    ' Drive voltage lists of the input form: 60 Hz entries "input (motor)", 50 Hz entries one voltage.
    Public Voltage_60Hz() As String
    Public Voltage_50Hz() As String

    Public CRLF As String = vbCrLf
    Public sProgDir As String
    Public VersionString As String
    Public Disclaimer As String
#End Region

    Public Sub InitBranchesData()
        MaxBranches = 10
        ReDim BrnList(MaxBranches)
        NumBranches = 0
        EnergyInput.EnergyCost = New Single(6) {}
        EnergyInput.FlowRates = New Single(8) {}
    End Sub

    ''' <summary>
    ''' What a broadband (passive harmonic) filter or a low-harmonic drive leaves of a 6-pulse drive's
    ''' characteristic currents. The figures follow published performance data of broadband filters,
    ''' which keep the current THD near 5 % at full load (against 30-40 % for a drive with a DC choke):
    ''' the 5th falls to about a tenth, the 7th to about a sixth, the higher orders to about a fifth.
    ''' The fundamental passes unchanged.
    ''' </summary>
    Public Sub InitBroadBand()
        Dim i As Short
        For i = 0 To 49
            Select Case i
                Case 0, 1
                    BroadBandAttenuation(i) = 1
                Case 5
                    BroadBandAttenuation(i) = 0.1
                Case 7
                    BroadBandAttenuation(i) = 0.15
                Case Else
                    BroadBandAttenuation(i) = 0.2
            End Select
        Next i
    End Sub

    ''' <summary>A new, empty job with the input form's fall-back system values.</summary>
    Public Sub InitCaseVariables()
        CurJob = New JobRecord
        With CurJob
            .JobName = "" : .Location = "" : .FieldRep = "" : .FieldOffice = "" : .PreparedBy = ""
            .JobFile = "" : .JobPath = ""
            .Customer.Name = "" : .Customer.Addr1 = "" : .Customer.Addr2 = "" : .Customer.City = ""
            .Customer.State = "" : .Customer.Zip = "" : .Customer.Contact = "" : .Customer.PhoneNum = ""
            .Customer.FaxNum = ""
        End With
        With HarmData.SysData
            .SysFreq = 60
            .SysVolt = 480
            .MotorVolt = 460
            .NumPhase = 3
            .fSCCurr = 12000
            .fSCXonR = 3
            .TransKVA = 1000
            .TransImp = 0.05
            .TransXonR = 5
            .fPriVolts = 13200
            .fGenkW = 400
            .fGenXdpp = 0.14
            .fGenPF = 0.8
            .fLoadCurr = 120
            .bUseGenerator = 0
            .LinearLoadValue = 0
            .LinearLoadType = 1
            .LinearLoadPF = 0.8
        End With
        HarmTemp = HarmData
        InitBranchesData()
        DataIsDirty = 0
    End Sub

    ''' <summary>
    ''' Saves the job. An unnamed job, or Flag 0 (an explicit save), goes through the Save dialog.
    ''' Returns 0 when saved, 2 when cancelled or the write failed.
    ''' </summary>
    Public Function QSaveFile(ByVal FileName As String, ByVal Flag As Short) As Short
        If FileName = "" Or FileName = "Unnamed" Or Flag = 0 Then
            Using Dialog As New SaveFileDialog
                Dialog.Filter = "HarmCalc files (*.job)|*.job"
                Dialog.FilterIndex = 1
                If FileName <> "Unnamed" Then Dialog.FileName = FileName
                If Dialog.ShowDialog() <> DialogResult.OK Then Return 2
                FileName = Dialog.FileName
            End Using
        End If
        If SaveData(FileName) = 0 Then Return 2
        Gbl_Filename = FileName
        Return 0
    End Function

    ''' <summary>The drive type string of an old (data version 0.1 to 0.3) numeric drive code.</summary>
    Public Sub GetDriveTypeString(ByVal Code As Short, ByRef Name As String)
        Select Case Code
            Case ID_P460 : Name = "460V PWM Converter"
            Case ID_B460 : Name = "460V SBridge Converter"
            Case ID_P230 : Name = "230V PWM Converter"
            Case ID_B230 : Name = "230V SBridge Converter"
            Case ID_P200 : Name = "200V PWM Converter"
            Case ID_B200 : Name = "200V SBridge Converter"
            Case ID_P2001ph : Name = "200V Single Phase PWM Converter"
            Case ID_B2001ph : Name = "200V Single Phase SBridge Converter"
            Case Else : Name = ""
        End Select
    End Sub

    ''' <summary>The drive voltage lists, matching the drive catalogue's motor voltages.</summary>
    Public Sub InitialVoltages()
        Voltage_60Hz = New String() {"208 (200)", "208 (208)", "240 (230)", "480 (460)", "600 (575)"}
        Voltage_50Hz = New String() {"200", "230", "240", "380", "400", "415", "500", "525", "550"}
    End Sub

    ''' <summary>The font's place among the installed fonts, or -1 when it is not there.</summary>
    Public Function FindPrinterFont(ByVal Name As String) As Short
        Dim Fonts As New System.Drawing.Text.InstalledFontCollection
        Dim i As Short
        For i = 0 To Fonts.Families.Length - 1
            If String.Compare(Fonts.Families(i).Name, Name, True) = 0 Then Return i
        Next i
        Return -1
    End Function

End Module
