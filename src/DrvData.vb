' Keeps the drive specifications in memory, with one array for each pairing of supply frequency
' and rated voltage, plus a list of the distinct drive names for each pairing. AddDriveData builds
' a record and passes it to AddDriveSpec. AddDriveSpec first registers the name through
' AddName60Hz or AddName50Hz, which use FindName to skip names already listed. It then reserves a
' slot through AddDrive60Hz or AddDrive50Hz and writes the record at the count that was just
' raised. All arrays, counts and capacities are public module-level state that other code reads. A
' Jet OLE DB connection and command are also held, aimed at a workbook beside the executable.
Imports System.Data.OleDb

Partial Module DrvData

    ''' <summary>
    ''' The Jet OLE DB provider opens DriveData.xls in the application's startup folder as an Excel
    ''' 8.0 workbook, so the path depends on where the executable runs from.
    ''' </summary>
    Private ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & Application.StartupPath & "\DriveData.xls;" & "Extended Properties=Excel 8.0"
    ''' <summary>
    ''' Built once when the module is first touched, from the string above; constructing an
    ''' OleDbConnection does not open it.
    ''' </summary>
    Private Conn As OleDbConnection = New OleDbConnection(ConnectionString)
    Private Comm As OleDbCommand = New OleDbCommand()

    'make all arrays of drives, added to by CMDRDrive button
    Public DriveData200Hz50() As DriveDataType
    ''' <summary>
    ''' Every data array is filled from index 1 upward, and index 0 is never written. AddDrive60Hz
    ''' and AddDrive50Hz raise the matching count before AddDriveSpec stores at that count. Ratings
    ''' 240 to 690 V are reached only on the 50 Hz path.
    ''' </summary>
    Public DriveData230Hz50() As DriveDataType
    Public DriveData240() As DriveDataType
    Public DriveData380() As DriveDataType
    Public DriveData400() As DriveDataType
    Public DriveData415() As DriveDataType
    Public DriveData500() As DriveDataType
    Public DriveData525() As DriveDataType
    Public DriveData550() As DriveDataType
    Public DriveData660() As DriveDataType
    Public DriveData690() As DriveDataType

    ''' <summary>
    ''' The unsuffixed 200 and 230 arrays hold 60 Hz drives only, and so do 208, 460 and 575. The 50
    ''' Hz drives at 200 and 230 V go to the Hz50 arrays instead.
    ''' </summary>
    Public DriveData208() As DriveDataType
    Public DriveData460() As DriveDataType
    Public DriveData575() As DriveDataType
    Public DriveData200() As DriveDataType
    Public DriveData230() As DriveDataType


    'arrays of names for regular drives betweeen 200 and 690V
    Public DriveNames690() As String
    ''' <summary>
    ''' Each list holds distinct names from index 1 upward, compared without regard to case. One
    ''' name can therefore stand for several records in the matching data array.
    ''' </summary>
    Public DriveNames660() As String
    Public DriveNames575() As String
    Public DriveNames550() As String
    Public DriveNames525() As String
    Public DriveNames500() As String
    Public DriveNames460() As String
    Public DriveNames415() As String
    Public DriveNames400() As String
    Public DriveNames380() As String
    Public DriveNames240() As String
    Public DriveNames230() As String
    Public DriveNames208() As String
    Public DriveNames200() As String
    Public DriveNames230Hz50() As String
    Public DriveNames200Hz50() As String

    'Counts of number of drives with particular Vrating for each
    'frequency. Used in CMDRDrive, by FillDrvN and GetDrive.  
    ' Make sure the value matches the size of the array.
    Public Num690Drives As Short
    ''' <summary>
    ''' Each count is both the number of stored drives and the highest filled index of its data
    ''' array. It rises on every add, even when the name is a repeat.
    ''' </summary>
    Public Num660Drives As Short
    Public Num575Drives As Short
    Public Num550Drives As Short
    Public Num525Drives As Short
    Public Num500Drives As Short
    Public Num460Drives As Short
    Public Num415Drives As Short
    Public Num400Drives As Short
    Public Num380Drives As Short
    Public Num240Drives As Short
    Public Num230Drives As Short
    Public Num208Drives As Short
    Public Num200Drives As Short
    Public Num230Hz50Drives As Short
    Public Num200Hz50Drives As Short

    'MAX numbers that drives names and types can be before the array 
    'reallocates in a loop.
    Public Max200Hz50Drives As Short
    ''' <summary>
    ''' Each value is the upper bound last given to ReDim Preserve, so the data array has Max+1
    ''' slots. It grows in steps of 20 once the count passes it.
    ''' </summary>
    Public Max230Hz50Drives As Short
    Public Max200Drives As Short
    Public Max208Drives As Short
    Public Max230Drives As Short
    Public Max240Drives As Short
    Public Max380Drives As Short
    Public Max400Drives As Short
    Public Max415Drives As Short
    Public Max460Drives As Short
    Public Max500Drives As Short
    Public Max525Drives As Short
    Public Max550Drives As Short
    Public Max575Drives As Short
    Public Max660Drives As Short
    Public Max690Drives As Short

    'number of drives with a particular name
    Public Num200Hz50DriveNames As Short
    ''' <summary>
    ''' These rise only when FindName reports no match, so they count distinct names and are also
    ''' the last filled index of each names array.
    ''' </summary>
    Public Num230Hz50DriveNames As Short
    Public Num200DriveNames As Short
    Public Num208DriveNames As Short
    Public Num230DriveNames As Short
    Public Num240DriveNames As Short
    Public Num380DriveNames As Short
    Public Num400DriveNames As Short
    Public Num415DriveNames As Short
    Public Num460DriveNames As Short
    Public Num500DriveNames As Short
    Public Num525DriveNames As Short
    Public Num550DriveNames As Short
    Public Num575DriveNames As Short
    Public Num660DriveNames As Short
    Public Num690DriveNames As Short

    'MAX drives with the same name before the arrays of names 
    'MAXI something DriveNames are resized
    Public Max200Hz50DriveNames As Short
    ''' <summary>
    ''' These are upper bounds for the names arrays and grow in steps of 5, which is smaller than
    ''' the step of 20 used for the data arrays.
    ''' </summary>
    Public Max230Hz50DriveNames As Short
    Public Max200DriveNames As Short
    Public Max208DriveNames As Short
    Public Max230DriveNames As Short
    Public Max240DriveNames As Short
    Public Max380DriveNames As Short
    Public Max400DriveNames As Short
    Public Max415DriveNames As Short
    Public Max460DriveNames As Short
    Public Max500DriveNames As Short
    Public Max525DriveNames As Short
    Public Max550DriveNames As Short
    Public Max575DriveNames As Short
    Public Max660DriveNames As Short
    Public Max690DriveNames As Short


    'check a drive name is uniqu For the appropriate V rating And frequency
    'If it is Not, return it's location In the appropriate DriveNames array. If it is
    'return 0.

    Private Function FindName(ByRef Names() As String, ByRef Count As Short, ByRef Name As String) As Long
        Dim i As Short

        ' The loop stops at Count rather than UBound, so the spare slots left after each resize
        ' are never compared.
        For i = LBound(Names) To Count
            If UCase(Names(i)) = UCase(Name) Then
                Return i
            End If
        Next

        ' Zero doubles as the "not found" signal because the add routines never store a name at
        ' index 0.
        Return 0

    End Function

    'add name to drive names list for DriveType = 60Hz.
    Private Sub AddName60Hz(ByRef Vrating As Short, ByRef Name As String)
        Dim Count As Short

        Select Case Vrating
            Case 200
                Count = FindName(DriveNames200, Num200DriveNames, Name)
                ' Count here holds the index returned by FindName, not a tally; zero means the
                ' name is not yet in the list.
                If Count = 0 Then 'it is a unique name
                    Num200DriveNames = Num200DriveNames + 1
                    ' The count is raised before the capacity check so the new name lands at the
                    ' next free index. For example, with 5 names and Max at 5, the count becomes
                    ' 6, Max becomes 10, the array is resized to 0..10 and the name goes into slot
                    ' 6.
                    If Num200DriveNames > Max200DriveNames Then
                        Max200DriveNames = Max200DriveNames + 5
                        ' Preserve keeps the names already stored; without it, every earlier entry
                        ' would be cleared on each resize.
                        ReDim Preserve DriveNames200(Max200DriveNames)
                    End If
                    DriveNames200(Num200DriveNames) = Name
                End If
            Case 208
                Count = FindName(DriveNames208, Num208DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num208DriveNames = Num208DriveNames + 1
                    If Num208DriveNames > Max208DriveNames Then
                        Max208DriveNames = Max208DriveNames + 5
                        ReDim Preserve DriveNames208(Max208DriveNames)
                    End If
                    DriveNames208(Num208DriveNames) = Name
                End If
            Case 230
                Count = FindName(DriveNames230, Num230DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num230DriveNames = Num230DriveNames + 1
                    If Num230DriveNames > Max230DriveNames Then
                        Max230DriveNames = Max230DriveNames + 5
                        ReDim Preserve DriveNames230(Max230DriveNames)
                    End If
                    DriveNames230(Num230DriveNames) = Name
                End If
            Case 460
                Count = FindName(DriveNames460, Num460DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num460DriveNames = Num460DriveNames + 1
                    If Num460DriveNames > Max460DriveNames Then
                        Max460DriveNames = Max460DriveNames + 5
                        ReDim Preserve DriveNames460(Max460DriveNames)
                    End If
                    DriveNames460(Num460DriveNames) = Name
                End If

            Case 575
                Count = FindName(DriveNames575, Num575DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num575DriveNames = Num575DriveNames + 1
                    If Num575DriveNames > Max575DriveNames Then
                        Max575DriveNames = Max575DriveNames + 5
                        ReDim Preserve DriveNames575(Max575DriveNames)
                    End If
                    DriveNames575(Num575DriveNames) = Name
                End If

        End Select
    End Sub

    'add name to drive names list for DriveType = 50Hz.
    Private Sub AddName50Hz(ByRef Vrating As Short, ByRef Name As String)
        Dim Count As Short

        Select Case Vrating
            Case 200
                Count = FindName(DriveNames200Hz50, Num200Hz50DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num200Hz50DriveNames = Num200Hz50DriveNames + 1
                    If Num200Hz50DriveNames > Max200Hz50DriveNames Then
                        Max200Hz50DriveNames = Max200Hz50DriveNames + 5
                        ReDim Preserve DriveNames200Hz50(Max200Hz50DriveNames)
                    End If
                    DriveNames200Hz50(Num200Hz50DriveNames) = Name
                End If
            Case 230
                Count = FindName(DriveNames230Hz50, Num230Hz50DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num230Hz50DriveNames = Num230Hz50DriveNames + 1
                    If Num230Hz50DriveNames > Max230Hz50DriveNames Then
                        Max230Hz50DriveNames = Max230Hz50DriveNames + 5
                        ReDim Preserve DriveNames230Hz50(Max230Hz50DriveNames)
                    End If
                    DriveNames230Hz50(Num230Hz50DriveNames) = Name
                End If
            Case 240
                ' From 240 V upward the unsuffixed lists are used, and only this routine fills
                ' them.
                Count = FindName(DriveNames240, Num240DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num240DriveNames = Num240DriveNames + 1
                    If Num240DriveNames > Max240DriveNames Then
                        Max240DriveNames = Max240DriveNames + 5
                        ReDim Preserve DriveNames240(Max240DriveNames)
                    End If
                    DriveNames240(Num240DriveNames) = Name
                End If
            Case 380
                Count = FindName(DriveNames380, Num380DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num380DriveNames = Num380DriveNames + 1
                    If Num380DriveNames > Max380DriveNames Then
                        Max380DriveNames = Max380DriveNames + 5
                        ReDim Preserve DriveNames380(Max380DriveNames)
                    End If
                    DriveNames380(Num380DriveNames) = Name
                End If
            Case 400
                Count = FindName(DriveNames400, Num400DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num400DriveNames = Num400DriveNames + 1
                    If Num400DriveNames > Max400DriveNames Then
                        Max400DriveNames = Max400DriveNames + 5
                        ReDim Preserve DriveNames400(Max400DriveNames)
                    End If
                    DriveNames400(Num400DriveNames) = Name
                End If
            Case 415
                Count = FindName(DriveNames415, Num415DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num415DriveNames = Num415DriveNames + 1
                    If Num415DriveNames > Max415DriveNames Then
                        Max415DriveNames = Max415DriveNames + 5
                        ReDim Preserve DriveNames415(Max415DriveNames)
                    End If
                    DriveNames415(Num415DriveNames) = Name
                End If
            Case 500
                Count = FindName(DriveNames500, Num500DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num500DriveNames = Num500DriveNames + 1
                    If Num500DriveNames > Max500DriveNames Then
                        Max500DriveNames = Max500DriveNames + 5
                        ReDim Preserve DriveNames500(Max500DriveNames)
                    End If
                    DriveNames500(Num500DriveNames) = Name
                End If
            Case 525
                Count = FindName(DriveNames525, Num525DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num525DriveNames = Num525DriveNames + 1
                    If Num525DriveNames > Max525DriveNames Then
                        Max525DriveNames = Max525DriveNames + 5
                        ReDim Preserve DriveNames525(Max525DriveNames)
                    End If
                    DriveNames525(Num525DriveNames) = Name
                End If
            Case 550
                Count = FindName(DriveNames550, Num550DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num550DriveNames = Num550DriveNames + 1
                    If Num550DriveNames > Max550DriveNames Then
                        Max550DriveNames = Max550DriveNames + 5
                        ReDim Preserve DriveNames550(Max550DriveNames)
                    End If
                    DriveNames550(Num550DriveNames) = Name
                End If
            Case 660
                Count = FindName(DriveNames660, Num660DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num660DriveNames = Num660DriveNames + 1
                    If Num660DriveNames > Max660DriveNames Then
                        Max660DriveNames = Max660DriveNames + 5
                        ReDim Preserve DriveNames660(Max660DriveNames)
                    End If
                    DriveNames660(Num660DriveNames) = Name
                End If
            Case 690
                Count = FindName(DriveNames690, Num690DriveNames, Name)
                If Count = 0 Then 'it is a unique name
                    Num690DriveNames = Num690DriveNames + 1
                    If Num690DriveNames > Max690DriveNames Then
                        Max690DriveNames = Max690DriveNames + 5
                        ReDim Preserve DriveNames690(Max690DriveNames)
                    End If
                    DriveNames690(Num690DriveNames) = Name
                End If
        End Select
    End Sub

    'add drive to list of drives for given frequency with given Vrating. Drives
    'are stored in order of HP rating (increasing).

    Private Sub AddDrive60Hz(ByRef Vrating As Short)

        Select Case Vrating
            Case 200
                Num200Drives = Num200Drives + 1
                ' For example, with Max at 0 the first drive makes the count 1, Max becomes 20 and
                ' the array spans 0..20. That leaves room for 19 more drives before the next
                ' resize.
                If Num200Drives > Max200Drives Then
                    Max200Drives = Max200Drives + 20
                    ReDim Preserve DriveData200(Max200Drives)
                End If
            Case 208
                Num208Drives = Num208Drives + 1
                If Num208Drives > Max208Drives Then
                    Max208Drives = Max208Drives + 20
                    ReDim Preserve DriveData208(Max208Drives)
                End If
            Case 230
                Num230Drives = Num230Drives + 1
                If Num230Drives > Max230Drives Then
                    Max230Drives = Max230Drives + 20
                    ReDim Preserve DriveData230(Max230Drives)
                End If
            Case 460
                Num460Drives = Num460Drives + 1
                If Num460Drives > Max460Drives Then
                    Max460Drives = Max460Drives + 20
                    ReDim Preserve DriveData460(Max460Drives)
                End If
            Case 575
                Num575Drives = Num575Drives + 1
                If Num575Drives > Max575Drives Then
                    Max575Drives = Max575Drives + 20
                    ReDim Preserve DriveData575(Max575Drives)
                End If
        End Select

    End Sub

    'add drive to list of drives for given frequency with given Vrating. Drives
    'are stored in order of HP rating (increasing).

    Private Sub AddDrive50Hz(ByRef Vrating As Short)

        Select Case Vrating
            Case 200
                Num200Hz50Drives = Num200Hz50Drives + 1
                If Num200Hz50Drives > Max200Hz50Drives Then
                    Max200Hz50Drives = Max200Hz50Drives + 20
                    ReDim Preserve DriveData200Hz50(Max200Hz50Drives)
                End If
            Case 230
                Num230Hz50Drives = Num230Hz50Drives + 1
                If Num230Hz50Drives > Max230Hz50Drives Then
                    Max230Hz50Drives = Max230Hz50Drives + 20
                    ReDim Preserve DriveData230Hz50(Max230Hz50Drives)
                End If
            Case 240
                Num240Drives = Num240Drives + 1
                If Num240Drives > Max240Drives Then
                    Max240Drives = Max240Drives + 20
                    ReDim Preserve DriveData240(Max240Drives)
                End If
            Case 380
                Num380Drives = Num380Drives + 1
                If Num380Drives > Max380Drives Then
                    Max380Drives = Max380Drives + 20
                    ReDim Preserve DriveData380(Max380Drives)
                End If
            Case 400
                Num400Drives = Num400Drives + 1
                If Num400Drives > Max400Drives Then
                    Max400Drives = Max400Drives + 20
                    ReDim Preserve DriveData400(Max400Drives)
                End If
            Case 415
                Num415Drives = Num415Drives + 1
                If Num415Drives > Max415Drives Then
                    Max415Drives = Max415Drives + 20
                    ReDim Preserve DriveData415(Max415Drives)
                End If
            Case 500
                Num500Drives = Num500Drives + 1
                If Num500Drives > Max500Drives Then
                    Max500Drives = Max500Drives + 20
                    ReDim Preserve DriveData500(Max500Drives)
                End If
            Case 525
                Num525Drives = Num525Drives + 1
                If Num525Drives > Max525Drives Then
                    Max525Drives = Max525Drives + 20
                    ReDim Preserve DriveData525(Max525Drives)
                End If
            Case 550
                Num550Drives = Num550Drives + 1
                If Num550Drives > Max550Drives Then
                    Max550Drives = Max550Drives + 20
                    ReDim Preserve DriveData550(Max550Drives)
                End If
            Case 660
                Num660Drives = Num660Drives + 1
                If Num660Drives > Max660Drives Then
                    Max660Drives = Max660Drives + 20
                    ReDim Preserve DriveData660(Max660Drives)
                End If
            Case 690
                Num690Drives = Num690Drives + 1
                If Num690Drives > Max690Drives Then
                    Max690Drives = Max690Drives + 20
                    ReDim Preserve DriveData690(Max690Drives)
                End If
        End Select

    End Sub

    'add drivespec as illustrated
    '1) the name is added to the name list for the appropriate frequency
    ' and Vrated.
    '2) the spec is added in order of hp ratings for the appropriate freq and Vrated.

    Private Sub AddDriveSpec(ByVal Vrating As Short, ByRef DriveSpec As DriveDataType)

        ' Any frequency other than HZ60 takes the 50 Hz branch, so an unexpected value is treated
        ' as 50 Hz.
        If DriveSpec.Frequency = FREQ.HZ60 Then
            AddName60Hz(Vrating, DriveSpec.Name)
            AddDrive60Hz(Vrating)

        Else 'if Frequency = FRQ_50HZ
            AddName50Hz(Vrating, DriveSpec.Name)
            AddDrive50Hz(Vrating)
        End If

        'add the drive data
        If DriveSpec.Frequency = FREQ.HZ60 Then
            ' Each index is read after the count was raised, so it points at the slot just
            ' reserved. A rating with no array for this frequency matches no case, and the spec is
            ' dropped without any error.
            Select Case Vrating
                Case 200
                    DriveData200(Num200Drives) = DriveSpec
                Case 208
                    DriveData208(Num208Drives) = DriveSpec
                Case 230
                    DriveData230(Num230Drives) = DriveSpec
                Case 460
                    DriveData460(Num460Drives) = DriveSpec
                Case 575
                    DriveData575(Num575Drives) = DriveSpec
            End Select
        Else ' if Frequency = FRQ_50HZ
            ' The cases match those in AddDrive50Hz one for one, so every count raised there has a
            ' store here.
            Select Case Vrating
                Case 200
                    DriveData200Hz50(Num200Hz50Drives) = DriveSpec
                Case 230
                    DriveData230Hz50(Num230Hz50Drives) = DriveSpec
                Case 240
                    DriveData240(Num240Drives) = DriveSpec
                Case 380
                    DriveData380(Num380Drives) = DriveSpec
                Case 400
                    DriveData400(Num400Drives) = DriveSpec
                Case 415
                    DriveData415(Num415Drives) = DriveSpec
                Case 500
                    DriveData500(Num500Drives) = DriveSpec
                Case 525
                    DriveData525(Num525Drives) = DriveSpec
                Case 550
                    DriveData550(Num550Drives) = DriveSpec
                Case 660
                    DriveData660(Num660Drives) = DriveSpec
                Case 690
                    DriveData690(Num690Drives) = DriveSpec
            End Select
        End If
    End Sub


    Public Sub AddDriveData(ByVal Vrating As Short, ByVal Nam As String, ByVal HPrating As Double, ByVal Pow As Double, ByVal Cap As Double, Optional ByVal freq As FREQ = FREQ.HZ60, Optional ByVal type As DriveType = DriveType.NEC, Optional ByVal unit As POWERUNIT = POWERUNIT.HP, Optional ByVal defLR As Double = 0, Optional ByVal defDCL As Double = 0)

        Dim drive As DriveDataType
        Dim sqlstr As String

        drive.Name = Nam
        drive.HP = HPrating
        drive.Power = Pow
        drive.Cap_uf = Cap
        ' Both inductance fields always start at 0 here; only the defaults defLR and defDCL come
        ' from the caller.
        drive.L_uhy = 0
        drive.DCL_uhy = 0
        drive.Frequency = freq
        drive.type = type
        drive.PUnit = unit
        drive.defLR = defLR
        drive.defDCL = defDCL
        ' Vrating decides which arrays receive the record, and the drive's own frequency decides
        ' between the 60 Hz and 50 Hz sets.
        AddDriveSpec(Vrating, drive)
        sqlstr = "INSERT INTO [DriveData$] (Name, Vrating, HPrating, Power, Capacity, Frequency, Type, Unit) values ('" & Nam & "','" & Vrating & "','" & HPrating & "','" & Pow & "','" & Cap & "','" & freq & "','" & type & "','" & unit & "')"
    End Sub
End Module
