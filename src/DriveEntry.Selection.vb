Option Explicit On 

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class DriveEntry 
    Inherits System.Windows.Forms.Form

	'Used to save the total number of HP choices in the array DriveHPStrings

	'Used to save the total number of Drive Types in the array DriveTypeString

	'Used to save the total number of Drive Types in the array DriveTypeString

	'This is used to hold the Drive strings that appear in the Drive type ComboBox
	'This is used to hold the Drive strings that appear in the Drive type ComboBox

	'This is used to decide which of the available drive HPs to display for a given
	' transformer rms voltage (suitable for this Drives rms current capability at 6 X Irms
	'This is used to decide which of the available drive HPs to display for a given

	'This is used to hold all Drive HPs (as strings) that are valid for each drive type
	'and transformer rms voltage (defined in DrivesND.BAS)
	'This is used to hold all Drive HPs (as strings) that are valid for each drive type

	'The impedances depend on the drive type entry and on the drive size
	' selected by the user: Luhy is the AC line reactor impedance (referred to
	' the drive input voltage), and DriveDCLuhy is the DC bus inductor impedance
	'The impedances depend on the drive type entry and on the drive size

	'Used to block repetitive calls to "_TextChanged" and "_SelectedIndexChanged"
	'Used to block repetitive calls to "_TextChanged" and "_SelectedIndexChanged"
	'Put 1 if the user has changed the brake power field so as to indecate a
	' change in the Drive power (which has to be reentered, if needed. 0 if not
	'Put 1 if the user has changed the brake power field so as to indecate a

	' This is used to Remember which unit the user selected lastly
	' This is used to determine when the Form_Activate  is active

#Region "Upgrade Support "

    Public Shared Property DefInstance() As DriveEntry
        Get
            ' A disposed default form is replaced by a new one, so callers must not keep a
            ' reference across closes.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New DriveEntry
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As DriveEntry)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region 
	Private Sub CB_Attenuate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_Attenuate.TextChanged
		SetAttenuationFactor()
	End Sub

	Private Sub CB_Attenuate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_Attenuate.SelectedIndexChanged
		SetAttenuationFactor()
	End Sub


    Private Sub CB_HP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_HP.TextChanged
        If bInInit Then Exit Sub
    End Sub


    Private Sub CB_HP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_HP.SelectedIndexChanged
        If bInInit Then Exit Sub


        ' A new HP rating invalidates the brake power, so it is reset to -1 before SetBrakeField
        ' runs.
        HarmDriveSpec.DriveHP = Val(VB6.GetItemString(CB_HP, CB_HP.SelectedIndex))
        HarmDriveSpec.DriveBrake = -1

        SetBrakeField()
        SetPulseChoices(VB6.GetItemString(CB_Type, CB_Type.SelectedIndex))
        SetBuiltInLR()


    End Sub

	Private Sub CB_HP_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_HP.DropDown

	End Sub

	Private Sub CB_Pulse_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_Pulse.TextChanged
		
		' NumPulses is read from the selected item's text, so it is always one of the listed pulse
		' counts.
		HarmDriveSpec.NumPulses = CShort(Val(VB6.GetItemString(CB_Pulse, CB_Pulse.SelectedIndex)))
		Set6PulseWyeDelta()
		SetAttenuationOptions()
	End Sub
	
	
	Private Sub CB_Pulse_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_Pulse.SelectedIndexChanged
		
		HarmDriveSpec.NumPulses = CShort(Val(VB6.GetItemString(CB_Pulse, CB_Pulse.SelectedIndex)))
		Set6PulseWyeDelta()
		SetAttenuationOptions()
	End Sub
	
	
	Private Sub CB_Type_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_Type.TextChanged
        Dim i As Short
		Dim dDriveHP As Single
		Debug.WriteLine("CB_Type_TextChanged")
        'UPGRADE_WARNING: Event CB_Type.TextChanged may fire twice Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
		If DefInstance.IsInitializing Then Exit Sub
		
		HarmDriveSpec.DriveType = VB6.GetItemString(CB_Type, CB_Type.SelectedIndex)
		InitDriveHpList(HarmMotorVolt, HarmDriveSpec.DriveType)
		
		
		CB_HP.Items.Clear()
			
		For i = 0 To NumHPStrings - 1
			CB_HP.Items.Insert(i, DriveHPStrings(i))
		Next i
		dDriveHP = CSng(HarmDriveSpec.DriveHP)
		
		i = FindHPIndex(dDriveHP)
		HarmDriveSpec.DriveHP = dDriveHP
		
		CB_HP.SelectedIndex = i
		
		'Update the choices available for drive pulse number
		SetPulseChoices(VB6.GetItemString(CB_Type, CB_Type.SelectedIndex))
		
		' DriveLuhy and DriveDCLuhy are indexed by the HP combo position, so they must stay
		' parallel to DriveHPStrings.
		lbl_BuiltIn_LR.Text = Convert.ToString(DriveLuhy(CB_HP.SelectedIndex))
		' The label shows µH and the spec stores henries. For example, 500 µH is stored as 0.0005
		' H.
		HarmDriveSpec.LineReactor = CDbl(lbl_BuiltIn_LR.Text) / 1000000.0
		lbl_BuiltIn_DCL.Text = Convert.ToString(DriveDCLuhy(CB_HP.SelectedIndex))
		HarmDriveSpec.Ldc = CDbl(lbl_BuiltIn_DCL.Text) / 1000000.0
	End Sub
	
	Private Sub CB_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CB_Type.SelectedIndexChanged
		Dim i As Short
		Dim dDriveHP As Single
		Debug.Write("CB_Type_SelectedIndexChanged: ")
		
        HarmDriveSpec.DriveType = VB6.GetItemString(CB_Type, CB_Type.SelectedIndex)
		Dim DriveX As String
        DriveX = HarmDriveSpec.DriveType 'get first nine characters
        DriveX = Trim(UCase(DriveX))
        DriveX = Strings.Left(DriveX, 9) ' in case about the 50 Hz version, and do not add "50HZ" to spec 
        Debug.WriteLine(DriveX)
		' Only exactly 50 Hz selects the 50 Hz ratings. Any other frequency uses the 60 Hz list.
		If HarmFreq = 50 Then
			Init50HzDriveHpList(HarmMotorVolt, HarmDriveSpec.DriveType)
		Else
			Init60HzDriveHpList(HarmMotorVolt, HarmDriveSpec.DriveType)
		End If
		
		CB_HP.Items.Clear()
		
		For i = 0 To NumHPStrings - 1
			CB_HP.Items.Insert(i, DriveHPStrings(i))
		Next i
		dDriveHP = CSng(HarmDriveSpec.DriveHP)
		' Keeps the previous rating across a type change by selecting the nearest rating the new
		' type offers.
		i = FindHPIndex(dDriveHP)
		HarmDriveSpec.DriveHP = dDriveHP
		CB_HP.SelectedIndex = i
		
		'Update the choices available for drive pulse number
		SetPulseChoices(VB6.GetItemString(CB_Type, CB_Type.SelectedIndex))
		
		SetBuiltInLR()
        ' The checks compare the trimmed, upper-cased name cut to 9 characters, so each must match
        ' that whole string. ATV212 turns broadband off only if it was on. ATV680 and ATV980
        ' always force it on.
        If DriveX = "ATV212" Then
            Debug.WriteLine("Make sure Broadband is off")
            If HarmDriveSpec.HasBroadBand = -1 Then
                HarmDriveSpec.HasBroadBand = 0
            End If


           
        ElseIf DriveX = "ATV680" Then
            Debug.WriteLine("Make sure Broadband is on")
            HarmDriveSpec.HasBroadBand = -1
        ElseIf DriveX = "ATV980" Then
            Debug.WriteLine("Make sure Broadband is on")
            HarmDriveSpec.HasBroadBand = -1
        End If
        ' Broadband takes precedence over a line reactor, so the external reactor box is cleared
        ' and set to 0.
        If HarmDriveSpec.HasBroadBand Then
            RB_Broadband.Checked = True
            RB_None.Checked = False
            RB_LineReactor.Checked = False
            CK_LR.Checked = False
            TB_LR.Text = "0"
        ElseIf HarmDriveSpec.HasLineReactor Then
            RB_Broadband.Checked = False
            RB_None.Checked = False
            RB_LineReactor.Checked = True
        Else
            ' neither is true, so by default 
            ' use none.
            RB_None.Checked = True
            RB_LineReactor.Checked = False
            CK_LR.Checked = False
            TB_LR.Text = "0"
            RB_Broadband.Checked = False
        End If
    End Sub

	Private Sub E_BrakeHP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E_BrakeHP.TextChanged

		' Any edit marks the brake power as changed with -1, and Activated resets it to 0.
		BrakeChange = -1
		If CB_UNIT.SelectedIndex = 0 Then
			
		End If
	End Sub
	
    Private Function FindHPIndex(ByRef HP As Single) As Short
        '+++Version 4.1a++++
        ' Upgraded FindHPIndex to account for the
        ' more complicated drive structure in Glob.HarmDriveSpec
        '
        ' Purpose :  Returns the index of the HP choice that is closest to 
        '            the one selected by the user
        ' Input    Value
        ' HP       A range between 0 and a few hundred HP
        ' Returns  Value
        '         A number from 0 to NumHPSrings: index of the HP choice closest
        '            to the one selected by the caller
        ' Globals  Use
        ' NumHPStrings     (read only) Used to hold the number of HP choices
        ' Notes    How it Works
        ' It finds the value closest to the value in parameter list; it uses
        ' a brute force search. Only 6 iterations. Alternative would be to
        ' sort the list to ascending order and use a more smart search
        ' This had to change for version 4.1 to account for multivalued drives
        Dim i As Short, j As Short
        Dim Delta As Single
        Debug.WriteLine("FindHPIndex")
        ' If every entry is 1000 or more away, or the list is empty, j is never assigned and index
        ' 0 is returned.
        Delta = 1000
        For i = 0 To NumHPStrings - 1
            ' The strict "<" keeps the first entry on a tie. For example, with the list 5, 7.5, 10
            ' and HP 8, the result is index 1 (delta 0.5).
            If Math.Abs(Val(DriveHPStrings(i)) - HP) < Delta Then
                j = i
                Delta = Math.Abs(Val(DriveHPStrings(i)) - HP)
            End If
        Next i
        FindHPIndex = j

    End Function

	Private Sub SetPulseChoices(ByRef Name_Renamed As String)
		
	
		CB_Pulse.Items.Clear()
		If EighteenPulse(Name_Renamed) Then
			CB_Pulse.Items.Add("6") 'the 6 pulse choice
			CB_Pulse.Items.Add("12") 'the 12 pulse choice
			CB_Pulse.Items.Add("18") ' the 18-pulse choice
		Else 'no more than 6 pulse
			CB_Pulse.Items.Add("6")
		End If
		If (HarmDriveSpec.NumPulses > 0) And (CB_Pulse.Items.Count > 1) Then
			'UPGRADE_WARNING: Couldn't resolve default property of object HarmDriveSpec.NumPulses. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			CB_Pulse.SelectedIndex = CInt(HarmDriveSpec.NumPulses / 6 - 1) 'use user selected one if available
		Else
			' When only "6" is offered, or no pulse count is set, NumPulses is forced back to 6
			' even if it was 12 or 18.
			CB_Pulse.SelectedIndex = 0
			HarmDriveSpec.NumPulses = 6 'use 6 if the old one is larger than six
		End If
	End Sub
	
    Private Sub DriveEntry_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
		Dim i As Short
		Dim Temp As Double
		Dim j, k As Short
		Dim iPresentFreq As Integer
		
		' Purpose :  Fills the combo boxes with items, and selects default choice,
		'            this is called whenever this form gets the focus
		Debug.WriteLine("DriveEntry_Activated")

		'UPGRADE_WARNING: Couldn't resolve default property of object CB_UNIT.Items.Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		CB_UNIT.Items.Clear()
        ' The order matters: index 0 is %Z (UNITS.PZ) and index 1 is µH.
        CB_UNIT.Items.Add("%Z")
		'UPGRADE_WARNING: Couldn't resolve default property of object CB_UNIT.Items.Add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        CB_UNIT.Items.Add("µH")

		CB_UNIT.SelectedIndex = 0 ' default

		'tried to start with a clean desktop.
		bInInit = -1 'New  .4
		BrakeChange = 0 'New
		'Initialize the Drive spec
		HarmDriveDeleted = 0

		CB_Type.Items.Clear()
		CB_HP.Items.Clear()
		CB_Pulse.Items.Clear()
		' see also CB_Type_TextChanged
		For i = 0 To CblData.NumWires - 1

		Next i
		
		If EuroDrive Then
			Label14.Text = "Drive Rated Power(kW):"
			Label16.Text = "Load Power(kW):"
			LabelLengthUnit.Text = "Meters"
		Else 'USA drives
			Label14.Text = "Drive Rated Power(HP):"
			Label16.Text = "Load Power(HP):"
			LabelLengthUnit.Text = "Feet"
		End If
		iPresentFreq = HarmFreq
		If iPresentFreq = 50 Then
			Initial50HzDriveList(CInt(HarmMotorVolt))
		Else
			Initial60HzDriveList(CInt(HarmMotorVolt))
		End If
		
		' With no drive types for this voltage and frequency, the drive is marked invalid and the
		' lists stay empty.
		If NumDriveType = 0 Then
			'abort the loading harmonic file
			HarmDriveIsValid = 0
			DefInstance.RB_None.Select()
		Else
			DefInstance.RB_LineReactor.Enabled = True
			Dim DriveTemp As String
			' Moves the last drive type into slot 1 and shifts slots 1 to N-2 down by one. For
			' example, with N=4, [A,B,C,D] becomes [A,D,B,C]. With N=2 the order does not change.
			DriveTemp = DriveTypeStrings(NumDriveType - 1)
			For k = 1 To NumDriveType - 2
                DriveTypeStrings(NumDriveType - k) = DriveTypeStrings(NumDriveType - k - 1)
			Next k
			DriveTypeStrings(1) = DriveTemp
			' The buffer has 251 slots, so CopyTo throws if DriveTypeStrings holds more than 251
			' entries. The combo is filled from this sorted copy, not from DriveTypeStrings.
			Dim dTemp(250) As String ' temporary
			DriveTypeStrings.CopyTo(dTemp, 0)
			Call SortArray(dTemp, NumDriveType)
			j = 0
			
			CB_Type.Items.Clear()
			
			For k = 0 To NumDriveType - 1
				CB_Type.Items.Insert(k, dTemp(k))
			Next k
			
			If HarmDriveSpec.DriveType = "" Then
				i = 0
			Else
				HarmDriveSpec.DriveType = HarmDriveSpec.DriveType.Trim()
				i = GetItemIndex(CB_Type, HarmDriveSpec.DriveType)
				' A type not offered at this voltage and frequency starts from the first one, as a new drive does.
				If i < 0 Then i = 0
			End If
			CB_Type.SelectedIndex = i 'set the present selection to DriveTypeString(j)
			'Set up the drive pulse dropdown list
			SetPulseChoices(VB6.GetItemString(CB_Type, CB_Type.SelectedIndex))
			SetAttenuationOptions()
			If iPresentFreq = 50 Then
				Init50HzDriveHpList(HarmMotorVolt, HarmDriveSpec.DriveType)
			Else
				Init60HzDriveHpList(HarmMotorVolt, HarmDriveSpec.DriveType)
			End If
			
			CB_HP.Items.Clear()
			
			For k = 0 To NumHPStrings - 1
				CB_HP.Items.Insert(k, DriveHPStrings(k))
			Next k
			
			' With no HP ratings the drive is marked invalid and the form closes before any
			' selection is made.
			If NumHPStrings = 0 Then
				HarmDriveIsValid = 0
				Me.Close()
				Exit Sub
			Else
				' A negative rating means none is set, so the first listed rating is used.
				If HarmDriveSpec.DriveHP < 0 Then
					HarmDriveSpec.DriveHP = Val(VB6.GetItemString(CB_HP, 0))
				End If
				
				j = FindHPIndex(HarmDriveSpec.DriveHP)
				i = j
				
				CB_HP.SelectedIndex = i
				SetBrakeField()
				' The cable length can be edited only with fewer than two branches.
				If NumBranches < 2 Then
					E_CABLENGTH.Enabled = True
				Else
					E_CABLENGTH.Enabled = False
				End If
				' A negative length means no value was read, so the box is left blank.
				If HarmDriveSpec.DriveCable.Length >= 0 Then
					
					If EuroDrive Then
						' The stored length is in feet, and metric drives display meters. For
						' example, 100 ft shows as about 30.48.
						Temp = 0.30480370641307
					Else
						Temp = 1
					End If
					E_CABLENGTH.Text = VB6.Format(HarmDriveSpec.DriveCable.Length * Temp)
					
					If HarmDriveSpec.DriveCable.Type = 0 Then
						'not sure, but just go with 3-wire
					Else
                    End If
					
					If HarmDriveSpec.DriveCable.Conduit = 0 Then
						'not sure, but just go with "non-conduit"
					End If
				Else
					'no value read from file
					E_CABLENGTH.Text = ""
				End If
			End If
			
			' The unit combo is reset to %Z to match PresentUnit, so the line reactor box below is
			' written as an impedance, not as µH.
			CB_UNIT.SelectedIndex = 0
            PresentUnit = UNITS.PZ
			If HarmDriveSpec.HasBroadBand Then
				RB_Broadband.Checked = True
				RB_None.Checked = False
				RB_LineReactor.Checked = False
				CK_LR.Checked = False
				TB_LR.Text = "0"
			ElseIf HarmDriveSpec.HasLineReactor Then
				RB_Broadband.Checked = False
				RB_None.Checked = False
				RB_LineReactor.Checked = True
			End If
			
			
			If HarmDriveSpec.HasDCLinkLRExt Then
				CK_DLR.Checked = True
				' The spec holds henries and the text box shows µH. For example, 0.0002 H shows as
				' 200.
				dDCLInMicroHenry = HarmDriveSpec.LdcExt * 1.0E+06
				TB_DLR.Text = CStr(dDCLInMicroHenry)
			Else
				CK_DLR.Checked = False
				TB_DLR.Text = "0.0"
				dDCLInMicroHenry = 0
			End If
			dBuildInDCLInMicroHenry = HarmDriveSpec.Ldc * 1.0E+06
			lbl_BuiltIn_DCL.Text = CStr(dBuildInDCLInMicroHenry)
			dBuildInLRInMicroHenry = HarmDriveSpec.LineReactor * 1.0E+06
			lbl_BuiltIn_LR.Text = CStr(dBuildInLRInMicroHenry)
			If HarmDriveSpec.HasLineReactorExt = -1 Then
				CK_INTDCL.Checked = True
				CK_INTDCL.Enabled = True
				dLRInMicroHenry = HarmDriveSpec.LineReactorExt * 1.0E+06
				' The value is shown as impedance through Get_ZFromL, while dLRInMicroHenry keeps
				' the µH value for the total.
				TB_LR.Text = Get_ZFromL(HarmDriveSpec.LineReactorExt * 1.0E+06)
			Else
				TB_LR.Text = "0.0"
				dLRInMicroHenry = 0
			End If
			lbl_Total_LR.Text = CalculateTotalReactor()
			Set6PulseWyeDelta()
			'New  .4
			bInInit = 0 'so it can stop after the first time through
			
			'Set drive as present (in the database) by default
			HarmDriveIsValid = -1
			ToolTip1.Active = True
		End If
			
	End Sub
	
End Class
