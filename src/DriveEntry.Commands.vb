Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports System.Diagnostics

Partial Friend Class DriveEntry
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code"
	Public WithEvents RB_DeltaDelta As System.Windows.Forms.RadioButton
	Public WithEvents RB_wyeDelta As System.Windows.Forms.RadioButton
	Public WithEvents CB_Attenuate As System.Windows.Forms.ComboBox
#End Region
	'----------------------------------------------------------------------
	'   Following 4 arrays are storing drive information for each drive
	'   and their values are pre-loaded
	'----------------------------------------------------------------------

	Private Sub InitDriveTypeList(ByRef VoltLev As Single)

		Debug.WriteLine("InitDriveTypeList")
		If HarmFreq = 50 Then
		Else
		End If

		' Voltages fall into bands: below 230 from 200 up, 230 to under 360, 360 to under 460, and
		' 460 to under 500. Anything else, including below 200, gets the 575 list, e.g. 480 gets
		' the 460 list. DriveTypeStrings must hold NumDriveType entries. The source lists start at
		' index 1.
		If VoltLev >= 200 And VoltLev < 230 Then
			NumDriveType = Num200DriveNames
			For j As Short = 0 To NumDriveType - 1
				DriveTypeStrings(j) = DriveNames200(j + 1)
			Next j
		ElseIf VoltLev >= 230 And VoltLev < 360 Then
			NumDriveType = Num230DriveNames
			For j As Short = 0 To NumDriveType - 1
				DriveTypeStrings(j) = DriveNames230(j + 1)
			Next
		ElseIf VoltLev >= 360 And VoltLev < 460 Then
			NumDriveType = Num400DriveNames
			For j As Short = 0 To NumDriveType - 1
				DriveTypeStrings(j) = DriveNames400(j + 1)
			Next
		ElseIf VoltLev >= 460 And VoltLev < 500 Then
			NumDriveType = Num460DriveNames
			For j As Short = 0 To NumDriveType - 1
				DriveTypeStrings(j) = DriveNames460(j + 1)
			Next
		Else
			NumDriveType = Num575DriveNames
			For j As Short = 0 To NumDriveType - 1
				DriveTypeStrings(j) = DriveNames575(j + 1)
			Next
		End If

	End Sub


	Public Sub MI_About_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_About.Click
		AboutForm.DefInstance.ShowDialog()
	End Sub

	Public Sub MI_About_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_About.Popup
		' Opening the menu shows the About dialog straight away.
		MI_About_Click(eventSender, eventArgs)
	End Sub


	Private Sub MI_Close_Click()
		'----------------------------------------------------------------------------------
		'   Closes Dialog and sets parameters - 
		'----------------------------------------------------------------------------------
		
		HarmDriveIsValid = -1
		' This saves only type, HP, brake and the cable fields. The cable length is stored as
		' entered, with no meters-to-feet scaling.
		Me.Hide()
		[GLOBAL].HarmDriveSpec.DriveType = Support.GetItemString(CB_Type, CB_Type.SelectedIndex)
		[GLOBAL].HarmDriveSpec.DriveHP = VB.Val(Support.GetItemString(CB_HP, CB_HP.SelectedIndex))
		[GLOBAL].HarmDriveSpec.DriveBrake = VB.Val(E_BrakeHP.Text)
		'------------------------------------------------------------------------------------
		' These are the start end end of motor cable size screen, Donot break the line, The line must be
		'  section as indicated by the start and end lines
		'------------------------------------------------------------------------------------
		[GLOBAL].HarmDriveSpec.DriveCable.Length = VB.Val(E_CABLENGTH.Text)
		'------------------------------------------------------------------------------------
		'  end of motor cable size screen
		'------------------------------------------------------------------------------------

		'   cable is always single Phase
		[GLOBAL].HarmDriveSpec.DriveCable.Phases = 1
		If True Then
			[GLOBAL].HarmDriveSpec.DriveCable.Type = 0
		Else
			[GLOBAL].HarmDriveSpec.DriveCable.Type = 1
		End If
		'   Three are 11 cable configurations in table
		If True Then
			[GLOBAL].HarmDriveSpec.DriveCable.Conduit = 0
		Else
			[GLOBAL].HarmDriveSpec.DriveCable.Conduit = 1
		End If

	End Sub


	'UPGRADE_INFO (#1902): MS help properties are not supported. Property My.Application.HelpFile should be changed to use the System.Windows.Forms.Help class or Help Provider component.
	'UPGRADE_INFO (#1902): Form Help properties are not supported. HelpFile should be changed to use the System.Windows.Forms.Help class or Help Provider component.
	'UPGRADE_INFO (#1902): Form.HelpContextID property is not supported. HelpContextID should be changed to use the System.Windows.Forms.Help class or Help Provider component.
	'UPGRADE_WARNING (#1785): System.Windows.Forms.Menu.Popup event does not have an equivalent in the new object model, a new event may need to be used. More Information: ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="BA9911D5-B0B9-4F43-937F-8F714B18599E"'
	Public Sub MI_CONTENTS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Contents.Click
		Dim helpstr As String
		'UPGRADE_WARNING (#2061): Despite it not being reported by the upgrade wizard, the System.Windows.Forms.Help.ShowHelp Method may not work as expected because WinHelp was only ever supported on 32bit Windows in Windows 7 and earlier, and as a result has been removed in Windows 8 and 8.1 entirely. More Information: ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="705990FD-09E3-4504-B512-87DBF6A6DF15"'
		helpstr = "Welcome to the VelmeVio HarmCalc Harmonic Manager"
		Help.ShowHelp(Me, GFV.GetHelpFile("HarmCalc.chm"), HelpNavigator.KeywordIndex, helpstr)
	End Sub

	Public Sub MI_CONTENTS_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Contents.Popup
		MI_CONTENTS_Click(eventSender, eventArgs)
	End Sub

	Private Sub PB_CANCEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_CANCEL.Click
		HarmDriveIsValid = 0
		Me.Close()
	End Sub


	Private Sub PB_Delete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Delete.Click
		Dim i, a As Short
		Dim result As Short

		' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the Yes/No/Cancel button set, so Yes is
		' the answer that deletes. Ok is also handled. Every other answer leaves a at 0 and
		' nothing is removed.
		result = MsgBox("Are You Sure?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Delete Drive?")
		a = 0
		Select Case result
			Case MsgBoxResult.Ok
				a = -1
			Case MsgBoxResult.Cancel
			Case MsgBoxResult.Abort
			Case MsgBoxResult.Retry
			Case MsgBoxResult.Ignore
			Case MsgBoxResult.Yes
				a = -1
			Case MsgBoxResult.No

		End Select
		' A drive opened with Add is not in the list yet (HarmThisDrive is NumBranches + 1): it is
		' simply not added, and no listed drive is removed.
		If (a <> 0) And HarmThisDrive <= NumBranches Then
			'   Shift the branch list if deleted drive is not the last in the list

			If HarmThisDrive <> NumBranches Then
				For i = HarmThisDrive To NumBranches - 1
					BrnList(i) = BrnList(i + 1)
				Next i
			End If
			With BrnList(NumBranches)
				' A brake of -1 makes SetBrakeField show full drive HP when this slot is loaded
				' again.
				.DriveData.DriveBrake = -1
				.DriveData.DriveHP = 1
				.DriveData.DriveReactor = 0.0#
				.DriveData.DriveType = ""
				.DriveData.NumPulses = 6
			End With
			NumBranches = NumBranches - 1
			HarmDriveDeleted = -1
		End If
		If (a <> 0) Then HarmDriveIsValid = 0
		' Closing a modal dialog keeps the form instance and its fields for the caller (Mono leaves the
		' drive list disabled after Hide ends a nested modal dialog).
		Me.Close()
	End Sub

	Private Sub PB_Done_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Done.Click
		' With HarmDriveIsValid at 0, Done closes the dialog without saving anything.
		If HarmDriveIsValid = 0 Then
			Me.Close()
		Else
			'----------------------------------------------------------------------------------
			'   Closes Dialog and sets parameters - 
			'----------------------------------------------------------------------------------
			HarmDriveIsValid = -1
			' Close hides the dialog, raising VisibleChanged (Check_Drives), before the fields below are
			' written.
			Me.Close()
			[GLOBAL].HarmDriveSpec.DriveType = Support.GetItemString(CB_Type, CB_Type.SelectedIndex)
			[GLOBAL].HarmDriveSpec.DriveHP = VB.Val(Support.GetItemString(CB_HP, CB_HP.SelectedIndex))
			[GLOBAL].HarmDriveSpec.DriveBrake = VB.Val(E_BrakeHP.Text)
			' Assumes an HP item is selected and that DriveCuf, DriveDCLuhy, DriveLuhy and
			' DrivePower hold one entry per CB_HP item, in the same order. The 1e-6 factor turns
			' microfarads and microhenries into farads and henries, e.g. 500 uH becomes 0.0005 H.
			[GLOBAL].HarmDriveSpec.Cdc = DriveCuf(CB_HP.SelectedIndex) * (1.0E-06)
			[GLOBAL].HarmDriveSpec.Ldc = DriveDCLuhy(CB_HP.SelectedIndex) * (1.0E-06)  '  DC link saved in universal array
			[GLOBAL].HarmDriveSpec.LineReactor = DriveLuhy(CB_HP.SelectedIndex) * (1.0E-06) '   convert from microHenry

			' Index 0 is %Z (UNITS.PZ) and is converted to henries. Index 1 is already
			' microhenries.
			If CB_UNIT.SelectedIndex = 0 Then
				[GLOBAL].HarmDriveSpec.LineReactorExt = GetLFrom_Z(VB.Val(TB_LR.Text))
			Else
				[GLOBAL].HarmDriveSpec.LineReactorExt = VB.Val(TB_LR.Text) * (1.0E-06)
			End If

			' The external DC link choke from TB_DLR goes to LdcExt; Ldc keeps the table value.
			[GLOBAL].HarmDriveSpec.LdcExt = VB.Val(TB_DLR.Text) * (1.0E-06)
			[GLOBAL].HarmDriveSpec.Power = DrivePower(CB_HP.SelectedIndex)

			[GLOBAL].HarmDriveSpec.NumPulses = VB.Val(Support.GetItemString(CB_Pulse, CB_Pulse.SelectedIndex))
			[GLOBAL].HarmDriveSpec.DriveCable.SizeIndex = 0
			'------------------------------------------------------------------------------------
			' These are the start end end of motor cable size screen, Donot break the line, The line must be
			'  section as indicated by the start and end lines
			'------------------------------------------------------------------------------------

			'----- Load DRIVE length in meters by Factor 3.2808, if Euro version is used and it is meters
			If EuroDrive = True Then
				' 3.2808 feet per meter, e.g. 100 m is stored as 328.08 ft.
				[GLOBAL].HarmDriveSpec.DriveCable.Length = VB.Val(E_CABLENGTH.Text) * 3.2808 '   Cable length in Feet!
			Else
				[GLOBAL].HarmDriveSpec.DriveCable.Length = VB.Val(E_CABLENGTH.Text)
			End If

			'------------------------------------------------------------------------------------
			'   end of motor cable size screen
			'------------------------------------------------------------------------------------

			'   cable is always single Phase
			[GLOBAL].HarmDriveSpec.DriveCable.Phases = 1
			If True Then
				[GLOBAL].HarmDriveSpec.DriveCable.Type = 0
			Else
				[GLOBAL].HarmDriveSpec.DriveCable.Type = 1
			End If
			'   Three are 11 cable configurations in table
			If True Then
				[GLOBAL].HarmDriveSpec.DriveCable.Conduit = 0
			Else
				[GLOBAL].HarmDriveSpec.DriveCable.Conduit = 1
			End If

			' -1 is the true value for these Short flags. Exactly one of the three radio buttons
			' sets the reactor flags.
			If RB_Broadband.Checked Then
				[GLOBAL].HarmDriveSpec.HasBroadBand = -1
				[GLOBAL].HarmDriveSpec.HasLineReactor = 0 '   none type, both should be reset.
				[GLOBAL].HarmDriveSpec.HasLineReactorExt = 0
			ElseIf RB_LineReactor.Checked Then
				[GLOBAL].HarmDriveSpec.HasLineReactor = -1
				[GLOBAL].HarmDriveSpec.HasLineReactorExt = -1
				[GLOBAL].HarmDriveSpec.HasBroadBand = 0
			Else '   None is selected
				[GLOBAL].HarmDriveSpec.HasBroadBand = 0
				[GLOBAL].HarmDriveSpec.HasLineReactor = 0
				[GLOBAL].HarmDriveSpec.HasLineReactorExt = 0
			End If
			If CK_INTDCL.Checked Then
				[GLOBAL].HarmDriveSpec.HasDCLinkLR = True
			Else
				[GLOBAL].HarmDriveSpec.HasDCLinkLR = False
			End If

			If CK_DLR.Checked Then
				[GLOBAL].HarmDriveSpec.HasDCLinkLRExt = True
			Else
				[GLOBAL].HarmDriveSpec.HasDCLinkLRExt = False
			End If
			If RB_wyeDelta.Checked Then
				[GLOBAL].HarmDriveSpec.WyeDelta = -1
			Else
				[GLOBAL].HarmDriveSpec.WyeDelta = 0
			End If

			[GLOBAL].HarmDriveSpec.DriveReactor = GetTotalLRInPercentageZ()

			' 18 pulses forces 0.05, which SetAttenuationOptions shows as index 0.
			If [GLOBAL].HarmDriveSpec.NumPulses = 18 Then
				[GLOBAL].HarmDriveSpec.NonCharAttenuation = 0.05
			End If
		End If
	End Sub
	''' <summary>
	''' A brake of zero or less shows the drive HP with two decimals, e.g. 25 shows as "25.00".
	''' </summary>
	Private Sub SetBrakeField()
		'----------------------------------------------------------------------------------
		'   Sets Brake HP data field
		'   Forced to full HP if no brake.
		'----------------------------------------------------------------------------------
		If [GLOBAL].HarmDriveSpec.DriveBrake <= 0.0# Then
			E_BrakeHP.Text = VB6.Format([GLOBAL].HarmDriveSpec.DriveHP, "0.00")
		ElseIf Not BrakeChange Then
			E_BrakeHP.Text = VB6.Format([GLOBAL].HarmDriveSpec.DriveBrake, "0.00")
		End If
	End Sub
	Private Sub SetAttenuationOptions()
		With CB_Attenuate
			.Items.Clear()

			.Items.Add(New String("95%, Isolation Xfmr"))
			.Items.Add(New String("90%, Isolation Xfmr"))
			.Items.Add(New String("85%, Isolation Xfmr"))
			.Items.Add(New String("65%, Auto Xfmr"))
		End With

		' The cut-offs sit between the stored factors 0.05, 0.1, 0.15 and 0.35, so small
		' floating-point drift still picks the right item. Each item shows 1 minus the factor,
		' e.g. 0.05 shows as "95%".
		If [GLOBAL].HarmDriveSpec.NonCharAttenuation < 0.06 Then
			CB_Attenuate.SelectedIndex = 0
		ElseIf [GLOBAL].HarmDriveSpec.NonCharAttenuation < 0.11 Then
			CB_Attenuate.SelectedIndex = 1
		ElseIf [GLOBAL].HarmDriveSpec.NonCharAttenuation < 0.16 Then
			CB_Attenuate.SelectedIndex = 2
		Else
			CB_Attenuate.SelectedIndex = 3 '   Auto Transformer
		End If

		' Only a 12-pulse drive lets the user choose the attenuation.
		Select Case [GLOBAL].HarmDriveSpec.NumPulses
			Case 6
				CB_Attenuate.Enabled = False
			Case 12
				CB_Attenuate.Enabled = True
			Case 18
				CB_Attenuate.Enabled = False
			Case Else
				CB_Attenuate.Enabled = False
		End Select

	End Sub
	Private Sub SetAttenuationFactor()
		' With no item selected, the stored factor is left unchanged.
		Select Case CB_Attenuate.SelectedIndex
			Case 0
				[GLOBAL].HarmDriveSpec.NonCharAttenuation = 0.05
			Case 1
				[GLOBAL].HarmDriveSpec.NonCharAttenuation = 0.1
			Case 2
				[GLOBAL].HarmDriveSpec.NonCharAttenuation = 0.15
			Case 3
				[GLOBAL].HarmDriveSpec.NonCharAttenuation = 0.35
		End Select
	End Sub

	''' <summary>
	''' For pulse counts other than 6 the buttons are disabled but keep their checked state.
	''' </summary>
	Private Sub Set6PulseWyeDelta()
		'----------------------------------------------------------------------------------
		'   Turns on radio buttons for Delta/Wye connection if required
		'----------------------------------------------------------------------------------
		Select Case [GLOBAL].HarmDriveSpec.NumPulses
			Case 6
				RB_wyeDelta.Enabled = True
				RB_DeltaDelta.Enabled = True
				If [GLOBAL].HarmDriveSpec.WyeDelta Then
					RB_wyeDelta.Checked = True
					RB_DeltaDelta.Checked = False
				Else
					RB_wyeDelta.Checked = False
					RB_DeltaDelta.Checked = True
				End If
			Case Else
				RB_wyeDelta.Enabled = False
				RB_DeltaDelta.Enabled = False
		End Select

	End Sub

	Private Function EighteenPulse(ByRef Name_Renamed As String) As Boolean
		' Only the first five characters, trimmed and upper-cased, are compared. ATV66 counts
		' above 40 HP at any system voltage. ATV61 and ATV71 count only when the system voltage is
		' exactly 480.
		If (VB.Left(VB.Trim(UCase(Name_Renamed)), 5) = "ATV66" And [GLOBAL].HarmDriveSpec.DriveHP > 40.0#) Then
			Return True
		ElseIf (VB.Left(VB.Trim(UCase(Name_Renamed)), 5) = "ATV66") Then
			Return False
		ElseIf ([GLOBAL].HarmTemp.SysData.SysVolt <> 480) Then
			Return False
		ElseIf (VB.Left(VB.Trim(UCase(Name_Renamed)), 5) = "ATV61") Then
			Return True
		ElseIf (VB.Left(VB.Trim(UCase(Name_Renamed)), 5) = "ATV71") Then
			Return True
		Else
			Return False
		End If
	End Function

    Private Sub DrvEntry_Validate(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Only digits, a period and control keys are accepted, so a minus sign cannot be typed.
        If Not (Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar) Or e.KeyChar = "."c) Then
            Beep()
            e.Handled = True
        Else
            bEnterData = True
        End If
    End Sub

    Private Sub TB_LR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TB_LR.Validating
        Dim LRData As Double

        ' Val returns 0 for empty or non-numeric text, so such entries pass as 0. The limits are 0
        ' to 100 for %Z and 0 to 10000.001 for microhenries.
        LRData = VB.Val(TB_LR.Text)
        If CB_UNIT.SelectedIndex = 0 Then
            If LRData < 0.0# Or LRData > 100.0# Then
                e.Cancel = True
                ErrProvider.SetError(TB_LR, "%Z is out of range!")
            End If
        Else
            If LRData < 0.0# Or LRData > 10000.001 Then
                e.Cancel = True
                ErrProvider.SetError(TB_LR, "The size of line reactor is out of range!")
            End If
        End If
    End Sub

    Private Sub E_CABLENGTH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles E_CABLENGTH.TextChanged

        Dim length As Double
        ' An empty field becomes "0". Setting Text here raises TextChanged again, and that pass
        ' sees "0". Val reads "." or "1.2." as far as they are a number, as Done does.
        If E_CABLENGTH.Text.Length < 1 Then
            E_CABLENGTH.Text = "0"
        End If
        length = VB.Val(E_CABLENGTH.Text)

        ' The range is 0 to 1,000,000. Resetting to "0" raises TextChanged once more, and that
        ' value is in range.
        If length < 0.0# Or length > 1000000.0# Then
            MsgBox("Entered value is out of range.")
            E_CABLENGTH.Text = "0"
        End If
    End Sub
    Private Sub E_CABLENGTH_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles E_CABLENGTH.Validating
        'Variable For Drive Length
        Dim length As Double

        If E_CABLENGTH.Text.Length < 1 Then
            E_CABLENGTH.Text = "0"
        End If

        length = VB.Val(E_CABLENGTH.Text)

        If length < 0.0# Or length > 1000000.0# Then

            ErrProvider.SetError(sender, "Entered value is out of range.")
            e.Cancel = True
        End If

    End Sub

    Private Sub RB_LineReactor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub DriveEntry_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ClickForm.DefInstance.Check_Drives()
        ' A dialog shown again gets no Activated under Mono after a message box: the lists are filled here too.
        If Me.Visible Then DriveEntry_Activated(sender, e)

    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Initial50HzDriveList(ByVal v As Integer)
        ' Only exact voltages match. Any other value gets the 690 list. The change to v stays
        ' local because v is ByVal.
        If v = 200 Then
            NumDriveType = Num200Hz50DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames200Hz50(j + 1)
            Next j
        ElseIf v = 230 Then
            NumDriveType = Num230Hz50DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames230Hz50(j + 1)
            Next
        ElseIf v = 240 Then
            NumDriveType = Num240DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames240(j + 1)
            Next
        ElseIf v = 380 Then
            NumDriveType = Num380DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames380(j + 1)
            Next

        ElseIf v = 400 Then
            NumDriveType = Num400DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames400(j + 1)
            Next

        ElseIf v = 415 Then
            NumDriveType = Num415DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames415(j + 1)
            Next

        ElseIf v = 500 Then
            NumDriveType = Num500DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames500(j + 1)
            Next
        ElseIf v = 525 Then
            NumDriveType = Num525DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames525(j + 1)
            Next
        ElseIf v = 550 Then
            NumDriveType = Num550DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames550(j + 1)
            Next
        ElseIf v = 660 Then
            NumDriveType = Num660DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames660(j + 1)
            Next
        Else
            v = 690
            NumDriveType = Num690DriveNames
            For j As Short = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames690(j + 1)
            Next
        End If
    End Sub
    Private Sub Initial60HzDriveList(ByVal v As Integer)
        ' Only exact voltages match. Any other value gets the 575 list.
        If v = 200 Then
            NumDriveType = Num200DriveNames
            For j As Integer = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames200(j + 1)
            Next j
        ElseIf v = 208 Then
            NumDriveType = Num208DriveNames
            For j As Integer = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames208(j + 1)
            Next
        ElseIf v = 230 Then
            NumDriveType = Num230DriveNames
            For j As Integer = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames230(j + 1)
            Next
        ElseIf v = 460 Then
            NumDriveType = Num460DriveNames
            For j As Integer = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames460(j + 1)
            Next
        Else
            v = 575
            NumDriveType = Num575DriveNames
            For j As Integer = 0 To NumDriveType - 1
                DriveTypeStrings(j) = DriveNames575(j + 1)
            Next
        End If

    End Sub

    Private Sub RB_LineReactor_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_LineReactor.CheckedChanged
        UpdateRB()
    End Sub

    Private Sub RB_Broadband_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Broadband.CheckedChanged
        UpdateRB()
    End Sub
    Private Sub RB_None_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_None.CheckedChanged
        UpdateRB()
    End Sub

    Private Sub UpdateRB()
        If RB_LineReactor.Checked Then
            ' Setting index 0 raises CB_UNIT_SelectedIndexChanged, which may convert TB_LR. The
            ' text is then reset to "0.0", so a reactor entry always starts at 0 %Z.
            CB_UNIT.SelectedIndex = 0
            CK_LR.Enabled = True
            CK_LR.Checked = True

            TB_LR.Enabled = True
            CB_UNIT.Enabled = True
            TB_LR.Text = "0.0"
        Else
            ' Leaving line-reactor mode zeroes the entry and disables the unit choice.
            TB_LR.Text = "0.0"
            CK_LR.Enabled = False
            CK_LR.Checked = False
            TB_LR.Enabled = False
            CB_UNIT.Enabled = False
        End If
    End Sub
    Private Sub CB_UNIT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_UNIT.SelectedIndexChanged
        Dim SelectedUnit As UNITS

        bUnitChanged = True
        'Convert unit to microHenry

        Select Case CB_UNIT.SelectedIndex
            Case 0 : SelectedUnit = UNITS.PZ
            Case 1 : SelectedUnit = UNITS.UH
        End Select

        ' PresentUnit records the unit TB_LR currently holds, so conversion runs only on a real
        ' change.
        If SelectedUnit = PresentUnit Then
            Exit Sub
        End If

        OutputDebugInfo("Before changing Unit")

        If SelectedUnit = UNITS.PZ And PresentUnit = UNITS.UH Then
            TB_LR.Text = Get_ZFromL(VB.Val(TB_LR.Text))

        End If
        If SelectedUnit = UNITS.UH And PresentUnit = UNITS.PZ Then
            ' GetLFrom_Z returns henries, and the factor 1,000,000 gives microhenries, e.g. 0.0005
            ' H becomes 500.
            TB_LR.Text = GetLFrom_Z(VB.Val(TB_LR.Text)) * 1000000
            lbl_Total_LR.Text = CalculateTotalReactor()
        End If
        lbl_Total_LR.Text = CalculateTotalReactor()
        PresentUnit = SelectedUnit
        bUnitChanged = False
        OutputDebugInfo("After changing Unit")

    End Sub
    Private Sub CK_DLR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CK_DLR.CheckedChanged
        ' LdcExt is written to the global spec at once, so Cancel does not undo it. Unchecking
        ' zeroes both the field and LdcExt.
        If CK_DLR.Checked Then
            TB_DLR.Enabled = True
            dDCLInMicroHenry = VB.Val(TB_DLR.Text)
            ' The fill on Activated checks the box before it shows LdcExt.
            If Not bInInit Then [GLOBAL].HarmDriveSpec.LdcExt = (dDCLInMicroHenry / 1000000)

        Else
            TB_DLR.Enabled = False
            TB_DLR.Text = CStr(0.0)
            dDCLInMicroHenry = VB.Val(TB_DLR.Text)
            [GLOBAL].HarmDriveSpec.LdcExt = (dDCLInMicroHenry / 1000000)

        End If
    End Sub
End Class
