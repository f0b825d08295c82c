''' <summary>
''' Holds help-topic identifiers: mostly topic titles as strings, plus a few Short values, grouped
''' as input forms, file commands, report commands and general topics.
''' </summary>
Module HelpDef
    ' Note: Do NOT change the sort order of the following list:
    Public Const Help_Contents_Command As Short = 901

    Public Const Harmonic_Analysis_Input_Form As String = "Harmonic Analysis Input Form"
    Public Const Distribution_System_Information As String = "Distribution System Information"
    Public Const Drive_Selection_and_Specification As String = "Drive Selection and Specification"
    ''' <summary>
    ''' The name mentions an output window, but the value is the report-window title, identical to
    ''' Harmonic_Distortion_Report_Window.
    ''' </summary>
    Public Const Harmonic_Analysis_Output_Window As String = "Harmonic Distortion Report Window"

    Public Const Command_File_Open As String = "Command File Open"
    Public Const Command_File_Save As String = "Command File Save"
    Public Const Command_File_Close As String = "Command File Close"
    Public Const Command_File_New As String = "Command File New"
    Public Const Command_File_Exit As String = "Command File Exit"

    Public Const About_Command As String = "About Command"

    ''' <summary>
    ''' Same text as Harmonic_Analysis_Input_Form, so the analysis command and the input form
    ''' resolve to one topic.
    ''' </summary>
    Public Const Select_Analysis_Command As String = "Harmonic Analysis Input Form"

    Public Const File_Print_Command As String = "Print Command (File Menu - Harmonic Distortion Report Window)"
    ''' <summary>
    ''' Printer setup shares the print command's title, as does
    ''' Print_Command_File_Menu_Harmonic_Distortion_Report_Window below, so all three give the same
    ''' string.
    ''' </summary>
    Public Const File_Printer_Setup_Command As String = "Print Command (File Menu - Harmonic Distortion Report Window)"

    Public Const Edit_Copy_Command As String = "Copy Command (Edit Menu - Harmonic Distortion Report Window)"

    Public Const How_to_Use_This_Help_File As String = "How to Use This Help File"
    Public Const Welcome_to_the_VelmeVio_HarmCalc_Harmonic_Manager As String = "Welcome to the VelmeVio HarmCalc Harmonic Manager"
    Public Const Harmonic_Distortion_Analysis_Topics_1 As String = "Harmonic Distortion Analysis Topics"
    Public Const List_of_Acronyms As String = "List of Acronyms"
    Public Const Avenues_of_Information_2 As String = "Avenues of Information"
    Public Const Harmonic_Fundamentals_Tutorial As String = "Harmonic Fundamentals Tutorial"
    Public Const Option_Selection_Window As String = "Option Selection Window"
    Public Const General_Job_Information_Form As String = "General Job Information Form"
    Public Const Print_Command_File_Menu_Harmonic_Distortion_Report_Window As String = "Print Command (File Menu - Harmonic Distortion Report Window)"
    Public Const Harmonic_Distortion_Report_Window As String = "Harmonic Distortion Report Window"
    Public Const Exporting_Data_to_SuperHarm_and_TOP As String = "Exporting Data to SuperHarm and TOP"
    ''' <summary>
    ''' The value names the 2014 edition; code using this constant gets that text whatever the
    ''' identifier says.
    ''' </summary>
    Public Const Overview_of_the_IEEE_519_1992_Guidelines As String = "Overview of the IEEE Std 519-2014 Guidelines"

    ''' <summary>
    ''' These entries are Short numbers rather than titles, so they must be used as numeric
    ''' identifiers, unlike the string constants around them.
    ''' </summary>
    Public Const Typical_AFD_Installation_Costs_2 As Short = 26
    Public Const Typical_Motor_Efficiencies_2 As Short = 27
    Public Const HarmCalc_Tutorial As String = "HarmCalc Tutorial"
    ''' <summary>
    ''' Identical to HarmCalc_Tutorial; both names give the same title.
    ''' </summary>
    Public Const HarmCalc_Tutorial_2 As String = "HarmCalc Tutorial"
    Public Const The_HarmCalc_Main_Window As String = "The HarmCalc Main Window"
    Public Const Transformer_Ratings As Short = 32
    Public Const Generator_Subtransient_Reactance As String = "Generator Subtransient Reactance"
End Module
