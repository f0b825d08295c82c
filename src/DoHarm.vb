Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Compatibility
Friend Class DoHarm
	Inherits System.Windows.Forms.Form
	Dim PrtLocs(10) As Single
	
	Dim colmargin As Single

    ''' <summary>
    ''' Margin edges in printer units, copied from MarginBounds on the first page and reused
    ''' unchanged by every later page of the same job.
    ''' </summary>
    Dim rightMar As Single
    Dim leftMar As Single
    Dim bottomMar As Single
    Dim topMar As Single
	
	''' <summary>
	''' Pages printed so far in the current job, and the total shown in each header; PageMax starts
	''' at 2 and becomes 3 once PrintThisSystem finds more than 20 branches.
	''' </summary>
	Dim PageCount As Integer
	Dim PageMax As Integer
    ''' <summary>
    ''' Regular, bold and underline faces used by the print helpers; PrintHarmonics and the preview
    ''' button create them, so PrintPage relies on one of those having run first.
    ''' </summary>
    Dim printFont As Font
    Dim printFontB As Font
    Dim printFontU As Font
	''' <summary>
	''' Line height measured from printFont on page one; NewLine adds it to yPos.
	''' </summary>
	Dim rowHi As Single
	''' <summary>
	''' Current pen position on the page; every print helper reads or updates it, so the order of
	''' their calls decides the layout.
	''' </summary>
	Dim xPos As Single
	Dim yPos As Single
    ''' <summary>
    ''' Twenty-one evenly spaced x positions from the left margin to the right margin, filled by
    ''' SetupTabs on page one.
    ''' </summary>
    Dim printTabs(20) As Single
    ''' <summary>
    ''' Width of one space in printFont, used as the gap after each word and as a small indent unit.
    ''' </summary>
    Dim spcSize As Single
    Dim CurBase As Single

    Public Sub New()
        MyBase.New()
        ' Registers this instance as the default instance when none is stored yet, either because
        ' DefInstance is building it or because this form type is the application's start-up form.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = MainMDIForm.DefInstance
        ' Attaching to the MDI parent and showing both forms means any creation of this form,
        ' including the lazy one in DefInstance, opens the window at once.
        MainMDIForm.DefInstance.Show()
        Me.Show()
    End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As DoHarm
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Returns the shared instance, building a new form when none is stored or the stored one was
	''' disposed after closing; the flag set around the constructor call tells New to store itself.
	''' Setting the property replaces the stored instance.
	''' </summary>
	Public Shared Property DefInstance() As DoHarm
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New DoHarm
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As DoHarm)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	
    Private Function CalcCurBase() As Single
	End Function
	
	''' <summary>
	''' Blanks column 0 of rows 1 onward and row 0 of columns 1 onward. On a grid with no rows or no
	''' columns the matching loop runs no passes, since 1 To -1 is empty.
	''' </summary>
	Private Sub ClearGrid()
		Dim rowIx As Short
		Dim colIx As Short
		For rowIx = 1 To GrdHarm.Rows.Count - 1
			GrdHarm.Item(0, rowIx).Value = " "
		Next 
		
		For colIx = 1 To GrdHarm.ColumnCount - 1
			GrdHarm.Item(colIx, 0).Value = " "
		Next 
	End Sub
	
	''' <summary>
	''' Puts a text report on the clipboard: the UseTxt prefix, a summary of distortion figures
	''' beside their limits, then one line for each of harmonics 1 to 49. A nonzero bUseTab
	''' separates fields with tabs and zero uses commas; both menu commands pass -1, which is True.
	''' </summary>
	Private Sub CopyToClip(ByRef bUseTab As Short, ByRef UseTxt As String)
		Dim DelChar As String
		Dim NewLine As String
		Dim RepTxt As String
		
		Dim isubFreq As Integer
		Dim GndHarm As Single
		
		Dim CurBase As Single
		Dim Buf As String

        If bUseTab Then
            DelChar = vbTab
        Else
            DelChar = ","
        End If
        NewLine = vbCrLf

        'Build tab-delimited string of report data
        CurBase = OutDat.fFullLoad
        If CurBase = 0 Then
            CurBase = OutDat.fCurFund
        End If
        ' The wait cursor stays on while the text is built and is set back to the default at the
        ' end.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        RepTxt = UseTxt & "Zallanex Electric HarmCalc(TM) Manager Software" & DelChar &
                        "Harmonic Distortion Analysis Report" & NewLine

        ' VB6.Format uses classic format codes here, so "a/p" prints a single lowercase a or p,
        ' unlike the .NET codes used by PrintHeader.
        Buf = "Prepared By: " & CurJob.PreparedBy & DelChar & VB6.Format((Now), "mmmm d yyyy h:mm:ss a/p") & NewLine
        RepTxt = RepTxt & Buf
        Buf = "Job Name:" & CurJob.JobName & NewLine
        RepTxt = RepTxt & Buf
        Buf = "Customer:" & CurJob.Customer.Name & NewLine
        RepTxt = RepTxt & Buf
        Buf = "RMS AC Line Current" & DelChar & VB6.Format(OutDat.fRMSCur, "0.00") & " Amps" & NewLine
        RepTxt = RepTxt & Buf
        ' When the system is fed by a generator, the PCC1 voltage line and its limit are left out.
        If Not HarmTemp.SysData.bUseGenerator Then

            Buf = "THD (Voltage Distortion at PCC1)" & DelChar & VB6.Format(OutDat.fVPCC1THD, "0.00%")
            RepTxt = RepTxt & Buf
            ' The voltage limit is looked up from the primary voltage for PCC1 and from SysVolt
            ' for PCC2, while the TDD limit is looked up from the short circuit ratio.
            RepTxt = RepTxt & DelChar & VB6.Format(Get_IEEE519MaxVoltTHD((HarmTemp.SysData.fPriVolts)), "0.0") + "% THD(maximum) per IEEE Std 519-2014" & NewLine
        End If
        Buf = "THD (Voltage Distortion at PCC2)" & DelChar & VB6.Format(OutDat.fVPCC2THD, "0.00%")
        RepTxt = RepTxt & Buf
        Buf = VB6.Format(Get_IEEE519MaxVoltTHD((HarmTemp.SysData.SysVolt)), "0.0")
        RepTxt = RepTxt & DelChar & Buf & "% THD(maximum) per IEEE Std 519-2014" & NewLine


        Buf = "TDD (Current Distortion at PCC1)" & DelChar & VB6.Format(OutDat.fCurTHD, "0.00%")
        RepTxt = RepTxt & Buf
        RepTxt = RepTxt & DelChar & VB6.Format(Get_IEEE519MaxTDD((OutDat.fSCRatio)), "0.0") & "% TDD(maximum) per IEEE Std 519-2014" & NewLine

        Buf = "Short Circuit Ratio at PCC1 (Isc/Il)" & DelChar & VB6.Format(OutDat.fSCRatio, "0.0") & NewLine & NewLine
        RepTxt = RepTxt & Buf
        Buf = "Harmonic Number" & DelChar & "Frequency (Hz)" & DelChar & "Voltage Distortion (%)" & DelChar & "Current Distortion (%)" & DelChar & "Harmonic Current (Amps)" & NewLine
        RepTxt = RepTxt & Buf

        ' One line per harmonic. Str puts a leading space before positive numbers, so at 60 Hz
        ' harmonic 5 gives " 5" and " 300". Voltage figures are each harmonic's voltage over the
        ' fundamental voltage, so 8.31 over 277.1 formats as 3.00%.
        For isubFreq = 1 To 49
            Buf = Str(isubFreq) & DelChar & Str(isubFreq * OutDat.fFreq) & DelChar
            ' Harmonic 1 has no distortion figures, so it gets one empty field here in place of
            ' the voltage columns and one more below in place of current distortion.
            If (isubFreq = 1) Then
                Buf = Buf & DelChar
            Else
                If Not HarmTemp.SysData.bUseGenerator Then

                    GndHarm = PCC1Volt(isubFreq) / OutDat.fVoltFund
                    Buf = Buf & VB6.Format((GndHarm), "0.00%") & DelChar
                End If
                GndHarm = PCC2Volt(isubFreq) / OutDat.fVoltFund
                Buf = Buf & VB6.Format(GndHarm, "0.00%") & DelChar
            End If
            If (isubFreq = 1) Then
                Buf = Buf & DelChar
            Else
                ' Current distortion divides by the fundamental current HarmCurr(1), so 30 A
                ' against 100 A prints 30.00%.
                Buf = Buf & VB6.Format((HarmCurr(isubFreq) / HarmCurr(1)), "0.00%") & DelChar
            End If

            Buf = Buf & VB6.Format(HarmCurr(isubFreq), "0.00") & NewLine
            RepTxt = RepTxt & Buf

        Next isubFreq

        '-- Copy buffer to clipboard
        System.Windows.Forms.Clipboard.SetDataObject("")
        ' The first call empties the clipboard; passing True keeps the text available after the
        ' program exits.
        System.Windows.Forms.Clipboard.SetDataObject(RepTxt, True)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
	
	''' <summary>
	''' Binds help keywords to the form and its buttons, then rebuilds the display, so the grid and
	''' figures are refreshed every time the window becomes active.
	''' </summary>
	Private Sub DoHarm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Me.HTMLHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(Me, "Harmonic Distortion Report Window")
        HTMLHelp.SetHelpNavigator(SuperHexport, System.Windows.Forms.HelpNavigator.KeywordIndex)
        HTMLHelp.SetHelpKeyword(SuperHexport, "Exporting Data to SuperHarm and TOP")
        Me.HTMLHelp.SetHelpNavigator(TopExportBtn, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.HTMLHelp.SetHelpKeyword(TopExportBtn, "Exporting Data to SuperHarm and TOP")
        Me.HTMLHelp.SetHelpNavigator(PB_PrintReport, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.HTMLHelp.SetHelpKeyword(PB_PrintReport, "Print Command (File Menu - Harmonic Distortion Report Window)")

        ShowHarmonics()

    End Sub
	
    Private Sub DoHarm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Centres the form in the MDI parent's client area; the twips conversions cancel apart
        ' from rounding. For example, a client 1000 pixels wide and a form 600 pixels wide give
        ' Left 200.
        Me.Left = CInt(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(MainMDIForm.DefInstance.ClientRectangle.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2))
        Me.Top = CInt(VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(MainMDIForm.DefInstance.ClientRectangle.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2))
    End Sub
	
	Private Sub DoHarm_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        ' Closing this window shows the ClickForm window again.
        ClickForm.DefInstance.Show()
    End Sub
	
	''' <summary>
	''' Each Popup handler here runs the matching Click handler, so raising the popup for a menu
	''' item performs the same action as clicking it.
	''' </summary>
	Public Sub MI_About_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_About.Popup
        MI_About_Click(eventSender, eventArgs)
    End Sub
	
	Public Sub MI_About_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_About.Click
		Call AboutForm.DefInstance.ShowDialog()
	End Sub
	
    Public Sub MI_Close_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Close.Popup
        MI_Close_Click(eventSender, eventArgs)
    End Sub
	
	Public Sub MI_Close_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Close.Click
		Me.Close()
	End Sub
	
	Public Sub MI_CONTENTS_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Contents.Popup
        MI_CONTENTS_Click(eventSender, eventArgs)
    End Sub
	
	Public Sub MI_CONTENTS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Contents.Click
        ' Opens the help file's table of contents, with the file path supplied by GFV.GetHelpFile.
        Call System.Windows.Forms.Help.ShowHelp((Me), GFV.GetHelpFile("HarmCalc.chm"), System.Windows.Forms.HelpNavigator.TableOfContents)
    End Sub
	
	Public Sub MI_Print_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Print.Popup
        MI_Print_Click(eventSender, eventArgs)
    End Sub
	
	Public Sub MI_Print_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Print.Click
        PrintHarmonics()
    End Sub
	
    Public Sub MI_PrintSetup_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_PrintSetup.Popup
        MI_PrintSetup_Click(eventSender, eventArgs)
    End Sub
	
    Public Sub MI_PrintSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_PrintSetup.Click
        ' PageSettings is a reference type, so the dialog edits the Printer document's default
        ' settings directly and its changes carry into later printing.
        PageSetupDialog1.PageSettings = Printer.DefaultPageSettings
        PageSetupDialog1.ShowDialog()
    End Sub

    Public Sub MNUCopy_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNUCOPY.Popup
        MNUCopy_Click(eventSender, eventArgs)
    End Sub
	
	Public Sub MNUCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNUCOPY.Click
        ' Copies only the summary and the harmonic table, separated by tabs.
        CopyToClip(-1, "")
    End Sub
	
	Public Sub MNUCOPYREPORT_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNUCOPYREPORT.Popup
        MNUCOPYREPORT_Click(eventSender, eventArgs)
    End Sub
	
	Public Sub MNUCOPYREPORT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNUCOPYREPORT.Click
        ' Prefixes the copied table with the full narrative from ReportText, still separated by
        ' tabs.
        CopyToClip((-1), ReportText())
    End Sub
	
	''' <summary>
	''' Moves the print position down one line. It leaves xPos alone because every print helper sets
	''' x from its own argument.
	''' </summary>
	Private Sub NewLine()
		yPos = yPos + rowHi
	End Sub
	
	Public Sub mnuHelpForm_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpForm.Popup
        mnuHelpForm_Click(eventSender, eventArgs)
    End Sub
	
	''' <summary>
	''' Opens help at this window's keyword index entry.
	''' </summary>
	Public Sub mnuHelpForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpForm.Click
        Dim TheKey As String
        TheKey = "Harmonic Distortion Report Window"
        Call System.Windows.Forms.Help.ShowHelp((Me), GFV.GetHelpFile("HarmCalc.chm"), System.Windows.Forms.HelpNavigator.KeywordIndex, TheKey)
    End Sub
	
	Private Sub PB_Done_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_Done.Click
        Me.Close()
    End Sub
	
	''' <summary>
	''' Runs a real print job. The user picks a printer and then page settings, and cancelling
	''' either dialog ends the job; Printer.Print then raises BeginPrint and one PrintPage call per
	''' page.
	''' </summary>
	Private Sub PrintHarmonics()
		'--  Starts printing process of data file
        printFont = New Font("Arial", 9)
        printFontB = New Font("Arial", 9, FontStyle.Bold)
        printFontU = New Font("Arial", 9, FontStyle.Underline)

        ' A new PrinterSettings starts on the system default printer; the dialog writes the user's
        ' choice into this same object before it is handed to the document.
        Dim PSettings As New PrinterSettings
        Dim pgSettings As PageSettings
        PrintDialog1.PrinterSettings = PSettings
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        Printer.PrinterSettings = PSettings
        ' These margins are set before the page setup dialog opens, so the dialog shows them as
        ' starting values that the user can change.
        Printer.DefaultPageSettings.Margins.Left = 50 ' 1/100 inch units
        Printer.DefaultPageSettings.Margins.Right = 100 ' 1/100 inch units
        Printer.DefaultPageSettings.Margins.Top = 50 ' 1/100 inch units
        Printer.DefaultPageSettings.Margins.Bottom = 100 ' 1/100 inch units

        ' pgSettings is the same object as the document's default page settings, so assigning it
        ' back after the dialog keeps the user's edits.
        pgSettings = Printer.DefaultPageSettings
        PageSetupDialog1.PageSettings = pgSettings
        If PageSetupDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        Printer.DefaultPageSettings = pgSettings
        ' The counters are also reset in BeginPrint, which runs when Print starts.
        PageCount = 0
        PageMax = 2

        ' Mono's print preview leaves its preview controller on the document: print to the printer.
        Printer.PrintController = New StandardPrintController
        ' Print keeps calling PrintPage until a call sets HasMorePages to False.
        Printer.Print()
    End Sub
	
    ''' <summary>
    ''' Splits the printable width into 20 equal steps from the left margin. With leftMar 50 and a
    ''' width of 750 each step is 37.5, so tab 4 is 200, tab 8 is 350 and tab 20 is 800. Tab 20 is
    ''' the right margin edge because the width passed in is MarginBounds.Width.
    ''' </summary>
    Private Sub SetupTabs(ByVal pgWidth As Single)
        printTabs(0) = leftMar
		printTabs(1) = leftMar + pgWidth / 20
        printTabs(2) = leftMar + pgWidth / 20 * 2
        printTabs(3) = leftMar + pgWidth / 20 * 3
		printTabs(4) = leftMar + pgWidth / 20 * 4
        printTabs(5) = leftMar + pgWidth / 20 * 5
        printTabs(6) = leftMar + pgWidth / 20 * 6
        printTabs(7) = leftMar + pgWidth / 20 * 7
		printTabs(8) = leftMar + pgWidth / 20 * 8
        printTabs(9) = leftMar + pgWidth / 20 * 9
        printTabs(10) = leftMar + pgWidth / 20 * 10
        printTabs(11) = leftMar + pgWidth / 20 * 11
		printTabs(12) = leftMar + pgWidth / 20 * 12
        printTabs(13) = leftMar + pgWidth / 20 * 13
        printTabs(14) = leftMar + pgWidth / 20 * 14
        printTabs(15) = leftMar + pgWidth / 20 * 15
		printTabs(16) = leftMar + pgWidth / 20 * 16
        printTabs(17) = leftMar + pgWidth / 20 * 17
        printTabs(18) = leftMar + pgWidth / 20 * 18
        printTabs(19) = leftMar + pgWidth / 20 * 19
		printTabs(20) = leftMar + pgWidth / 20 * 20
	End Sub
	
    ''' <summary>
    ''' Prints one page per call and picks its content from the page number. Layout values are
    ''' measured only on page 1, so later pages depend on that call having run earlier in the same
    ''' job.
    ''' </summary>
    Private Sub Printer_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Printer.PrintPage
        ' Mono's printer Graphics takes a unit as a point; the margins and tabs are in hundredths of an
        ' inch (its preview draws right).
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not Printer.PrintController.IsPreview Then e.Graphics.ScaleTransform(0.72F, 0.72F)
        PageCount = PageCount + 1
        ' Case PageMax is tested before Case Else. With PageMax 2, page 2 is the table. When page
        ' 1 raises PageMax to 3, page 2 falls to Case Else for the remaining drives and page 3
        ' prints the table.
        Select Case PageCount
            Case 1
                leftMar = e.MarginBounds.Left
                topMar = e.MarginBounds.Top
                rightMar = e.MarginBounds.Right
                bottomMar = e.MarginBounds.Bottom
                ' rowHi and spcSize are measured with this page's Graphics and set all later line
                ' and word spacing for the job.
                rowHi = printFont.GetHeight(e.Graphics)
                Dim pgSize As Single
                yPos = topMar
                spcSize = e.Graphics.MeasureString(" ", printFont).Width
                pgSize = e.MarginBounds.Width ' Shows total page width units
                SetupTabs(pgSize)
                PrintHeader(e.Graphics)
                ' PrintReport can raise PageMax through PrintThisSystem, and the HasMorePages test
                ' at the end of this call already sees the new value.
                PrintReport(e.Graphics)
            Case PageMax
                yPos = topMar
                CurBase = OutDat.fFullLoad
                If CurBase = 0 Then
                    CurBase = OutDat.fCurFund
                End If
                PrintHeader(e.Graphics)
                PrintTable(e.Graphics)
            Case Else
                yPos = topMar
                PrintHeader(e.Graphics)
                ' Four more line advances follow the header's own spacing before the continued
                ' drive list starts.
                NewLine()
                NewLine()
                NewLine()
                NewLine()
                Dim Brnix As Integer
                ' Continues the drive list from branch 21, where page one stopped. As on page one,
                ' branches with an empty DriveType are skipped, and each line uses the same format
                ' as PrintThisSystem.
                For Brnix = 21 To NumBranches
                    If BrnList(Brnix).DriveData.DriveType <> "" Then

                        Dim Buf As String
                        PrintLeftPos(Str(Brnix) & ". ", CShort(leftMar), e.Graphics)
                        PrintLeftPos(Trim(BrnList(Brnix).DriveData.DriveType), CShort(leftMar + 5 * spcSize), e.Graphics)
                        Buf = Format(BrnList(Brnix).DriveData.DriveHP, "0.0")
                        If (EuroDrive) Then
                            Buf = Buf & " kW"
                        Else
                            Buf = Buf & " HP"
                        End If
                        Buf = Buf & ", " & Str(BrnList(Brnix).DriveData.NumPulses) & "-pulse"
                        If (BrnList(Brnix).DriveData.DriveReactor <> 0 And BrnList(Brnix).DriveData.HasLineReactor) Then
                            Buf = Buf & ", " & Format(BrnList(Brnix).DriveData.DriveReactor, "0.00\%") & " Reactor"
                        End If
                        If BrnList(Brnix).DriveData.DriveCable.Length > 0 Then
                            Buf = Buf & ", "
                            If (EuroDrive) Then
                                Buf = Buf & Format(BrnList(Brnix).DriveData.DriveCable.Length * 0.3048, "0.0") & "m Cable"
                            Else
                                Buf = Buf & Format(BrnList(Brnix).DriveData.DriveCable.Length, "0") & "ft Cable"
                            End If
                        End If
                        If BrnList(Brnix).DriveData.HasBroadBand Then
                            Buf = Buf & ", ATVx80 or Broadband Filter"
                        End If
                        If (BrnList(Brnix).DriveData.WyeDelta And (BrnList(Brnix).DriveData.NumPulses = 6)) Then
                            Buf = Buf & ", Wye-Delta Shift"
                        End If
                        If BrnList(Brnix).DriveData.NumPulses = 12 Then
                            Buf = Buf & ", " & GetCancel(Brnix) & "% Cancel"
                        End If

                        PrintLeftPos(Buf, CShort(printTabs(3)), e.Graphics)
                        NewLine()
                    End If
                Next Brnix
                NewLine()
        End Select
        ' Another PrintPage call is requested until PageCount reaches PageMax.
        If PageCount < PageMax Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub
	
    ''' <summary>
    ''' Draws the title on the left and the page counter on the right of one line, then the preparer
    ''' and the current time, then two blank lines. The time uses .NET codes: full month name,
    ''' 12-hour clock and AM or PM.
    ''' </summary>
    Private Sub PrintHeader(ByRef e As Graphics)
        PrintLeftPos("Zallanex Electric HarmCalc (TM) Manager Software", CShort(leftMar), e, "Bold")
        PrintRightPos("Harmonic Distortion Analysis Report, Page " & PageCount & " of " & PageMax, CShort(rightMar), e)
        NewLine()
        PrintLeftPos("Prepared By: " & CurJob.PreparedBy, CShort(leftMar), e)
        PrintRightPos(Format(Date.Now, "MMMM d yyyy hh:mm:ss tt"), CShort(rightMar), e)
        NewLine()
        NewLine()
        NewLine()
    End Sub

    ''' <summary>
    ''' Draws text word by word from xLoc on the current line. Whenever the next word would pass
    ''' rightMar it starts a new line back at xLoc, giving wrapped text a hanging indent. It leaves
    ''' yPos on the last line used and xPos just past the last word, and callers advance lines
    ''' themselves.
    ''' </summary>
    Private Sub PrintLeftPos(ByVal txt As String, ByVal xLoc As Short, ByRef e As Graphics, Optional ByVal pType As String = "")

        ' Splitting on single spaces turns a double space into an empty word, which draws nothing
        ' but still advances x by one space width.
        Dim words() As String = txt.Split(" "c)
        Dim word As String
        Dim u_case As String
        Dim pform As Font
        pform = printFont
        If pType = "Bold" Then pform = printFontB
        xPos = xLoc
        For Each word In words
            If Mid(word, 1, 1) = "\" Then
                'Get first letter and test.
                u_case = UCase(Mid(word, 2, 1))
                'Test the case of the first letter.
                Select Case u_case
                    Case "B"
                        pform = printFontB
                    Case "N"
                        pform = printFont
                    Case "U"
                        pform = printFontU
                End Select
                word = Mid(word, 3)
            End If

            ' The test uses only this word's width; a word wider than the whole line still moves
            ' to a new line and is then drawn in full.
            If e.MeasureString(word, pform).Width + xPos > rightMar Then
                NewLine()
                xPos = xLoc
            End If
            e.DrawString(word, pform, Brushes.Black, xPos, yPos)
            ' The next word starts one space width after the end of this one.
            xPos = xPos + e.MeasureString(word, pform).Width + spcSize
        Next
    End Sub

    Private Function Get_TxtWord(ByRef TxtBuf As String, ByRef Txtpos As Integer) As String
        Dim nextSpc As Integer
        Get_TxtWord = ""
        If Txtpos > Len(TxtBuf) Then Exit Function

        nextSpc = InStr(Txtpos, TxtBuf, " ")
        If nextSpc <> 0 Then
            Get_TxtWord = Mid(TxtBuf, Txtpos, nextSpc - Txtpos + 1)
        Else
            Get_TxtWord = Strings.Right(TxtBuf, Len(TxtBuf) - Txtpos + 1)
        End If

        If Strings.Left(Get_TxtWord, 1) = "\" Then
            Get_TxtWord = Strings.Left(Get_TxtWord, 2)
        End If
        Txtpos = Txtpos + Len(Get_TxtWord)

    End Function
	
	''' <summary>
	''' Prints the summary figures and the 49-row harmonic table on the last page. Labels start at
	''' the left margin, values at tab 8, and limits end at the right margin.
	''' </summary>
	Private Sub PrintTable(ByRef e As Graphics)
        Dim ix, ihmx As Integer
        Dim Buf As String
        Dim GndHarm As Single

        '-- Harmonic report text lines

        PrintLeftPos("Job Name:", CShort(leftMar), e)
        PrintLeftPos(CurJob.JobName, CShort(printTabs(4)), e, "Bold")

        NewLine()
        PrintLeftPos("Customer:", CShort(leftMar), e)
        PrintLeftPos(CurJob.Customer.Name, CShort(printTabs(4)), e, "Bold")
        NewLine()
        NewLine()

        PrintLeftPos("PCC1: Short Circuit Ratio (Isc/IL)", CShort(leftMar), e)
        PrintLeftPos(Format(OutDat.fSCRatio, "0.0"), CShort(printTabs(8)), e)
        NewLine()
        If Not HarmTemp.SysData.bUseGenerator Then

            PrintLeftPos("PCC1: THD (Voltage Distortion)", CShort(leftMar), e)
            PrintLeftPos(Format(OutDat.fVPCC1THD, "0.00%"), CShort(printTabs(8)), e)
            PrintRightPos(Format(Get_IEEE519MaxVoltTHD((HarmTemp.SysData.fPriVolts)), "0.0") + "% THD(maximum) per IEEE Std 519-2014", CShort(rightMar), e, "Bold")
            NewLine()
        End If
        PrintLeftPos("PCC1: TDD (Current Distortion)", CShort(leftMar), e)
        PrintLeftPos(Format(OutDat.fCurTHD, "0.00%"), CShort(printTabs(8)), e)
        PrintRightPos(Format(Get_IEEE519MaxTDD((OutDat.fSCRatio)), "0.0") + "% TDD(maximum) per IEEE Std 519-2014", CShort(rightMar), e, "Bold")
        NewLine()
        NewLine()
        PrintLeftPos("PCC2: Short Circuit Ratio (Isc/IL)", CShort(leftMar), e)
        ' The PCC2 short circuit ratio is the reciprocal of the per-unit transformer impedance, so
        ' 0.0575 prints 17.4.
        PrintLeftPos(Format(1 / HarmTemp.SysData.TransImp, "0.0"), CShort(printTabs(8)), e)
        PrintRightPos("Based on Transformer Impedance", CShort(rightMar), e, "Bold")
        NewLine()
        PrintLeftPos("PCC2: THD (Voltage Distortion)", CShort(leftMar), e)
        PrintLeftPos(Format(OutDat.fVPCC2THD, "0.00%"), CShort(printTabs(8)), e)
        PrintRightPos(Format(Get_IEEE519MaxVoltTHD((HarmTemp.SysData.SysVolt)), "0.0") + "% THD(maximum) per IEEE Std 519-2014", CShort(rightMar), e, "Bold")
        NewLine()
        PrintLeftPos("PCC2: THD (TDD -- Current Distortion)", CShort(leftMar), e)
        ' fTHDIPCC2 is filled in by ShowHarmonics, which runs each time this window is activated.
        PrintLeftPos(Format(OutDat.fTHDIPCC2, "0.00%"), CShort(printTabs(8)), e)
        PrintRightPos(Format(Get_IEEE519MaxTDD((1 / HarmTemp.SysData.TransImp)), "0.0") + "% TDD(maximum) per IEEE Std 519-2014", CShort(rightMar), e, "Bold")
        NewLine()

        PrintLeftPos("RMS AC Line Current", CShort(leftMar), e)
        PrintLeftPos(Format(OutDat.fRMSCur, "0.00 Amps"), CShort(printTabs(8)), e)
        NewLine()
        NewLine()

        PrintCenterPos("Harmonic", CShort(printTabs(1)), e)
        PrintCenterPos("Frequency", CShort(printTabs(4)), e)
        ' Column centres step three tabs at a time from tab 7. With a utility source, tabs 7, 10,
        ' 13 and 16 hold PCC1, PCC2, current distortion and current. With a generator the PCC1
        ' column is dropped and the others move to tabs 7, 10 and 13.
        ix = 7
        If Not HarmTemp.SysData.bUseGenerator Then
            PrintCenterPos("PCC1 Volt", CShort(printTabs(ix)), e)
            ix = ix + 3
        End If
        PrintCenterPos("PCC2 Volt", CShort(printTabs(ix)), e)
        ix = ix + 3
        PrintCenterPos("Current", CShort(printTabs(ix)), e)
        ix = ix + 3
        PrintCenterPos("Harmonic", CShort(printTabs(ix)), e)

        NewLine()
        PrintCenterPos("Number", CShort(printTabs(1)), e)
        PrintCenterPos("(Hz)", CShort(printTabs(4)), e)
        ix = 7
        If Not HarmTemp.SysData.bUseGenerator Then
            PrintCenterPos("Distortion (%)", CShort(printTabs(ix)), e)
            ix = ix + 3
        End If
        PrintCenterPos("Distortion (%)", CShort(printTabs(ix)), e)
        ix = ix + 3
        PrintCenterPos("Distortion (%)", CShort(printTabs(ix)), e)
        ix = ix + 3
        PrintCenterPos("Current (A)", CShort(printTabs(ix)), e)

        NewLine()
        ' Prints the same values as the on-screen grid, with harmonic 1's distortion cells left
        ' blank.
        For ihmx = 1 To 49
            PrintCenterPos(Str(ihmx), CShort(printTabs(1)), e)
            PrintCenterPos(Str(ihmx * OutDat.fFreq), CShort(printTabs(4)), e)
            ix = 7
            If Not HarmTemp.SysData.bUseGenerator Then
                If ihmx = 1 Then
                    Buf = ""
                Else
                    GndHarm = PCC1Volt(ihmx) / OutDat.fVoltFund
                    Buf = Format(GndHarm, "0.00%")
                End If
                PrintCenterPos(Buf, CShort(printTabs(ix)), e)
                ix = ix + 3
            End If
            If ihmx = 1 Then
                Buf = ""
            Else
                GndHarm = PCC2Volt(ihmx) / OutDat.fVoltFund
                Buf = Format(GndHarm, "0.00%")
            End If
            PrintCenterPos(Buf, CShort(printTabs(ix)), e)
            ix = ix + 3
            If ihmx = 1 Then
            Else
                PrintCenterPos(Format((HarmCurr(ihmx) / HarmCurr(1)), "0.00%"), CShort(printTabs(ix)), e)
            End If
            ix = ix + 3
            Buf = Format(HarmCurr(ihmx), "0.00")
            PrintCenterPos(Buf, CShort(printTabs(ix)), e)
            ' No line advance follows the last row, since nothing else is printed on this page.
            If ihmx < 49 Then NewLine()
        Next ihmx

    End Sub
	
    Private Sub PrintReport(ByRef e As Graphics)

        ' On any error a message is shown and the cursor is restored, and the page then finishes
        ' with whatever had been drawn.
        On Error GoTo PrintRepErr

        '-- Harmonic report text lines

        PrintLeftPos("IEEE Std 519-2014 titled 'IEEE Recommended Practice and Requirements for Harmonic Control in Electric Power Systems' is a guideline for industrial and commercial users and utilities.  The standard recommends guidelines with regards to Power Quality that the Utility must supply and the user can inject back into the power distribution system. This harmonic distortion analysis provides a theoretical calculation to predict harmonic voltages and currents for a particular installation.", CShort(leftMar), e)
        NewLine()
        NewLine()
        PrintLeftPos("This report documents the harmonic distortion analysis results for:", CShort(leftMar), e)
        NewLine()
        NewLine()

        PrintLeftPos("Job Name:", CShort(leftMar), e)
        PrintLeftPos(CurJob.JobName, CShort(printTabs(2)), e, "Bold")
        NewLine()
        PrintLeftPos("Customer:", CShort(leftMar), e)
        PrintLeftPos(CurJob.Customer.Name, CShort(printTabs(2)), e, "Bold")
        NewLine()
        NewLine()

        PrintLeftPos("The data for the harmonic analysis is based on the following input parameters:", CShort(leftMar), e)
        NewLine()
        NewLine()
        PrintThisSystem(e)

        PrintLeftPos("The information regarding short circuit, and transformer or generator ratings are used to calculate the source distribution impedance. Method of harmonic abatement is also specified with the drive data listed above. The impedance calculations are used for implementation in our Fourier analysis of the 1-49th harmonics for the Zallanex Electric AC drive product offering.", CShort(leftMar), e)
        NewLine()
        NewLine()

        PrintLeftPos("Definition of acronyms used within this harmonic analysis:", CShort(leftMar), e)
        NewLine()
        ' Each definition puts a dash at tab 1 and its text two space widths to the right, so
        ' wrapped lines line up under the text rather than under the dash.
        PrintLeftPos("-", CShort(printTabs(1)), e)
        PrintLeftPos("\uPCC, PCC1, PCC2: \nknown as the 'Point of Common Coupling' where various end users share the same voltage. This is where IEEE Std 519-2014 is to be applied.  PCC1 is the point of common coupling at the primary of the transformer feeding the bus to which the drives are attached.  PCC2 is the secondary side of the transformer or it can be the standby generator.", CShort(printTabs(1) + spcSize * 2), e)
        NewLine()
        PrintLeftPos("-", CShort(printTabs(1)), e)
        PrintLeftPos("\uRMS AC Line Current: \nThis is the calculated AC line current (total of harmonic & fundamental) for all connected loads.", CShort(printTabs(1) + spcSize * 2), e)
        NewLine()
        PrintLeftPos("-", CShort(printTabs(1)), e)
        PrintLeftPos("\uTDD: \nknown as the 'total demand distortion' is calculated as the harmonic current distortion in percent of the fundamental of the maximum demand current as measured at the PCC.", CShort(printTabs(1) + spcSize * 2), e)
        NewLine()
        PrintLeftPos("-", CShort(printTabs(1)), e)
        PrintLeftPos("\uTHD: \nknown as the 'total harmonic distortion' is calculated as the harmonic voltage distortion in percent of the line-to-line voltage on the secondary side of the transformer.", CShort(printTabs(1) + spcSize * 2), e)
        NewLine()
        PrintLeftPos("-", CShort(printTabs(1)), e)
        PrintLeftPos("\uShort Circuit Ratio at PCC: \nShort Circuit current available to maximum demand load current (calculated or measured) ratio taken at PCC.  This ratio determines the criteria for current distortion evaluation per IEEE Std 519-2014 published guidelines.", CShort(printTabs(1) + spcSize * 2), e)
        NewLine()
        NewLine()

        PrintLeftPos("Any questions concerning this report, please contact your local Zallanex Electric sales office.", CShort(leftMar), e)

        Exit Sub

PrintRepErr: 
        MsgBox("Error occurred while printing:" & Err.Description)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        On Error Resume Next

    End Sub
	
    ''' <summary>
    ''' Draws text on the current line so that it ends at xLoc. It does not wrap and leaves xPos at
    ''' the text's left edge.
    ''' </summary>
    Private Sub PrintRightPos(ByVal txt As String, ByVal xLoc As Short, ByRef e As Graphics, Optional ByVal ptype As String = "")
        Dim pform As Font
        pform = printFont
        If ptype = "Bold" Then pform = printFontB
        xPos = xLoc - e.MeasureString(txt, pform).Width
        e.DrawString(txt, pform, Brushes.Black, xPos, yPos)
    End Sub

    ''' <summary>
    ''' Draws text centred on xLoc without wrapping. For example, a word 40 units wide centred at
    ''' 200 starts at 180.
    ''' </summary>
    Private Sub PrintCenterPos(ByVal txt As String, ByVal xLoc As Short, ByRef e As Graphics, Optional ByVal ptype As String = "")
        Dim pform As Font
        pform = printFont
        If ptype = "Bold" Then pform = printFontB
        xPos = xLoc - e.MeasureString(txt, pform).Width * 0.5
        e.DrawString(txt, pform, Brushes.Black, xPos, yPos)
    End Sub

    ''' <summary>
    ''' Prints the source data, derived electrical values and the drive list. Labels sit at tab 1,
    ''' values at tab 10 and units at tab 12.
    ''' </summary>
    Private Sub PrintThisSystem(ByRef e As Graphics)

        PrintLeftPos("System Supplied By", CShort(leftMar), e)
        Dim Buf As String
        Dim limitBranches, Brnix As Integer
        ' A utility source prints short circuit, load, voltage base and transformer data, while a
        ' generator source prints its rating, reactance and power factor.
        If HarmTemp.SysData.bUseGenerator = False Then

            PrintLeftPos("Normal Source", CShort(printTabs(10)), e, "Bold")
            NewLine()
            PrintLeftPos("Utility Short Circuit Current", CShort(printTabs(1)), e)
            PrintLeftPos(Format(HarmTemp.SysData.fSCCurr, "0."), CShort(printTabs(10)), e, "Bold")
            PrintLeftPos("Amps", CShort(printTabs(12)), e, "Bold")
            NewLine()
            PrintLeftPos("Rated Load Current at PCC1", CShort(printTabs(1)), e)
            PrintLeftPos(Format(HarmTemp.SysData.fLoadCurr, "0."), CShort(printTabs(10)), e, "Bold")
            PrintLeftPos("Amps", CShort(printTabs(12)), e, "Bold")
            NewLine()
            PrintLeftPos(" On Voltage Base of", CShort(printTabs(1)), e)
            PrintLeftPos(Format(HarmTemp.SysData.fPriVolts, "0."), CShort(printTabs(10)), e, "Bold")
            PrintLeftPos("Volts", CShort(printTabs(12)), e, "Bold")
            NewLine()
            PrintLeftPos("Transformer KVA", CShort(printTabs(1)), e)
            PrintLeftPos(Format(HarmTemp.SysData.TransKVA, "0."), CShort(printTabs(10)), e, "Bold")
            PrintLeftPos("KVA", CShort(printTabs(12)), e, "Bold")
            NewLine()
            PrintLeftPos("Transformer %Z", CShort(printTabs(1)), e)
            PrintLeftPos(Format((HarmTemp.SysData.TransImp * 100), "0.00"), CShort(printTabs(10)), e, "Bold")
            PrintLeftPos("%", CShort(printTabs(12)), e, "Bold")
            NewLine()
        Else

            PrintLeftPos("Emergency Source", CShort(printTabs(10)), e, "Bold")
            NewLine()
            PrintLeftPos("Generator Rating", CShort(printTabs(1)), e)
            PrintLeftPos(Format(HarmTemp.SysData.fGenkW, "0."), CShort(printTabs(10)), e, "Bold")
            PrintLeftPos("kW", CShort(printTabs(12)), e, "Bold")
            NewLine()
            PrintLeftPos("Generator XD", CShort(printTabs(1)), e)
            PrintLeftPos(Format((HarmTemp.SysData.fGenXdpp), "0.00"), CShort(printTabs(10)), e, "Bold")
            PrintLeftPos("p.u.", CShort(printTabs(12)), e, "Bold")
            NewLine()
            PrintLeftPos("Generator PF", CShort(printTabs(1)), e)
            ' The generator power factor has no unit, so its value is placed at tab 12.
            PrintLeftPos(Format((HarmTemp.SysData.fGenPF), "0.00"), CShort(printTabs(12)), e, "Bold")
            NewLine()
        End If

        PrintLeftPos("Line-Line Drive Voltage", CShort(printTabs(1)), e)
        ' Line-to-line voltage is the per-phase fundamental voltage times the square root of 3, so
        ' 277.1 V prints 480.0.
        PrintLeftPos(Format((OutDat.fVoltFund * System.Math.Sqrt(3)), "0.0"), CShort(printTabs(10)), e, "Bold")
        PrintLeftPos("Volts", CShort(printTabs(12)), e, "Bold")
        NewLine()
        PrintLeftPos("Transformer Turns Ratio", CShort(printTabs(1)), e)
        ' The turns ratio is primary voltage over system voltage, so 4160 over 480 prints 8.67.
        PrintLeftPos(Format((HarmTemp.SysData.fPriVolts / HarmTemp.SysData.SysVolt), "0.00"), CShort(printTabs(10)), e, "Bold")
        NewLine()
        PrintLeftPos("Per Phase Resistance", CShort(printTabs(1)), e)
        ' Resistance is held in ohms and inductance in henries; the factors print milliohms and
        ' microhenries, so 0.0000265 H shows as 26.500.
        PrintLeftPos(Format((OutDat.fSourceR * 1000), "0.000"), CShort(printTabs(10)), e, "Bold")
        PrintLeftPos("mOhms", CShort(printTabs(12)), e, "Bold")
        NewLine()
        PrintLeftPos("Per Phase Inductance", CShort(printTabs(1)), e)
        PrintLeftPos(Format((OutDat.fSourceL * 1000000), "0.000"), CShort(printTabs(10)), e, "Bold")
        PrintLeftPos("uHenries", CShort(printTabs(12)), e, "Bold")
        NewLine()
        PrintLeftPos("Linear Load", CShort(printTabs(1)), e)
        PrintLeftPos(Format(HarmTemp.SysData.LinearLoadValue, "0.0"), CShort(printTabs(10)), e, "Bold")
        Dim temp As String
        ' A LinearLoadType of 1 labels the load in HP, and any other value labels it in kW.
        temp = IIf(HarmTemp.SysData.LinearLoadType = 1, "HP", "kW") & " (" & Format(HarmTemp.SysData.LinearLoadPF, "0.00") & " PF)"
        PrintLeftPos(temp, CShort(printTabs(12)), e, "Bold")
        NewLine()
        NewLine()
        PrintLeftPos("Drive Data", CShort(leftMar), e, "Bold")
        NewLine()
        NewLine()

        'print total number of branches.

        limitBranches = NumBranches
        ' Page one lists at most 20 branches. With more than 20, PageMax becomes 3, so PrintPage
        ' inserts a page for branches 21 onward before the table.
        If limitBranches > 20 Then
            limitBranches = 20
            PageMax = 3
        End If
        For Brnix = 1 To limitBranches
            ' Branches without a drive type are skipped, but each line keeps its branch index, so
            ' the printed numbers can have gaps.
            If BrnList(Brnix).DriveData.DriveType <> "" Then
                PrintLeftPos(Str(Brnix) & ". ", CShort(leftMar), e)
                PrintLeftPos(Trim(BrnList(Brnix).DriveData.DriveType), CShort(leftMar + 5 * spcSize), e)
                ' EuroDrive only changes the unit label to kW or HP; the number is printed as
                ' stored.
                Buf = Format(BrnList(Brnix).DriveData.DriveHP, "0.0")
                If (EuroDrive) Then
                    Buf = Buf & " kW"
                Else
                    Buf = Buf & " HP"
                End If

                Buf = Buf & ", " & Str(BrnList(Brnix).DriveData.NumPulses) & "-pulse"
                If (BrnList(Brnix).DriveData.DriveReactor <> 0 And BrnList(Brnix).DriveData.HasLineReactor) Then
                    ' The backslash makes % a literal character, so a reactor of 3 prints as 3.00%
                    ' and is not multiplied by 100.
                    Buf = Buf & ", " & Format(BrnList(Brnix).DriveData.DriveReactor, "0.00\%") & " Reactor"
                End If
                If BrnList(Brnix).DriveData.DriveCable.Length > 0 Then
                    Buf = Buf & ", "
                    If (EuroDrive) Then
                        ' Cable length is held in feet. With EuroDrive it is converted with
                        ' 0.3048, so 100 ft prints as 30.5m.
                        Buf = Buf & Format(BrnList(Brnix).DriveData.DriveCable.Length * 0.3048, "0.0") & "m Cable"
                    Else
                        Buf = Buf & Format(BrnList(Brnix).DriveData.DriveCable.Length, "0") & "ft Cable"
                    End If
                End If
                If BrnList(Brnix).DriveData.HasBroadBand Then
                    Buf = Buf & ", ATVx80 or Broadband Filter"
                End If
                ' The wye-delta note applies only to 6-pulse drives, while 12-pulse drives show
                ' the cancellation percentage from GetCancel.
                If (BrnList(Brnix).DriveData.WyeDelta And (BrnList(Brnix).DriveData.NumPulses = 6)) Then
                    Buf = Buf & ", Wye-Delta Shift"
                End If
                If BrnList(Brnix).DriveData.NumPulses = 12 Then
                    Buf = Buf & ", " & GetCancel(Brnix) & "% Cancel"
                End If

                PrintLeftPos(Buf, CShort(printTabs(3)), e)
                NewLine()
            End If

        Next Brnix
        NewLine()

    End Sub
	
	''' <summary>
	''' Builds the narrative report as tab-separated text for the clipboard. It follows printed page
	''' one, but every branch gets its own line and there is no 20-branch limit. Drive lines begin
	''' with a tab, leaving the first column under the "Drive Data" heading empty.
	''' </summary>
	Private Function ReportText() As String
		
		'-- Harmonic report text lines
		'-- Builds report text to Program Text Buffer File
		
		Dim NewLine As String
		Dim RepTxt As String
		Dim Buf As String
		Dim Brnix As Short
		Dim DriveType As String
		
		Dim DelChar As String
		DelChar = Chr(9)
		NewLine = vbCrLf
		
		'Build tab-delimited string of report data
		
		RepTxt = "Zallanex Electric HarmCalc(TM) Manager Software" & DelChar & "Harmonic Distortion Analysis Report, Page 1 of 2" & NewLine
		
		RepTxt = RepTxt & "Prepared By: " & CurJob.PreparedBy & DelChar & VB6.Format((Now), "mmmm d yyyy h:mm:ss a/p") & NewLine
		
		RepTxt = RepTxt & "IEEE Std 519-2014 titled 'IEEE Recommended Practice and Requirements for Harmonic Control in Electric Power Systems' is a guideline for industrial and commercial users and utilities.  The standard recommends guidelines with regards to Power Quality that the Utility must supply and the user can inject back into the power distribution system. This harmonic distortion analysis provides a theoretical calculation to predict harmonic voltages and currents for a particular installation." & NewLine
		
		RepTxt = RepTxt & "This report documents the harmonic distortion analysis results for:" & NewLine
		
		RepTxt = RepTxt & "Job Name:" & DelChar & CurJob.JobName & NewLine
		RepTxt = RepTxt & "Customer:" & DelChar & CurJob.Customer.Name & NewLine
		
		RepTxt = RepTxt & "The data for the harmonic analysis is based on the following input parameters:" & NewLine
		If HarmTemp.SysData.bUseGenerator Then
			
			RepTxt = RepTxt & "System supplied by Emergency Source" & NewLine
			RepTxt = RepTxt & "Generator Rating" & DelChar & VB6.Format(HarmTemp.SysData.fGenkW, "0.") & DelChar & "kW" & NewLine
			' The doubled quote writes one quote character into the text after Xd.
			RepTxt = RepTxt & "Generator Xd""" & DelChar & VB6.Format(HarmTemp.SysData.fGenXdpp, "0.00") & DelChar & "p.u." & NewLine
			RepTxt = RepTxt & "Generator PF" & DelChar & VB6.Format(HarmTemp.SysData.fGenPF, "0.00") & DelChar & NewLine
		Else
			
			RepTxt = RepTxt & "System supplied by Normal Source" & NewLine
			RepTxt = RepTxt & "Utility Short Circuit Current" & DelChar & VB6.Format(HarmTemp.SysData.fSCCurr, "0.") & DelChar & "Amps" & NewLine
			RepTxt = RepTxt & "Rated Load Current as PCC1" & DelChar & VB6.Format(HarmTemp.SysData.fLoadCurr, "0.") & DelChar & "Amps" & NewLine
			RepTxt = RepTxt & "  on Voltage Base of" & DelChar & VB6.Format(HarmTemp.SysData.fPriVolts, "0.") & DelChar & "Volts" & NewLine
			RepTxt = RepTxt & "Transformer KVA" & DelChar & VB6.Format(HarmTemp.SysData.TransKVA, "0.") & DelChar & "KVA" & NewLine
			RepTxt = RepTxt & "Transformer %Z" & DelChar & VB6.Format(HarmTemp.SysData.TransImp * 100, "0.00") & DelChar & "%" & NewLine
		End If
		
		RepTxt = RepTxt & "Line-Line Drive Voltage" & DelChar & VB6.Format(OutDat.fVoltFund * System.Math.Sqrt(3), "0.0") & DelChar & "Volts" & NewLine
		RepTxt = RepTxt & "Transformer Turns Ratio" & DelChar & VB6.Format(HarmTemp.SysData.fPriVolts / HarmTemp.SysData.SysVolt, "0.00") & NewLine
		RepTxt = RepTxt & "Per Phase Resistance" & DelChar & VB6.Format(OutDat.fSourceR * 1000, "0.000") & DelChar & "mOhms" & NewLine
		RepTxt = RepTxt & "Per Phase Inductance" & DelChar & VB6.Format(OutDat.fSourceL * 1000000, "0.000") & DelChar & "uHenries" & NewLine
		RepTxt = RepTxt & "Linear Load" & DelChar & VB6.Format(HarmTemp.SysData.LinearLoadValue, "0.0") & DelChar
		' Here the horsepower unit is written in lower case, unlike the printed report.
		If (HarmTemp.SysData.LinearLoadType = 1) Then
			RepTxt = RepTxt & "hp"
		Else
			RepTxt = RepTxt & "kW"
		End If
		RepTxt = RepTxt & "  " & VB6.Format(HarmTemp.SysData.LinearLoadPF, "0.00") & " PF" & NewLine
		
		If (EuroDrive) Then
			RepTxt = RepTxt & "Drive Data" & DelChar & "Type" & DelChar & "kW" & DelChar & "Reactor" & DelChar & "Cable" & DelChar & "Filter" & NewLine
		Else
			RepTxt = RepTxt & "Drive Data" & DelChar & "Type" & DelChar & "HP" & DelChar & "Reactor" & DelChar & "Cable" & DelChar & "Filter" & NewLine
		End If
		
		For Brnix = 1 To NumBranches
			If BrnList(Brnix).DriveData.DriveType <> "" Then
				DriveType = BrnList(Brnix).DriveData.DriveType
				RepTxt = RepTxt & DelChar & DriveType & DelChar & VB6.Format(BrnList(Brnix).DriveData.DriveHP, "0.0") & DelChar
				RepTxt = RepTxt & Str(BrnList(Brnix).DriveData.NumPulses) & "-pulse" & DelChar
				If (BrnList(Brnix).DriveData.DriveReactor <> 0 And BrnList(Brnix).DriveData.HasLineReactor) Then
					RepTxt = RepTxt & VB6.Format(BrnList(Brnix).DriveData.DriveReactor, "0.00\%") & DelChar
				Else
					RepTxt = RepTxt & "None" & DelChar
				End If
				' In this text the cable length is always written in feet, whether or not
				' EuroDrive is set.
				If BrnList(Brnix).DriveData.DriveCable.Length = 0 Then
					RepTxt = RepTxt & "No" & DelChar
				Else
					Buf = VB6.Format(BrnList(Brnix).DriveData.DriveCable.Length, "0") & "ft "
					RepTxt = RepTxt & Buf & DelChar
				End If
				If BrnList(Brnix).DriveData.HasBroadBand Then
					RepTxt = RepTxt & "Yes" & DelChar
				Else
					RepTxt = RepTxt & "No" & DelChar
				End If
				If (BrnList(Brnix).DriveData.WyeDelta And BrnList(Brnix).DriveData.NumPulses = 6) Then
					RepTxt = RepTxt & "Wye-Delta Shift" & DelChar
				End If
				' 12-pulse drives get the cancellation percentage from GetCancel as an extra
				' field.
				If BrnList(Brnix).DriveData.NumPulses = 12 Then
					RepTxt = RepTxt & GetCancel(Brnix) & "% Cancel" & DelChar
				End If
				RepTxt = RepTxt & NewLine
			End If
		Next Brnix
		
		RepTxt = RepTxt & "The information regarding short circuit, transformer or generator ratings are used to calculate the source distribution impedance.  Cable data (if specified) is calculated using methods specified in IEEE Std 519. Method of harmonic abatement is also specified with the drive data listed above. The impedance calculations are used for implementation in our Fourier analysis of the 1-49th harmonics for the Zallanex Electric AC product offering." & NewLine
		
		RepTxt = RepTxt & "Definition of acronyms used within this harmonic analysis:" & NewLine
		RepTxt = RepTxt & DelChar & "PCC, PCC1, PCC2: known as the 'point of common coupling' where various end users share the same voltage.This is where IEEE Std 519-2014 is to be applied.  PCC or PCC1 is at the primary of the transformer feeding the bus to which the drives are attached.  PCC2 is the secondary side of the transformer or standby generator." & NewLine
		RepTxt = RepTxt & DelChar & "RMS AC Line Current:  This is the calculated input AC line current (total of harmonic & fundamental) for all connected loads. " & NewLine
		RepTxt = RepTxt & DelChar & "TDD: known as the 'total demand distortion' is calculated as the harmonic current distortion in percent of maximum fundamental load current at the primary side of the transformer." & NewLine
		RepTxt = RepTxt & DelChar & "THD: known as the 'total harmonic distortion' is calculated as the harmonic voltage distortion in percent of the line-to-line voltage on the secondary side of the transformer." & NewLine
		RepTxt = RepTxt & DelChar & "Short Circuit Ratio at PCC1: Short Circuit current available to maximum demand load current (calculated or measured) ratio taken at PCC1.  This ratio determines the critera for current distortion evaluation." & NewLine
		
		RepTxt = RepTxt & "Any questions concerning this report, please contact your local Zallanex Electric sales office." & NewLine
		
		ReportText = RepTxt
		
	End Function
	
	Private Sub SetTablePrintPos(ByRef Col As Short, ByRef Txt As String)
		Dim PLeft As Single
		Dim PrintLeft As Single
        PLeft = PrtLocs(Col)
		PrintLeft = PLeft - GFV.GetTextWidth(Me, Txt) - colmargin
	End Sub
	
    ''' <summary>
    ''' Fills the grid with harmonics 1 to 49, the summary boxes and the limit labels from the
    ''' shared results. It also computes the PCC2 current distortion that PrintTable prints later.
    ''' Any error stops the update and shows a message.
    ''' </summary>
    Private Sub ShowHarmonics()
        On Error GoTo GridError

        Dim CurBase As Single
        CurBase = OutDat.fFullLoad
        If CurBase = 0 Then
            CurBase = OutDat.fCurFund
        End If
        ' ClearGrid runs before SizeCells, which adds the columns and rows on the first
        ' activation only.
        ClearGrid()
        Dim GndHarm As Single
        Dim HarmSumSq As Double
        Dim THDISqrd As Double
        Dim isubFreq As Integer
        ' iHarm is declared as Object, so its arithmetic and comparisons are late-bound under
        ' Option Strict Off.
        Dim iHarm As Object

        With GrdHarm
            ' SizeCells runs only while the grid has no columns, which is on the first fill.
            If .ColumnCount = 0 Then SizeCells(GrdHarm)

            .Columns(0).HeaderCell.Value = "Harmonic"
            .Columns(1).HeaderCell.Value = "Frequency" & vbLf & vbCr & "(Hz)"
            .Columns(2).HeaderCell.Value = "PCC1 Distortion (%)"
            .Columns(3).HeaderCell.Value = "PCC2 Distortion (%)"
            .Columns(4).HeaderCell.Value = "Current Distortion (%)"
            .Columns(5).HeaderCell.Value = "Harmonic Current (Amps)"

            ' Harmonic h is written to row h - 1, so harmonic 1 is row 0.
            For iHarm = 1 To 49
                .Item(0, iHarm - 1).Value = Str(iHarm)
                .Item(1, iHarm - 1).Value = Str(iHarm * OutDat.fFreq)
                If (iHarm = 1) Then
                    .Item(2, iHarm - 1).Value = ""
                Else
                    GndHarm = PCC1Volt(iHarm) / OutDat.fVoltFund
                    .Item(2, iHarm - 1).Value = VB6.Format(GndHarm, "0.00%")
                End If

                If (iHarm = 1) Then
                    .Item(3, iHarm - 1).Value = ""
                Else
                    GndHarm = PCC2Volt(iHarm) / OutDat.fVoltFund
                    .Item(3, iHarm - 1).Value = VB6.Format(GndHarm, "0.00%")
                End If
                If (iHarm = 1) Then
                    .Item(4, iHarm - 1).Value = ""
                Else
                    .Item(4, iHarm - 1).Value = VB6.Format((HarmCurr(iHarm) / HarmCurr(1)), "0.00%")
                End If
                .Item(5, iHarm - 1).Value = VB6.Format(HarmCurr(iHarm), "0.00")
            Next

        End With

        ' This uses the same line-to-line voltage and unit scaling as the printed report.
        TxtVolts.Text = VB6.Format((OutDat.fVoltFund * System.Math.Sqrt(3)), "0.0")
        TxtRes.Text = VB6.Format((OutDat.fSourceR * 1000), "0.000")
        TxtIndu.Text = VB6.Format((OutDat.fSourceL * 1000000), "0.000")
        TxtCur.Text = VB6.Format(OutDat.fRMSCur, "0.00")
        TxtPow.Text = VB6.Format(OutDat.fdcPower, "0.00")

        ' Current distortion is the square root of the summed squares of harmonics 2 to 49,
        ' divided by the fundamental. With I1 at 100 A, I5 at 30 A, I7 at 20 A and the rest zero,
        ' the root of 1300 is 36.06, which shows as 36.06%.
        For isubFreq = 2 To 49
            HarmSumSq = HarmSumSq + HarmCurr(isubFreq) * HarmCurr(isubFreq)
        Next isubFreq

        HarmSumSq = System.Math.Sqrt(HarmSumSq)
        THDISqrd = HarmSumSq / HarmCurr(1)
        ' Stored in the shared results so that PrintTable can print it.
        OutDat.fTHDIPCC2 = THDISqrd

        TxtSCRat.Text = VB6.Format(OutDat.fSCRatio, "0.0")
        TXTTHD1.Text = VB6.Format(OutDat.fVPCC1THD, "0.00%")
        VoltLimit.Text = VB6.Format(Get_IEEE519MaxVoltTHD((HarmTemp.SysData.fPriVolts)), "0.0") + "% IEEE Std 519-2014 Limit"

        TxtTDD.Text = VB6.Format(OutDat.fCurTHD, "0.00%")
        TDDLimit.Text = VB6.Format(Get_IEEE519MaxTDD((OutDat.fSCRatio)), "0.0") + "% IEEE Std 519-2014 Limit"

        ' The PCC2 short circuit ratio is the reciprocal of the transformer impedance, as on the
        ' printed page.
        TxtSCRAT2.Text = VB6.Format(1 / HarmTemp.SysData.TransImp, "0.0")
        TxtTHD2.Text = VB6.Format(OutDat.fVPCC2THD, "0.00%")
        THDLimit2.Text = VB6.Format(Get_IEEE519MaxVoltTHD((HarmTemp.SysData.SysVolt)), "0.0") + "% IEEE Std 519-2014 Limit"

        lblTHDI.Text = VB6.Format(THDISqrd, "0.00%")
        ' The PCC2 TDD limit is looked up with that reciprocal ratio.
        TDDLimit2.Text = VB6.Format(Get_IEEE519MaxTDD((1 / HarmTemp.SysData.TransImp)), "0.0") + "% IEEE Std 519-2014 Limit"

        Exit Sub

GridError: 

        MsgBox("Error Attempting to Show Harmonics Solution: " & Err.Description)

    End Sub

    ''' <summary>
    ''' Creates six equal columns and 50 rows for the results grid. Column width is the grid width
    ''' less 19, split six ways, so a grid 619 pixels wide gives 100 per column. Rows 1 to 49 get
    ''' height 20 and a row header showing their index.
    ''' </summary>
    Private Sub SizeCells(ByRef ThisGrid As System.Windows.Forms.Control)
        Dim col As Integer

        Dim GridWidth As Long
        Dim ColWidth As Long
        Dim RowHt As Long

        GridWidth = GrdHarm.Width

        RowHt = 18
        ColWidth = GridWidth / 10

        For col = 0 To 5

            ColWidth = (GridWidth - RowHt - 1) / 6
            GrdHarm.Columns.Add("Column", "Column")
            GrdHarm.Columns(col).Width = ColWidth

        Next

        ' One row is added before the loop, so each index from 1 to 49 exists as soon as the loop
        ' adds its row.
        GrdHarm.Rows.Add()
        For col = 1 To 49
            GrdHarm.Rows.Add()
            GrdHarm.Rows(col).Height = 20
            GrdHarm.Rows(col).HeaderCell.Value = System.Convert.ToString(col)
        Next

    End Sub
	
    Private Sub PB_PrintReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB_PrintReport.Click
        PrintHarmonics()
    End Sub
	
    ''' <summary>
    ''' Suggests the job file name with everything from its first dot removed. "Plant.hcm" becomes
    ''' "Plant.shi", and "a.b.hcm" becomes "a.shi". Any error ends the handler without a message.
    ''' </summary>
    Private Sub SuperHexport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SuperHexport.Click

        Dim NewFileName As String
        On Error GoTo ShiSavErr

        If InStr(1, Gbl_Filename, ".") > 0 Then
            NewFileName = Strings.Left(Gbl_Filename, InStr(1, Gbl_Filename, ".") - 1)
        Else
            NewFileName = Gbl_Filename
        End If

        SaveFileDialog1.Title = ("Specify SuperHarm File Name")
        SaveFileDialog1.Filter = "SuperHarm Include (*.shi)|*.shi"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = NewFileName & ".shi"
        SaveFileDialog1.OverwritePrompt = True

        If (SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
            WriteSuperHarminFile(SaveFileDialog1.FileName)
        End If

        Exit Sub

ShiSavErr:
        Exit Sub

    End Sub
	
    ''' <summary>
    ''' Proposes a file name the same way as SuperHexport_Click but with the .sho extension, and
    ''' hands the chosen file to WriteSuperHarmOutFile.
    ''' </summary>
    Private Sub TopExportBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TopExportBtn.Click

        Dim NewFileName As String
        On Error GoTo TOPExportErr

        If InStr(1, Gbl_Filename, ".") > 0 Then
            NewFileName = Strings.Left(Gbl_Filename, InStr(1, Gbl_Filename, ".") - 1)
        Else
            NewFileName = Gbl_Filename
        End If

        SaveFileDialog1.Title = ("Specify Output File Name")
        SaveFileDialog1.Filter = "SuperHarm output (*.sho)|*.sho"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = NewFileName & ".sho"
        SaveFileDialog1.OverwritePrompt = True

        If (SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
            WriteSuperHarmOutFile(SaveFileDialog1.FileName)

        End If

        Exit Sub
TOPExportErr:

        Exit Sub

    End Sub

    ''' <summary>
    ''' Maps a drive's NonCharAttenuation to a cancellation percentage as text: below 0.06 gives 95,
    ''' below 0.11 gives 90, below 0.16 gives 85, and anything else gives 65. For 0.08 the first
    ''' test fails and the second passes, so the result is 90.
    ''' </summary>
    Private Function GetCancel(ByRef ib As Short) As String
        With BrnList(ib)
            If .DriveData.NonCharAttenuation < 0.06 Then
                GetCancel = "95"
            ElseIf .DriveData.NonCharAttenuation < 0.11 Then
                GetCancel = "90"
            ElseIf .DriveData.NonCharAttenuation < 0.16 Then
                GetCancel = "85"
            Else
                GetCancel = "65"
            End If
        End With

    End Function
	
	''' <summary>
	''' Makes the PCC2 current distortion label and Label19 visible on every resize.
	''' </summary>
	Private Sub Form_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        lblTHDI.Visible = True
        Label19.Visible = True
    End Sub
	
    Private Sub lblTHDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTHDI.Click

    End Sub

    Private Sub TxtSCRat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSCRat.Click

    End Sub

    Private Sub TxtTDD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTDD.Click

    End Sub

    Private Sub TXTTHD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTTHD1.Click

    End Sub

    Private Sub TxtTHD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTHD2.Click

    End Sub

    Private Sub TxtIndu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtIndu.Click

    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarGraph.Click

    End Sub

    Private Sub tabDisplay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabDisplay.SelectedIndexChanged
        Select Case (tabDisplay.SelectedIndex())
            Case 0
                ShowTable()
            Case 1
                ShowBarGraph()
            Case 2
                ShowWaveForm()
        End Select
    End Sub

    Private Sub ShowTable()

    End Sub

    Private Sub ShowBarGraph()

    End Sub

    Private Sub ShowWaveForm()

    End Sub

    ''' <summary>
    ''' Draws one bar for each of harmonics 1 to 49, scaled so that the largest value in HarmCurr
    ''' reaches 80% of the box height.
    ''' </summary>
    Private Sub picBarGraph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBarGraph.Paint

        Dim i, j As Integer
        Dim strF As String
        Dim xText As Integer
        Dim dMax, mScale As Double
        Dim datascl(51) As Integer
        dMax = 0
        For Each mScale In HarmCurr
            If mScale > dMax Then dMax = mScale
        Next

        ' A near-zero maximum is replaced by 1, so the scaling does not divide by almost nothing
        ' and an all-zero result draws empty bars.
        If dMax < 0.001 Then dMax = 1
        For i = 0 To 49
            datascl(i) = CType((0.8) * HarmCurr(i) * picBarGraph.Height / dMax, Integer)
        Next
        ' datascl holds each bar's top as a distance down from the plot top, 0.8·H·(1 − I/dMax).
        For i = 0 To 49
            datascl(i) = 0.8 * picBarGraph.Height - 0.8 * HarmCurr(i) * picBarGraph.Height / dMax
        Next

        ' Draw the axes.
        e.Graphics.DrawLine(New Pen(Color.Blue, 2), 40, 10, 40, Convert.ToInt16(0.85 * picBarGraph.Height))
        e.Graphics.DrawLine(New Pen(Color.Blue, 2), 40, Convert.ToInt16(0.85 * picBarGraph.Height), Convert.ToInt16(0.9 * picBarGraph.Width), Convert.ToInt16(0.85 * picBarGraph.Height))

        ' Draw the rectangles in the bar graph.
        Dim ht As Integer
        Dim wid As Integer
        Dim yadjust As Integer

        ht = 0.8 * picBarGraph.Height
        wid = 0.8 * picBarGraph.Width / 50
        yadjust = CType(0.05 * picBarGraph.Height, Integer)
        j = 0
        ' Bar j starts at x = 40 + j·wid and runs from datascl plus 5% of the height down to the x
        ' axis at 85%. With H 200, dMax 100 and I 50, datascl is 80, so the bar's top is 90, its
        ' height 80 and its bottom 170.
        For j = 1 To 49
            e.Graphics.FillRectangle(New SolidBrush(Color.Green), _
                40 + (j) * wid, datascl(j) + yadjust, wid, ht - datascl(j))
        Next

        e.Graphics.DrawString("I(A)", New Font("Arial", 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, Convert.ToSingle(0.35 * picBarGraph.Height))

        ' Places a label every fifth harmonic under the matching bar. The first label reads 1 and
        ' sits on bar 1, and labels from 10 onward move two pixels left.
        For j = 0 To 10
            strF = Convert.ToString(j * 5)
            xText = CType(40 + (5 * (j) * wid), Integer)
            If j >= 2 Then
                xText = xText - 2
            End If
            If j = 0 Then
                strF = "1"
                xText = CType(40 + wid, Integer)
            End If

            e.Graphics.DrawString(strF, New Font("Arial", 7, FontStyle.Bold), New SolidBrush(Color.Black), xText, CType(ht + 12, Single))
        Next
        e.Graphics.DrawString("Harmonics", New Font("Arial", 8, FontStyle.Bold), New SolidBrush(Color.Black), Convert.ToSingle(0.4 * picBarGraph.Width), CType(ht + 23, Single))

    End Sub

    ''' <summary>
    ''' Plots the WaveForm samples as a red line, scaled into 0 to 60% of the box height, repeated,
    ''' and spread across 80% of the width.
    ''' </summary>
    Private Sub picWave_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picWave.Paint

        Dim i, j, k As Integer
        Dim wid, ht, newht, newwid As Integer
        Dim yadjust As Integer
        Dim xPt As Integer
        Dim yPt As Integer

        Dim dMax As Double = 0
        Dim dMin As Double = 0
        Dim OldWaveValue(520) As Integer
        Dim WaveValue(5000) As Integer

        For Each mScale As Double In WaveForm
            If mScale > dMax Then dMax = mScale
            If mScale < dMin Then dMin = mScale
        Next

        ' Fallbacks keep dMax − dMin away from zero when the samples are all near zero on one
        ' side.
        If dMax < 0.001 Then dMax = 0.5
        If Math.Abs(dMin) < 0.001 Then dMin = -0.5

        ' The expression (w + |dMin|)/(dMax − dMin) maps dMin to 0 and dMax to 0.6·H when dMin is
        ' negative. With dMin −2, dMax 2 and H 200, a sample of 0 maps to 60.
        For i = 0 To 510
            OldWaveValue(i) = CType((0.6) * (WaveForm(i) + Math.Abs(dMin)) * picWave.Height / (dMax - dMin), Integer)
        Next

        j = 0
        ' Copies the 511 scaled samples six times into WaveValue, each copy starting 510 after the
        ' one before, so neighbouring copies share one slot.
        For j = 0 To 5
            For i = 0 To 510
                WaveValue(j * 510 + i) = OldWaveValue(i)
            Next
        Next

        For i = 0 To 510
            OldWaveValue(i) = WaveValue(i + 70)
        Next i

        ' Draw the axes.
        e.Graphics.DrawLine(New Pen(Color.Blue, 2), 40, 10, 40, Convert.ToInt16(0.9 * picBarGraph.Height))
        e.Graphics.DrawLine(New Pen(Color.Blue, 2), 40, Convert.ToInt16(0.9 * picWave.Height), Convert.ToInt16(0.9 * picWave.Width), Convert.ToInt16(0.9 * picWave.Height))

        wid = 0.8 * picWave.Width / 50
        ht = 0.8 * picWave.Height

        yadjust = CType(0.1 * picWave.Height, Integer)
        k = 0
        xPt = 40
        newht = 0.6 * picWave.Height
        newwid = 0
        yPt = 0
        Dim stchart As Double
        stchart = 0.8 * picWave.Width / 252

        ' Draw the wave form.
        For k = 0 To 2020 Step 8
            yPt = WaveValue(k) + 30
            newwid = CType(40 + stchart * (k / 8), Integer)
            e.Graphics.DrawLine(New Pen(Color.Red, 1), xPt, newht, newwid, yPt)
            xPt = newwid
            newht = yPt

        Next
        e.Graphics.DrawString("I(A)  0", New Font("Arial", 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, Convert.ToSingle(0.425 * picBarGraph.Height))
        e.Graphics.DrawString("+", New Font("Arial", 10, FontStyle.Bold), New SolidBrush(Color.Black), 30, 15)
        e.Graphics.DrawString("-", New Font("Arial", 10, FontStyle.Bold), New SolidBrush(Color.Black), 30, Convert.ToSingle(0.8 * picBarGraph.Height))
        e.Graphics.DrawString("Time", New Font("Arial", 8, FontStyle.Bold), New SolidBrush(Color.Black), Convert.ToSingle(0.5 * picBarGraph.Width), CType(ht + 26, Single))

    End Sub

    ''' <summary>
    ''' Shows the print preview with the document's current page settings, using the same fonts and
    ''' margins as PrintHarmonics but without the printer and page setup dialogs. Any exception from
    ''' the preview is shown in a message box.
    ''' </summary>
    Private Sub BTN_PrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_PrintPreview.Click

        printFont = New Font("Arial", 9)
        printFontB = New Font("Arial", 9, FontStyle.Bold)
        printFontU = New Font("Arial", 9, FontStyle.Underline)

        Printer.DefaultPageSettings.Margins.Left = 50 ' 1/100 inch units
        Printer.DefaultPageSettings.Margins.Right = 100 ' 1/100 inch units
        Printer.DefaultPageSettings.Margins.Top = 50 ' 1/100 inch units
        Printer.DefaultPageSettings.Margins.Bottom = 100 ' 1/100 inch units

        PrintPreviewDialog1.Document = Printer

        PageCount = 0
        PageMax = 2

        Try
            PrintPreviewDialog1.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Resets the counters at the start of every job, including each time the preview renders the
    ''' document. PrintPage needs PageCount to start at 0 so that page one measures the layout.
    ''' </summary>
    Private Sub Printer_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Printer.BeginPrint
        ' Called just before starting to print
        PageCount = 0
        PageMax = 2
    End Sub

    Private Sub Printer_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Printer.EndPrint

    End Sub

    ''' <summary>
    ''' Proposes a .csv file name the same way as the other exports and passes the chosen file to
    ''' WriteExcelCSVFile; errors end the handler silently.
    ''' </summary>
    Private Sub Excel_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Excel_Export.Click

        Dim NewFileName As String
        On Error GoTo ExcelExportErr

        If InStr(1, Gbl_Filename, ".") > 0 Then
            NewFileName = Strings.Left(Gbl_Filename, InStr(1, Gbl_Filename, ".") - 1)
        Else
            NewFileName = Gbl_Filename
        End If

        SaveFileDialog1.Title = ("Specify Excel File Name")
        SaveFileDialog1.Filter = "Excel (*.csv)|*.csv"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = NewFileName & ".csv"
        SaveFileDialog1.OverwritePrompt = True

        If (SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
            WriteExcelCSVFile(SaveFileDialog1.FileName)

        End If

        Exit Sub
ExcelExportErr:

        Exit Sub

    End Sub

End Class
