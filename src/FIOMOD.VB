Option Strict Off
Option Explicit On 
Module Fiomod
    Dim Header As [GLOBAL].DataFileHeader

Public Function LoadData(ByRef Filename As String) As Short

    Dim FileNum As Short
    Dim idx As Short
    Dim Temp As [GLOBAL].HarmDataRecord_Ver2
    Dim TempEnergy As [GLOBAL].EnergyCalcRecord_VER2
    Dim TempJob As [GLOBAL].JobRecord_VER1

    On Error GoTo LoadFileError

    'find an unused file #
    FileNum = FreeFile()
    FileOpen(FileNum, Filename, OpenMode.Binary, OpenAccess.Read)

    'read file header first
    FileGet(FileNum, Header)

    If Header.DatafileSignature <> 12345 Then
        MsgBox("Error, File is not a valid data file.")
        FileClose(FileNum)
        Exit Function
    End If

    'see if we can handle the file version
    If Header.DataVersion = 0 And Header.DataSubVersion = 4 Then
        'load the input parameters
        Call FileGet(FileNum, [GLOBAL].CurJob)

        FileGet(FileNum, [GLOBAL].HarmData)

        'Get number of branches
        FileGet(FileNum, [GLOBAL].NumBranches)

        If NumBranches > MaxBranches Then
            MaxBranches = CShort(NumBranches + 5)
            ReDim BrnList(MaxBranches)
        End If

        For idx = 1 To NumBranches
            FileGet(FileNum, BrnList(idx))
        Next idx
        LoadData = -1

    ElseIf Header.DataVersion = 0 And Header.DataSubVersion = 3 Then

        FileGet(FileNum, [GLOBAL].CurJob)

        Call FileGet(FileNum, [GLOBAL].EnergyInput)

        FileGet(FileNum, Temp)

        'AS OF VERSION 0.2 REFERENCE BRANCH DATA ONLY
        HarmData.SysData = Temp.SysData

        'TOTAL NUMBER OF BRANCHES IN SYSTEM
        NumBranches = Temp.BrnList(1).NumDrives
        For idx = 1 To NumBranches

            BrnList(idx).DriveData.CalcR = Temp.BrnList(1).DriveData(idx - 1).CalcR
            BrnList(idx).DriveData.CalcX = Temp.BrnList(1).DriveData(idx - 1).CalcX
            BrnList(idx).DriveData.DriveBrake = Temp.BrnList(1).DriveData(idx - 1).DriveBrake
            BrnList(idx).DriveData.DriveCable = Temp.BrnList(1).DriveData(idx - 1).DriveCable
            BrnList(idx).DriveData.DriveHP = Temp.BrnList(1).DriveData(idx - 1).DriveHP
            BrnList(idx).DriveData.DriveReactor = Temp.BrnList(1).DriveData(idx - 1).DriveReactor
            BrnList(idx).DriveData.NumPulses = 6
            BrnList(idx).DriveData.WyeDelta = 0
            BrnList(idx).DriveData.HasBroadBand = 0
            BrnList(idx).DriveData.HasLineReactor = 0
            BrnList(idx).DriveData.NonCharAttenuation = 0.05

            GetDriveTypeString(Temp.BrnList(1).DriveData(idx - 1).DriveType, BrnList(idx).DriveData.DriveType)
            BrnList(idx).BrnCable = Temp.BrnList(1).BrnCable
            BrnList(idx).BrnLength = Temp.BrnList(1).BrnLength
            BrnList(idx).BrnR = Temp.BrnList(1).BrnR
            BrnList(idx).BrnUseCable = Temp.BrnList(1).BrnUseCable
            BrnList(idx).BrnX = Temp.BrnList(1).BrnX
            BrnList(idx).iDataVers = Temp.BrnList(1).iDataVers
        Next idx

        LoadData = -1
    ElseIf Header.DataVersion = 0 And Header.DataSubVersion <= 2 Then
        If Header.DataSubVersion = 1 Then
            Call FileGet(FileNum, TempJob)
            [GLOBAL].CurJob.Customer = TempJob.Customer
            [GLOBAL].CurJob.JobFile = TempJob.JobFile
            [GLOBAL].CurJob.JobPath = TempJob.JobPath
            [GLOBAL].CurJob.JobName = TempJob.JobName
            [GLOBAL].CurJob.Location = TempJob.Location
            [GLOBAL].CurJob.FieldRep = TempJob.FieldRep
            [GLOBAL].CurJob.FieldOffice = TempJob.FieldOffice
            [GLOBAL].CurJob.PreparedBy = ""
        Else
            FileGet(FileNum, [GLOBAL].CurJob)
        End If

        Call FileGet(FileNum, TempEnergy)

        [GLOBAL].EnergyInput.iDataVers = TempEnergy.iDataVers
        [GLOBAL].EnergyInput.bIsValid = TempEnergy.bIsValid
        [GLOBAL].EnergyInput.bIsDirty = TempEnergy.bIsDirty
        [GLOBAL].EnergyInput.bCalcROI = TempEnergy.bCalcROI
        [GLOBAL].EnergyInput.DriveHP = TempEnergy.DriveHP
        [GLOBAL].EnergyInput.DriveCost = TempEnergy.DriveCost
        [GLOBAL].EnergyInput.ROI = TempEnergy.ROI
        [GLOBAL].EnergyInput.Payback = TempEnergy.Payback
        [GLOBAL].EnergyInput.DriveEff = TempEnergy.DriveEff
        [GLOBAL].EnergyInput.MotorEff = TempEnergy.DemandCost

        For idx = 1 To 6
            [GLOBAL].EnergyInput.EnergyCost(idx) = TempEnergy.EnergyCost(idx)
        Next
        [GLOBAL].EnergyInput.AnnualHours = TempEnergy.AnnualHours
        [GLOBAL].EnergyInput.NumFlows = TempEnergy.NumFlows

        For idx = 1 To 8
            [GLOBAL].EnergyInput.FlowRates(idx) = TempEnergy.FlowRates(idx)
        Next idx

        [GLOBAL].EnergyInput.iAltType = 0
        [GLOBAL].EnergyInput.iAltNumber = 0

        FileGet(FileNum, Temp)

        'AS OF VERSION 0.2 REFERENCE BRANCH DATA ONLY
        HarmData.SysData = Temp.SysData

        'TOTAL NUMBER OF BRANCHES IN SYSTEM
        NumBranches = Temp.BrnList(1).NumDrives
        For idx = 1 To NumBranches

            BrnList(idx).DriveData.CalcR = Temp.BrnList(1).DriveData(idx - 1).CalcR
            BrnList(idx).DriveData.CalcX = Temp.BrnList(1).DriveData(idx - 1).CalcX
            BrnList(idx).DriveData.DriveBrake = Temp.BrnList(1).DriveData(idx - 1).DriveBrake
            BrnList(idx).DriveData.DriveCable = Temp.BrnList(1).DriveData(idx - 1).DriveCable
            BrnList(idx).DriveData.DriveHP = Temp.BrnList(1).DriveData(idx - 1).DriveHP
            BrnList(idx).DriveData.DriveReactor = Temp.BrnList(1).DriveData(idx - 1).DriveReactor
            BrnList(idx).DriveData.NumPulses = 6
            BrnList(idx).DriveData.WyeDelta = 0
            BrnList(idx).DriveData.HasBroadBand = 0
            BrnList(idx).DriveData.HasLineReactor = 0
            BrnList(idx).DriveData.NonCharAttenuation = 0.05

            GetDriveTypeString(Temp.BrnList(1).DriveData(idx - 1).DriveType, BrnList(idx).DriveData.DriveType)
            BrnList(idx).BrnCable = Temp.BrnList(1).BrnCable
            BrnList(idx).BrnLength = Temp.BrnList(1).BrnLength
            BrnList(idx).BrnR = Temp.BrnList(1).BrnR
            BrnList(idx).BrnUseCable = Temp.BrnList(1).BrnUseCable
            BrnList(idx).BrnX = Temp.BrnList(1).BrnX
            BrnList(idx).iDataVers = Temp.BrnList(1).iDataVers
        Next idx

        LoadData = -1

    Else
        MsgBox("Error, incompatable file version.")
    End If

    FileClose(FileNum)
    Exit Function

LoadFileError:

    MsgBox("Unable to open " & Filename)
    Exit Function

End Function

Function SaveData(ByRef Filename As String) As Short

    '   **********MODULE DESCRIPTION**********
    '  SUBPROGRAM FILE IO WRITES BACK VARIABLES TO DISK.
    '*******************************************
    Dim FileNum As Short
    Dim Brn As Short
    '**************************************************
    '      WRITE OUT SOME INFO FOR THE FILE HEADER
    '      AFTER THAT WE CAN JUST WRITE OUT
    '      THE REST OF THE DATA AS BEFORE
    '**************************************************

    On Error GoTo SaveFileError


    'GET A FREE FILE #
    FileNum = FreeFile()
    FileOpen(FileNum, Filename, OpenMode.Binary, OpenAccess.Write)

    Header.DatafileSignature = 12345
    Header.FileHeaderSize = 8
    Header.DataVersion = 0
    Header.DataSubVersion = 4

    FilePut(FileNum, Header)
    FilePut(FileNum, [GLOBAL].CurJob)
    FilePut(FileNum, [GLOBAL].HarmData)

    FilePut(FileNum, [GLOBAL].NumBranches)

    For Brn = 1 To [GLOBAL].NumBranches
        FilePut(FileNum, [GLOBAL].BrnList(Brn))
    Next Brn

    FileClose(FileNum)
    SaveData = -1
    DataIsDirty = 0
    Exit Function

SaveFileError:

    MsgBox("Unable to open " & Filename)
    Exit Function

End Function

End Module
