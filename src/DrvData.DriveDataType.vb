' Groups one drive's descriptive and electrical values into a single value-type record, with no
' methods or checks of its own.
Partial Module DrvData

    Public Structure DriveDataType
        ''' <summary>
        ''' Dim inside a Structure declares Public fields, so every member here is readable and
        ''' writable by callers.
        ''' </summary>
        Dim Name As String

        Dim HP As Double
        Dim Power As Double
        Dim Cap_uf As Double
        Dim L_uhy As Double
        Dim DCL_uhy As Double

        Dim Frequency As FREQ
        Dim type As DriveType

        Dim PUnit As GFV.POWERUNIT
        Dim defLR As Double
        Dim defDCL As Double
    End Structure
End Module
