''' <summary>
''' clsKWHP holds two integer triples of frequency, power and voltage, one for each standard named
''' in its fields. clsHashKey turns one frequency, horsepower and voltage triple into a string key.
''' GetHashKey starts from a fixed seed and takes the three values in order, adding each to the
''' running sum and halving it with rounding back to Integer. It adds one after halving when the
''' masked high bits test positive, and returns the decimal text of the result.
''' </summary>
Public Class clsHashKey
    Private m_NEC_Freq As Integer
    Private m_NEC_HP As Integer
    Private m_NEC_Voltage As Integer

    Private m_arr() As Integer

    Public Sub New(ByVal nNFreq As Integer, ByVal dNHP As Integer, ByVal nNVolt As Integer)
        m_NEC_Freq = nNFreq
        m_NEC_HP = dNHP
        m_NEC_Voltage = nNVolt

        ReDim m_arr(2)
        m_arr(0) = m_NEC_Freq
        m_arr(1) = m_NEC_HP
        m_arr(2) = m_NEC_Voltage


    End Sub
    Public Function GetHashKey() As String

        Dim nHash As Integer

        Dim idx As Integer


        ' i have no idea what I am doing....but it works.

        nHash = &HFF400000

        For idx = 0 To 2
            nHash = nHash + m_arr(idx)

            If (nHash And &HFF800000) > 0 Then
                nHash = (nHash / 2) + 1
            Else
                nHash = nHash / 2
            End If

        Next

        Return Convert.ToString(nHash)
    End Function


End Class

Public Class clsKWHP

    Public m_IEC_Freq As Integer
    Public m_IEC_KW As Integer
    Public m_IEC_Voltage As Integer
    Public m_NEC_Freq As Integer
    Public m_NEC_HP As Integer
    Public m_NEC_Voltage As Integer

    Public Sub New(ByVal nIFreq As Integer, ByVal dIKW As Integer, ByVal nIVolt As Integer, _
        ByVal nNFreq As Integer, ByVal dNHP As Integer, ByVal nNVolt As Integer)
        m_IEC_Freq = nIFreq
        m_IEC_KW = dIKW
        m_IEC_Voltage = nIVolt

        m_NEC_Freq = nNFreq
        m_NEC_HP = dNHP
        m_NEC_Voltage = nNVolt

    End Sub


End Class
