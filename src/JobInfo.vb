' A dialog that shows and edits the job and customer fields of the shared CurJob record. Load
' copies CurJob into the text boxes. OK, or the Close menu item, writes back each box whose text
' differs and sets DataIsDirty, while Cancel closes without writing. Closing either way shows
' ClickForm again. The Copy and Print menu items read the same boxes: Copy puts them on the
' clipboard as text, and Print draws them on one page using fonts that mnuPrint_Click creates
' before PrintPage runs.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Friend Class JobInfo
    Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
    ''' <summary>
    ''' The default instance behind DefInstance. The getter rebuilds it whenever it is Nothing or
    ''' disposed, so after the form has been closed and disposed, the next read makes a new form
    ''' whose Load reads CurJob again.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As JobInfo
    ''' <summary>
    ''' True only while the getter runs the JobInfo constructor.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As JobInfo
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New JobInfo()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal Value As JobInfo)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private TmpCurJob As [GLOBAL].JobRecord
    ''' <summary>
    ''' Regular font for the field values on the printed page; printFontB is the bold font for the
    ''' title and labels. mnuPrint_Click creates both before each print.
    ''' </summary>
    Private printFont As System.Drawing.Font
    Private printFontB As System.Drawing.Font


    Private Sub CancelBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelBut.Click
        ' Closes the default instance rather than Me, so this acts on the visible form only when
        ' it was opened through DefInstance. Nothing is written to CurJob, and the Closed handler
        ' still brings ClickForm back.
        DefInstance.Close()
    End Sub


    ''' <summary>
    ''' Each MouseMove handler puts a one-line hint for the control under the pointer into HelpLine.
    ''' JobInfo_MouseMove clears it when the pointer is over the bare form.
    ''' </summary>
    Private Sub CancelBut_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CancelBut.MouseMove
        HelpLine.Text = "Exit this form, discarding all changes"

    End Sub

    Private Sub E_Address1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_Address1.MouseMove
        HelpLine.Text = "Enter or change the job address line 1"
    End Sub

    Private Sub E_Address2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_Address2.MouseMove
        HelpLine.Text = "Enter or change the job address line 2"
    End Sub

    Private Sub E_City_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_City.MouseMove
        HelpLine.Text = "Enter or change the job address, City"
    End Sub

    Private Sub E_Contact_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_Contact.MouseMove
        HelpLine.Text = "Enter or change the contact name"
    End Sub

    Private Sub E_CustName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_CustName.MouseMove
        HelpLine.Text = "Enter or change the customer name for this job"
    End Sub

    Private Sub E_FAX_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_FAX.MouseMove
        HelpLine.Text = "Enter or change the customer FAX number"
    End Sub

    Private Sub E_FldOffice_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_FldOffice.MouseMove
        HelpLine.Text = "Enter or change the field office for this job"
    End Sub

    Private Sub E_FldRep_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_FldRep.MouseMove
        HelpLine.Text = "Enter or change the field representative's name"
    End Sub

    Private Sub E_JobName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_JobName.MouseMove
        HelpLine.Text = "Enter or change the Job Name"
    End Sub

    Private Sub E_Location_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_Location.MouseMove
        HelpLine.Text = "Enter or change the Job Location"
    End Sub

    Private Sub E_Phone_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_Phone.MouseMove
        HelpLine.Text = "Enter or change the customer phone number"
    End Sub

    Private Sub E_PREPARED_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_PREPARED.MouseMove
        HelpLine.Text = "Enter or change the name of the person preparing this job data."
    End Sub

    Private Sub E_State_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_State.MouseMove
        HelpLine.Text = "Enter or change the job address, State"
    End Sub

    Private Sub E_Zip_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles E_Zip.MouseMove
        HelpLine.Text = "Enter or change the job address, Zip Code"
    End Sub

    Private Sub JobInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Centres the form in the main MDI client area by converting to twips, halving the spare
        ' width and converting back. For example, at 15 twips per pixel, an 800-pixel client and a
        ' 400-pixel form give (12000 - 6000) / 2 = 3000 twips, which is 200 pixels.
        Me.Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(MainMDIForm.DefInstance.ClientRectangle.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)
        Me.Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(MainMDIForm.DefInstance.ClientRectangle.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)

        TmpCurJob = CurJob
        ' The job fields are copied only when they are not DBNull, so a DBNull field leaves its
        ' box with the text set in the designer.
        If Not IsDBNull(CurJob.JobName) Then
            E_JobName.Text = Trim(CurJob.JobName)
        End If
        If Not IsDBNull(CurJob.Location) Then
            E_Location.Text = Trim(CurJob.Location)
        End If
        If Not IsDBNull(CurJob.FieldRep) Then
            E_FldRep.Text = Trim(CurJob.FieldRep)
        End If
        If Not IsDBNull(CurJob.FieldOffice) Then
            E_FldOffice.Text = Trim(CurJob.FieldOffice)
        End If
        If Not IsDBNull(CurJob.PreparedBy) Then
            E_PREPARED.Text = Trim(CurJob.PreparedBy)
        End If
        ' The customer fields have no DBNull check. Trim() takes Nothing, which FileGet reads back
        ' for an empty field.
        E_CustName.Text = Trim(CurJob.Customer.Name)
        E_Address1.Text = Trim(CurJob.Customer.Addr1)
        E_Address2.Text = Trim(CurJob.Customer.Addr2)
        E_City.Text = Trim(CurJob.Customer.City)
        ' State is the only field copied without Trim, so any padding in the stored value reaches
        ' the box unchanged.
        E_State.Text = CurJob.Customer.State
        E_Zip.Text = Trim(CurJob.Customer.Zip)
        E_Contact.Text = Trim(CurJob.Customer.Contact)
        E_Phone.Text = Trim(CurJob.Customer.PhoneNum)
        E_FAX.Text = Trim(CurJob.Customer.FaxNum)
    End Sub

    Private Sub JobInfo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        HelpLine.Text = ""
    End Sub

    Private Sub JobInfo_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        ' Runs after OK, Cancel or the Close menu item, because each of them ends by closing the
        ' form.
        ClickForm.DefInstance.Show()
    End Sub

    ''' <summary>
    ''' Each Popup handler forwards to the matching Click handler, so the action runs when the item
    ''' pops up as well as when it is clicked.
    ''' </summary>
    Public Sub MI_About_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_About.Popup
        MI_About_Click(eventSender, eventArgs)
    End Sub
    Public Sub MI_About_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_About.Click
        AboutForm.DefInstance.ShowDialog()
    End Sub
    Public Sub MI_Close_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Close.Popup
        MI_Close_Click(eventSender, eventArgs)
    End Sub
    Public Sub MI_Close_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_Close.Click

        ' The Close menu item behaves exactly like OK: changed fields are saved before the form
        ' closes.
        OKBut_Click(OKBut, New System.EventArgs())
    End Sub
    Public Sub MI_CONTENTS_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_CONTENTS.Popup
        MI_CONTENTS_Click(eventSender, eventArgs)
    End Sub
    Public Sub MI_CONTENTS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MI_CONTENTS.Click
        ' Opens the help file, at the path that GFV.GetHelpFile returns, on its table of contents.
        Help.ShowHelp(Me, GFV.GetHelpFile("HarmCalc.chm"), HelpNavigator.TableOfContents)
    End Sub
    Public Sub MNUCopy_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNUCopy.Popup
        MNUCopy_Click(eventSender, eventArgs)
    End Sub
    Public Sub MNUCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MNUCopy.Click
        ' Fixed at -1 (VB True), so delim is always a tab. Setting it to 0 would switch the output
        ' to comma-separated lines.
        Dim tabSeparated As Short = -1
        Dim delim As String
        Dim delim2 As String
        Dim txtstr As String
        Dim detstr As String



        If tabSeparated <> 0 Then
            delim = vbTab
        Else
            delim = ","
        End If
        delim2 = vbNewLine

        ' The clipboard text is a title line followed by one line per field: a label, the
        ' delimiter, then the box text. For example, "Job Name<TAB>Plant A<CRLF>". Prepared By is
        ' not included.
        txtstr = "AC Drive Harmonics Analysis Tool" & " Job Information" & delim2


        detstr = "Job Name" & delim & E_JobName.Text & delim2
        txtstr = txtstr & detstr
        detstr = "Location" & delim & E_Location.Text & delim2
        txtstr = txtstr & detstr
        detstr = "Field Rep" & delim & E_FldRep.Text & delim2
        txtstr = txtstr & detstr
        detstr = "Field Office" & delim & E_FldOffice.Text & delim2
        txtstr = txtstr & detstr
        detstr = "Company" & delim & E_CustName.Text & delim2
        txtstr = txtstr & detstr
        detstr = "Address" & delim & E_Address1.Text & delim2
        txtstr = txtstr & detstr
        ' The second address line has an empty label, so its value lands in the second column
        ' under the first address line.
        detstr = "" & delim & E_Address2.Text & delim2
        txtstr = txtstr & detstr
        detstr = "City" & delim & E_City.Text & delim2
        txtstr = txtstr & detstr
        detstr = "State" & delim & E_State.Text & delim2
        txtstr = txtstr & detstr
        detstr = "Zip" & delim & E_Zip.Text & delim2
        txtstr = txtstr & detstr
        detstr = "Contact" & delim & E_Contact.Text & delim2
        txtstr = txtstr & detstr
        detstr = "Phone" & delim & E_Phone.Text & delim2
        txtstr = txtstr & detstr
        detstr = "FAX" & delim & E_FAX.Text & delim2
        txtstr = txtstr & detstr

        ' The True argument keeps the text on the clipboard after the application exits.
        Clipboard.SetDataObject(txtstr, True)

    End Sub

    Public Sub mnuHelpForm_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpForm.Popup
        mnuHelpForm_Click(eventSender, eventArgs)
    End Sub
    Public Sub mnuHelpForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpForm.Click
        Dim myHelp As String
        myHelp = "General Job Information Form"
        ' Opens the help file's keyword index at this form's own entry.
        Help.ShowHelp(Me, GFV.GetHelpFile("HarmCalc.chm"), HelpNavigator.KeywordIndex, myHelp)
    End Sub
    Public Sub mnuPrint_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Popup
        mnuPrint_Click(eventSender, eventArgs)
    End Sub
    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        ' Any error while creating fonts or printing jumps to ErrHandler, so the user sees a
        ' message box instead of an unhandled exception.
        On Error GoTo ErrHandler

        ' Both fonts must exist before Printer.Print, because Printer_PrintPage reads printFont
        ' and printFontB and would fail on Nothing.
        ' The fonts of an earlier print are released first.
        If printFont IsNot Nothing Then printFont.Dispose()
        If printFontB IsNot Nothing Then printFontB.Dispose()
        printFont = New Font("Arial", 10)
        printFontB = New Font("Arial", 10, FontStyle.Bold)

        ' Raises BeginPrint, then PrintPage, then EndPrint on the print document before returning,
        ' which is why both fonts have to be set first.
        Printer.Print()
        PrintCenterPos(5, "AC Drive Harmonics Analysis Tool" & " Job Information")
        Exit Sub
ErrHandler:
        ' Style 48 is the exclamation icon. The title carries the error number and the body
        ' carries the error text.
        MsgBox(ErrorToString, 48, "HARMCALC - Error " & Str(Err.Number))
    End Sub

    Public Sub mnuPrintSetup_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSetup.Popup
        mnuPrintSetup_Click(eventSender, eventArgs)
    End Sub
    Public Sub mnuPrintSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSetup.Click
    End Sub


    Private Sub OKBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKBut.Click
        ' Each box is compared with its CurJob field, and only a difference writes the field back
        ' and sets DataIsDirty. VB string comparison treats Nothing as equal to "", so a Nothing
        ' field next to an empty box counts as unchanged. A stored value with leading or trailing
        ' spaces differs from its trimmed box text, so it is rewritten and marked dirty even when
        ' the user edited nothing.
        If CurJob.JobName <> E_JobName.Text Then
            CurJob.JobName = E_JobName.Text
            DataIsDirty = True
        End If
        If CurJob.Location <> E_Location.Text Then
            CurJob.Location = E_Location.Text
            DataIsDirty = True
        End If
        If CurJob.FieldRep <> E_FldRep.Text Then
            CurJob.FieldRep = E_FldRep.Text
            DataIsDirty = True
        End If
        If CurJob.FieldOffice <> E_FldOffice.Text Then
            CurJob.FieldOffice = E_FldOffice.Text
            DataIsDirty = True
        End If
        If CurJob.PreparedBy <> E_PREPARED.Text Then
            CurJob.PreparedBy = E_PREPARED.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.Name <> E_CustName.Text Then
            CurJob.Customer.Name = E_CustName.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.Addr1 <> E_Address1.Text Then
            CurJob.Customer.Addr1 = E_Address1.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.Addr2 <> E_Address2.Text Then
            CurJob.Customer.Addr2 = E_Address2.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.City <> E_City.Text Then
            CurJob.Customer.City = E_City.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.State <> E_State.Text Then
            CurJob.Customer.State = E_State.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.Zip <> E_Zip.Text Then
            CurJob.Customer.Zip = E_Zip.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.Contact <> E_Contact.Text Then
            CurJob.Customer.Contact = E_Contact.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.PhoneNum <> E_Phone.Text Then
            CurJob.Customer.PhoneNum = E_Phone.Text
            DataIsDirty = True
        End If
        If CurJob.Customer.FaxNum <> E_FAX.Text Then
            CurJob.Customer.FaxNum = E_FAX.Text
            DataIsDirty = True
        End If
        ' Closes only after every field has been checked. The Closed handler then reshows
        ' ClickForm.
        DefInstance.Close()

    End Sub
    Private Sub OkBut_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles OKBut.MouseMove
        HelpLine.Text = "Exit this form, saving all changes"
    End Sub

    Private Sub PrintCenterPos(ByRef CenterPos As Single, ByRef Txt As String)
        Dim textX As Single = CenterPos
        textX = textX - GFV.GetTextWidth(Me, Txt) / 2
    End Sub

    Private Sub Printer_BeginPrint(ByVal sender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintEventArgs) Handles Printer.BeginPrint
        ' Sets GFV.FontName to the first of Arial, MS Sans Serif and Helv for which
        ' FindPrinterFont returns a non-negative value. If none of them is found, GFV.FontName
        ' keeps its previous value.
        If FindPrinterFont("Arial") >= 0 Then
            GFV.FontName = "Arial"
        ElseIf FindPrinterFont("MS Sans Serif") >= 0 Then
            GFV.FontName = "MS Sans Serif"
        ElseIf FindPrinterFont("Helv") >= 0 Then
            GFV.FontName = "Helv"
        End If

        GFV.FontSize = 10
    End Sub

    Private Sub Printer_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Printer.PrintPage
        Dim MarginLeft As Single
        Dim MarginTop As Single
        Dim LineHeight As Single
        Dim CenterPos As Integer
        Dim TitlePos As Integer

        MarginLeft = e.PageSettings.Margins.Left
        MarginTop = e.PageSettings.Margins.Top
        ' Every row is placed at MarginTop plus a whole number of these line heights, measured for
        ' the regular font on the printer's graphics.
        LineHeight = printFont.GetHeight(e.Graphics)

        'Here we find out what size the title is. We then figure out the
        'center of the page. We shift the center left by half of the
        'title's length in pixels and then print the title.

        TitlePos = e.Graphics.MeasureString(("AC Drive Harmonics Analysis Tool" & " Job Information"), printFontB).Width
        ' Half the full page width, not of the area inside the margins. For example, on an
        ' 8.5-inch page of 850 hundredths of an inch with a title 300 wide, the title starts at
        ' 425 - 150 = 275.
        CenterPos = e.PageSettings.Bounds.Width / 2
        e.Graphics.DrawString(("AC Drive Harmonics Analysis Tool" & " Job Information"), printFontB, Brushes.Black, CInt(CenterPos - (TitlePos / 2)), MarginTop)

        e.Graphics.DrawString("Job Information", printFontB, Brushes.Black, MarginLeft, MarginTop + 3 * LineHeight)


        ' Each field takes a bold label row and a regular value row directly under it, followed by
        ' one blank row. With a top margin of 100 and a line height of 16, "Job Name" is drawn at
        ' 180 and its value at 196.
        e.Graphics.DrawString("Job Name", printFontB, Brushes.Black, MarginLeft, MarginTop + 5 * LineHeight)
        e.Graphics.DrawString(E_JobName.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 6 * LineHeight)
        e.Graphics.DrawString("Location", printFontB, Brushes.Black, MarginLeft, MarginTop + 8 * LineHeight)
        e.Graphics.DrawString(E_Location.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 9 * LineHeight)
        e.Graphics.DrawString("Field Rep", printFontB, Brushes.Black, MarginLeft, MarginTop + 11 * LineHeight)
        e.Graphics.DrawString(E_FldRep.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 12 * LineHeight)
        e.Graphics.DrawString("Field Office", printFontB, Brushes.Black, MarginLeft, MarginTop + 14 * LineHeight)
        e.Graphics.DrawString(E_FldOffice.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 15 * LineHeight)
        ' Row 18 leaves two blank rows after the field office value, which separates the customer
        ' block from the job block.
        e.Graphics.DrawString("Customer Information", printFontB, Brushes.Black, MarginLeft, MarginTop + 18 * LineHeight)
        e.Graphics.DrawString("Company", printFontB, Brushes.Black, MarginLeft, MarginTop + 20 * LineHeight)
        e.Graphics.DrawString(E_CustName.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 21 * LineHeight)

        e.Graphics.DrawString("Address", printFontB, Brushes.Black, MarginLeft, MarginTop + 23 * LineHeight)
        e.Graphics.DrawString(E_Address1.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 24 * LineHeight)
        ' The second address line has no label and sits one blank row below the first.
        e.Graphics.DrawString(E_Address2.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 26 * LineHeight)
        e.Graphics.DrawString("City", printFontB, Brushes.Black, MarginLeft, MarginTop + 28 * LineHeight)
        e.Graphics.DrawString(E_City.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 29 * LineHeight)
        e.Graphics.DrawString("State", printFontB, Brushes.Black, MarginLeft, MarginTop + 31 * LineHeight)
        e.Graphics.DrawString(E_State.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 32 * LineHeight)
        e.Graphics.DrawString("Zip", printFontB, Brushes.Black, MarginLeft, MarginTop + 34 * LineHeight)
        e.Graphics.DrawString(E_Zip.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 35 * LineHeight)

        e.Graphics.DrawString("Contact", printFontB, Brushes.Black, MarginLeft, MarginTop + 37 * LineHeight)
        e.Graphics.DrawString(E_Contact.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 38 * LineHeight)
        e.Graphics.DrawString("Phone", printFontB, Brushes.Black, MarginLeft, MarginTop + 40 * LineHeight)
        e.Graphics.DrawString(E_Phone.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 41 * LineHeight)
        e.Graphics.DrawString("FAX", printFontB, Brushes.Black, MarginLeft, MarginTop + 43 * LineHeight)
        ' HasMorePages is never set, so the page ends here and the whole printout is one page.
        ' Prepared By is not printed.
        e.Graphics.DrawString(E_FAX.Text, printFont, Brushes.Black, MarginLeft, MarginTop + 44 * LineHeight)

    End Sub

    Private Sub Printer_EndPrint(ByVal sender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintEventArgs) Handles Printer.EndPrint
    End Sub

    Private Sub Form_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
    End Sub
End Class
