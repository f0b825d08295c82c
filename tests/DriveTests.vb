' Jobs 10 and 11: the drive list and the drive entry dialog.
Public Class DriveTests

    ' The drive entry dialog for a new drive, filled as the program fills it when it shows.
    Private Function NewDriveEntry(ByVal Freq As Single, ByVal InputVolts As Single, ByVal MotorVolts As Single) As DriveEntry
        ' The input form of a job at this frequency sets the hp or kW ratings (EuroDrive).
        [GLOBAL].InitCaseVariables()
        ' InitCaseVariables has already copied HarmData into HarmTemp with its own 60 Hz and 480
        ' V, so these two assignments change HarmData only.
        [GLOBAL].HarmData.SysData.SysFreq = Freq
        [GLOBAL].HarmData.SysData.SysVolt = InputVolts
        ' The input form is closed and shown again after the job is set up, so the ratings it
        ' chooses follow this job's frequency.
        ClickForm.DefInstance.Close()
        ClickForm.DefInstance.Show()
        ' HarmTemp missed the voltage change above, so it is set here on its own;
        ' EighteenPulsesOnlyWhereTheDriveAllowsThem shows the pulse choice reading HarmTemp's
        ' SysVolt.
        [GLOBAL].HarmTemp.SysData.SysVolt = InputVolts
        ' A blank drive: no type, -1 ratings, 6 pulses and 0.05 non-characteristic attenuation.
        ' After Done the test finds the ratings replaced by the chosen drive's 100 hp.
        [GLOBAL].HarmDriveSpec = New [GLOBAL].DriveRecord With {.DriveHP = -1, .DriveType = "", .NumPulses = 6, .DriveBrake = -1, .NonCharAttenuation = 0.05}
        ' The Harm* globals describe the drive being edited. Input and motor voltages differ, as
        ' in the 480 (460) entry of the 60 Hz list.
        [GLOBAL].HarmFreq = Freq
        [GLOBAL].HarmDriveVolt = InputVolts
        [GLOBAL].HarmMotorVolt = MotorVolts
        Dim Entry As DriveEntry = DriveEntry.DefInstance
        Entry.Show()
        Return Entry
    End Function

    ''' <summary>
    ''' IndexOf gives -1 for an item that is not listed, and SelectedIndex -1 clears the selection,
    ''' so a missing catalogue entry leaves the box empty instead of throwing.
    ''' </summary>
    Private Sub Choose(ByVal List As ComboBox, ByVal Item As String)
        List.SelectedIndex = List.Items.IndexOf(Item)
    End Sub

    <Fact>
    Public Sub DriveEntryStoresTheChosenCatalogueDrive()
        OnUi(Sub()
                 Dim Entry As DriveEntry = NewDriveEntry(60, 480, 460)
                 Choose(Entry.CB_Type, "ATV61")
                 ' The 60 Hz hp list holds its ratings with two decimals, so 100 hp reads
                 ' "100.00".
                 Choose(Entry.CB_HP, "100.00")
                 Entry.RB_LineReactor.Checked = True
                 Entry.TB_LR.Text = "3"
                 ' A lone period in the cable length reads as 0.
                 Entry.E_CABLENGTH.Text = "."
                 Entry.E_CABLENGTH.Text = "200"
                 ' The private converter turns 3 %Z into henries for this drive. The 9-place
                 ' comparisons below are needed because reactor values in henries are small.
                 Dim ExpectedL As Double = CallPrivate(Entry, "GetLFrom_Z", 3.0)
                 ' The reactor box is the external reactor; the built-in ones stay the catalogue's.
                 Assert.Equal(ExpectedL, [GLOBAL].HarmDriveSpec.LineReactorExt, 9)
                 ' The built-in labels show microhenries, so dividing by 1,000,000 gives the
                 ' henries the record stores.
                 Assert.Equal(Val(Entry.lbl_BuiltIn_LR.Text) / 1000000.0, [GLOBAL].HarmDriveSpec.LineReactor, 9)
                 Dim BuiltInDcl As Double = Val(Entry.lbl_BuiltIn_DCL.Text) / 1000000.0
                 Assert.True(BuiltInDcl > 0)
                 ' The total adds the drive's built-in DC link choke to the 3 % reactor.
                 Dim Total As Double = Val(Entry.lbl_Total_LRZ.Text)
                 Assert.True(Total > 3)
                 ' Done copies the dialog into HarmDriveSpec; the checks below read only that
                 ' global.
                 Entry.PB_Done.PerformClick()

                 With [GLOBAL].HarmDriveSpec
                     ' Flags are Shorts with -1 for true. Cancel leaves 0, as
                     ' CatalogueListsFollowFrequencyAndMotorVoltage checks.
                     Assert.Equal(-1, [GLOBAL].HarmDriveIsValid)
                     Assert.Equal("ATV61", .DriveType)
                     Assert.Equal(100.0F, .DriveHP)
                     Assert.Equal(100.0F, .DriveBrake)
                     Assert.True(.Power > 0)
                     Assert.True(.Cdc > 0)
                     Assert.Equal(6, .NumPulses)
                     Assert.Equal(-1, .HasLineReactorExt)
                     Assert.Equal(ExpectedL, .LineReactorExt, 9)
                     Assert.Equal(BuiltInDcl, .Ldc, 9)
                     ' DriveReactor keeps the total shown in the dialog, not the 3 % typed in.
                     Assert.Equal(Total, .DriveReactor, 3)
                     Assert.Equal(200.0F, .DriveCable.Length)
                 End With
             End Sub)
    End Sub

    <Fact>
    Public Sub CatalogueListsFollowFrequencyAndMotorVoltage()
        OnUi(Sub()
                 Dim Entry As DriveEntry = NewDriveEntry(50, 400, 400)
                 ' At 50 Hz the ratings are in kW, and the 0.75 kW entry exists only there; the 60
                 ' Hz hp list has no such value.
                 Assert.Equal("Drive Rated Power(kW):", Entry.Label14.Text)
                 Assert.Contains("ATV61", Entry.CB_Type.Items.Cast(Of String)())
                 Choose(Entry.CB_Type, "ATV61")
                 Assert.Contains("0.75", Entry.CB_HP.Items.Cast(Of String)())
                 Entry.PB_CANCEL.PerformClick()
                 Assert.Equal(0, [GLOBAL].HarmDriveIsValid)

                 Entry = NewDriveEntry(60, 208, 200)
                 Assert.Equal("Drive Rated Power(HP):", Entry.Label14.Text)
                 Assert.DoesNotContain("0.75", Entry.CB_HP.Items.Cast(Of String)())
                 Entry.PB_CANCEL.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub EighteenPulsesOnlyWhereTheDriveAllowsThem()
        OnUi(Sub()
                 Dim Entry As DriveEntry = NewDriveEntry(60, 480, 460)
                 Choose(Entry.CB_Type, "ATV61")
                 ' ATV61 offers 6, 12 and 18 pulses, while ATV212 offers only 6.
                 Assert.Equal({"6", "12", "18"}, Entry.CB_Pulse.Items.Cast(Of String)().ToArray())
                 Choose(Entry.CB_Type, "ATV212")
                 Assert.Equal({"6"}, Entry.CB_Pulse.Items.Cast(Of String)().ToArray())
                 ' At a 600 V supply, ATV61 no longer allows 18 pulses.
                 [GLOBAL].HarmTemp.SysData.SysVolt = 600
                 Assert.False(CallPrivate(Entry, "EighteenPulse", "ATV61"))
                 Entry.PB_CANCEL.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub ReactorPercentAndMicrohenriesConvertBothWays()
        OnUi(Sub()
                 Dim Entry As DriveEntry = NewDriveEntry(60, 480, 460)
                 Choose(Entry.CB_Type, "ATV61")
                 Choose(Entry.CB_HP, "100.00")
                 Dim L As Double = CallPrivate(Entry, "GetLFrom_Z", 3.0)
                 ' Round trip: Get_ZFromL takes microhenries, so L in henries is scaled by
                 ' 1,000,000 and comes back as "3.000" percent.
                 Assert.Equal("3.000", CallPrivate(Entry, "Get_ZFromL", L * 1000000.0))

                 ' The total counts the line reactor in full and the DC link choke at 0.65.
                 Entry.CK_INTDCL.Checked = False
                 ' With the internal choke unchecked, the unit box on its second entry and both
                 ' built-in labels at 0, the total is 100 + 0.65 × 200 = 230.
                 Entry.CB_UNIT.SelectedIndex = 1
                 Entry.TB_LR.Text = "100"
                 Entry.TB_DLR.Text = "200"
                 Entry.lbl_BuiltIn_LR.Text = "0"
                 Entry.lbl_BuiltIn_DCL.Text = "0"
                 Assert.Equal("230.000", CallPrivate(Entry, "CalculateTotalReactor"))
                 Entry.PB_CANCEL.PerformClick()
             End Sub)
    End Sub

    ' An ATV61 100 hp with a 3 %Z reactor and a 200 uH DC choke, entered in the dialog and stored in branch 1; the drive list shows it.
    Private Function ListWithAReactorDrive() As DriveSelect
        Dim Entry As DriveEntry = NewDriveEntry(60, 480, 460)
        Choose(Entry.CB_Type, "ATV61")
        Choose(Entry.CB_HP, "100.00")
        Entry.RB_LineReactor.Checked = True
        Entry.TB_LR.Text = "3"
        ' The 200 in the DC choke box is stored as 0.0002 H in LdcExt, which
        ' EditAndDoneWithNoChangeKeepTheDrive checks.
        Entry.CK_DLR.Checked = True
        Entry.TB_DLR.Text = "200"
        Entry.PB_Done.PerformClick()
        ' Done fills only HarmDriveSpec; the test files it as branch 1 itself. Branches count from
        ' 1, so NumBranches 1 means BrnList(1).
        [GLOBAL].BrnList(1).DriveData = [GLOBAL].HarmDriveSpec
        [GLOBAL].NumBranches = 1
        Dim List As DriveSelect = DriveSelect.DefInstance
        List.Show()
        ' The list's first row shows branch 1.
        List.List1.SelectedIndex = 0
        Return List
    End Function

    <Fact>
    Public Sub EditAndDoneWithNoChangeKeepTheDrive()
        ' Declared outside the lambdas because Answering runs the click between the OnUi blocks,
        ' and it must answer the dialog that click opens.
        Dim List As DriveSelect = Nothing
        Dim Before As [GLOBAL].DriveRecord
        OnUi(Sub()
                 List = ListWithAReactorDrive()
                 Before = [GLOBAL].BrnList(1).DriveData
             End Sub)
        ' Edit followed by Done with nothing changed must leave the built-in and external reactors
        ' and the total as they were.
        Answering("Done", Sub() List.PB_Edit.PerformClick())
        OnUi(Sub()
                 With [GLOBAL].BrnList(1).DriveData
                     Assert.Equal(Before.Ldc, .Ldc)
                     Assert.Equal(0.0002, .LdcExt, 9)
                     Assert.Equal(Before.LineReactor, .LineReactor)
                     Assert.Equal(Before.LineReactorExt, .LineReactorExt, 9)
                     Assert.Equal(Before.DriveReactor, .DriveReactor, 3)
                 End With
                 ' At 50 Hz and 500 V no ATV61 is offered: the dialog opens on the first type, and Cancel keeps the drive.
                 [GLOBAL].HarmTemp.SysData.SysFreq = 50
                 [GLOBAL].HarmTemp.SysData.SysVolt = 500
                 [GLOBAL].HarmTemp.SysData.MotorVolt = 500
                 ' The drive is reselected so that Edit has a row to open.
                 List.List1.SelectedIndex = 0
             End Sub)
        Answering("Cancel", Sub() List.PB_Edit.PerformClick())
        OnUi(Sub()
                 Assert.Equal("ATV61", [GLOBAL].BrnList(1).DriveData.DriveType)
                 List.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteInTheDialogRemovesOnlyAListedDriveAndKeepsTheNext()
        Dim List As DriveSelect = Nothing
        OnUi(Sub()
                 List = ListWithAReactorDrive()
                 ' A second drive that differs only in type, so the order left after a delete can
                 ' be seen.
                 [GLOBAL].BrnList(2).DriveData = [GLOBAL].BrnList(1).DriveData
                 [GLOBAL].BrnList(2).DriveData.DriveType = "ATV212"
                 [GLOBAL].NumBranches = 2
                 ' Delete as soon as the dialog shows while two drives are listed.
                 AddHandler DriveEntry.DefInstance.VisibleChanged,
                     Sub()
                         ' The handler stays attached, but the NumBranches = 2 guard stops it once
                         ' a delete has gone through. BeginInvoke posts the click so it runs after
                         ' the dialog has finished showing.
                         If DriveEntry.DefInstance.Visible AndAlso [GLOBAL].NumBranches = 2 Then List.BeginInvoke(Sub() DriveEntry.DefInstance.PB_Delete.PerformClick())
                     End Sub
             End Sub)
        ' A drive opened with Add is not listed yet: deleting it keeps both listed drives.
        Assert.Equal({"Delete Drive?"}, Answering("Yes", Sub() List.PB_Add.PerformClick()))
        OnUi(Sub()
                 Assert.Equal(2, [GLOBAL].NumBranches)
                 ' Both listed drives remain, in their order.
                 Assert.Equal({"ATV61", "ATV212"}, {[GLOBAL].BrnList(1).DriveData.DriveType, [GLOBAL].BrnList(2).DriveData.DriveType})
                 List.List1.SelectedIndex = 0
             End Sub)
        ' Edit on the first row opens the listed ATV61, which the handler then deletes.
        Assert.Equal({"Delete Drive?"}, Answering("Yes", Sub() List.PB_Edit.PerformClick()))
        OnUi(Sub()
                 Assert.Equal(1, [GLOBAL].NumBranches)
                 ' Removing branch 1 moves ATV212 up into it, and the list renumbers it as row 1.
                 Assert.Equal("ATV212", [GLOBAL].BrnList(1).DriveData.DriveType)
                 Assert.StartsWith("  1: ATV212", List.List1.Items(0))
                 List.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AddAfterADriveWithAReactorGivesADriveWithNone()
        Dim List As DriveSelect = Nothing
        OnUi(Sub() List = ListWithAReactorDrive())
        Answering("Done", Sub() List.PB_Add.PerformClick())
        OnUi(Sub()
                 Assert.Equal(2, [GLOBAL].NumBranches)
                 Assert.NotEqual("", [GLOBAL].BrnList(2).DriveData.DriveType)
                 ' The new drive starts with no external reactor, even though the drive before it
                 ' had one.
                 Assert.Equal(0, [GLOBAL].BrnList(2).DriveData.HasLineReactorExt)
                 Assert.Equal(0.0, [GLOBAL].BrnList(2).DriveData.LineReactorExt)
                 ' A row shows "xLR" only for a drive with an external reactor.
                 Assert.DoesNotContain("xLR", List.List1.Items(1))
                 List.Close()
             End Sub)
    End Sub

    ' A 100 hp drive with 1000 ft of cable and a 5 % reactor, stored in branch 1.
    Private Sub OneDrive()
        [GLOBAL].InitCaseVariables()
        ' The cable impedance tables are filled here, because CalcDriveImpedance reads them.
        CblData.InitCableData()
        [GLOBAL].EuroDrive = False
        With [GLOBAL].BrnList(1).DriveData
            .DriveType = "ATV61" : .DriveHP = 100 : .DriveBrake = 100 : .NumPulses = 6
            ' A LineReactorExt of 0.0005 H is shown in the list as 0.5000 mH.
            .DriveReactor = 5 : .HasLineReactorExt = -1 : .LineReactorExt = 0.0005
            .DriveCable.Length = 1000 : .DriveCable.Phases = 1
        End With
        [GLOBAL].NumBranches = 1
    End Sub

    <Fact>
    Public Sub CableAndReactorGiveTheDriveImpedance()
        OnUi(Sub()
                 OneDrive()
                 Dim List As DriveSelect = DriveSelect.DefInstance
                 CallPrivate(List, "CalcDriveImpedance", CShort(1))
                 With [GLOBAL].BrnList(1).DriveData
                     Assert.Equal(CblData.Z_CU_Mag(0).Re, .CalcR, 5)
                     ' The reactor's X is 5 % of the base impedance at the 480 V system voltage
                     ' and 100 hp × 746 W: 0.05 × 480² / 74,600 ≈ 0.1544 ohm, added to the cable's
                     ' X.
                     Assert.Equal(CblData.Z_CU_Mag(0).im + 0.05 * 480 * 480 / (100 * 746), .CalcX, 5)
                     ' Aluminium in magnetic conduit has aluminium's resistance.
                     .DriveCable.Type = 1
                 End With
                 CallPrivate(List, "CalcDriveImpedance", CShort(1))
                 ' Setting the cable type to 1 switches the resistance to Z_AL_Non's figure.
                 Assert.Equal(CblData.Z_AL_Non(0).Re, [GLOBAL].BrnList(1).DriveData.CalcR, 5)
                 List.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DriveListDescribesCopiesAndDeletesDrives()
        Dim List As DriveSelect = Nothing
        OnUi(Sub()
                 OneDrive()
                 List = DriveSelect.DefInstance
                 List.Show()
                 ' Each row shows the branch number, type, pulses, hp with one decimal, cable
                 ' feet, DriveReactor to two decimals and the external reactor in mH.
                 Assert.Equal("  1: ATV61,  6-pulse, 100.0 hp, 1000.0 ft Cable, 5.00% Total Eq. LR [0.5000 xLR,  in mH] ", List.List1.Items(0))
                 List.List1.SelectedIndex = 0
                 ' Copy adds the selected drive as branch 2.
                 List.PB_Copy.PerformClick()
                 Assert.Equal(2, [GLOBAL].NumBranches)
                 ' The copy is changed so that the row left after the delete shows which drive
                 ' survived.
                 [GLOBAL].BrnList(2).DriveData.NumPulses = 12
                 [GLOBAL].BrnList(2).DriveData.DriveType = "ATV71"
                 List.List1.SelectedIndex = 0
             End Sub)
        Dim Seen As List(Of String) = Answering("Yes", Sub() List.PB_Delete.PerformClick())
        Assert.Equal({"Delete Drive?"}, Seen)
        OnUi(Sub()
                 Assert.Equal(1, [GLOBAL].NumBranches)
                 Assert.Equal("ATV71", [GLOBAL].BrnList(1).DriveData.DriveType)
                 ' After the delete the last drive moves up one place, and its old slot is left
                 ' with an empty type.
                 Assert.Equal("", [GLOBAL].BrnList(2).DriveData.DriveType)
                 Assert.StartsWith("  1: ATV71,  12-pulse", List.List1.Items(0))
                 List.Close()
             End Sub)
    End Sub
End Class
