Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class DriveEntry
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Fills the parallel rating arrays with every row of the 50 Hz table for VoltRating whose Name
	''' equals Name_Renamed. The arrays are not resized here, so they must already have a slot for
	''' each matching row.
	''' </summary>
	Private Sub Init50HzDriveHpList(ByRef VoltRating As Single, ByRef Name_Renamed As String)
		
		Dim k, L As Short
		Dim SelStr As String

		' Starting at 0 means the first match lands in slot 0. If nothing matches, the count stays
		' 0 and the arrays keep whatever they held before.
		NumHPStrings = 0
		' k is a Short used as a flag. It is 0 until the first match, then -1, because True is
		' converted under Option Strict Off.
		k = CShort(False)

        '220v drives
        If VoltRating = 200 Then

			' The source tables are read from index 1, while the output arrays are filled from
			' index 0.
			For L = 1 To DrvData.Num200Hz50Drives
				SelStr = DrvData.DriveData200Hz50(L).Name
				If Name_Renamed = SelStr Then
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200Hz50().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData200Hz50(L).HP, "0.00")
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200Hz50().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DrivePower(NumHPStrings) = DrvData.DriveData200Hz50(L).Power
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200Hz50().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveCuf(NumHPStrings) = DrvData.DriveData200Hz50(L).Cap_uf
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200Hz50().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveLuhy(NumHPStrings) = DrvData.DriveData200Hz50(L).L_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200Hz50().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDCLuhy(NumHPStrings) = DrvData.DriveData200Hz50(L).DCL_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200Hz50().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefLR(NumHPStrings) = DrvData.DriveData200Hz50(L).defLR
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200Hz50().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'

					DriveDefDCL(NumHPStrings) = DrvData.DriveData200Hz50(L).defDCL
					' The count moves on only after all seven arrays have their value for this
					' slot.
					NumHPStrings = NumHPStrings + 1
					' Marks that a run of matching rows has started, so the next non-matching row
					' ends the scan.
					k = True
				ElseIf k Then 
					' The scan stops at the first non-matching row after a match. Rows of one
					' drive name must be contiguous in the table. For names A, B, B, C, B and name
					' B, rows 2 and 3 are taken, row 5 is never read, and NumHPStrings ends at 2.
					Exit Sub
				End If
			Next L

            '230v drives
        ElseIf VoltRating = 230 Then

            ' The 50 Hz 230 V list comes from DriveData230Hz50, a different table from the
            ' DriveData230 used for 230 V at 60 Hz.
            For L = 1 To DrvData.Num230Hz50Drives
                SelStr = DrvData.DriveData230Hz50(L).Name
                If Name_Renamed = SelStr Then
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData230Hz50(L).HP, "0.00")
                    DrivePower(NumHPStrings) = DrvData.DriveData230Hz50(L).Power
                    DriveCuf(NumHPStrings) = DrvData.DriveData230Hz50(L).Cap_uf
                    DriveLuhy(NumHPStrings) = DrvData.DriveData230Hz50(L).L_uhy
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData230Hz50(L).DCL_uhy
                    DriveDefLR(NumHPStrings) = DrvData.DriveData230Hz50(L).defLR
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData230Hz50(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then
                    Exit Sub
                End If
            Next L

            '240v drives
        ElseIf VoltRating = 240 Then

            ' The 50 Hz 240 V list reads DriveData240, which carries no Hz50 suffix in its name.
            For L = 1 To DrvData.Num240Drives
                SelStr = DrvData.DriveData240(L).Name
                If Name_Renamed = SelStr Then
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData240(L).HP, "0.00")
                    DrivePower(NumHPStrings) = DrvData.DriveData240(L).Power
                    DriveCuf(NumHPStrings) = DrvData.DriveData240(L).Cap_uf
                    DriveLuhy(NumHPStrings) = DrvData.DriveData240(L).L_uhy
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData240(L).DCL_uhy
                    DriveDefLR(NumHPStrings) = DrvData.DriveData240(L).defLR
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData240(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then
                    Exit Sub
                End If
            Next L

            '380v drives
        ElseIf VoltRating = 380 Then

            For L = 1 To DrvData.Num380Drives
                SelStr = DrvData.DriveData380(L).Name
                If Name_Renamed = SelStr Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData380().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData380(L).HP, "0.00")
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData380().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DrivePower(NumHPStrings) = DrvData.DriveData380(L).Power
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData380().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveCuf(NumHPStrings) = DrvData.DriveData380(L).Cap_uf
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData380().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveLuhy(NumHPStrings) = DrvData.DriveData380(L).L_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData380().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData380(L).DCL_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData380().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefLR(NumHPStrings) = DrvData.DriveData380(L).defLR
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData380().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData380(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then 
                    Exit Sub
                End If
            Next L

            '400v drives
        ElseIf VoltRating = 400 Then

            For L = 1 To DrvData.Num400Drives
                SelStr = DrvData.DriveData400(L).Name
                If Name_Renamed = SelStr Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData400().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData400(L).HP, "0.00")
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData400().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DrivePower(NumHPStrings) = DrvData.DriveData400(L).Power
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData400().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveCuf(NumHPStrings) = DrvData.DriveData400(L).Cap_uf
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData400().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveLuhy(NumHPStrings) = DrvData.DriveData400(L).L_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData400().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData400(L).DCL_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData400().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefLR(NumHPStrings) = DrvData.DriveData400(L).defLR
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData400().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData400(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then
                    Exit Sub
                End If
            Next L

            '415v drives
        ElseIf VoltRating = 415 Then

            For L = 1 To DrvData.Num415Drives
                SelStr = DrvData.DriveData415(L).Name
                If Name_Renamed = SelStr Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData415().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData415(L).HP, "0.00")
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData415().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DrivePower(NumHPStrings) = DrvData.DriveData415(L).Power
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData415().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveCuf(NumHPStrings) = DrvData.DriveData415(L).Cap_uf
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData415().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveLuhy(NumHPStrings) = DrvData.DriveData415(L).L_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData415().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData415(L).DCL_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData415().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefLR(NumHPStrings) = DrvData.DriveData415(L).defLR
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData415().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData415(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then 
                    Exit Sub
                End If
            Next L

            '500v drives
        ElseIf VoltRating = 500 Then

            For L = 1 To DrvData.Num500Drives
                SelStr = DrvData.DriveData500(L).Name
                If Name_Renamed = SelStr Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData500().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData500(L).HP, "0.00")
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData500().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DrivePower(NumHPStrings) = DrvData.DriveData500(L).Power
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData500().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveCuf(NumHPStrings) = DrvData.DriveData500(L).Cap_uf
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData500().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveLuhy(NumHPStrings) = DrvData.DriveData500(L).L_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData500().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData500(L).DCL_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData500().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefLR(NumHPStrings) = DrvData.DriveData500(L).defLR
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData500().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData500(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then 
                    Exit Sub
                End If
            Next L

            '525v drives
        ElseIf VoltRating = 525 Then

            For L = 1 To DrvData.Num525Drives
                SelStr = DrvData.DriveData525(L).Name
                If Name_Renamed = SelStr Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData525().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData525(L).HP, "0.00")
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData525().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DrivePower(NumHPStrings) = DrvData.DriveData525(L).Power
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData525().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveCuf(NumHPStrings) = DrvData.DriveData525(L).Cap_uf
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData525().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveLuhy(NumHPStrings) = DrvData.DriveData525(L).L_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData525().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData525(L).DCL_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData525().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefLR(NumHPStrings) = DrvData.DriveData525(L).defLR
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData525().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData525(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then 
                    Exit Sub
                End If
            Next L

            '550v drives
        ElseIf VoltRating = 550 Then

            For L = 1 To DrvData.Num550Drives
                SelStr = DrvData.DriveData550(L).Name
                If Name_Renamed = SelStr Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData550().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData550(L).HP, "0.00")
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData550().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DrivePower(NumHPStrings) = DrvData.DriveData550(L).Power
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData550().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveCuf(NumHPStrings) = DrvData.DriveData550(L).Cap_uf
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData550().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveLuhy(NumHPStrings) = DrvData.DriveData550(L).L_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData550().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData550(L).DCL_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData550().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefLR(NumHPStrings) = DrvData.DriveData550(L).defLR
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData550().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData550(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then 
                    Exit Sub
                End If
            Next L

            '660v drives
        ElseIf VoltRating = 660 Then

            For L = 1 To DrvData.Num660Drives
                SelStr = DrvData.DriveData660(L).Name
                If Name_Renamed = SelStr Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData660().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData660(L).HP, "0.00")
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData660().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DrivePower(NumHPStrings) = DrvData.DriveData660(L).Power
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData660().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveCuf(NumHPStrings) = DrvData.DriveData660(L).Cap_uf
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData660().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveLuhy(NumHPStrings) = DrvData.DriveData660(L).L_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData660().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDCLuhy(NumHPStrings) = DrvData.DriveData660(L).DCL_uhy
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData660().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefLR(NumHPStrings) = DrvData.DriveData660(L).defLR
                    'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData660().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    DriveDefDCL(NumHPStrings) = DrvData.DriveData660(L).defDCL
                    NumHPStrings = NumHPStrings + 1
                    k = True
                ElseIf k Then
                    Exit Sub
                End If
            Next L

			'690v drives
		Else
			' Any voltage not listed above falls through to the 690 V table. Because VoltRating is
			' ByRef, the caller's variable is also set to 690.
			VoltRating = 690
			
			' The same contiguous-run rule applies here: only the first block of rows with this
			' name is collected.
			For L = 1 To DrvData.Num690Drives
				SelStr = DrvData.DriveData690(L).Name
				If Name_Renamed = SelStr Then
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData690().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData690(L).HP, "0.00")
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData690().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DrivePower(NumHPStrings) = DrvData.DriveData690(L).Power
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData690().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveCuf(NumHPStrings) = DrvData.DriveData690(L).Cap_uf
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData690().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveLuhy(NumHPStrings) = DrvData.DriveData690(L).L_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData690().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDCLuhy(NumHPStrings) = DrvData.DriveData690(L).DCL_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData690().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefLR(NumHPStrings) = DrvData.DriveData690(L).defLR
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData690().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefDCL(NumHPStrings) = DrvData.DriveData690(L).defDCL
					NumHPStrings = NumHPStrings + 1
					k = True
				ElseIf k Then 
					Exit Sub
				End If
			Next L
		End If
	End Sub
	
	''' <summary>
	''' Fills the parallel rating arrays from the 60 Hz table for VoltRating, using the same rules
	''' as the 50 Hz version. Only rows named Name_Renamed are taken, only the first contiguous run
	''' is kept, and slots start at 0.
	''' </summary>
	Private Sub Init60HzDriveHpList(ByRef VoltRating As Single, ByRef Name_Renamed As String)
		
		Dim k, L As Short
		Dim SelStr As String
        'UPGRADE_WARNING: Couldn't resolve default property of object VoltRating. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        System.Diagnostics.Debug.WriteLine("VoltRating = " & VoltRating)

        ' Resetting the count before the voltage branch means a voltage with no matching rows
        ' leaves NumHPStrings at 0.
        NumHPStrings = 0
		' k becomes nonzero after the first match. The ElseIf k tests below rely on that to end
		' the scan.
		k = CShort(False)
		
		'200v drives
		If VoltRating = 200 Then
			
			' 200 V at 60 Hz reads DriveData200, not the DriveData200Hz50 table used at 50 Hz.
			For L = 1 To DrvData.Num200Drives
				SelStr = DrvData.DriveData200(L).Name
				If Name_Renamed = SelStr Then
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData200(L).HP, "0.00")
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DrivePower(NumHPStrings) = DrvData.DriveData200(L).Power
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveCuf(NumHPStrings) = DrvData.DriveData200(L).Cap_uf
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveLuhy(NumHPStrings) = DrvData.DriveData200(L).L_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDCLuhy(NumHPStrings) = DrvData.DriveData200(L).DCL_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefLR(NumHPStrings) = DrvData.DriveData200(L).defLR
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData200().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefDCL(NumHPStrings) = DrvData.DriveData200(L).defDCL
					NumHPStrings = NumHPStrings + 1
					k = True
				ElseIf k Then 
					' Leaving here skips the debug trace at the end of the method. It is printed
					' only when the table runs out or no row matched.
					Exit Sub
				End If
			Next L
			
			'208v drives
		ElseIf VoltRating = 208 Then
			
			For L = 1 To DrvData.Num208Drives
				SelStr = DrvData.DriveData208(L).Name
				If Name_Renamed = SelStr Then
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData208().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData208(L).HP, "0.00")
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData208().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DrivePower(NumHPStrings) = DrvData.DriveData208(L).Power
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData208().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveCuf(NumHPStrings) = DrvData.DriveData208(L).Cap_uf
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData208().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveLuhy(NumHPStrings) = DrvData.DriveData208(L).L_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData208().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDCLuhy(NumHPStrings) = DrvData.DriveData208(L).DCL_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData208().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefLR(NumHPStrings) = DrvData.DriveData208(L).defLR
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData208().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefDCL(NumHPStrings) = DrvData.DriveData208(L).defDCL
					NumHPStrings = NumHPStrings + 1
					k = True
				ElseIf k Then 
					' The first non-matching row after a match ends the scan, so later rows with
					' the same name are ignored.
					Exit Sub
				End If
			Next L
			
			'230v drives
		ElseIf VoltRating = 230 Then
			
			For L = 1 To DrvData.Num230Drives
				SelStr = DrvData.DriveData230(L).Name
				If Name_Renamed = SelStr Then
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData230().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData230(L).HP, "0.00")
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData230().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DrivePower(NumHPStrings) = DrvData.DriveData230(L).Power
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData230().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveCuf(NumHPStrings) = DrvData.DriveData230(L).Cap_uf
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData230().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveLuhy(NumHPStrings) = DrvData.DriveData230(L).L_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData230().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDCLuhy(NumHPStrings) = DrvData.DriveData230(L).DCL_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData230().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefLR(NumHPStrings) = DrvData.DriveData230(L).defLR
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData230().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefDCL(NumHPStrings) = DrvData.DriveData230(L).defDCL
					NumHPStrings = NumHPStrings + 1
					k = True
				ElseIf k Then 
					Exit Sub
				End If
			Next L
			
			'460v drives
		ElseIf VoltRating = 460 Then
			
			For L = 1 To DrvData.Num460Drives
				SelStr = DrvData.DriveData460(L).Name
				If Name_Renamed = SelStr Then
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData460().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData460(L).HP, "0.00")
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData460().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DrivePower(NumHPStrings) = DrvData.DriveData460(L).Power
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData460().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveCuf(NumHPStrings) = DrvData.DriveData460(L).Cap_uf
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData460().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveLuhy(NumHPStrings) = DrvData.DriveData460(L).L_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData460().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDCLuhy(NumHPStrings) = DrvData.DriveData460(L).DCL_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData460().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefLR(NumHPStrings) = DrvData.DriveData460(L).defLR
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData460().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefDCL(NumHPStrings) = DrvData.DriveData460(L).defDCL
					NumHPStrings = NumHPStrings + 1
					k = True
				ElseIf k Then 
					Exit Sub
				End If
			Next L
			
			'575v drives
		Else
			' Every voltage other than 200, 208, 230 and 460 uses the 575 V table. Because
			' VoltRating is ByRef, the caller's variable is overwritten with 575.
			VoltRating = 575
			
			' Exact equality on a Single is used above. Values such as 200 or 460 compare exactly,
			' but something like 459.9 falls through to 575.
			For L = 1 To DrvData.Num575Drives
				SelStr = DrvData.DriveData575(L).Name
				If Name_Renamed = SelStr Then
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData575().HP. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveHPStrings(NumHPStrings) = VB6.Format(DrvData.DriveData575(L).HP, "0.00")
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData575().Power. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DrivePower(NumHPStrings) = DrvData.DriveData575(L).Power
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData575().Cap_uf. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveCuf(NumHPStrings) = DrvData.DriveData575(L).Cap_uf
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData575().L_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveLuhy(NumHPStrings) = DrvData.DriveData575(L).L_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData575().DCL_uhy. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDCLuhy(NumHPStrings) = DrvData.DriveData575(L).DCL_uhy
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData575().defLR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefLR(NumHPStrings) = DrvData.DriveData575(L).defLR
					'UPGRADE_WARNING: Couldn't resolve default property of object DrvData.DriveData575().defDCL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					DriveDefDCL(NumHPStrings) = DrvData.DriveData575(L).defDCL
					NumHPStrings = NumHPStrings + 1
					k = True
				ElseIf k Then 
					Exit Sub
				End If
			Next L
		End If
		
		' Debug.WriteLine is compiled only when DEBUG is defined, so release builds print nothing
		' here.
		System.Diagnostics.Debug.WriteLine("Init60HzDriveHpList.NumHPStrings = " & NumHPStrings)
		
	End Sub
	'UPGRADE_NOTE: Name was upgraded from Name to Name_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub InitDriveHpList(ByRef VoltRating As Single, ByRef Name_Renamed As String)
        ' Only a frequency of exactly 50 selects the 50 Hz tables. Any other value, including 0,
        ' uses the 60 Hz tables.
        Select Case [GLOBAL].HarmFreq
            Case 50
                ' The global motor voltage and drive type are passed ByRef. A voltage with no
                ' table of its own is written back to [GLOBAL].HarmMotorVolt as 690 here, or as
                ' 575 on the 60 Hz path.
                Init50HzDriveHpList([GLOBAL].HarmMotorVolt, [GLOBAL].HarmDriveSpec.DriveType)
            Case Else
                Init60HzDriveHpList([GLOBAL].HarmMotorVolt, [GLOBAL].HarmDriveSpec.DriveType)
        End Select
    End Sub
	
	''' <summary>
	''' Returns the position of DriveType in DriveTypeStrings.
	''' </summary>
	Private Function GetDriveTypeIndex(ByRef DriveType As String) As Short
		
		Dim i As Short
		
		' 0 is both the result for the first entry and the result when nothing matches. Callers
		' cannot tell the two apart, and with NumDriveType at 0 the answer is always 0.
		GetDriveTypeIndex = 0
		
		System.Diagnostics.Debug.WriteLine("GetDriveTypeIndex, DriveType= " & DriveType & " = ")
		
		For i = 0 To NumDriveType - 1
			' Only the argument is trimmed. A stored entry with leading or trailing spaces never
			' matches.
			If Trim(DriveType) = DriveTypeStrings(i) Then
				GetDriveTypeIndex = i
				' Stopping at the first hit means a duplicate entry always resolves to its lowest
				' index.
				Exit For
			End If
		Next i
		
	End Function
	
	Private Sub DriveEntry_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Clears the init flag before any control events run. False is stored in the Short as 0.
		bInInit = False
		ToolTip1.Active = True
	End Sub
End Class
