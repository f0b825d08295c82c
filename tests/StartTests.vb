' The Start job: the start's init routines (MainMDIForm_Load) load the drive catalogue, the cable table and the branch list.
Public Class StartTests

    <Fact>
    Public Sub StartLoadsCatalogueCablesAndBranches()
        ' Runs the same init routines as the start, catalogue first and broadband table last,
        ' without showing any window.
        DrvData.InitDriveData()
        CblData.InitCableData()
        [GLOBAL].InitBranchesData()
        [GLOBAL].InitBroadBand()

        Dim Names460 As New List(Of String)(DrvData.DriveNames460)
        Assert.True(DrvData.Num460DriveNames > 0)
        Assert.Contains("ATV61", Names460)
        Assert.Equal(22, CblData.NumWires)
        Assert.Equal("8 AWG", CblData.WireTabNames(0))
        Assert.Equal(0, [GLOBAL].NumBranches)
        Assert.True([GLOBAL].BrnList.Length > 1)
        ' The broadband attenuation table holds exactly 1.0 at index 1.
        Assert.Equal(1.0, [GLOBAL].BroadBandAttenuation(1))
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheVersionAndTheDisclaimer()
        Dim Menu As MenuItem = Nothing
        OnUi(Sub()
                 Menu = MainForm.DefInstance._HelpSelect_6
                 ' Closing the About form left by the start means the menu click must open a new
                 ' one.
                 AboutForm.DefInstance.Close() ' the one the start shows
             End Sub)
        ' Answering returns the titles of the dialogs it answered; exactly one, titled "About
        ' HarmCalc", is expected.
        Assert.Equal({"About HarmCalc"}, Answering("OK", Sub() Menu.PerformClick()))
        OnUi(Sub()
                 Dim About As AboutForm = AboutForm.DefInstance
                 About.Show()
                 Assert.Equal("Version 4.5.0.0", About.LBL_Version.Text)
                 Assert.StartsWith("HarmCalc Software is intended", About.TXT_Disclaimer.Text)
                 About.CMD_OK.PerformClick()
                 ' Clicking OK must dispose the form, not just hide it.
                 Assert.True(About.IsDisposed)
             End Sub)
    End Sub

End Class
