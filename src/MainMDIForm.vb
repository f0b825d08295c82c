' Defines the main window of the application. Its Load handler prepares shared data modules and
' global strings, then shows the About form. Closing the window saves unsaved data, and the Closed
' handler then ends the process. A shared DefInstance property gives other code one reusable
' instance of this form.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class MainMDIForm
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		' The first instance built becomes the default instance, so DefInstance returns this form
		' rather than constructing a second one.
		If m_vb6FormDefInstance Is Nothing Then m_vb6FormDefInstance = Me
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As MainMDIForm
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Creates a new form on demand when no instance exists or the previous one has been disposed.
	''' </summary>
	Public Shared Property DefInstance() As MainMDIForm
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New MainMDIForm
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As MainMDIForm)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	
    ''' <summary>
    ''' Popping up the Exit item closes the form just as clicking it does.
    ''' </summary>
    Sub ItmExit_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ItmExit.Popup
        ItmExit_Click(eventSender, eventArgs)
    End Sub

	Sub ItmExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ItmExit.Click
		' Closing through DefInstance raises the Closing handler, so dirty data is saved first.
		MainMDIForm.DefInstance.Close()
	End Sub

	Private Sub MainMDIForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Lookup tables are built before the form is shown and before the Init calls below run.
        GFV.CreateHashTable()
        GFV.CreateDrivePriorityList()

        ' The size is given in twips; at 96 DPI, which is 15 twips per pixel, this is 536 by 765
        ' pixels.
        Me.Height = VB6.TwipsToPixelsY(8040)
        Me.Width = VB6.TwipsToPixelsX(11475)
		Me.Top = 0
		Me.Left = 0
        Me.Show()
		Call DrvData.InitDriveData()
		Call CblData.InitCableData()
        Call [GLOBAL].InitBranchesData()
		Call Cmath.InitComplex()
		Call [GLOBAL].InitBroadBand()
        ' Clearing the flag after the Init calls means a freshly started form has nothing to save
        ' on close.
        [GLOBAL].DataIsDirty = 0
		[GLOBAL].CRLF = Chr(13) & Chr(10)
		[GLOBAL].sProgDir = VB6.GetPath
		
		[GLOBAL].VersionString = String.Format("Version {0}", My.Application.Info.Version.ToString)
		
		[GLOBAL].Disclaimer = _
        "HarmCalc Software is intended to provide general estimates for comparing systems that include Zallanex Electric AC drives against IEEE Std 519 guidelines. The software analyzes system harmonic characteristics based on simplified models and approximations of physical devices, which by their nature are limited in accuracy. Therefore its estimates should always be verified by on-site testing and measurement. If greater accuracy is required, use other methods such as an on-site harmonic evaluation, or a formal harmonic analysis that accounts for additional factors such as transient effects or potential resonance with power factor correction capacitors." & vbCrLf & vbCrLf & _
		"Zallanex Electric assumes no liability for any injury or for any direct or indirect losses arising from the use of this software or of any data contained herein." & vbCrLf & vbCrLf & _
        "Copyright © 1998, 2003, 2006, 2012, 2013, 2016, 2017 Zallanex Electric USA" & vbCrLf & _
		"Original version Co-developed and published by Garvimex Concepts™" & vbCrLf & _
		"All rights reserved."

		' Shown last, after the version and disclaimer strings are set.
		Call AboutForm.DefInstance.Show()
	End Sub
	
    Private Sub MainMDIForm_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancel is only copied out and written back, so this handler never cancels the close.
        Dim Cancel As Short = eventArgs.Cancel
        If ([GLOBAL].DataIsDirty) Then
            ' Saves to the current global file name before the window closes.
            Call [GLOBAL].QSaveFile([GLOBAL].Gbl_Filename, -1)
            [GLOBAL].DataIsDirty = FALSE
        End If
        eventArgs.Cancel = Cancel
    End Sub

	Private Sub MainMDIForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

	End Sub
	
    Private Sub MainMDIForm_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        End
    End Sub

	Sub MnuHelp_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHelp.Popup
		MnuHelp_Click(eventSender, eventArgs)
	End Sub
	
    Sub MnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHelp.Click
    End Sub
	
	Private Sub helpmnu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpmnu.Click
		
		' Opens the help file located by GFV.GetHelpFile at its table of contents.
		Call Help.ShowHelp(Me, GFV.GetHelpFile("HarmCalc.chm"), HelpNavigator.TableOfContents)
	End Sub
End Class
