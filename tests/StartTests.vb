' The Start job: the start's init routines (MainMDIForm_Load) load the drive catalogue, the cable table and the branch list.
Public Class StartTests

    <Fact>
    Public Sub StartLoadsCatalogueCablesAndBranches()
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
        Assert.Equal(1.0, [GLOBAL].BroadBandAttenuation(1))
    End Sub

End Class
