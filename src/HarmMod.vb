' Exports harmonic-calculation results in three forms: a plain-text nonlinear-load model, a
' fixed-layout binary results file and a comma-separated report. It also provides limit lookups
' keyed by short-circuit ratio and bus voltage. Each writer takes only a file name and reads
' everything else from shared program state, such as the branch list, the total harmonic current
' array indexed 1 to 49 by harmonic order, the system voltage and frequency, and OutDat.fPower.
' Both text writers derive apparent power and a displacement factor from the fundamental current,
' then list magnitude and angle per harmonic. Each writer opens a free file number, writes in
' sequence, closes the file, and reports any error in a message box through its On Error handler.
Imports Microsoft.VisualBasic.Compatibility
Module HarmMod
    ''' <summary>
    ''' Supplies fPower, the real power that the text writers divide by apparent power to get the
    ''' displacement factor.
    ''' </summary>
    Public OutDat As [GLOBAL].SSysOutputData
    Public HarmSysDat As HarmSysDatType
    ''' <summary>
    ''' An upper bound of 49 gives 50 elements, indices 0 to 49, which covers harmonic orders 1 to
    ''' 49.
    ''' </summary>
    Public PCC1Volt(49) As Double
    Public PCC2Volt(49) As Double
    Public HarmCurr(49) As Double

    ''' <summary>
    ''' Returns the limit for the band that contains the short-circuit ratio. Each upper bound is
    ''' exclusive, so a ratio of exactly 20 falls in the second band and returns 8, as does 35. Any
    ''' ratio of 1000 or more returns 20.
    ''' </summary>
    Function Get_IEEE519MaxTDD(ByVal SCRatio As Double) As Double
        If SCRatio < 20 Then
            Return (5)
        ElseIf SCRatio < 50 Then
            Return (8)
        ElseIf SCRatio < 100 Then
            Return (12)
        ElseIf SCRatio < 1000 Then
            Return (15)
        Else
            Return (20)
        End If
    End Function

    ''' <summary>
    ''' Bands are in volts and inclusive at their upper bound: 480 returns 8, 13800 returns 5,
    ''' exactly 69000 still returns 5, and anything above 161000 returns 1.5.
    ''' </summary>
    Function Get_IEEE519MaxVoltTHD(ByVal BusVoltage As Double) As Double
        If BusVoltage <= 1000 Then
            Return 8.0#
        ElseIf BusVoltage <= 69000 Then
            Return 5.0#
        ElseIf BusVoltage <= 161000 Then
            Return 2.5#
        Else
            Return 1.5#
        End If
    End Function

    Public Structure HarmSysDatType
        Dim iNumPhase As Short
        Dim fFreq As Double
        Dim fVLL As Double
        Dim XfmrKVA As Double '100's of KVA (300= 30 MVA)
        Dim XfmrX As Double
        Dim XfmrXonR As Double 'Must assume this - R = 0 gives R = 0
        Dim X As Double
        Dim r As Double
        Dim Xs As Double '1 Harmonic value
        Dim Rs As Double
        Dim BaseCurrent As Double
    End Structure

    ''' <summary>
    ''' Writes '!'-prefixed comment lines describing each drive branch, then one load line carrying
    ''' kVA, kV and displacement factor, then a brace-nested table of magnitude and angle for orders
    ''' 1 to 49. The finished file is opened in an editor through Shell.
    ''' </summary>
    Public Sub WriteSuperHarminFile(ByRef fname As String)
        On Error GoTo badfile
        Dim fh As Integer
        Dim I As Integer
        Dim WVolt As Double
        Dim WAmp As Double
        Dim PCC1Amp As Double
        Dim PF As Double
        Dim Amp As Double
        Dim tstr As String

        fh = FreeFile()
        FileOpen(fh, fname, OpenMode.Output)
        PrintLine(fh, "! Electrotek SuperHarm(TM) input file created by VelmeVio HarmCalc(TM) Manager Software")
        PrintLine(fh, "! This nonlinear load model represents all drives in the HarmCalc model.")
        PrintLine(fh, "! Does not include linear load.")
        PrintLine(fh, "!")
        PrintLine(fh, "! Change NAME= and BUS= as required to fit SuperHarm model.")
        PrintLine(fh, "!")
        PrintLine(fh, "! Drives on the Bus:")

        ' Branches count from 1, and only those with a non-empty DriveType are listed. The printed
        ' number is the branch index, so numbering skips branches that carry no drive.
        For I = 1 To NumBranches
            If BrnList(I).DriveData.DriveType <> "" Then
                Print(fh, "!   " & Str(I) & ". ")
                Print(fh, Trim(BrnList(I).DriveData.DriveType) & " ")
                ' DriveHP is printed as stored; only the unit label follows EuroDrive, and no
                ' conversion is applied to the value.
                tstr = VB6.Format(BrnList(I).DriveData.DriveHP, "0.0")
                If EuroDrive Then
                    tstr = tstr & " kW"
                Else
                    tstr = tstr & " HP"
                End If
                'NumPulses
                tstr = tstr & ", " & Str(BrnList(I).DriveData.NumPulses) & "-pulse"
                'HasLineReactor
                'DriveReactor
                If BrnList(I).DriveData.DriveReactor <> 0 And BrnList(I).DriveData.HasLineReactor Then
                    ' The reactor is listed only when its size is non-zero and HasLineReactor is
                    ' set. The backslash makes the percent sign literal, so Format does not scale
                    ' by 100: a reactor of 3 prints as 3.00%.
                    tstr = tstr & ", " & VB6.Format(BrnList(I).DriveData.DriveReactor, "0.00\%") & " Reactor"
                End If
                'DriveCable
                If BrnList(I).DriveData.DriveCable.Length > 0 Then
                    tstr = tstr & ", "
                    If EuroDrive Then
                        ' Cable length is held in feet; multiplying by 0.3048 gives metres, so 100
                        ' ft prints as 30.5m Cable.
                        tstr = tstr & VB6.Format(BrnList(I).DriveData.DriveCable.Length * 0.3048, "0.0") & "m Cable"
                    Else
                        tstr = tstr & VB6.Format(BrnList(I).DriveData.DriveCable.Length, "0") & "ft Cable"
                    End If
                End If
                'HasBroadBand
                If BrnList(I).DriveData.HasBroadBand Then
                    tstr = tstr & ", ATVx80 or Broadband Filter"
                End If
                'WyeDelta
                If BrnList(I).DriveData.WyeDelta And BrnList(I).DriveData.NumPulses = 6 Then
                    ' The phase-shift note appears only for 6-pulse drives, even when WyeDelta is
                    ' set on another pulse count.
                    tstr = tstr & ", Wye-Delta Shift"
                End If
                PrintLine(fh, tstr)
            End If
        Next I
        PrintLine(fh, "!")
        ' System voltage is in volts; scaling by 0.001 gives the kV used both in the kVA product
        ' and on the load line.
        WVolt = HarmTemp.SysData.SysVolt * 0.001
        PCC1Amp = CabsFunc(TotalCurr(1))
        ' Three-phase apparent power from kV and fundamental amps: 0.48 kV at 100 A gives 1.732 ×
        ' 0.48 × 100 ≈ 83.14 kVA.
        WAmp = 1.732 * WVolt * PCC1Amp
        ' Real power over apparent power, capped at 1: with 83.14 kVA and an fPower of 90, the
        ' ratio 1.08 is written as 1.000.
        PF = OutDat.fPower / WAmp
        If PF > 1.0# Then PF = 1.0#
        tstr = "NONLINEARLOAD NAME=DRIVES BUS=PCC1 KVA="
        tstr = tstr & VB6.Format(WAmp, "0.00")
        tstr = tstr & " KV=" & VB6.Format(WVolt, "0.000")
        tstr = tstr & " DF=" & VB6.Format(PF, "0.000")
        PrintLine(fh, tstr)
        PrintLine(fh, "TABLE=")
        PrintLine(fh, "{")
        ' Each row is {order, magnitude, angle}. The separating comma is written after orders 1 to
        ' 48 only, so the last row is followed directly by the closing brace.
        For I = 1 To 49
            Print(fh, "{ ")
            Print(fh, Str(I) & ", ")
            Amp = CabsFunc(TotalCurr(I))
            Print(fh, VB6.Format(Amp, "0.0000") & ", ")
            Amp = Cangle(TotalCurr(I))
            Print(fh, VB6.Format(Amp, "0.00") & "}")
            If I < 49 Then PrintLine(fh, ",")
        Next I
        PrintLine(fh, "}")

        FileClose(fh)
        ' Quoting the path keeps file names with spaces intact. Shell returns without waiting for
        ' the editor to close.
        Shell("Notepad """ & fname & """", AppWinStyle.NormalFocus)
        Exit Sub
badfile:
        MsgBox("Error writing file: " & Err.Description)
    End Sub

    ''' <summary>
    ''' Header written field by field with FilePut. Its sizes (16- and 80-character strings, 2-byte
    ''' Shorts, 4-byte Integers, one 8-byte Double) add up to 328 bytes, the value stored in size.
    ''' </summary>
    Public Structure SuperHarmHeader
        Dim size As Short
        ''' <summary>
        ''' Written at exactly 16 characters, whatever the length of the assigned text.
        ''' </summary>
        <VBFixedString(16), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=16)> Dim signature As String
        Dim VersionMajor As Short  'major SuperHarm v1 format version # upper byte 
        Dim VersionMinor As Short  'lower byte = minor version 
        Dim StartTime As Integer '= 0;  'this is an integer NUMBER OF HOURS (0 to 8760) 
        Dim Finishtime As Integer '= 1;  'as is this 
        Dim Mode As Short '= 0;  '0 = rectangular, 1 = polar 
        Dim Fbase As Double '= (2pi)60;  'fundamental frequency 
        'end of main data object for version 1 
        Dim SizeVoltageName As Short
        Dim SizeCurrentName As Short
        Dim Sizevariantname As Short
        Dim Sizegroupname As Short
        Dim SizeSourcename As Short
        Dim idxFreq As Integer
        Dim idxVoltage As Integer
        Dim idxCurrent As Integer
        Dim idxvariant As Integer
        Dim idxgroup As Integer
        Dim idxVoltageData As Integer
        Dim idxCurrentData As Integer
        <VBFixedString(80), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Dim Title1 As String  '  single line of text identifying this file 
        <VBFixedString(80), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Dim Title2 As String  '  single line of text identifying this file 
        <VBFixedString(80), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Dim Title3 As String  '  single line of text identifying this file 
        Dim nfreq As Short
        Dim nVoltage As Short
        Dim nCurrent As Short
        Dim nVariant As Short
        Dim nGroup As Short
    End Structure

    ''' <summary>
    ''' Writes, in order: the header, 49 frequencies, two voltage names, two current names, a
    ''' variant name, a Short, group and source names, then voltage, current and source-current data
    ''' for orders 1 to 49. On success it closes the file and confirms with a message; on error it
    ''' closes the file and reports the error.
    ''' </summary>
    Public Sub WriteSuperHarmOutFile(ByRef fname As String)
        On Error GoTo badfile
        Dim fh As Integer
        Dim efname As String
        Dim MyHeader As SuperHarmHeader
        Dim I As Short
        Dim r As Integer
        Dim Tempc As Cmath.Complex
        Dim KVoltage As Cmath.Complex
        Dim KCurrent As Cmath.Complex

        fh = FreeFile()
        FileOpen(fh, fname, OpenMode.Binary)

        ' The bare file name also where paths use "/" (Mono).
        efname = System.IO.Path.GetFileName(fname)
        ' Each pass drops one leading segment up to a backslash: a\b\run.dat becomes b\run.dat,
        ' then run.dat.
        While InStr(1, efname, "\") <> 0
            efname = Right(efname, Len(efname) - InStr(1, efname, "\"))
        End While

        ' Keeps the text before the first dot, so run.v2.dat gives run. A name with no dot makes
        ' the length -1, which raises an error that lands in badfile.
        efname = Left(efname, InStr(1, efname, ".") - 1)

        ' With at most 8 characters, efname plus .Drives plus the null is 16 characters, well
        ' inside the 32-character current-name field.
        If Len(efname) > 8 Then
            efname = Left(efname, 8)
        End If

        With MyHeader
            ' 328 is the header's own byte size, and it becomes idxFreq because the frequency
            ' table follows the header directly.
            .size = 328
            .signature = "SuperHarm V1.00" & vbNullChar
            .VersionMajor = 1
            .VersionMinor = 0
            .StartTime = 0
            .Finishtime = 1   'one hour
            .Mode = 0   '(0 = Rectangular)
            ' Stored as angular frequency: 60 Hz gives about 376.99 rad/s.
            .Fbase = HarmTemp.SysData.SysFreq * 2 * pi
            .SizeVoltageName = 16
            .SizeCurrentName = 32
            .Sizevariantname = 16
            .Sizegroupname = 16
            .SizeSourcename = 16
            ' Each title ends with a null inside its fixed 80-character field.
            .Title1 = "Results from VelmeVio HarmCalc (TM) Manager Software" & vbNullChar
            .Title2 = "Job Name: " & Trim(CurJob.JobName) & "      Performed for: " & Trim(CurJob.Customer.Name) & vbNullChar
            .Title3 = "Prepared By: " & Trim(CurJob.PreparedBy) & vbNullChar
            .nfreq = 49
            .nVoltage = 2
            .nCurrent = 2
            .nVariant = 1
            .nGroup = 1

            ' Offsets chain from the header size: frequencies 328 + 8×49 = 720, voltage names 720
            ' + 16×2 = 752, current names 752 + 32×2 = 816, variant name 816 + 16 = 832, voltage
            ' data 832 + 16 + 16 + 2 = 866, current data 866 + 16×2×49 = 2434.
            .idxFreq = .size
            .idxVoltage = .idxFreq + 8 * .nfreq
            .idxCurrent = .idxVoltage + .SizeVoltageName * .nVoltage
            .idxvariant = .idxCurrent + .SizeCurrentName * .nCurrent
            .idxgroup = .idxvariant + .Sizevariantname * .nVariant
            ' Adds the source name and the 2-byte Short written among the names, so 866 equals the
            ' byte count written before the first voltage value.
            .idxVoltageData = .idxgroup + .Sizegroupname * .nGroup + .SizeSourcename + 2
            .idxCurrentData = .idxVoltageData + 16 * .nVoltage * .nfreq

            Dim F As Double
            FilePut(fh, MyHeader)
            For r = 1 To 49
                ' Frequencies are in hertz for orders 1 to 49, for example 60, 120 … 2940 on a 60
                ' Hz system, each written as an 8-byte Double.
                F = HarmTemp.SysData.SysFreq * r
                FilePut(fh, F)
            Next

            ' The buffers hold each name at 16 or 32 characters, matching the name-size fields
            ' that the offsets above rely on.
            Dim VName As New VB6.FixedLengthString(16)
            Dim IName As New VB6.FixedLengthString(32)
            VName.Value = "PCC1" & vbNullChar
            FilePut(fh, VName.Value, , False)
            VName.Value = "PCC2" & vbNullChar
            FilePut(fh, VName.Value, , False)

            IName.Value = efname & ".Drives" & vbNullChar
            FilePut(fh, IName.Value, , False)
            IName.Value = efname & ".Total" & vbNullChar
            FilePut(fh, IName.Value, , False)
            VName.Value = "BASE" & vbNullChar
            FilePut(fh, VName.Value, , False)

            I = 1
            FilePut(fh, I)

            VName.Value = "ALL" & vbNullChar
            FilePut(fh, VName.Value, , False)
            VName.Value = "SOURCE" & vbNullChar
            FilePut(fh, VName.Value, , False)

            Dim VPCCAng As Double
            VPCCAng = -2.094393333333333
            Dim WRe, Wim As Double

            'write data
            For r = 1 To 49
                ' Each value written is V·(1 − e^{j·r·VPCCAng}). Tempc is the unit phasor at angle
                ' r·VPCCAng, Cmul rotates the voltage by it, and Csub subtracts the rotated value
                ' from the original.
                WRe = Cos(r * VPCCAng)
                Wim = Sin(r * VPCCAng)
                Cmath.Cmplx(Tempc, WRe, Wim)
                Cmath.Cmul(KVoltage, HarmCurrDLL.VPCC1(r), Tempc)
                Cmath.Csub(KVoltage, HarmCurrDLL.VPCC1(r), KVoltage)
                FilePut(fh, KVoltage)
            Next

            ' The second voltage set is taken from VBus and follows the 49 first-set values, so it
            ' starts at 866 + 16×49.
            For r = 1 To 49
                Wim = Cos(r * VPCCAng)
                WRe = Sin(r * VPCCAng)
                Cmath.Cmplx(Tempc, Wim, WRe)
                Cmath.Cmul(KVoltage, HarmCurrDLL.VBus(r), Tempc)
                Cmath.Csub(KVoltage, HarmCurrDLL.VBus(r), KVoltage)
                FilePut(fh, KVoltage)
            Next

            'Write Drive current
            For r = 1 To 49
                ' First current set: drive current alone for orders 1 to 49.
                FilePut(fh, HarmCurrDLL.TotalCurr(r))
            Next
            ' The second current set adds the linear load at the fundamental only; orders 2 to 49
            ' repeat the drive current unchanged.
            Cmath.CAdd(KCurrent, HarmCurrDLL.TotalCurr(1), HarmCurrDLL.LinearLoadCurr)
            FilePut(fh, KCurrent)
            For r = 2 To 49
                FilePut(fh, HarmCurrDLL.TotalCurr(r))
            Next

            'Write Source Current
            For r = 1 To 49
                ' Every order in the source-current section is filled with CZERO.
                FilePut(fh, CZERO)
            Next

            FileClose(fh)
            MsgBox("File written")
        End With
        Exit Sub
badfile:
        FileClose(fh)
        MsgBox("Error writing file: " & Err.Description)
    End Sub

    ''' <summary>
    ''' Writes system kV and displacement factor, one row per drive branch with type, power, unit
    ''' and options, a total-power row, and a Harmonic,Current,Angle table for orders 1 to 49. The
    ''' file is then opened in an editor.
    ''' </summary>
    Public Sub WriteExcelCSVFile(ByRef fname As String)
        On Error GoTo badfile
        Dim fh As Integer
        Dim I As Integer
        Dim WVolt As Double
        Dim WAmp As Double
        Dim PCC1Amp As Double
        Dim PF As Double
        Dim TotPHP As Double
        Dim tstr As String

        fh = FreeFile()
        FileOpen(fh, fname, OpenMode.Output)
        PrintLine(fh, "Excel file created by Zallanex Electric HarmCalc(TM) Manager Software")
        PrintLine(fh, "This nonlinear load model represents all drives in the HarmCalc model.")
        PrintLine(fh, " ")

        ' Same kV, kVA and capped displacement-factor calculation as the text model writer, based
        ' on the fundamental current.
        WVolt = HarmTemp.SysData.SysVolt * 0.001
        PCC1Amp = CabsFunc(TotalCurr(1))
        WAmp = 1.732 * WVolt * PCC1Amp
        PF = OutDat.fPower / WAmp
        If PF > 1.0# Then PF = 1.0#

        PrintLine(fh, "System Information:")
        PrintLine(fh, "Property,Value")
        PrintLine(fh, "Bus,PCC2")
        PrintLine(fh, "kV," & VB6.Format(WVolt, "0.000"))
        PrintLine(fh, "DF," & VB6.Format(PF, "0.000"))

        PrintLine(fh, " ")
        PrintLine(fh, "Drives on the Bus:")
        PrintLine(fh, "Drive#,Cat#,Power,Unit,Other")

        TotPHP = 0.0#
        For I = 1 To NumBranches
            If BrnList(I).DriveData.DriveType <> "" Then
                ' Str adds a leading space to positive numbers, so each drive number starts with a
                ' space in its cell.
                Print(fh, Str(I) & ", ")
                Print(fh, Trim(BrnList(I).DriveData.DriveType))
                Print(fh, ", ")
                ' DriveHP values are summed as stored, so with EuroDrive set the total is in kW,
                ' like each row.
                TotPHP = TotPHP + BrnList(I).DriveData.DriveHP
                ' Power and unit go in their own columns under Power and Unit; each option that
                ' follows, separated by ", ", opens a further column under Other.
                tstr = VB6.Format(BrnList(I).DriveData.DriveHP, "0.0")
                If EuroDrive Then
                    tstr = tstr & ",kW"
                Else
                    tstr = tstr & ",HP"
                End If
                'NumPulses
                tstr = tstr & ", " & Str(BrnList(I).DriveData.NumPulses) & "-pulse"
                'HasLineReactor
                'DriveReactor
                If BrnList(I).DriveData.DriveReactor <> 0 And BrnList(I).DriveData.HasLineReactor Then
                    tstr = tstr & ", " & VB6.Format(BrnList(I).DriveData.DriveReactor, "0.00\%") & " Reactor"
                End If
                'DriveCable
                If BrnList(I).DriveData.DriveCable.Length > 0 Then
                    tstr = tstr & ", "
                    If EuroDrive Then
                        tstr = tstr & VB6.Format(BrnList(I).DriveData.DriveCable.Length * 0.3048, "0.0") & "m Cable"
                    Else
                        tstr = tstr & VB6.Format(BrnList(I).DriveData.DriveCable.Length, "0") & "ft Cable"
                    End If
                End If
                'HasBroadBand
                If BrnList(I).DriveData.HasBroadBand Then
                    tstr = tstr & ", ATVx80 or Broadband Filter"
                End If
                'WyeDelta
                If BrnList(I).DriveData.WyeDelta And BrnList(I).DriveData.NumPulses = 6 Then
                    tstr = tstr & ", Wye-Delta Shift"
                End If
                PrintLine(fh, tstr)
            End If
        Next I
        ' The leading comma leaves Drive# empty, so the label falls under Cat# and the value under
        ' Power.
        Print(fh, ",Total Power,")
        tstr = VB6.Format(TotPHP, "0.0")
        If EuroDrive Then
            tstr = tstr & ",kW"
        Else
            tstr = tstr & ",HP"
        End If
        PrintLine(fh, tstr)

        PrintLine(fh, " ")
        PrintLine(fh, "Harmonic,Current,Angle")
        ' Magnitude is written to four decimals and angle to two, one row per harmonic order.
        For I = 1 To 49
            Print(fh, Str(I) & ", ")
            Print(fh, VB6.Format(CabsFunc(TotalCurr(I)), "0.0000") & ", ")
            PrintLine(fh, VB6.Format(Cangle(TotalCurr(I)), "0.00"))
        Next I
        PrintLine(fh, " ")
        FileClose(fh)
        Shell("Notepad """ & fname & """", AppWinStyle.NormalFocus)
        Exit Sub
badfile:
        MsgBox("Error writing file: " & Err.Description)
    End Sub
End Module
