' Turns one drive's ratings into a DriveDataType record and passes it, with its voltage rating, to
' AddDriveSpec, and separately resets the per-voltage drive data and drive name arrays.
' AddDriveData2 copies its arguments into the record field by field. ReallocateDriveDataArrays
' sizes each array from a matching Max constant.
Partial Module DrvData

#Region "Drive Name Lists"
    ''' <summary>
    ''' Optional arguments let callers give only voltage, name, HP, power and capacitance; the rest
    ''' default to zero inductances, FREQ.HZ60, DriveType.NEC, POWERUNIT.HP and zero defLR and
    ''' defDCL.
    ''' </summary>
    Sub AddDriveData2(ByVal Vrating As Short, ByVal Nam As String, ByVal HPrating As Double, ByVal Pow As Double, ByVal Cap As Double, _
     Optional ByVal Luhy As Double = 0, Optional ByVal DCLuhy As Double = 0, Optional ByVal freq As FREQ = FREQ.HZ60, Optional ByVal type As DriveType = DriveType.NEC, _
     Optional ByVal unit As POWERUNIT = POWERUNIT.HP, Optional ByVal defLR As Double = 0, Optional ByVal defDCL As Double = 0)

        Dim sqlStr As String

        ' Fields are set straight onto temp with no New, so DriveDataType has to be a value type;
        ' otherwise the first assignment would fail on Nothing.
        Dim temp As DriveDataType

        temp.Name = Nam
        temp.HP = HPrating
        temp.Power = Pow
        temp.Cap_uf = Cap
        temp.L_uhy = Luhy
        temp.DCL_uhy = DCLuhy
        temp.Frequency = freq
        temp.type = type
        temp.PUnit = unit
        temp.defLR = defLR
        temp.defDCL = defDCL

        ' The voltage rating is passed alongside the record rather than stored in it, since
        ' DriveDataType has no voltage field set here.
        AddDriveSpec(Vrating, temp)

        sqlStr = "INSERT INTO [DriveData$] (Name, Vrating, HPrating, Power, Capacity, luhy, DCluhy, Frequency, Type, Unit) values ('" & Nam & "','" & CStr(Vrating) & "','" & _
        CStr(HPrating) & "','" & CStr(Pow) & "','" & _
        CStr(Cap) & "','" & _
        CStr(Luhy) & "','" & CStr(DCLuhy) & "','" & CStr(freq) & "','" & _
        CStr(type) & "','" & CStr(unit) & "')"

    End Sub

#End Region

    Private Sub ReallocateDriveDataArrays()

        ' ReDim without Preserve throws away earlier contents and leaves default values. The bound
        ' is the top index, so Max240Drives = 10 gives indexes 0 to 10, which is eleven slots.
        ReDim DriveData240(Max240Drives)
        ReDim DriveData380(Max380Drives)
        ReDim DriveData400(Max400Drives)
        ReDim DriveData415(Max415Drives)
        ReDim DriveData500(Max500Drives)
        ReDim DriveData525(Max525Drives)
        ReDim DriveData550(Max550Drives)
        ReDim DriveData660(Max660Drives)
        ReDim DriveData690(Max690Drives)

        ReDim DriveData208(Max208Drives)
        ReDim DriveData460(Max460Drives)
        ReDim DriveData575(Max575Drives)

        ReDim DriveData200(Max200Drives)
        ReDim DriveData230(Max230Drives)


        ReDim DriveNames575(Max575DriveNames)
        ReDim DriveNames460(Max460DriveNames)
        ReDim DriveNames400(Max460DriveNames)
        ReDim DriveNames230(Max230DriveNames)
        ReDim DriveNames200(Max200DriveNames)


        ReDim DriveNames240(Max240DriveNames)
        ReDim DriveNames380(Max380DriveNames)
        ReDim DriveNames400(Max400DriveNames)
        ReDim DriveNames415(Max415DriveNames)
        ReDim DriveNames500(Max500DriveNames)
        ReDim DriveNames525(Max525DriveNames)
        ReDim DriveNames550(Max550DriveNames)
        ReDim DriveNames660(Max660DriveNames)
        ReDim DriveNames690(Max690DriveNames)

        ReDim DriveNames208(Max208DriveNames)
        ReDim DriveNames460(Max460DriveNames)
        ReDim DriveNames575(Max575DriveNames)

        ReDim DriveNames200(Max200DriveNames)
        ReDim DriveNames230(Max230DriveNames)
        ReDim DriveNames230Hz50(Max230DriveNames)
        ReDim DriveNames200Hz50(Max200DriveNames)


    End Sub


End Module
