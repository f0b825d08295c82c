Option Strict Off
Option Explicit On 
Public Module GFV


#Region "Form size constants"
    Public Const EntryForm_Width As Short = 560
    Public Const EntryForm_Height As Short = 458

    Public Const AboutForm_Width As Short = 541
    Public Const AboutForm_Height As Short = 185

    Public Const MainForm_Width As Short = 331
    Public Const MainForm_Height As Short = 241

    Public Const ClickForm_Width As Short = 695
    Public Const ClickForm_Height As Short = 485

    Public Const InfoForm_Width As Short = 390
    Public Const InfoForm_Height As Short = 390


    Public Const HarmDisp_Width As Short = 600
    Public Const HarmDisp_Height As Short = 548

    Public Const HPToKW As Double = 0.7457
    Public Const KWToHP As Double = 1.341
    Public Const DCToACReactor As Double = 0.65

    Public CurrentX As Long
    Public CurrentY As Long

    Public Enum POWERUNIT
        HP = 0
        KW = 1
    End Enum

    Public g_UNIT As POWERUNIT = POWERUNIT.HP
    Public g_ConversionFactor As Double = 1.0


#End Region

#Region "Global Variables"

    Public Revision As String = "4.5.0.0"
    Public FontName As String
    Public FontSize As Long

    Public Function GetHelpFile(Optional ByVal sHelpFileName As String = "HarmCalc.chm") As String
        Dim slash As Integer
        Dim exePath As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim Filename As String
        slash = exePath.LastIndexOf("\")
        Filename = exePath.Substring(0, slash + 1)
        Return (Filename & sHelpFileName)
    End Function


    Public Sub NewPage()
    End Sub

    Public Function GetTextWidth(ByRef fr As System.Windows.Forms.Form, ByVal txt As String) As Long
        Return (0)
    End Function

    Public Sub Trace(ByVal str As String)
        System.Diagnostics.Debug.WriteLine(str)
    End Sub

    Public Function TrimTwoEnds(ByVal s As String) As String
        Return Trim(s)
    End Function

    Public g_DrivePriority As Hashtable

    Public Structure DRIVE_NAME_PRIORITY
        Public Priority As String
        Public DriveName As String
    End Structure


#End Region

#Region "Convert KW to HP Values"
#Region "Hash Table"
    '***********************************************************************************
    '
    '           Name:   CreateHashTable
    '
    '           Purpose:    Populates the hash table object with values
    '
    '           Inputs: N/A
    '
    '           Outputs:    Inserts value key pair to the Hash Table
    '
    '
    '***********************************************************************************
    Public m_HPtoKWHash As Hashtable

    Private m_Value As clsKWHP
    Private m_Key As clsHashKey


    Public Sub CreateHashTable()

        '   Purpose of this table is to convert KW to closest corresponding horse
        '   power.  KW rating from IEC are always metric values so this table
        '   will convert from metric value to english equivilant hp.

        'create a new Hash table of size N
        m_HPtoKWHash = New Hashtable(1000)

        AddValueKeyPair(50, 90, 200, 60, 125, 200)
        AddValueKeyPair(50, 180, 200, 60, 250, 200)
        AddValueKeyPair(50, 250, 200, 60, 333, 200)
        AddValueKeyPair(50, 370, 200, 60, 500, 200)
        AddValueKeyPair(50, 550, 200, 60, 750, 200)
        AddValueKeyPair(50, 750, 200, 60, 1000, 200)
        AddValueKeyPair(50, 1100, 200, 60, 1500, 200)
        AddValueKeyPair(50, 1500, 200, 60, 2000, 200)
        AddValueKeyPair(50, 2200, 200, 60, 3000, 200)
        AddValueKeyPair(50, 3000, 200, 60, 4000, 200)
        AddValueKeyPair(50, 3700, 200, 60, 5000, 200)
        AddValueKeyPair(50, 5500, 200, 60, 7500, 200)
        AddValueKeyPair(50, 7500, 200, 60, 10000, 200)
        AddValueKeyPair(50, 11000, 200, 60, 15000, 200)
        AddValueKeyPair(50, 15000, 200, 60, 20000, 200)
        AddValueKeyPair(50, 18500, 200, 60, 25000, 200)
        AddValueKeyPair(50, 22000, 200, 60, 30000, 200)
        AddValueKeyPair(50, 30000, 200, 60, 40000, 200)
        AddValueKeyPair(50, 37000, 200, 60, 50000, 200)
        AddValueKeyPair(50, 45000, 200, 60, 60000, 200)
        AddValueKeyPair(50, 55000, 200, 60, 75000, 200)
        AddValueKeyPair(50, 75000, 200, 60, 100000, 200)
        AddValueKeyPair(50, 90000, 200, 60, 125000, 200)
        AddValueKeyPair(50, 110000, 200, 60, 150000, 200)
        AddValueKeyPair(50, 132000, 200, 60, 200000, 200)

        AddValueKeyPair(50, 90, 230, 60, 125, 230)
        AddValueKeyPair(50, 180, 230, 60, 250, 230)
        AddValueKeyPair(50, 250, 230, 60, 333, 230)
        AddValueKeyPair(50, 370, 230, 60, 500, 230)
        AddValueKeyPair(50, 550, 230, 60, 750, 230)
        AddValueKeyPair(50, 750, 230, 60, 1000, 230)
        AddValueKeyPair(50, 1100, 230, 60, 1500, 230)
        AddValueKeyPair(50, 1500, 230, 60, 2000, 230)
        AddValueKeyPair(50, 2200, 230, 60, 3000, 230)
        AddValueKeyPair(50, 3000, 230, 60, 4000, 230)
        AddValueKeyPair(50, 3700, 230, 60, 5000, 230)
        AddValueKeyPair(50, 5500, 230, 60, 7500, 230)
        AddValueKeyPair(50, 7500, 230, 60, 10000, 230)
        AddValueKeyPair(50, 11000, 230, 60, 15000, 230)
        AddValueKeyPair(50, 15000, 230, 60, 20000, 230)
        AddValueKeyPair(50, 18500, 230, 60, 25000, 230)
        AddValueKeyPair(50, 22000, 230, 60, 30000, 230)
        AddValueKeyPair(50, 30000, 230, 60, 40000, 230)
        AddValueKeyPair(50, 37000, 230, 60, 50000, 230)
        AddValueKeyPair(50, 45000, 230, 60, 60000, 230)
        AddValueKeyPair(50, 55000, 230, 60, 75000, 230)
        AddValueKeyPair(50, 75000, 230, 60, 100000, 230)
        AddValueKeyPair(50, 90000, 230, 60, 125000, 230)
        AddValueKeyPair(50, 110000, 230, 60, 150000, 230)
        AddValueKeyPair(50, 132000, 230, 60, 200000, 230)

        AddValueKeyPair(50, 370, 400, 50, 500, 400)
        AddValueKeyPair(50, 550, 400, 50, 750, 400)
        AddValueKeyPair(50, 750, 400, 50, 1000, 400)

        AddValueKeyPair(50, 1100, 400, 50, 1500, 400)
        AddValueKeyPair(50, 1500, 400, 50, 2000, 400)
        AddValueKeyPair(50, 2200, 400, 50, 3000, 400)
        AddValueKeyPair(50, 3000, 400, 50, 4000, 400)
        AddValueKeyPair(50, 3700, 400, 50, 5000, 400)
        AddValueKeyPair(50, 5500, 400, 50, 7500, 400)
        AddValueKeyPair(50, 7500, 400, 50, 10000, 400)
        AddValueKeyPair(50, 11000, 400, 50, 15000, 400)
        AddValueKeyPair(50, 15000, 400, 50, 20000, 400)
        AddValueKeyPair(50, 18500, 400, 50, 25000, 400)
        AddValueKeyPair(50, 22000, 400, 50, 30000, 400)
        AddValueKeyPair(50, 30000, 400, 50, 40000, 400)
        AddValueKeyPair(50, 37000, 400, 50, 50000, 400)
        AddValueKeyPair(50, 45000, 400, 50, 60000, 400)
        AddValueKeyPair(50, 55000, 400, 50, 75000, 400)
        AddValueKeyPair(50, 75000, 400, 50, 100000, 400)
        AddValueKeyPair(50, 90000, 400, 50, 125000, 400)
        AddValueKeyPair(50, 110000, 400, 50, 150000, 400)
        AddValueKeyPair(50, 132000, 400, 50, 200000, 400)
        AddValueKeyPair(50, 160000, 400, 50, 250000, 400)
        AddValueKeyPair(50, 200000, 400, 50, 300000, 400)
        AddValueKeyPair(50, 220000, 400, 50, 350000, 400)
        AddValueKeyPair(50, 250000, 400, 50, 400000, 400)
        AddValueKeyPair(50, 280000, 400, 50, 450000, 400)
        AddValueKeyPair(50, 315000, 400, 50, 500000, 400)

        AddValueKeyPair(50, 355000, 400, 50, 550000, 400)
        AddValueKeyPair(50, 400000, 400, 50, 600000, 400)
        AddValueKeyPair(50, 500000, 400, 50, 700000, 400)
        AddValueKeyPair(50, 560000, 400, 50, 800000, 400)
        AddValueKeyPair(50, 630000, 400, 50, 900000, 400)
        AddValueKeyPair(50, 675000, 400, 50, 1000000, 400)
        AddValueKeyPair(50, 710000, 400, 50, 1100000, 400)
        AddValueKeyPair(50, 800000, 400, 50, 1200000, 400)
        AddValueKeyPair(50, 900000, 400, 50, 1300000, 400)
        AddValueKeyPair(50, 1000000, 400, 50, 1500000, 400)

        AddValueKeyPair(50, 370, 400, 60, 500, 460)
        AddValueKeyPair(50, 550, 400, 60, 750, 460)
        AddValueKeyPair(50, 750, 400, 60, 1000, 460)

        AddValueKeyPair(50, 1100, 400, 60, 1500, 460)
        AddValueKeyPair(50, 1500, 400, 60, 2000, 460)
        AddValueKeyPair(50, 2200, 400, 60, 3000, 460)
        AddValueKeyPair(50, 3000, 400, 60, 4000, 460)
        AddValueKeyPair(50, 3700, 400, 60, 5000, 460)
        AddValueKeyPair(50, 5500, 400, 60, 7500, 460)
        AddValueKeyPair(50, 7500, 400, 60, 10000, 460)
        AddValueKeyPair(50, 11000, 400, 60, 15000, 460)
        AddValueKeyPair(50, 15000, 400, 60, 20000, 460)
        AddValueKeyPair(50, 18500, 400, 60, 25000, 460)
        AddValueKeyPair(50, 22000, 400, 60, 30000, 460)
        AddValueKeyPair(50, 30000, 400, 60, 40000, 460)
        AddValueKeyPair(50, 37000, 400, 60, 50000, 460)
        AddValueKeyPair(50, 45000, 400, 60, 60000, 460)
        AddValueKeyPair(50, 55000, 400, 60, 75000, 460)
        AddValueKeyPair(50, 75000, 400, 60, 100000, 460)
        AddValueKeyPair(50, 90000, 400, 60, 125000, 460)
        AddValueKeyPair(50, 110000, 400, 60, 150000, 460)
        AddValueKeyPair(50, 132000, 400, 60, 200000, 460)
        AddValueKeyPair(50, 160000, 400, 60, 250000, 460)
        AddValueKeyPair(50, 200000, 400, 60, 300000, 460)
        AddValueKeyPair(50, 220000, 400, 60, 350000, 460)
        AddValueKeyPair(50, 250000, 400, 60, 400000, 460)
        AddValueKeyPair(50, 280000, 400, 60, 450000, 460)
        AddValueKeyPair(50, 315000, 400, 60, 500000, 460)
        AddValueKeyPair(50, 355000, 400, 60, 550000, 460)
        AddValueKeyPair(50, 400000, 400, 60, 600000, 460)
        AddValueKeyPair(50, 500000, 400, 60, 700000, 460)
        AddValueKeyPair(50, 560000, 400, 60, 800000, 460)
        AddValueKeyPair(50, 630000, 400, 60, 900000, 460)
        AddValueKeyPair(50, 675000, 400, 60, 1000000, 460)
        AddValueKeyPair(50, 710000, 400, 60, 1100000, 460)
        AddValueKeyPair(50, 800000, 400, 60, 1200000, 460)
        AddValueKeyPair(50, 900000, 400, 60, 1300000, 460)
        AddValueKeyPair(50, 1000000, 400, 60, 1500000, 460)

    End Sub

    Private Sub AddValueKeyPair(ByVal Freq1 As Integer, ByVal KW As Integer, ByVal V1 As Integer, _
                                           ByVal Freq2 As Integer, ByVal HP As Integer, ByVal V2 As Integer)
        m_Value = New clsKWHP(Freq1, KW, V1, Freq2, HP, V2)
        m_Key = New clsHashKey(Freq2, HP, V2)
        m_HPtoKWHash.Add(m_Key.GetHashKey, m_Value)
    End Sub

    '***********************************************************************************
    '
    '           Name:   GetObjectFromKey
    '
    '           Purpose:    Use the key object to query for a specific value object
    '
    '           Inputs: Freq2, HP, V2
    '
    '           Outputs:    Value Object
    '
    '
    '***********************************************************************************

    Public Function GetObjectFromKey(ByVal Freq2 As Integer, ByVal HP As Integer, ByVal V2 As Integer) As clsKWHP

        m_Key = New clsHashKey(Freq2, HP, V2)
        Return m_HPtoKWHash.Item(m_Key.GetHashKey)
    End Function

    '***********************************************************************************
    '
    '           Name:   GetKWFromKey
    '
    '           Purpose:    Use the key object to query for a specific value object
    '                       from the hash table and return the KW value.
    '
    '           Inputs: Freq2, HP, V2
    '
    '           Outputs:    KW
    '
    '
    '***********************************************************************************
    Public Function GetKWFromKey(ByVal Freq2 As Integer, ByVal HP As Integer, ByVal V2 As Integer) As Integer

        Dim Temp As clsKWHP
        m_Key = New clsHashKey(Freq2, HP, V2)
        Temp = m_HPtoKWHash.Item(m_Key.GetHashKey)

        If Temp Is Nothing Then
            Return (HP / 0.746)
        Else
            Return (Temp.m_IEC_KW)
        End If
    End Function


#End Region

#End Region

#Region "Drive Name Priority"

    '***********************************************************************************
    '
    '           Name:   CreateDrivePriorityList
    '
    '           Purpose:    For Manufacturers to control a certain Drive appear first in 
    '                       options lists, such as combo boxes.  The key is a string.
    '
    '           Inputs: N/A
    '
    '           Outputs:    KEY, DriveName
    '
    '
    '***********************************************************************************


    Public Sub CreateDrivePriorityList()
        g_DrivePriority = New Hashtable
        g_DrivePriority.Clear()

        AddDrive("ATV11", "KEY1")
        AddDrive("ATV21", "KEY2")
        AddDrive("ATV31", "KEY3")
        AddDrive("ATV61", "KEY4")
        AddDrive("ATV71", "KEY5")

        '**** END OF DRIVES LIST *******

    End Sub

    Public Sub AddDrive(ByVal name As String, ByVal priority As String)

        Dim Temp As DRIVE_NAME_PRIORITY

        Temp.Priority = priority
        Temp.DriveName = name

        g_DrivePriority.Add(priority, Temp)
    End Sub

#End Region

End Module
