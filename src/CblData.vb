''' <summary>
''' Holds five parallel lookup tables for 22 conductor sizes: a size label plus four tables of
''' complex values, all filled by one call to InitCableData. Index i means the same size in every
''' array, from "8 AWG" at 0 to "2000 MCM" at 21. The arrays hold no values until InitCableData
''' runs, so it must be called before any table is read, and WireNamesLoaded records that it has
''' run.
''' </summary>
Module CblData
    ''' <summary>
    ''' Zero by default; InitCableData sets it to -1, the Short value of True, once all tables are
    ''' filled.
    ''' </summary>
    Public WireNamesLoaded As Short
    ''' <summary>
    ''' Count of valid entries, 22, which matches the bound of 21 on each array because VB array
    ''' bounds are inclusive.
    ''' </summary>
    Public NumWires As Short
    ''' <summary>
    ''' Size labels, so a displayed name can be matched to the same index in the complex tables.
    ''' </summary>
    Public WireTabNames(21) As String
    ''' <summary>
    ''' The four complex tables share a layout: CU and AL entries at the same index have equal
    ''' imaginary parts, and the AL real part is larger than the CU one for every size.
    ''' </summary>
    Public Z_CU_Mag(21) As Cmath.Complex
    Public Z_CU_Non(21) As Cmath.Complex
    Public Z_AL_Mag(21) As Cmath.Complex
    Public Z_AL_Non(21) As Cmath.Complex

    ''' <summary>
    ''' Writes every table in index order; calling it again rewrites the same values.
    ''' </summary>
    Public Sub InitCableData()
        NumWires = 22
        WireTabNames(0) = "8 AWG"
        WireTabNames(1) = "6 AWG"
        WireTabNames(2) = "4 AWG"
        WireTabNames(3) = "3 AWG"
        WireTabNames(4) = "2 AWG"
        WireTabNames(5) = "1 AWG"
        WireTabNames(6) = "1/0 AWG"
        WireTabNames(7) = "2/0 AWG"
        WireTabNames(8) = "3/0 AWG"
        WireTabNames(9) = "4/0 AWG"
        WireTabNames(10) = "250 MCM"
        WireTabNames(11) = "300 MCM"
        WireTabNames(12) = "350 MCM"
        WireTabNames(13) = "400 MCM"
        WireTabNames(14) = "500 MCM"
        WireTabNames(15) = "600 MCM"
        WireTabNames(16) = "750 MCM"
        WireTabNames(17) = "1000 MCM"
        WireTabNames(18) = "1250 MCM"
        WireTabNames(19) = "1500 MCM"
        WireTabNames(20) = "1750 MCM"
        WireTabNames(21) = "2000 MCM"

        ' Each Cmplx call is given an array element, a real part and an imaginary part; real parts
        ' fall as the index rises, from 0.7873 at 8 AWG to 0.0135 at 2000 MCM.
        Cmplx(Z_CU_Mag(0), 0.7873, 0.0394)
        Cmplx(Z_CU_Mag(1), 0.4954, 0.0399)
        Cmplx(Z_CU_Mag(2), 0.3114, 0.0377)
        Cmplx(Z_CU_Mag(3), 0.247, 0.0367)
        Cmplx(Z_CU_Mag(4), 0.1959, 0.0357)
        Cmplx(Z_CU_Mag(5), 0.1553, 0.0371)
        Cmplx(Z_CU_Mag(6), 0.1231, 0.035)
        Cmplx(Z_CU_Mag(7), 0.0977, 0.0341)
        Cmplx(Z_CU_Mag(8), 0.0775, 0.0333)
        Cmplx(Z_CU_Mag(9), 0.0614, 0.0326)
        Cmplx(Z_CU_Mag(10), 0.0534, 0.0328)
        Cmplx(Z_CU_Mag(11), 0.0452, 0.032)
        Cmplx(Z_CU_Mag(12), 0.0392, 0.0313)
        Cmplx(Z_CU_Mag(13), 0.0348, 0.0311)
        Cmplx(Z_CU_Mag(14), 0.0287, 0.0301)
        Cmplx(Z_CU_Mag(15), 0.0249, 0.0299)
        Cmplx(Z_CU_Mag(16), 0.0213, 0.0288)
        Cmplx(Z_CU_Mag(17), 0.0179, 0.0276)
        Cmplx(Z_CU_Mag(18), 0.0161, 0.0271)
        Cmplx(Z_CU_Mag(19), 0.0149, 0.0265)
        Cmplx(Z_CU_Mag(20), 0.0141, 0.026)
        Cmplx(Z_CU_Mag(21), 0.0135, 0.0257)

        ' Has the same real parts as Z_CU_Mag through index 9, with smaller imaginary parts
        ' throughout; from index 10 the real parts also drop, e.g. 0.0529 here versus 0.0534 at
        ' 250 MCM.
        Cmplx(Z_CU_Non(0), 0.7873, 0.0343)
        Cmplx(Z_CU_Non(1), 0.4954, 0.0347)
        Cmplx(Z_CU_Non(2), 0.3114, 0.0328)
        Cmplx(Z_CU_Non(3), 0.247, 0.0319)
        Cmplx(Z_CU_Non(4), 0.1959, 0.0311)
        Cmplx(Z_CU_Non(5), 0.1553, 0.0328)
        Cmplx(Z_CU_Non(6), 0.1231, 0.0305)
        Cmplx(Z_CU_Non(7), 0.0977, 0.0297)
        Cmplx(Z_CU_Non(8), 0.0775, 0.029)
        Cmplx(Z_CU_Non(9), 0.0614, 0.0283)
        Cmplx(Z_CU_Non(10), 0.0529, 0.0285)
        Cmplx(Z_CU_Non(11), 0.0443, 0.028)
        Cmplx(Z_CU_Non(12), 0.0383, 0.0276)
        Cmplx(Z_CU_Non(13), 0.0337, 0.0273)
        Cmplx(Z_CU_Non(14), 0.0275, 0.0268)
        Cmplx(Z_CU_Non(15), 0.0234, 0.0269)
        Cmplx(Z_CU_Non(16), 0.0194, 0.0264)
        Cmplx(Z_CU_Non(17), 0.0155, 0.0259)
        Cmplx(Z_CU_Non(18), 0.0131, 0.0258)
        Cmplx(Z_CU_Non(19), 0.0115, 0.0255)
        Cmplx(Z_CU_Non(20), 0.0104, 0.0252)
        Cmplx(Z_CU_Non(21), 0.0096, 0.025)

        ' The imaginary parts repeat Z_CU_Mag entry for entry; only the real parts differ, e.g.
        ' 1.2911 against 0.7873 at index 0.
        Cmplx(Z_AL_Mag(0), 1.2911, 0.0394)
        Cmplx(Z_AL_Mag(1), 0.8124, 0.0399)
        Cmplx(Z_AL_Mag(2), 0.5017, 0.0377)
        Cmplx(Z_AL_Mag(3), 0.4051, 0.0367)
        Cmplx(Z_AL_Mag(4), 0.3212, 0.0357)
        Cmplx(Z_AL_Mag(5), 0.2547, 0.0371)
        Cmplx(Z_AL_Mag(6), 0.2019, 0.035)
        Cmplx(Z_AL_Mag(7), 0.1602, 0.0341)
        Cmplx(Z_AL_Mag(8), 0.127, 0.0333)
        Cmplx(Z_AL_Mag(9), 0.1007, 0.0326)
        Cmplx(Z_AL_Mag(10), 0.0862, 0.0328)
        Cmplx(Z_AL_Mag(11), 0.0727, 0.032)
        Cmplx(Z_AL_Mag(12), 0.0626, 0.0313)
        Cmplx(Z_AL_Mag(13), 0.0553, 0.0311)
        Cmplx(Z_AL_Mag(14), 0.0448, 0.0301)
        Cmplx(Z_AL_Mag(15), 0.0381, 0.0299)
        Cmplx(Z_AL_Mag(16), 0.0314, 0.0288)
        Cmplx(Z_AL_Mag(17), 0.0253, 0.0276)
        Cmplx(Z_AL_Mag(18), 0.0219, 0.0271)
        Cmplx(Z_AL_Mag(19), 0.0196, 0.0265)
        Cmplx(Z_AL_Mag(20), 0.0179, 0.026)
        Cmplx(Z_AL_Mag(21), 0.0166, 0.0257)

        ' Relates to Z_AL_Mag as Z_CU_Non does to Z_CU_Mag: the same real parts up to index 9,
        ' then lower ones, e.g. 0.0854 against 0.0862 at index 10.
        Cmplx(Z_AL_Non(0), 1.2911, 0.0343)
        Cmplx(Z_AL_Non(1), 0.8124, 0.0347)
        Cmplx(Z_AL_Non(2), 0.5017, 0.0328)
        Cmplx(Z_AL_Non(3), 0.4051, 0.0319)
        Cmplx(Z_AL_Non(4), 0.3212, 0.0311)
        Cmplx(Z_AL_Non(5), 0.2547, 0.0328)
        Cmplx(Z_AL_Non(6), 0.2019, 0.0305)
        Cmplx(Z_AL_Non(7), 0.1602, 0.0297)
        Cmplx(Z_AL_Non(8), 0.127, 0.029)
        Cmplx(Z_AL_Non(9), 0.1007, 0.0283)
        Cmplx(Z_AL_Non(10), 0.0854, 0.0285)
        Cmplx(Z_AL_Non(11), 0.0713, 0.028)
        Cmplx(Z_AL_Non(12), 0.0612, 0.0276)
        Cmplx(Z_AL_Non(13), 0.0536, 0.0273)
        Cmplx(Z_AL_Non(14), 0.0429, 0.0268)
        Cmplx(Z_AL_Non(15), 0.0358, 0.0269)
        Cmplx(Z_AL_Non(16), 0.0286, 0.0264)
        Cmplx(Z_AL_Non(17), 0.0219, 0.0259)
        Cmplx(Z_AL_Non(18), 0.0178, 0.0258)
        Cmplx(Z_AL_Non(19), 0.0151, 0.0255)
        Cmplx(Z_AL_Non(20), 0.0132, 0.0252)
        Cmplx(Z_AL_Non(21), 0.0118, 0.025)

        ' Set only after the last table entry is written, so the flag marks a complete load rather
        ' than a partial one.
        WireNamesLoaded = -1
    End Sub
End Module
