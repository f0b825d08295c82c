' Provides complex arithmetic on a two-field structure and an in-place radix-2 fast Fourier
' transform over separate real and imaginary arrays. Each complex routine writes its result into
' the first ByRef argument instead of returning it, so the target comes first and the operands
' follow. CONE and CZERO are shared module fields that hold their values only after InitComplex
' has run. DFFT reorders the data by bit reversal and then combines it in m butterfly passes, and
' TestFFT runs a forward and an inverse pass over a sample signal.
Imports Microsoft.VisualBasic.Compatibility.VB6

Module Cmath
    Public Structure Complex
        Dim Re As Double '/* real part */
        Dim im As Double '/* imaginary part */
    End Structure '/* ComplexType */

    Public CONE As Complex
    Public CZERO As Complex



    ''' <summary>
    ''' Must run before CONE or CZERO is read; until then both are default structures with zero
    ''' parts, so CONE would also read as zero.
    ''' </summary>
    Sub InitComplex()
        Cmplx(CONE, 1, 0) '/* unity */
        Cmplx(CZERO, 0, 0) '/* zero  */
    End Sub

    ''' <summary>
    ''' Writes the modulus sqrt(Re^2 + im^2) into A; for b = (3, 4), A becomes 5. CabsFunc returns
    ''' the same value instead.
    ''' </summary>
    Sub cabs(ByRef A As Double, ByRef b As Complex)
        A = Math.Sqrt(b.Re ^ 2 + b.im ^ 2)
    End Sub
    Function CabsFunc(ByRef b As Complex) As Double

        Return Math.Sqrt(b.Re ^ 2 + b.im ^ 2)
    End Function

    Sub CAccum(ByRef A As Complex, ByRef b As Complex)
        A.Re = A.Re + b.Re
        A.im = A.im + b.im
    End Sub

    Sub CAdd(ByRef A As Complex, ByRef b As Complex, ByRef C As Complex)
        A.Re = b.Re + C.Re
        A.im = b.im + C.im
    End Sub

    ''' <summary>
    ''' Returns the angle of C in degrees, with 57.2957 converting from radians. Atan alone only
    ''' covers -90 to 90, so a negative real part gets 180 added: (-1, 1) gives -45 + 180 = 135, and
    ''' (-1, -1) gives 45 + 180 = 225. Results therefore range from -90 to 270, and the origin gives
    ''' 0.
    ''' </summary>
    Function Cangle(ByRef C As Complex) As Double
        If C.Re <> 0 Then
            Cangle = Math.Atan(C.im / C.Re) * 57.2957
            If C.Re < 0 Then
                Cangle = Cangle + 180
            End If
        ElseIf C.im > 0 Then
            Cangle = 90
        ElseIf C.im < 0 Then
            Cangle = -90
        Else
            Cangle = 0
        End If
    End Function

    Sub Ccopy(ByRef A As Complex, ByRef b As Complex)
        A.Re = b.Re
        A.im = b.im
    End Sub

    ''' <summary>
    ''' Computes b / C as b times the conjugate of C, divided by |C|^2. For b = (1, 0) and C = (0,
    ''' 1), the product is (0, -1) and x = 1, giving (0, -1). Conj and x are taken from C before
    ''' Cmul writes A, so the result holds when A and C are the same variable. A zero divisor yields
    ''' (0, 0) rather than a division by zero.
    ''' </summary>
    Sub Cdiv(ByRef A As Complex, ByRef b As Complex, ByRef C As Complex)
        Dim x As Double
        Dim Conj As Complex

        Ccopy(Conj, C)
        x = C.Re ^ 2 + C.im ^ 2
        Conjg(Conj)
        Cmul(A, b, Conj)
        If (x > 0) Then
            A.Re = A.Re / x
            A.im = A.im / x
        Else
            Cmplx(A, 0, 0)
        End If
    End Sub

    Sub CDivReal(ByRef A As Complex, ByRef b As Complex, ByRef C As Double)
        A.Re = b.Re / C
        A.im = b.im / C
    End Sub

    Sub Cmplx(ByRef A As Complex, ByRef Real As Double, ByRef imag As Double)
        A.Re = Real
        A.im = imag
    End Sub

    ''' <summary>
    ''' Builds the product in temp before storing it, so A may be the same variable as b or C.
    ''' Writing A.Re directly would overwrite an operand still needed for the imaginary part.
    ''' </summary>
    Sub Cmul(ByRef A As Complex, ByRef b As Complex, ByRef C As Complex)
        Dim temp As New Complex
        temp.Re = b.Re * C.Re - b.im * C.im
        temp.im = b.im * C.Re + b.Re * C.im
        A.Re = temp.Re
        A.im = temp.im
    End Sub


    Sub CMulReal(ByRef A As Complex, ByRef b As Complex, ByRef C As Double)
        A.Re = b.Re * C
        A.im = b.im * C
    End Sub
    Sub Conjg(ByRef A As Complex)
        A.im = -A.im
    End Sub
    Sub Csub(ByRef A As Complex, ByRef b As Complex, ByRef C As Complex)
        A.Re = b.Re - C.Re
        A.im = b.im - C.im
    End Sub
    Sub Cnegate(ByRef A As Complex)
        A.Re = -A.Re
        A.im = -A.im
    End Sub


End Module
    '*****************************************************************************
    '* Routine:  DFFT                                                            *
    '* Purpose:  Perform a discrete Fast Fourier Transform.                      *
    '* Usage:    dfft(FFTr, FFTi, m, isign)                                      *
    '* Inputs:   fftr = Real part of Input/Output ([0..2^m-1])                   *
    '*           ffti = Imag part of Input/Output ([0..2^m-1])                   *
    '*           m = integer defining number of samples as 2^m                   *
    '*           isign = Specifies direction of FFT                              *
    '*               = +1 for Forward Transform                                  *
    '*               = -1 for Inverse Transform                                  *
    '* Outputs:  Real array containing real part of result.                      *
    '*           Imag array containing imag part of result.                      *
    '* Source:   R.C. Singleton, "On Computing the Fast Fourier Transform",     *
    '*           Comm. ACM, vol. 10, Jun. 1967, pp. 647-654.                     *
    '* Notes:                                                                    *
    '*      1) Data is stored in array indices 0 through n-1 (in normal order).  *
    '*      2) Forward transform scales by 1/n.                                  *
    '*      3) No scaling is performed for the inverse transform.                *
    '
    Module DFFTMOD
        Public Sub DFFT(ByRef FFTr() As Double, ByRef FFTi() As Double, ByRef m As Integer, ByRef isign As Integer)
            Dim SampleCount As Integer
            Dim TableSize As Integer
            Dim scale As Double
            Dim i As Integer
            Dim j As Integer
            Dim L As Integer
            Dim M1 As Integer
            Dim LE As Integer
            Dim LE1 As Integer
            Dim IP As Integer
            Dim temp As Double
            Dim temp_real As Double
            Dim temp_imag As Double
            Dim w_real As Double
            Dim w_imag As Double
            Dim arg As Double
            Dim arg_real As Double
            Dim arg_imag As Double


            SampleCount = CInt(2 ^ m)                 'Calculate FFT size
            TableSize = CInt(SampleCount / 2)
            'Begin DFFT()
            ' **** Bit Reversal ****
            j = 0
            ' Produces the bit-reversed partner j of each index and swaps each pair once, only
            ' when i < j; for n = 8, index 1 (001) swaps with 4 (100). The last index reverses to
            ' itself, so the loop stops one short.
            For i = 0 To SampleCount - 2
                If i < j Then
                    temp_real = FFTr(j)
                    temp_imag = FFTi(j)
                    FFTr(j) = FFTr(i)
                    FFTi(j) = FFTi(i)
                    FFTr(i) = temp_real
                    FFTi(i) = temp_imag
                End If
                M1 = TableSize
                Do
                    If M1 >= j + 1 Then Exit Do
                    j = j - M1
                    M1 = CInt(M1 / 2)
                Loop
                j = j + M1
            Next i
            ' **** Perform FFT ****
            For L = 1 To m
                LE = CInt(2 ^ L)
                LE1 = CInt(LE / 2)
                arg_real = 1.0
                arg_imag = 0.0
                ' **** Compute Wm values ****
                arg = 3.141592654 / (LE1)
                w_real = Math.Cos(arg)
                w_imag = Math.Sin(arg)
                If isign < 0 Then w_imag = -w_imag
                ' **** Do FFT body ****
                For j = 0 To LE1 - 1
                    For i = j To SampleCount - 1 Step LE
                        IP = CInt(i + LE1)
                        temp = FFTr(IP) * arg_real - arg_imag * FFTi(IP)
                        temp_imag = FFTi(IP) * arg_real + FFTr(IP) * arg_imag
                        FFTr(IP) = FFTr(i) - temp
                        FFTi(IP) = FFTi(i) - temp_imag
                        FFTr(i) = FFTr(i) + temp
                        FFTi(i) = FFTi(i) + temp_imag
                    Next i
                    ' **** Update Arg values ****
                    temp = arg_real * w_real - arg_imag * w_imag
                    arg_imag = arg_imag * w_real + arg_real * w_imag
                    arg_real = temp
                Next j
            Next L
            ' **** Scale data if Forward Transform ****
            If isign < 0 Then Exit Sub
            scale = 1 / SampleCount
            For i = 0 To SampleCount - 1
                FFTr(i) = FFTr(i) * scale
                FFTi(i) = FFTi(i) * scale
            Next i
            'End DFFT()
            Exit Sub
        End Sub

''' <summary>
''' Fills 32 samples of |cos| over one period with zero imaginary parts, prints the forward
''' transform, then inverts it in place and prints again. The fixed m = 5 passed to DFFT must match
''' FFTSIZE = 32, since 2^5 = 32.
''' </summary>
Public Sub TestFFT()

    Const FFTSIZE = 32

    Dim yr(FFTSIZE - 1) As Double
    Dim yi(FFTSIZE - 1) As Double
    Dim idx As Integer
    Dim t As Double

    idx = 0
    For idx = 0 To FFTSIZE - 1
        t = (6.28318 / FFTSIZE) * idx
        yr(idx) = Math.Abs(Math.Cos(t))
        yi(idx) = 0.0#

    Next

    'call FFT Forward
    DFFT(yr, yi, 5, 1)

    For idx = 0 To FFTSIZE - 1
        Debug.WriteLine(TabLayout(idx, yr(idx), yi(idx)))

    Next

    ' call fft inverse
    DFFT(yr, yi, 5, -1)

    For idx = 0 To FFTSIZE - 1
        Debug.WriteLine(TabLayout(idx, yr(idx), yi(idx)))

    Next


End Sub

End Module
