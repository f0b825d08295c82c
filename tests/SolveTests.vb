' Jobs 12 to 17: the solution, the report window, copy, print and the three exports.

Public Class SolveTests

    ' A new 480 V job on the input form with Count ATV61 drives of Hp from the 460 V catalogue.
    Private Function NewJob(ByVal Count As Short, Optional ByVal Hp As Double = 100) As ClickForm
        ' Resets the shared case state before anything else, so no branch or system value from an
        ' earlier test leaks in. The job name set here is what the copied report later shows after
        ' "Job Name:".
        [GLOBAL].InitCaseVariables()
        [GLOBAL].CurJob.JobName = "Plant A"
        ClickForm.DefInstance.Close()
        Dim Form As ClickForm = ClickForm.DefInstance
        ' Picks the first 460 V entry matching both name and horsepower. If none matches,
        ' Array.Find returns the type's default value, so the Hp passed in (100 by default, 10 in
        ' the print tests) must exist in the catalogue.
        Dim Found As DrvData.DriveDataType = Array.Find(DrvData.DriveData460, Function(D) D.Name = "ATV61" AndAlso D.HP = Hp)
        For I As Short = 1 To Count
            ' Grows the branch list in steps of 10 with ReDim Preserve, keeping the branches
            ' already filled, whenever the index passes the current bound. With 21 drives, index
            ' 21 forces growth if the list holds fewer.
            If I > [GLOBAL].MaxBranches Then
                [GLOBAL].MaxBranches += 10
                ReDim Preserve [GLOBAL].BrnList([GLOBAL].MaxBranches)
            End If
            With [GLOBAL].BrnList(I).DriveData
                ' Cap_uf is in microfarads and Cdc takes farads, so 1000 µF becomes 0.001. The
                ' 0.05 attenuation is the first case in the cancellation test, which expects "95".
                .DriveType = "ATV61" : .DriveHP = Hp : .DriveBrake = Hp : .Power = Found.Power
                .Cdc = Found.Cap_uf * 0.000001 : .NumPulses = 6 : .NonCharAttenuation = 0.05
            End With
        Next I
        ' Set after the loop, so the solver only walks branches 1 to Count.
        [GLOBAL].NumBranches = Count
        Return Form
    End Function

    ' Runs the solution as Show Solution does, without the report window; returns the harmonic amps.
    Private Function Solve(ByVal Form As ClickForm) As Double()
        ' The order matters: ReadFormVals and SetupThisSystem prepare the shared data that
        ' SolveSystem reads. SolveSystem then fills OutDat, both PCC voltage arrays and HarmCurr.
        CallPrivate(Form, "ReadFormVals")
        CallPrivate(Form, "SetupThisSystem")
        HarmCurrDLL.SolveSystem(HarmMod.OutDat, HarmMod.PCC1Volt, HarmMod.PCC2Volt, HarmMod.HarmCurr)
        ' HarmCurr is overwritten by every solve. Returning a clone lets a test keep, say, the
        ' six-pulse result while it solves again with wye-delta or twelve pulses.
        Return CType(HarmMod.HarmCurr.Clone(), Double())
    End Function

    <Fact>
    Public Sub SolvedJobShowsTheTableAndTheSummary()
        OnUi(Sub()
                 Dim Form As ClickForm = NewJob(2)
                 Form.PB_Solve.PerformClick()
                 Dim Report As DoHarm = DoHarm.DefInstance
                 ' Each activation fills the grid again; it keeps its six columns and 50 rows.
                 CallPrivate(Report, "ShowHarmonics")
                 ' Called twice so the asserts below prove that refilling clears the grid instead
                 ' of adding columns or rows.
                 CallPrivate(Report, "ShowHarmonics")
                 Assert.Equal(6, Report.GrdHarm.ColumnCount)
                 Assert.Equal(50, Report.GrdHarm.RowCount)
                 ' The waveform is the inverse transform of the spectrum, in amps.
                 Assert.InRange([GLOBAL].WaveForm.Max(), 0.5 * HarmMod.HarmCurr(1), HarmMod.HarmCurr.Sum())

                 ' Rows are harmonic minus one, so row 48 is harmonic 49. Str puts a leading space
                 ' before a positive number.
                 Assert.Equal(Str(49), Report.GrdHarm.Item(0, 48).Value)
                 ' Column 5 holds the harmonic amps and column 4 the percent of the fundamental,
                 ' both for harmonic 5 in row 4.
                 Assert.Equal(Format(HarmMod.HarmCurr(5), "0.00"), Report.GrdHarm.Item(5, 4).Value)
                 Assert.Equal(Format(HarmMod.HarmCurr(5) / HarmMod.HarmCurr(1), "0.00%"), Report.GrdHarm.Item(4, 4).Value)
                 Assert.True(HarmMod.HarmCurr(5) > HarmMod.HarmCurr(11))
                 ' The box shows fVoltFund times √3 to one decimal. For example, 275.0 gives
                 ' 476.3, inside the 470 to 480 range checked next.
                 Assert.Equal(Format(HarmMod.OutDat.fVoltFund * Math.Sqrt(3), "0.0"), Report.TxtVolts.Text)
                 Assert.InRange(Val(Report.TxtVolts.Text), 470, 480)
                 ' Source impedance by hand: transformer 5 %Z on 1000 kVA (X/R 5) plus the utility
                 ' 12000 A at 13200 V (X/R 3), at 480 V.
                 Dim Xt As Double = 0.05 * 480 ^ 2 / 1000000.0
                 ' Worked numbers: Xt = 0.05 × 480² / 1e6 = 0.01152 Ω and Xs ≈ 7621 × 0.0013223 /
                 ' 12000 ≈ 0.00084 Ω. Their sum, 0.01236 Ω, divided by 2π60 gives about 32.79 in
                 ' the unit of the inductance box (×1e6).
                 Dim Xs As Double = 13200 / Math.Sqrt(3) * (480 / 13200.0) ^ 2 / 12000
                 Assert.InRange(Val(Report.TxtIndu.Text), (Xt + Xs) / (2 * Math.PI * 60) * 1000000.0 - 0.01, (Xt + Xs) / (2 * Math.PI * 60) * 1000000.0 + 0.01)
                 ' Resistance is each reactance over its X/R: 0.01152 / 5 + 0.00084 / 3 ≈ 0.002584
                 ' Ω, shown ×1000 as about 2.584, within ±0.001.
                 Assert.InRange(Val(Report.TxtRes.Text), (Xt / 5 + Xs / 3) * 1000 - 0.001, (Xt / 5 + Xs / 3) * 1000 + 0.001)
                 Dim Sum As Double = 0
                 ' THD by hand: the root of the summed squares of harmonics 2 to 49 over the
                 ' fundamental, compared to four decimals with what the solver stored.
                 For H As Integer = 2 To 49
                     Sum += HarmMod.PCC2Volt(H) ^ 2
                 Next
                 Assert.Equal(Math.Sqrt(Sum) / HarmMod.PCC2Volt(1), HarmMod.OutDat.fVPCC2THD, 4)
                 Assert.Equal("5.0% IEEE Std 519-2014 Limit", Report.VoltLimit.Text)
                 ' The current limit comes from the short-circuit ratio the solver computed, so it
                 ' follows whatever SCR this job produces.
                 Assert.Equal(Format(Get_IEEE519MaxTDD(HarmMod.OutDat.fSCRatio), "0.0") & "% IEEE Std 519-2014 Limit", Report.TDDLimit.Text)
                 Report.PB_Done.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub Ieee519LimitsAtTheirBounds()
        ' Bounds of the TDD table: below 20 gives 5, 20 gives 8, 50 gives 12, 100 gives 15 and
        ' 1000 gives 20. So each bound belongs to the higher band.
        Assert.Equal(5.0, Get_IEEE519MaxTDD(19.99))
        Assert.Equal(8.0, Get_IEEE519MaxTDD(20))
        Assert.Equal(12.0, Get_IEEE519MaxTDD(50))
        Assert.Equal(15.0, Get_IEEE519MaxTDD(100))
        Assert.Equal(20.0, Get_IEEE519MaxTDD(1000))
        ' Voltage THD bands: up to 1000 gives 8, 1001 through 69000 gives 5, 69001 gives 2.5 and
        ' 161001 gives 1.5.
        Assert.Equal(8.0, Get_IEEE519MaxVoltTHD(1000))
        Assert.Equal(5.0, Get_IEEE519MaxVoltTHD(1001))
        Assert.Equal(5.0, Get_IEEE519MaxVoltTHD(69000))
        Assert.Equal(2.5, Get_IEEE519MaxVoltTHD(69001))
        Assert.Equal(1.5, Get_IEEE519MaxVoltTHD(161001))
    End Sub

    <Fact>
    Public Sub PulsesAndWyeDeltaRemoveTheFifthAndSeventh()
        OnUi(Sub()
                 Dim Form As ClickForm = NewJob(2)
                 Dim SixPulse As Double() = Solve(Form)
                 ' -1 is True in Visual Basic. Only the second of two equal drives is shifted, so
                 ' the fifth and seventh of the two branches largely cancel while the eleventh
                 ' does not.
                 [GLOBAL].BrnList(2).DriveData.WyeDelta = -1
                 Dim WyeDelta As Double() = Solve(Form)
                 ' Both drives become 12-pulse while branch 2 keeps its wye-delta flag, so this
                 ' third solve differs from the second in both settings.
                 [GLOBAL].BrnList(1).DriveData.NumPulses = 12
                 [GLOBAL].BrnList(2).DriveData.NumPulses = 12
                 Dim TwelvePulse As Double() = Solve(Form)

                 Assert.True(WyeDelta(5) < 0.2 * SixPulse(5))
                 Assert.True(WyeDelta(7) < 0.2 * SixPulse(7))
                 Assert.True(WyeDelta(11) > 0.5 * SixPulse(11))
                 Assert.True(TwelvePulse(5) < 0.1 * SixPulse(5))
                 Assert.True(TwelvePulse(11) > 0.5 * SixPulse(11))
             End Sub)
    End Sub

    <Fact>
    Public Sub BroadbandFilterAndLinearLoad()
        OnUi(Sub()
                 Dim Form As ClickForm = NewJob(1)
                 Dim Plain As Double() = Solve(Form)
                 ' With the broadband filter on, the fifth must drop below a quarter, while the
                 ' fundamental stays within 1 A of the plain solve.
                 [GLOBAL].BrnList(1).DriveData.HasBroadBand = -1
                 Dim Filtered As Double() = Solve(Form)
                 Assert.True(Filtered(5) < 0.25 * Plain(5))
                 Assert.InRange(Filtered(1), Plain(1) - 1, Plain(1) + 1)

                 [GLOBAL].BrnList(1).DriveData.HasBroadBand = 0
                 ' The linear load is written to both HarmTemp and HarmData before solving.
                 [GLOBAL].HarmTemp.SysData.LinearLoadValue = 100
                 [GLOBAL].HarmData.SysData.LinearLoadValue = 100
                 Dim WithLinear As Double() = Solve(Form)
                 ' 100 hp at 0.8 PF adds about 100 * 746 / 0.8 / (1.732 * 480) = 112 A to the fundamental.
                 Assert.True(WithLinear(1) > Plain(1) + 80)
                 ' A linear load adds only fundamental, so the fifth stays within ±10% of the
                 ' plain solve.
                 Assert.InRange(WithLinear(5), Plain(5) * 0.9, Plain(5) * 1.1)
             End Sub)
    End Sub

    <Fact>
    Public Sub CancellationFollowsTheAttenuation()
        OnUi(Sub()
                 NewJob(4)
                 Dim Report As DoHarm = DoHarm.DefInstance
                 ' The pairs set the expected text of GetCancel per branch: 0.05 → "95", 0.1 →
                 ' "90", 0.15 → "85", and 0.2 → "65", a larger step than the others.
                 Dim Expected As String() = {"95", "90", "85", "65"}
                 Dim Attenuation As Double() = {0.05, 0.1, 0.15, 0.2}
                 For I As Short = 1 To 4
                     [GLOBAL].BrnList(I).DriveData.NonCharAttenuation = Attenuation(I - 1)
                     Assert.Equal(Expected(I - 1), CallPrivate(Report, "GetCancel", I))
                 Next
                 Report.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ReportIsCopiedAsText()
        OnUi(Sub()
                 Dim Form As ClickForm = NewJob(1)
                 Solve(Form)
                 Dim Report As DoHarm = DoHarm.DefInstance
                 ' The full-report copy carries the labelled header with tab-separated values, and
                 ' the second copy command still holds the harmonic amps, checked with the
                 ' seventh.
                 Report.MNUCOPYREPORT.PerformClick()
                 Dim Text As String = Clipboard.GetText()
                 Assert.Contains("Harmonic Distortion Analysis Report", Text)
                 Assert.Contains("Job Name:" & vbTab & "Plant A", Text)
                 Assert.Contains(Format(HarmMod.HarmCurr(5), "0.00"), Text)
                 Report.MNUCOPY.PerformClick()
                 Assert.Contains(Format(HarmMod.HarmCurr(7), "0.00"), Clipboard.GetText())
                 Report.Close()
             End Sub)
    End Sub

    Private Function PrintedPages(ByVal Drives As Short) As Integer
        Dim Report As DoHarm = Nothing
        OnUi(Sub()
                 Solve(NewJob(Drives, 10))
                 Report = DoHarm.DefInstance
             End Sub)
        ' Print Preview sets up the fonts; its window is closed at once.
        Answering("Close", Sub() Report.BTN_PrintPreview.PerformClick())
        Dim Count As Integer
        OnUi(Sub()
                 ' A PreviewPrintController renders pages into memory instead of a printer, and
                 ' GetPreviewPageInfo has one entry per rendered page.
                 Dim Preview As New System.Drawing.Printing.PreviewPrintController
                 Report.Printer.PrintController = Preview
                 Report.Printer.Print()
                 Count = Preview.GetPreviewPageInfo().Length
                 Report.Close()
             End Sub)
        Return Count
    End Function

    <Fact>
    Public Sub ReportPrintsTwoPagesOrThreeAboveTwentyDrives()
        ' Two drives fit on two pages, and 21 drives push the report to a third.
        Assert.Equal(2, PrintedPages(2))
        Assert.Equal(3, PrintedPages(21))
    End Sub

    <Fact>
    Public Sub PrintedReportHoldsEveryColumnAndHarmonicWithWordsApart()
        Dim Report As DoHarm = Nothing
        OnUi(Sub()
                 ' A generator job with a 50 kW linear load.
                 Dim Form As ClickForm = NewJob(2, 10)
                 ' The click handler is called directly with no sender and empty event data.
                 ' LinearLoadType 2 is the one the printout shows in kW.
                 CallPrivate(Form, "Image2_Click", Nothing, EventArgs.Empty)
                 [GLOBAL].HarmTemp.SysData.LinearLoadType = 2
                 [GLOBAL].HarmTemp.SysData.LinearLoadValue = 50
                 Solve(Form)
                 Report = DoHarm.DefInstance
             End Sub)
        ' The PDF printer of stubs/setup-printer.sh writes each job to ~/PDF.
        Dim Out As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        ' Lists the files already present, so the new PDF is found as the one file that was not
        ' there before.
        Dim Before As String() = If(Directory.Exists(Out), Directory.GetFiles(Out), New String() {})
        ' Print Setup opens the page setup dialog; Print shows the print and page setup dialogs.
        Assert.Single(Answering("OK", Sub() Report.MI_PrintSetup.PerformClick()))
        ' Print must raise exactly two dialogs, each answered with OK.
        Assert.Equal(2, Answering("OK", Sub() Report.MI_Print.PerformClick()).Count)
        OnUi(Sub()
                 ' Words drawn one after another keep a space between them.
                 Dim G As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(New System.Drawing.Bitmap(100, 100))
                 ' PrintLeftPos advances the private xPos. After "IEEE Std" at 0 it must reach at
                 ' least the width of that text in Arial 9, so the next word does not touch it.
                 CallPrivate(Report, "PrintLeftPos", "IEEE Std", CShort(0), G, "")
                 Dim XPos As Single = Report.GetType().GetField("xPos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Report)
                 Assert.True(XPos >= G.MeasureString("IEEE Std", New System.Drawing.Font("Arial", 9)).Width)
                 Report.Close()
             End Sub)
        Dim Pdf As String = Nothing
        Dim Size As Long = -1
        ' Polls every 500 ms for up to 60 rounds (30 s). Size starts at -1, so the first sighting
        ' never exits; two equal lengths in a row do.
        For Wait As Integer = 1 To 60
            Thread.Sleep(500)
            Pdf = If(Directory.Exists(Out), Directory.GetFiles(Out).Except(Before).FirstOrDefault(), Nothing)
            If Pdf IsNot Nothing Then
                ' Read once the file has stopped growing.
                If New FileInfo(Pdf).Length = Size Then Exit For
                Size = New FileInfo(Pdf).Length
            End If
        Next
        Assert.NotNull(Pdf)
        ' Ghostscript (beside cups-pdf) gives the text that lies on the pages.
        Dim Gs As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("gs", "-q -sDEVICE=txtwrite -o - """ & Pdf & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Standard output is read to its end before WaitForExit, so a full pipe cannot stall gs
        ' while the test waits for it to exit.
        Dim Text As String = Gs.StandardOutput.ReadToEnd()
        Gs.WaitForExit()
        Assert.Contains("Harmonic Distortion Analysis Report, Page 1 of 2", Text)
        Assert.Contains("Harmonic Distortion Analysis Report, Page 2 of 2", Text)
        ' A line starting with 49 shows the last harmonic row reached the printout.
        Assert.Matches("\n\s*49\s", Text)
        ' The linear load keeps its unit.
        Assert.Matches("Linear Load\s+50\.0\s+kW", Text)
        ' With a generator there is no PCC1 column: the first distortion sits under "PCC2 Volt".
        Dim Lines As String() = Text.Split(CChar(vbLf))
        Dim Head As String = Lines.First(Function(L) L.Contains("PCC2 Volt"))
        ' At 60 Hz the fifth is 300 Hz, so this is the harmonic 5 row. Its percent sign must fall
        ' within the 9 characters of "PCC2 Volt", measured from that header's start.
        Dim Row As String = Lines.First(Function(L) L.Trim().StartsWith("5 ") AndAlso L.Contains(" 300 "))
        Assert.InRange(Row.IndexOf("%"), Head.IndexOf("PCC2 Volt"), Head.IndexOf("PCC2 Volt") + 9)
    End Sub

    <Fact>
    Public Sub ExportsWriteTheirFiles()
        Dim Dir As String = Path.GetTempPath()
        Dim ReportH1, DrivesH1 As Double
        OnUi(Sub()
                 Dim Form As ClickForm = NewJob(1)
                 ' With a 200 hp linear load: the report's h1 holds it, the drive models do not.
                 [GLOBAL].HarmTemp.SysData.LinearLoadValue = 200
                 [GLOBAL].HarmData.SysData.LinearLoadValue = 200
                 ReportH1 = Solve(Form)(1)
                 ' TotalCurr(1) is complex, so its magnitude is the root of Re² + im².
                 DrivesH1 = Math.Sqrt(HarmCurrDLL.TotalCurr(1).Re ^ 2 + HarmCurrDLL.TotalCurr(1).im ^ 2)
                 ' 200 hp at 0.8 PF is about 200 × 746 / 0.8 / (1.732 × 480) ≈ 224 A, well above
                 ' the 100 A margin.
                 Assert.True(ReportH1 > DrivesH1 + 100)
                 HarmMod.WriteSuperHarminFile(Path.Combine(Dir, "export.shi"))
                 HarmMod.WriteExcelCSVFile(Path.Combine(Dir, "export.csv"))
             End Sub)
        Dim Shi As String = File.ReadAllText(Path.Combine(Dir, "export.shi"))
        Assert.Contains("NONLINEARLOAD NAME=DRIVES BUS=PCC1", Shi)
        Assert.Contains("{  49, ", Shi)
        Assert.Contains("!    1. ATV61 100.0 HP", Shi)
        ' The SHI line for h1 carries the drives' magnitude to four decimals, not the report's
        ' total.
        Assert.Contains("{  1, " & Format(DrivesH1, "0.0000") & ", ", Shi)
        Dim Csv As String = File.ReadAllText(Path.Combine(Dir, "export.csv"))
        Assert.Contains(" 1, ATV61, 100.0,HP", Csv)
        Assert.Contains(" 1, " & Format(DrivesH1, "0.0000") & ", ", Csv)
        ' The CSV holds the drives' fifth as well, again as a magnitude to four decimals.
        Assert.Contains(" 5, " & Format(Math.Sqrt(HarmCurrDLL.TotalCurr(5).Re ^ 2 + HarmCurrDLL.TotalCurr(5).im ^ 2), "0.0000"), Csv)

        Dim Sho As String = Path.Combine(Dir, "export.sho")
        Assert.Single(Answering("OK", Sub() HarmMod.WriteSuperHarmOutFile(Sho)))
        Dim Bytes As Byte() = File.ReadAllBytes(Sho)
        ' Reads a fixed 16-byte name field and cuts it at the first NUL.
        Dim Ascii As Func(Of Integer, String) = Function(At) System.Text.Encoding.ASCII.GetString(Bytes, At, 16).Split(Chr(0))(0)
        ' The offsets that the header gives: frequencies, names, variant, group, voltage and current data.
        Assert.Equal(328, BitConverter.ToInt32(Bytes, 50))
        Assert.Equal(60.0, BitConverter.ToDouble(Bytes, 328))
        Assert.Equal(2434, BitConverter.ToInt32(Bytes, 74))
        Assert.Equal("PCC1", Ascii(720))
        Assert.Equal("export.Drives", Ascii(752))
        Assert.Equal("BASE", Ascii(816))
        ' The current data: the drives' set, then the total set, whose h1 is the report's.
        Dim Amps As Func(Of Integer, Double) = Function(At) Math.Sqrt(BitConverter.ToDouble(Bytes, At) ^ 2 + BitConverter.ToDouble(Bytes, At + 8) ^ 2)
        ' Each harmonic is a pair of doubles (real, imaginary), 16 bytes, so one set of 49 takes
        ' 784 bytes. The total set starts at 2434 + 784 = 3218.
        Assert.Equal(HarmCurrDLL.TotalCurr(1).Re, BitConverter.ToDouble(Bytes, 2434))
        Assert.Equal(DrivesH1, Amps(2434), 6)
        Assert.Equal(ReportH1, Amps(2434 + 49 * 16), 6)
        ' The file ends after three such sets: 2434 + 2352 = 4786 bytes.
        Assert.Equal(2434 + 3 * 49 * 16, Bytes.Length)
    End Sub
End Class
