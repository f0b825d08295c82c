' Computes the steady-state harmonic currents and voltages of a three-phase supply feeding drive
' branches and an optional linear load, by alternating between the frequency and time domains.
' SolveSystem sums branch power into TotalWatts, clears the harmonic totals and calls Solve. Solve
' repeats four steps: bus-voltage phasors, six shifted voltage waveforms built by inverse FFT, a
' time-step DC-link simulation per branch, and a forward FFT of each branch's line current. The
' module-level arrays VBus, TotalCurr, VWaveForm, pFFTR and pFFTI, and the values dT2, TotalWatts
' and DcPower, carry state between these steps, so dT2 and TotalWatts must be set before any
' branch is simulated. SolveSystem then derives PCC voltages, THD figures and the output record
' from the final arrays.
Option Explicit On
Imports System.Math

Module HarmCurrDLL
    ''' <summary>
    ''' Fundamental current of the linear load. ComputeBranchCurrents sets it from VBus(1),
    ''' ZeroTotalCurr clears it, and it is added to TotalCurr(1) wherever the full fundamental
    ''' source current is needed.
    ''' </summary>
    Public LinearLoadCurr As Cmath.Complex
    ''' <summary>
    ''' Phase source voltage phasor after the -30 degree rotation, rebuilt on every
    ''' ComputeBusVoltages call.
    ''' </summary>
    Public Vsource As Cmath.Complex

    '''''''''''''''''''''''''''''''''''''''
    ''' constants for input type
    '''''''''''''''''''''''''''''''''''''''
    Public Const ID_P460 As Short = 1001 '460V PWM Converter
    Public Const ID_B460 As Short = 1002  '460V SBridge Converter
    Public Const ID_P230 As Short = 1003  '230V PWM Converter
    Public Const ID_B230 As Short = 1004  '230V SBridge Converter
    Public Const ID_P200 As Short = 1005  '200V PWM Converter
    Public Const ID_B200 As Short = 1006  '200V SBridge Converter
    Public Const ID_P2001ph As Short = 1007  '200V Single Phase PWM Converter
    Public Const ID_B2001ph As Short = 1008  '200V SBridge Converter

    Public Const ID_CABCU_MAG_1 As Short = 1010
    Public Const ID_CABCU_MAG_3 As Short = 1011
    Public Const ID_CABCU_NON_1 As Short = 1012
    Public Const ID_CABCU_NON_3 As Short = 1013
    Public Const ID_CABAL_MAG_1 As Short = 1014
    Public Const ID_CABAL_MAG_3 As Short = 1015
    Public Const ID_CABAL_NON_1 As Short = 1016
    Public Const ID_CABAL_NON_3 As Short = 1017
    Public Const ID_WIRENAMES As Short = 1018

    Public Const MaxIterations As Short = 5
    Public Const pi As Double = 3.14159

    ''' <summary>
    ''' Per-harmonic phasors indexed by harmonic order 1 to 49. VBus is the voltage behind the full
    ''' source impedance r+jX, VPCC1 the voltage behind only Rs+jXs, and TotalCurr the sum of all
    ''' branch currents; VBus(0) and VPCC1(0) are not set by this solver.
    ''' </summary>
    Public VBus(49) As Cmath.Complex
    Public VPCC1(49) As Cmath.Complex
    Public TotalCurr(49) As Cmath.Complex
    ''' <summary>
    ''' Six line-voltage waveforms (indices 1 to 6), each 512 samples per fundamental cycle.
    ''' ComputeVWaveForm writes them and CalcdcLinkTimePoints reads them; index 0 is allocated but
    ''' not filled.
    ''' </summary>
    Private VWaveForm(6) As VWaveFormType
    ''' <summary>
    ''' Shared 512-point FFT work buffers. ComputeVWaveForm, GetBranchCurrent and
    ''' MakeCurrentWaveForm each overwrite them, so their contents hold only until the next of these
    ''' calls; temparray receives one branch's line-current samples.
    ''' </summary>
    Private pFFTR(511), pFFTI(511), temparray(511) As Double
    Private CWaveform(2047) As Double
    ''' <summary>
    ''' Half of one sample interval, 1/(512*fFreq)/2. Solve sets it, and the DC-link simulation uses
    ''' it as its time step.
    ''' </summary>
    Private dT2 As Double

    Private Pulsewidth As Double
    ''' <summary>
    ''' Sum over branches of the average DC-link power divided by 1000; reset at the start of each
    ''' ComputeBranchCurrents pass.
    ''' </summary>
    Private DcPower As Double
    ''' <summary>
    ''' Reference fundamental current that Converged compares against TotalCurr(1); Solve resets it
    ''' to zero.
    ''' </summary>
    Private TestCurr As Cmath.Complex
    ''' <summary>
    ''' Sum over all branches of DriveBrake/DriveHP*Power. Each branch scales the shared source
    ''' impedance by this total over its own share.
    ''' </summary>
    Private TotalWatts As Double
    ''' <summary>
    ''' DC-link capacitor voltage at each of the 512 sample points, for the branch simulated most
    ''' recently.
    ''' </summary>
    Private VcLink(511) As Double


    ''' <summary>
    ''' Holds one 512-sample waveform. V stays Nothing until Initialize allocates it, so Initialize
    ''' must run before any sample is written.
    ''' </summary>
    Public Structure VWaveFormType
        <VBFixedArray(511)> Public V() As Double
        Public Sub Initialize()
            ReDim V(511)
        End Sub
    End Structure


    '**********************************************************************************
    '*    Name:          LoadWireTablevalue()
    '*    Calls:         none
    '*    Outputs:       Returns r and X values
    '***********************************************************************************
    Public Sub LoadWireTabValue(ByVal iSize As Short, ByVal iConduct As Short, ByVal iConduit As Short, ByRef pfR As Single, ByRef pfX As Single)
        ' iConduct 0 selects the Z_CU tables and 1 the Z_AL tables; iConduit 0 selects the _Mag
        ' table and 1 the _Non table. Any other iConduct or iConduit value leaves pfR and pfX
        ' unchanged, and iSize must be a valid index of the chosen table.
        Select Case iConduct
            Case 0
                Select Case iConduit
                    Case 0
                        pfR = CblData.Z_CU_Mag(iSize).Re
                        pfX = CblData.Z_CU_Mag(iSize).im
                    Case 1
                        pfR = CblData.Z_CU_Non(iSize).Re
                        pfX = CblData.Z_CU_Non(iSize).im
                End Select
            Case 1
                Select Case iConduit
                    Case 0
                        pfR = CblData.Z_AL_Mag(iSize).Re
                        pfX = CblData.Z_AL_Mag(iSize).im
                    Case 1
                        pfR = CblData.Z_AL_Non(iSize).Re
                        pfX = CblData.Z_AL_Non(iSize).im
                End Select
        End Select
    End Sub

    '**********************************************************************************
    '*    Name:          SolveSystem()
    '*    Calls:         Solve()
    '*    Outputs:       System output data, bus voltages and currents
    '***********************************************************************************
    Public Function SolveSystem(ByRef pOutData As [GLOBAL].SSysOutputData, ByRef pVolt1() As Double, ByRef pVolt2() As Double, ByRef pCurr() As Double) As Short
        ' Any runtime error jumps to Err_, which shows a message box. The Short result is never
        ' assigned, so the function returns 0 on both paths.
        On Error GoTo Err_
        Dim Pinp As Cmath.Complex
        Dim i As Short
        Dim THDV1, THDV2, THDC As Double
        Dim NETR As Cmath.Complex
        Dim InducVolt As Cmath.Complex
        Dim comCur As Cmath.Complex
        Dim pCmplx_current() As Double
        Dim pCmplx_current_im() As Double
        Dim Vfact As Double

        ' TotalWatts must be summed before Solve, because CalcdcLinkTimePoints divides it by each
        ' branch's own power to scale the source impedance.
        TotalWatts = 0
        For i = 1 To NumBranches
            TotalWatts = TotalWatts + BrnList(i).DriveData.DriveBrake / BrnList(i).DriveData.DriveHP _
                 * BrnList(i).DriveData.Power
            Debug.WriteLine("DriveType= " & BrnList(i).DriveData.DriveType)
            Debug.WriteLine("HasBroadBand= " & CStr(BrnList(i).DriveData.HasBroadBand))
            Debug.WriteLine("HasLineReactor= " & CStr(BrnList(i).DriveData.HasLineReactor))
            Debug.WriteLine("Power= " & CStr(BrnList(i).DriveData.Power))
        Next i
        ' GetBranchCurrent writes CHarmCurr only at characteristic orders, so clearing it here
        ' leaves all other orders at zero.
        For i = 0 To 49
            TotalCurr(i).Re = 0
            TotalCurr(i).im = 0
            HarmCurr(i) = 0
            CHarmCurr(i).im = 0
            CHarmCurr(i).Re = 0
        Next i


        Call Solve()
        ' comCur is the full fundamental current drawn through the source, drive plus linear load;
        ' it is reused below for the PCC1 drop.
        Call Cmath.CAdd(comCur, TotalCurr(1), LinearLoadCurr)
        ' Builds a spectrum with the fundamental, linear load included, at bin 1 and drive
        ' harmonics at bins 2 to 49; all other bins stay zero. The 512-point inverse dFFT (2^9)
        ' turns it into the time-domain current stored in WaveForm.
        ReDim pCmplx_current(512)
        ReDim pCmplx_current_im(512)
        pCmplx_current(1) = TotalCurr(1).Re + LinearLoadCurr.Re
        pCmplx_current_im(1) = TotalCurr(1).im + LinearLoadCurr.im
        For i = 2 To 49
            pCmplx_current(i) = TotalCurr(i).Re
            pCmplx_current_im(i) = TotalCurr(i).im
        Next i
      
        dFFT(pCmplx_current, pCmplx_current_im, 9, -1)
        WaveForm = pCmplx_current
        For i = 0 To 49
            pVolt2(i) = CabsFunc(VBus(i))
            pCurr(i) = CabsFunc(TotalCurr(i))
        Next i
        ' With the linear load flag set, the reported fundamental current is the combined drive
        ' and linear-load current instead of the drive current alone.
        If buseLinearLoad Then
            pCurr(1) = CabsFunc(comCur)
        End If
        pVolt1(0) = 0

        ' Adding (r-Rs)+j(X-Xs) times the current back onto VBus(1) leaves Vsource-(Rs+jXs)*I, the
        ' fundamental voltage behind only the Rs+jXs part of the source impedance.
        Call Cmath.Cmplx(NETR, HarmSysDat.r - HarmSysDat.Rs, HarmSysDat.X - HarmSysDat.Xs)
        Call Cmul(InducVolt, NETR, comCur)
        Call CAdd(VPCC1(1), VBus(1), InducVolt)
        pVolt1(1) = CabsFunc(VPCC1(1))
        ' At harmonic h only Rs+jh*Xs sets the PCC1 voltage. Only its magnitude is reported, so
        ' the sign used here does not affect pVolt1.
        For i = 2 To 49
            Call Cmplx(NETR, HarmSysDat.Rs, i * HarmSysDat.Xs)
            Call Cmul(VPCC1(i), NETR, TotalCurr(i))
            pVolt1(i) = CabsFunc(VPCC1(i))
        Next i
        ' Sums of squares over orders 2 to 49. The THD values are their square roots over a
        ' reference, and the RMS values add the fundamental square back in.
        For i = 2 To 49
            THDC = THDC + pCurr(i) ^ 2
            THDV1 = THDV1 + pVolt1(i) ^ 2
            THDV2 = THDV2 + pVolt2(i) ^ 2
        Next i

        ' Vfact refers BaseCurrent to the primary side for the short-circuit ratio. With fPriVolts
        ' 4160 and SysVolt 480, Vfact is about 8.67, so a 100 A base becomes about 11.5 A and an
        ' fSCCurr of 10000 gives a ratio near 866.
        If HarmTemp.SysData.bUseGenerator Then
            Vfact = 1
        Else
            Vfact = HarmTemp.SysData.fPriVolts / HarmTemp.SysData.SysVolt
        End If

        pOutData.fFreq = CSng(HarmSysDat.fFreq)
        pOutData.fVoltFund = CSng(HarmSysDat.fVLL)
        pOutData.iNumPhase = 3
        ' BaseCurrent falls back to the computed fundamental current, then to 1, so the THD
        ' division never divides by zero. The value is stored in HarmSysDat and kept for later
        ' calls.
        If HarmSysDat.BaseCurrent = 0 Then
            HarmSysDat.BaseCurrent = pCurr(1)
        End If
        If HarmSysDat.BaseCurrent = 0 Then
            HarmSysDat.BaseCurrent = 1
        End If
        ' Current THD is taken against BaseCurrent, while both voltage THDs use their own
        ' fundamental magnitude.
        pOutData.fCurTHD = CSng(Math.Sqrt(THDC) / HarmSysDat.BaseCurrent)
        pOutData.fCurFund = CSng(pCurr(1))
        pOutData.fVPCC1THD = CSng(Math.Sqrt(THDV1) / pVolt1(1))
        pOutData.fVPCC2THD = CSng(Math.Sqrt(THDV2) / pVolt2(1))
        pOutData.fVoltFund = CSng(pVolt1(1))
        pOutData.iMaxHarm = 49
        pOutData.fFullLoad = CSng(HarmSysDat.BaseCurrent)
        pOutData.fKFact = 0
        pOutData.fSCRatio = CSng(HarmTemp.SysData.fSCCurr / (HarmSysDat.BaseCurrent / Vfact))
        ' Source inductance is the fundamental reactance divided by 2*pi*fFreq.
        pOutData.fSourceL = CSng(HarmSysDat.X / HarmSysDat.fFreq / (2 * pi))
        pOutData.fSourceR = CSng(HarmSysDat.r)
        pOutData.fRMSCur = CSng(Math.Sqrt(THDC + pCurr(1) ^ 2))
        pOutData.fRMSVolt = CSng(Math.Sqrt(THDV2 + pVolt2(1) ^ 2))
        ' Power uses only the drive fundamental current. Re(VBus(1)*conj(I1)) is per-phase watts,
        ' and 0.003 multiplies by three phases and divides by 1000.
        comCur = TotalCurr(1)
        Call Conjg(comCur)
        Call Cmul(Pinp, VBus(1), comCur)
        pOutData.fPower = CSng(Pinp.Re * 0.003)

        pOutData.fdcPower = CSng(DcPower)
        Exit Function
Err_:
        MsgBox("Error Occurred During Solution. Possible Invalid Data." & CRLF & Err.Description)
    End Function

    '**********************************************************************************
    '*    Name:          Converged()
    '*    Calls:         none
    '*    Outputs:       TRUE if Converged
    '***********************************************************************************
    Public Function Converged() As Boolean
        ' The relative change of the fundamental total current against TestCurr must be below
        ' 0.001; when TotalCurr(1) is zero the test becomes absolute. Example: |TotalCurr(1)| of
        ' 100 and a difference of magnitude 0.05 give 0.0005, which counts as converged.
        Dim Cerror As Cmath.Complex
        Dim tmpten As Double

        Call Cmath.Csub(Cerror, TotalCurr(1), TestCurr)
        tmpten = CabsFunc(TotalCurr(1))
        If tmpten = 0 Then tmpten = 1
        If (CabsFunc(Cerror) / tmpten) < 0.001 Then Converged = True Else Converged = False


    End Function
    '*****************************************************************************
    '*   Debug loop
    '*****************************************************************************

    Private Sub DumpVbusandTotalCurr(ByRef File As Integer, ByRef iter As Integer)
        Dim i As Integer

        ' Writes to an already open file number: first a header, then one record per harmonic 0 to
        ' 49 with the magnitude and angle of VBus and TotalCurr.
        PrintLine(File, "Iteration= ", Str(iter))

        For i = 0 To 49
            WriteLine(File, i, CabsFunc(VBus(i)), Cangle(VBus(i)), CabsFunc(TotalCurr(i)), Cangle(TotalCurr(i)))
        Next i

    End Sub


    '**********************************************************************************
    '*    Name:          Solve()
    '*    Called By:     SolveSystem
    '*    Calls:         ZeroTotalCurr, ComputeBusVoltages, ComputeVWaveForm, ComputeBranchCurrents
    '*    Outputs:       VBus, TotalCurr
    '*
    '*    Abstract:      Iterate the system solution
    '***********************************************************************************
    Public Sub Solve()
        Dim niter As Integer

        ' dT2 is set first because the DC-link simulation reads it; at 60 Hz it is 1/60/512/2,
        ' about 16.3 microseconds.
        dT2 = 1 / HarmSysDat.fFreq / 512 / 2
        niter = 0
        TestCurr = Cmath.CZERO
        ' With all currents zero, the first ComputeBusVoltages makes VBus(1) equal to the rotated
        ' source with zero harmonic voltages, the starting point of the iteration.
        Call ZeroTotalCurr()
        Call ComputeBusVoltages()
        ' Runs a fixed ten passes. Each pass must clear the totals before ComputeBranchCurrents,
        ' which accumulates into them, and the new bus voltages use the currents of the same pass.
        For niter = 1 To 10
            Call ComputeVWaveForm()
            Call ZeroTotalCurr()
            Call ComputeBranchCurrents()
            Call ComputeBusVoltages()
        Next

    End Sub


    '**********************************************************************************
    '*    Name:          ComputeBusVoltages()
    '*    Called By:     Solve
    '*    Calls:         none
    '*
    '*    Outputs:       NEW VOLTAGES
    '*
    '*    Calculates the voltage at each bus from the source voltage, the source
    '*    impedance and the total currents for each harmonic.
    '*
    '***********************************************************************************
    Public Sub ComputeBusVoltages()
        Dim I As Integer
        Dim RotationV, ComplexTempVar, Source, CTmpSourceImp, CCurrTotBus1 As Cmath.Complex

        'This is important the signal source is rotated so that the HSource angle is zero
        Call Cmath.Cmplx(RotationV, Cos(0.523598), -Sin(0.523598))
        ' 1.732 approximates sqrt(3), converting line-to-line fVLL to phase voltage; 480 V gives
        ' about 277 V.
        Call Cmath.Cmplx(Source, HarmSysDat.fVLL / 1.732, 0)
        Call Cmath.Cmul(Vsource, Source, RotationV)
        Call Cmath.Cmplx(CTmpSourceImp, HarmSysDat.r, HarmSysDat.X)
        Call Cmath.CAdd(CCurrTotBus1, TotalCurr(1), LinearLoadCurr)
        Call Cmath.Cmul(ComplexTempVar, CTmpSourceImp, CCurrTotBus1)
        Call Cmath.CSub(VBus(1), Vsource, ComplexTempVar)
        ' A harmonic bus voltage has no source term, only the drop -(r+jh*X)*I_h, with reactance
        ' growing with order h and resistance constant. Example: h=5, r=0.01, X=0.05 and I_5=10
        ' give -(0.1+j2.5).
        For I = 2 To 49
            Call Cmath.Cmplx(CTmpSourceImp, HarmSysDat.r, I * HarmSysDat.X)
            Call Cmath.Cmul(VBus(I), CTmpSourceImp, TotalCurr(I))
            Call Cmath.CNegate(VBus(I))
        Next I

    End Sub

    Private Function AbsMax(ByRef A As Double, ByRef b As Double) As Double

        ' Returns the larger absolute value; on a tie it returns |b|.
        If Math.Abs(A) > Math.Abs(b) Then
            AbsMax = Math.Abs(A)
        Else
            AbsMax = Math.Abs(b)
        End If

    End Function


    '**********************************************************************************
    '*    Name:          ComputeVWaveform()
    '*    Called By:     Solve
    '*    Calls:         none
    '*
    '*    Outputs:       NEW BUS VOLTAGE
    '*
    '*
    '*    ABSTRACT:
    '*              Uses inverse fft to deduce the voltage waveform from the harmonic content
    '*
    '***********************************************************************************
    Private Sub ComputeVWaveForm()

        Dim tmpsin, Copt As Double
        Dim i, j, iappend, idx As Integer
        Dim ovAng, A As Cmath.Complex

        VWaveForm.Initialize()
        ' Each Initialize allocates and zeroes 512 samples, so every pass starts from clean
        ' waveforms.
        VWaveForm(0).Initialize()
        VWaveForm(1).Initialize()
        VWaveForm(2).Initialize()
        VWaveForm(3).Initialize()
        VWaveForm(4).Initialize()
        VWaveForm(5).Initialize()
        VWaveForm(6).Initialize()


        ' sqrt(2) scales the RMS phasor to a peak value; Copt is -120 degrees, the shift to the
        ' next phase.
        tmpsin = Sqrt(2)
        Copt = -2 * pi / 3

        For i = 0 To 511
            pFFTR(i) = 0
        Next i
        For i = 0 To 511
            pFFTI(i) = 0
        Next i

        ' Tracing the loop: j goes to -1 (skipped), then 1 (placed), then 3, then jumps by
        ' iappend-4 to 5, which ends the Do loop, so only the fundamental is placed. For j=1,
        ' VBus(1)*(1-e^(-j120)) is the line voltage, sqrt(3) times the phase voltage and 30
        ' degrees ahead.
        iappend = 6
        j = -1
        Do While j <= 2
            For i = 1 To 2
                If j > 0 Then
                    Call Cmath.Cmplx(ovAng, Cos((j) * Copt), Sin((j) * Copt))
                    Call Cmath.Cmul(A, VBus(j), ovAng)
                    Call Cmath.CSub(A, VBus(j), A)
                    ' Half the phasor at bin j and its conjugate at bin 512-j make the inverse
                    ' transform real.
                    pFFTR(j) = 0.5 * A.Re   'positive frequency
                    pFFTI(j) = 0.5 * A.im
                    pFFTR(512 - j) = pFFTR(j) 'negative Frequency
                    pFFTI(512 - j) = -pFFTI(j)
                End If
                j += 2
            Next i
            j += iappend - 4 '  Skip by iappend -4
        Loop

        Call dFFT(pFFTR, pFFTI, 9, -1)

        For i = 1 To 6
            ' Waveforms 1 to 6 read the same samples from a circular offset of (i-1)*512/6,
            ' rounded to an integer: 0, 85, 171, 256, 341 and 427, each about 60 degrees later
            ' than the one before.
            idx = ((i - 1) * 512) / 6

            For j = 0 To 511
                VWaveForm(i).V(j) = pFFTR(idx) * tmpsin
                idx += 1
                If idx > 511 Then idx = 0
            Next j
        Next i


    End Sub

    ''' <summary>
    ''' Simulates one branch's six-path rectifier feeding a DC-link capacitor and a constant-power
    ''' load over one 512-sample cycle, repeated 100 times, and returns the line-current samples in
    ''' curr. It needs dT2, TotalWatts and VWaveForm set first, adds the branch's average power to
    ''' DcPower and leaves the link voltage in VcLink.
    ''' </summary>
    Private Sub CalcdcLinkTimePoints(ByRef ibrn As Integer, ByRef curr() As Double)
        Dim omg As Double

        Dim L As Double
        Dim C As Double
        Dim ifo As Double
        Dim Req As Double
        Dim ifp1 As Double
        Dim Vo As Double
        Dim VIOLD As Double

        Dim L1(6) As Double
        Dim VL(6) As Double
        Dim VCl(6) As Double
        Dim i1(6) As Double
        Dim iavg As Double
        Dim iout1 As Double
        Dim k, j, k1 As Integer
        Dim k2 As Integer
        Dim Lreq As Double
        Dim Rreq As Double
        Dim Pinp As Double
        Dim beta As Double
        Dim CpGamma As Double

        ' Pinp is this branch's power and beta the ratio of total to branch power, which scales
        ' the shared source r and X. Inductance is reactance over 2*pi*f, and both R and L are
        ' doubled.
        With BrnList(ibrn).DriveData
            Pinp = .DriveBrake / .DriveHP * .Power
            beta = TotalWatts / Pinp
            Lreq = 2 * (HarmSysDat.X * beta + .CalcX) / (6.28319 * HarmSysDat.fFreq)
            Rreq = 2 * (.CalcR + (HarmSysDat.r) * beta)
            C = .Cdc
        End With

        ' omg is voltage squared over Pinp, a resistance-like value. CpGamma, 1/(1+dT2/(omg*C)),
        ' is the per-step decay factor applied to the capacitor voltage.
        omg = (1.35744 * HarmSysDat.fVLL) ^ 2 / (Pinp)
        CpGamma = 1 / (1 + dT2 / omg / C)
        ' L is inductance over the time step and Req is 1/(Rreq+L), giving a backward-difference
        ' update of each path current. ifo=dT2/C turns a current into a voltage change per step.
        L = Lreq / dT2
        Req = 1 / (Rreq + L)

        ifo = dT2 / C

        ' The capacitor starts at 1.1 times the first sample of the unshifted line voltage, with
        ' no path current flowing.
        Vo = 1.1 * VWaveForm(1).V(0)
        VIOLD = Vo
        ifp1 = 0
        For j = 1 To 6
            VCl(j) = 0
            VL(j) = 0
        Next j

        j = 0
        ' iavg is cleared on every pass, so only the hundredth pass feeds DcPower; the earlier 99
        ' passes let the link voltage settle from its starting value.
        For k1 = 1 To 100 'Number of averages for input Current

            iavg = 0
            For j = 0 To 511

                ' Two passes per sample: the second recomputes the path currents using the
                ' capacitor voltage from the first. VCl, VL, Vo and ifp1 keep the previous
                ' sample's values until both passes are done.
                For k = 1 To 2
                    iout1 = 0
                    For k2 = 1 To 6

                        ' Each path is driven by its line voltage minus the link voltage; a
                        ' negative current is clamped to zero, so a path only conducts into the
                        ' link.
                        i1(k2) = VWaveForm(k2).V(j) - VIOLD
                        L1(k2) = Req * (L * VCl(k2) + (VL(k2) - Rreq * VCl(k2) + i1(k2)))
                        If L1(k2) < 0 Then L1(k2) = 0
                        iout1 = iout1 + L1(k2)
                    Next
                    ' The new link voltage is the previous voltage plus dT2/C times the previous
                    ' and present rectifier currents less the load current Pinp/Vo, then damped by
                    ' CpGamma.
                    VIOLD = CpGamma * (Vo + ifo * (ifp1 - Pinp / Vo + iout1))
                Next k

                VcLink(j) = VIOLD
                ' The line current takes paths 1 and 6 as positive and paths 3 and 4 as negative;
                ' paths 2 and 5 do not enter it.
                curr(j) = L1(1) + L1(6) - L1(4) - L1(3)
                iavg = iavg + VcLink(j) * iout1
                For k = 1 To 6
                    VCl(k) = L1(k)
                    VL(k) = i1(k)
                Next
                Vo = VIOLD
                ifp1 = iout1

            Next
        Next k1
        ' Averages link voltage times rectifier current over the 512 samples of the final pass,
        ' divides by 1000 and adds the result to DcPower.
        DcPower = DcPower + iavg / (512) / 1000 'watts
    End Sub
       
    ''' <summary>
    ''' Fills CurrBuffer (at least 50 elements) with one branch's harmonic phasors for orders 0 to
    ''' 49; orders not set below, index 0 included, stay zero.
    ''' </summary>
    Public Sub GetBranchCurrent(ByRef ibrn As Integer, ByRef CurrBuffer() As Cmath.Complex)
        Dim i As Integer
        Dim j As Integer
        Dim atten As Double
        Dim iharmscale As Double
        
        Dim dummy1 As Double
        Dim CompAtten As Cmath.Complex
        Dim isWyeDelta As Boolean
        Dim sqr2 As Double
        sqr2 = Sqrt(2)
        For i = 0 To 49
            CurrBuffer(i) = Cmath.CZERO
        Next i

        ' The 512 samples span exactly one fundamental cycle, so FFT bin i is harmonic order i.
        Call CalcdcLinkTimePoints(ibrn, temparray)
  
        iharmscale = 1
        isWyeDelta = False ' All of the harmonics go between wye and Delta Now (New Scheme for Grounding.
       
       
        For i = 0 To 511
            pFFTR(i) = 0
        Next i
        For i = 0 To 511
            pFFTR(i) = temparray(i)
        Next i
        
        For i = 0 To 511
            pFFTI(i) = 0
        Next i
        ' Forward transform (direction 1). Each stored phasor is sqrt(2) times the bin, with its
        ' imaginary part negated.
        Call dFFT(pFFTR, pFFTI, 9, 1)

        ' Even orders 2 to 48 and orders 3, 9, ..., 45 are stored without attenuation.
        For i = 2 To 49 Step 2
            Call Cmath.Cmplx(CurrBuffer(i), sqr2 * pFFTR(i), -sqr2 * pFFTI(i))
        Next i
        For i = 3 To 49 Step 6
            Call Cmath.Cmplx(CurrBuffer(i), sqr2 * pFFTR(i), -sqr2 * pFFTI(i))
        Next
        ' Orders 5, 11, ..., 47 and 7, 13, ..., 49 are first scaled by NonCharAttenuation; the
        ' loop below overwrites the characteristic ones among them.
        atten = BrnList(ibrn).DriveData.NonCharAttenuation
        For i = 5 To 49 Step 6
            Call Cmath.Cmplx(CompAtten, sqr2 * pFFTR(i), -sqr2 * pFFTI(i))
            Call CMulReal(CurrBuffer(i), CompAtten, atten)
        Next i
        For i = 7 To 49 Step 6
            Call Cmath.Cmplx(CompAtten, sqr2 * pFFTR(i), -sqr2 * pFFTI(i))
            Call CMulReal(CurrBuffer(i), CompAtten, atten)
        Next i
        With BrnList(ibrn)
            If .DriveData.WyeDelta And CShort(.DriveData.NumPulses = 6) Then isWyeDelta = True Else isWyeDelta = False
            ' Walks the characteristic orders in pairs, stepping by NumPulses-4 after each pair.
            ' For 6 pulses this gives 1, 5, 7, 11, ..., 47, 49; for 12 pulses it gives 1, 11, 13,
            ' 23, 25, 35, 37, 47, 49, leaving orders such as 5, 7, 17 and 19 with their attenuated
            ' values.
            i = -1
            iharmscale = 1
            Do While i <= 47
                For j = 1 To 2
                    If i > 0 Then
                        If isWyeDelta Then
                            Call Cmath.Cmplx(CompAtten, sqr2 * pFFTR(i), -sqr2 * pFFTI(i))
                            Call CMulReal(CurrBuffer(i), CompAtten, iharmscale)
                        Else
                            Call Cmath.Cmplx(CurrBuffer(i), sqr2 * pFFTR(i), -sqr2 * pFFTI(i))
                        End If
                        ' Broadband attenuation by order applies only to these characteristic
                        ' orders. CHarmCurr is shared, so after all branches it holds the last
                        ' branch's values at these orders.
                        If .DriveData.HasBroadBand Then Call CMulReal(CurrBuffer(i), CurrBuffer(i), BroadBandAttenuation(i))
                        Call Cmath.cabs(dummy1, CurrBuffer(i))
                        CHarmCurr(i) = CurrBuffer(i)
                    End If
                    i += 2
                Next j
                ' When isWyeDelta is set, this flip negates the pairs 5/7, 17/19, 29/31 and 41/43,
                ' while 1, 11/13, 23/25, 35/37 and 47/49 keep their sign.
                iharmscale = -iharmscale
                i += .DriveData.NumPulses - 4
            Loop
        End With


    End Sub

    '**********************************************************************************
    '*    Name:          ComputeBranchCurrents()
    '*    Called By:     Solve
    '*    Calls:         GetBranchCurrent
    '*    Outputs:       TotalCurr, LinearLoadCurr
    '*
    '*    Abstract: Adds the harmonic currents of every drive branch into the total currents
    '*              and computes the current of the linear load from the bus voltage.
    '*
    '***********************************************************************************
    Public Sub ComputeBranchCurrents()
        Dim comCur(49) As Cmath.Complex
        Dim comLoadCurr As Cmath.Complex
        Dim pwrLinearLoad As Double
        Dim QLinearLoad As Double
        ' DcPower restarts at zero on each pass because every CalcdcLinkTimePoints call adds to
        ' it.
        DcPower = 0
        For brn = 1 To NumBranches
            Call GetBranchCurrent(brn, comCur)
            For i = 0 To 49

                ' CAccum adds into TotalCurr, so ZeroTotalCurr must have cleared it first.
                Call Cmath.CAccum(TotalCurr(i), comCur(i))
            Next i
        Next brn

        If HarmTemp.SysData.LinearLoadValue > 0 Then
            ' 333.333 is a third of a thousand, giving per-phase watts for a load given in
            ' kilowatts. Type 1 also scales by 0.746, the horsepower-to-kilowatt factor.
            pwrLinearLoad = HarmTemp.SysData.LinearLoadValue * 333.333
            If HarmTemp.SysData.LinearLoadType = 1 Then
                pwrLinearLoad = pwrLinearLoad * 0.746
            End If
            ' Q = P*sqrt(1/PF^2-1), so PF 0.8 gives Q = 0.75*P. A negative PF makes Q negative,
            ' zero PF gives Q = 0, and a PF above 1 in magnitude makes the root NaN.
            If Math.Abs(HarmTemp.SysData.LinearLoadPF) > 0 Then
                QLinearLoad = pwrLinearLoad * Math.Sqrt((1 / HarmTemp.SysData.LinearLoadPF) ^ 2 - 1) 'LF is power factor
                If HarmTemp.SysData.LinearLoadPF < 0 Then
                    QLinearLoad = -QLinearLoad
                End If
            Else
                QLinearLoad = 0
            End If
            Call Cmath.Cmplx(comLoadCurr, pwrLinearLoad, QLinearLoad)
            ' I = conj(S/V), with S = P+jQ per phase and VBus(1) from the previous pass. When
            ' LinearLoadValue is zero or less, LinearLoadCurr keeps the zero set by ZeroTotalCurr.
            Call Cmath.Cdiv(LinearLoadCurr, comLoadCurr, VBus(1))
            Call Cmath.Conjg(LinearLoadCurr)

        End If
    End Sub

    '**********************************************************************************
    '*    Name:          ZeroTotalCurr()
    '*    Called By:     Solve
    '*
    '*    Calls:         none
    '*    Outputs:       Cleared TotalCurr
    '*
    '*    Abstract:      Zero the Total Currents and the linear load current in preparation for
    '*                       adding up all branch currents.
    '***********************************************************************************
    Public Sub ZeroTotalCurr()


        For i As Integer = 0 To 49

            TotalCurr(i) = Cmath.CZERO
        Next i
        LinearLoadCurr = Cmath.CZERO
    End Sub

    'For debugging
    Public Sub DebugDumpDoubleArray(ByRef A() As Double, ByRef fname As String)
        Dim I As Integer
        Dim fileno As Integer
        ' Writes each element of A as its own record to fname plus .txt, replacing any existing
        ' file, using the next free file number.
        fileno = FreeFile()
        FileOpen(fileno, fname & ".txt", OpenMode.Output)
        For I = LBound(A) To UBound(A)
            WriteLine(fileno, A(I))
        Next
        FileClose(fileno)
    End Sub

    ''' <summary>
    ''' Builds the same half-amplitude conjugate-symmetric spectrum from Cbuf orders 1 to 49 (index
    ''' 0 is ignored), inverse transforms it and writes the real part to
    ''' ReconstructedCurrentWaveform.txt. It overwrites the shared FFT buffers.
    ''' </summary>
    Public Sub MakeCurrentWaveForm(ByRef Cbuf() As Cmath.Complex)
        Dim i As Short
        For i = 0 To 511
            pFFTR(i) = 0
        Next i
        For i = 0 To 511
            pFFTI(i) = 0
        Next i
        For i = 1 To 49
            pFFTR(i) = 0.5 * Cbuf(i).Re
            pFFTI(i) = 0.5 * Cbuf(i).im
            pFFTR(512 - i) = pFFTR(i)
            pFFTI(512 - i) = -pFFTI(i)
        Next i

        Call dFFT(pFFTR, pFFTI, 9, -1)
        Call DebugDumpDoubleArray(pFFTR, "ReconstructedCurrentWaveform")
    End Sub

End Module
