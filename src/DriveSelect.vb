' A Windows Forms dialog that lists the drive branches held in the shared BrnList array and lets
' the user add, copy, edit and delete them. Add and edit stage a record in shared globals
' (HarmThisDrive, HarmDriveSpec, and the system voltage and frequency), then open DriveEntry
' modally. If HarmDriveIsValid is set afterwards, the record is stored back into BrnList, its
' resistance and reactance are recomputed, the list box is rebuilt and DriveSel_IsChanged is set.
' Copy and delete change BrnList directly, without the dialog. List box positions start at 0 while
' BrnList entries run from 1 to NumBranches, so every handler adds one to SelectedIndex.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class DriveSelect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to -1 while the DriveEntry dialog is open and back to 0 once it closes.
    ''' </summary>
    Private InSubForm As Short
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As DriveSelect
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates a new form when none exists or the old one was disposed. Every Get also rebuilds the
    ''' list, so callers see the current BrnList contents.
    ''' </summary>
    Public Shared Property DefInstance() As DriveSelect
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New DriveSelect()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
            DefInstance.UpdateDriveDisplay()
        End Get
        Set(ByVal value As DriveSelect)
            m_vb6FormDefInstance = value
        End Set
    End Property
#End Region

    Private Sub AddDriveInformation()

        ' The new drive targets slot NumBranches + 1. NumBranches is only incremented after the
        ' dialog reports a valid drive, so a cancelled add leaves the count unchanged.
        HarmThisDrive = NumBranches + 1
        'set to next location in BrnList, which will be branch ... and add branch
        HarmDriveSpec = New DriveRecord
        ' Defaults offered for a new drive: six pulses, 0.05 non-characteristic attenuation, no
        ' reactor, no cable.
        HarmDriveSpec.DriveHP = -1
        HarmDriveSpec.DriveType = ""
        HarmDriveSpec.NumPulses = 6
        HarmDriveSpec.DriveBrake = -1
        HarmDriveSpec.HasBroadBand = False
        HarmDriveSpec.HasLineReactor = False
        HarmDriveSpec.WyeDelta = False
        HarmDriveSpec.NonCharAttenuation = 0.05
        HarmDriveSpec.DriveReactor = 0
        HarmDriveSpec.DriveCable.Length = 0

        ' Refreshed from HarmTemp.SysData before the dialog opens, so the staged values reflect
        ' the current system settings.
        HarmDriveVolt = HarmTemp.SysData.SysVolt
        HarmMotorVolt = HarmTemp.SysData.MotorVolt
        HarmFreq = HarmTemp.SysData.SysFreq
        HarmDrivePhases = 3

        InSubForm = -1
        DriveEntry.DefInstance.ShowDialog()
        InSubForm = 0
        If HarmDriveIsValid Then
            ' The array grows ten slots at a time. For example, with MaxBranches at 10, adding an
            ' eleventh drive raises it to 20, and Preserve keeps the existing entries.
            If HarmThisDrive > MaxBranches Then
                MaxBranches = MaxBranches + 10
                ReDim Preserve BrnList(MaxBranches)
            End If
            NumBranches = NumBranches + 1
            BrnList(HarmThisDrive).DriveData = HarmDriveSpec
            ' The record must be stored first, because CalcDriveImpedance reads its input from
            ' BrnList.
            CalcDriveImpedance(HarmThisDrive)
            UpdateDriveDisplay()
            DriveSel_IsChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Adds the cable reactance to the line reactor converted from percent to ohms: pct/100 × V² /
    ''' base power. The base power is hp × 746 W, or kW × 1000 W when EuroDrive is set. Example: 3%,
    ''' 480 V, 100 hp gives 0.03 × 230400 / 74600 ≈ 0.0927 ohm. CalcR holds only the cable
    ''' resistance.
    ''' </summary>
    Private Sub CalcDriveImpedance(ByRef DrvIndex As Short)

        Dim DriveLRX As Single
        Dim RCable, XCable As Single
        ' The shared HarmDriveSpec is overwritten with the stored record and then written back at
        ' the end, so callers must not expect it to keep a staged value.
        HarmDriveSpec = BrnList(DrvIndex).DriveData

        HarmDriveVolt = HarmTemp.SysData.SysVolt
        HarmMotorVolt = HarmTemp.SysData.MotorVolt
        HarmFreq = HarmTemp.SysData.SysFreq

        FindCableImpedance(HarmDriveSpec.DriveCable, RCable, XCable)
        If EuroDrive = False Then
            DriveLRX = HarmDriveSpec.DriveReactor / 100 * HarmDriveVolt * HarmDriveVolt / (HarmDriveSpec.DriveHP * 746!)
        Else
            DriveLRX = HarmDriveSpec.DriveReactor / 100 * HarmDriveVolt * HarmDriveVolt / (HarmDriveSpec.DriveHP * 1000!) 'DriveHP is machine kW
        End If
        HarmDriveSpec.CalcR = CSng(RCable)
        HarmDriveSpec.CalcX = CSng(XCable + DriveLRX)

        BrnList(DrvIndex).DriveData = HarmDriveSpec
    End Sub

    Private Sub EditDriveInformation()

        HarmThisDrive = List1.SelectedIndex + 1

        ' With nothing selected, SelectedIndex is -1, so the index becomes 0.
        If HarmThisDrive = 0 Then
            MsgBox("No Drive Selected.")
        Else
            HarmDriveSpec = BrnList(HarmThisDrive).DriveData
            'Fixes TrimLength bug in earlier versions
            HarmDriveSpec.DriveType = HarmDriveSpec.DriveType.Trim

            HarmDriveVolt = HarmTemp.SysData.SysVolt
            HarmMotorVolt = HarmTemp.SysData.MotorVolt
            HarmFreq = HarmTemp.SysData.SysFreq
            HarmDrivePhases = 3

            InSubForm = -1
            DriveEntry.DefInstance.ShowDialog()
            InSubForm = 0

            ' A rejected dialog may still have removed the drive; in that case the list is
            ' refreshed and marked changed.
            If HarmDriveIsValid Then
                BrnList(HarmThisDrive).DriveData = HarmDriveSpec
                CalcDriveImpedance(HarmThisDrive)
                UpdateDriveDisplay()
                DriveSel_IsChanged = True
            Else
                If HarmDriveDeleted Then
                    UpdateDriveDisplay()
                    DriveSel_IsChanged = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills RCable and XCable only when Type ≤ 1, Phases = 1 and Conduit ≤ 1. Otherwise both keep
    ''' the caller's values, which are zero from CalcDriveImpedance's fresh locals. Example: 250 ft
    ''' with a table resistance of 0.1 gives 0.1 × 0.25 = 0.025.
    ''' </summary>
    Private Sub FindCableImpedance(ByRef DriveCable As CableDef, ByRef RCable As Single, ByRef XCable As Single)

        Dim RCablePerM, XCablePerM As Single
        Dim CableLenM As Single

        'Just reset all values
        RCablePerM = 0
        XCablePerM = 0
        ' The length is in feet and the table values are in ohms per 1000 feet, so the divide by
        ' 1000 turns the result into ohms.
        CableLenM = DriveCable.Length / 1000

        'Find Impedance of Cable Run to Load
        If DriveCable.Type <= 1 Then 'fill in parallel and concentric data
            If DriveCable.Phases = 1 Then
                If DriveCable.Conduit <= 1 Then  'fill in for D & E - calculations same as B
                    'MCSELF.DAT (Self MC cables) in milliOhms/meter
                    LoadWireTabValue(DriveCable.SizeIndex, DriveCable.Type, DriveCable.Conduit, RCablePerM, XCablePerM)
                    RCable = RCablePerM * CableLenM
                    XCable = XCablePerM * CableLenM

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the help keyword, fills the list and selects the first drive when there is one, so
    ''' Edit, Copy and Delete have a target.
    ''' </summary>
    Private Sub DriveSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.HTMLHelp.SetHelpNavigator(Me, HelpNavigator.KeywordIndex)
        Me.HTMLHelp.SetHelpKeyword(Me, "Drive Selection and Specification")
        UpdateDriveDisplay()
        If NumBranches > 0 Then
            List1.SelectedIndex = 0
        Else
            List1.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from BrnList entries 1 to NumBranches, one line per drive, in index order.
    ''' This keeps list position i matched to BrnList(i + 1).
    ''' </summary>
    Private Sub UpdateDriveDisplay()
        Dim Z As Short
        Dim TmpStr, tmpstr2 As String
        Dim CableFound As Boolean

        List1.Items.Clear()

        For Z = 1 To NumBranches
            TmpStr = Str(Z)
            tmpstr2 = Trim(BrnList(Z).DriveData.DriveType)
            ' Str gives positive numbers a leading space, and Space pads the result to width 3.
            ' For example, drive 5 becomes "  5: ".
            TmpStr = Space(3 - Len(TmpStr)) & TmpStr & ": " & tmpstr2 & ", "
            TmpStr = TmpStr & Str(BrnList(Z).DriveData.NumPulses) & "-pulse, "
            TmpStr = TmpStr & VB6.Format(BrnList(Z).DriveData.DriveHP, "0.0")
            If EuroDrive Then
                TmpStr = TmpStr & " kW"
            Else
                TmpStr = TmpStr & " hp"
            End If
            With BrnList(Z)
                ' Despite its name, CableFound records whether a "[" reactor bracket was opened,
                ' so that " in mH]" closes it.
                CableFound = False
                If .DriveData.DriveCable.Length > 0 Then
                    If EuroDrive Then
                        ' Lengths are stored in feet and converted to metres for display when
                        ' EuroDrive is set.
                        TmpStr = TmpStr & ", " & Format$(.DriveData.DriveCable.Length * 0.3048, "0.0") & " meter Cable"
                    Else
                        TmpStr = TmpStr & ", " & Format$(.DriveData.DriveCable.Length, "0.0") & " ft Cable"
                    End If
                End If
                If .DriveData.HasLineReactor Or .DriveData.HasLineReactorExt Or .DriveData.HasDCLinkLR Or .DriveData.HasDCLinkLRExt Then
                    TmpStr = TmpStr & ", " & Format$(.DriveData.DriveReactor, "0.00") & "% Total Eq. LR ["
                    CableFound = True
                End If
                ' Inductances are stored in henries and multiplied by 1000 to show millihenries.
                If .DriveData.HasDCLinkLR And .DriveData.Ldc > 0 Then TmpStr = TmpStr & Format$(.DriveData.Ldc * 1000, "0.0000") & " DCL, " : CableFound = True
                If .DriveData.HasDCLinkLRExt And .DriveData.LdcExt > 0 Then TmpStr = TmpStr & Format$(.DriveData.LdcExt * 1000, "0.00000") & " xDCL, " : CableFound = True
                If .DriveData.LineReactor > 0 Then TmpStr = TmpStr & Format$(.DriveData.LineReactor * 1000, "0.0000") & " LR, " : CableFound = True
                If .DriveData.LineReactorExt > 0 Then TmpStr = TmpStr & Format$(.DriveData.LineReactorExt * 1000, "0.0000") & " xLR, " : CableFound = True
                If CableFound Then TmpStr = TmpStr & " in mH] "  'LineReactor is in Henrys
                If .DriveData.HasBroadBand Then TmpStr = TmpStr & ", ATVx80 or BroadBand"
                ' Wye-Delta is shown only for six-pulse drives.
                If .DriveData.WyeDelta And (.DriveData.NumPulses = 6) Then TmpStr = TmpStr & ", Wye-Delta"

            End With
            List1.Items.Add(TmpStr)
        Next Z
    End Sub

    Private Sub List1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.DoubleClick

        EditDriveInformation()
    End Sub

    Private Sub MnuHelp_Click()

    End Sub

    Private Sub PB_Add_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Add.Click

        AddDriveInformation()
    End Sub

    Private Sub PB_Copy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Copy.Click
        CopyDriveInformation()
    End Sub

    Private Sub PB_Delete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Delete.Click
        Dim Ans As Short
        Dim Valu As Short
        Dim I As Short

        HarmThisDrive = List1.SelectedIndex + 1

        If HarmThisDrive = 0 Then
            MsgBox("No Drive Selected.")
        Else
            Ans = MsgBox("Are You Sure?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Delete Drive?")
            Valu = 0
            ' Only Yes (or Ok) sets Valu; every other answer leaves it at 0 and nothing is
            ' deleted.
            Select Case Ans
                Case MsgBoxResult.Ok
                    Valu = -1
                Case MsgBoxResult.Cancel
                Case MsgBoxResult.Abort
                Case MsgBoxResult.Retry
                Case MsgBoxResult.Ignore
                Case MsgBoxResult.Yes
                    Valu = -1
                Case MsgBoxResult.No
            End Select
            If Valu Then
                ' Entries above the deleted one shift down one slot. Deleting 2 of 4 moves 3 to 2
                ' and 4 to 3, then resets slot 4 and leaves NumBranches at 3.
                If HarmThisDrive <> NumBranches Then
                    For I = HarmThisDrive To NumBranches - 1
                        BrnList(I) = BrnList(I + 1)
                    Next I
                End If
                ' The vacated last slot is reset to defaults, so a later add or copy into it
                ' starts from known values.
                With BrnList(NumBranches)
                    .DriveData.DriveBrake = -1
                    .DriveData.DriveHP = 1
                    .DriveData.DriveReactor = 0
                    .DriveData.DriveType = ""
                    .DriveData.NumPulses = 6 'defaults to 6 
                End With
                NumBranches = NumBranches - 1
                HarmDriveDeleted = True
            End If
            UpdateDriveDisplay()
        End If
    End Sub

    Private Sub PB_Done_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Done.Click
        Me.Close()
    End Sub

    Private Sub PB_Edit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Edit.Click
        EditDriveInformation()
    End Sub

    Private Sub PB_Help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Help.Click
        Dim TopicString As String

        TopicString = "Drive Selection and Specification"
        ' Opens HarmCalc.chm at the keyword index for this form's topic.
        Help.ShowHelp(Me, GetHelpFile("HarmCalc.chm"), HelpNavigator.KeywordIndex, TopicString)

    End Sub
    'Drive is copied in form of OK declaration.
    Private Sub CopyDriveInformation()

        HarmThisDrive = List1.SelectedIndex + 1

        If HarmThisDrive = 0 Then
            MsgBox("No Drive Selected.")
        Else
            ' Reads the source record first, because HarmThisDrive is then reassigned to the new
            ' end slot.
            HarmDriveSpec = BrnList(HarmThisDrive).DriveData
            HarmThisDrive = NumBranches + 1
            'set to next location in BrnList, which will be branch ... and add branch
            HarmDriveVolt = HarmTemp.SysData.SysVolt
            HarmMotorVolt = HarmTemp.SysData.MotorVolt
            HarmFreq = HarmTemp.SysData.SysFreq
            HarmDrivePhases = 3

            ' Grows the array in the same ten-slot steps as AddDriveInformation. The copy is
            ' appended without opening DriveEntry.
            If HarmThisDrive > MaxBranches Then
                MaxBranches = MaxBranches + 10
                ReDim Preserve BrnList(MaxBranches)
            End If
            NumBranches = NumBranches + 1
            BrnList(HarmThisDrive).DriveData = HarmDriveSpec
            CalcDriveImpedance(HarmThisDrive)
            UpdateDriveDisplay()
            DriveSel_IsChanged = True
        End If
    End Sub


    ''' <summary>
    ''' Runs whenever the form is shown or hidden, so ClickForm re-checks the drives after each
    ''' visit.
    ''' </summary>
    Private Sub DriveSelect_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ClickForm.DefInstance.Check_Drives()
    End Sub
End Class
