Imports Microsoft.VisualBasic.Compatibility

Partial Class DriveEntry
    Inherits System.Windows.Forms.Form

    ' object units
    Enum UNITS
        PZ = 0
        UH = 1
    End Enum

    ' compute element valule from database
    ' Prevent user from entering data

    ' ********************* Line Reactor Begin *********************
    ' SAP Line reactor

    Private Sub CK_LR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CK_LR.CheckedChanged

        ' Recalculate Total LR based on  new selection
        If CK_LR.Checked = True Then
            TB_LR.Enabled = True
            dLRInMicroHenry = Val(TB_LR.Text)
        Else
            TB_LR.Enabled = False
            ' Setting the text fires TB_LR_TextChanged, which recomputes the total with a zero
            ' line reactor.
            TB_LR.Text = 0
        End If

    End Sub

    Private Sub TB_DLR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_DLR.TextChanged

        ' Get Delta  line reactor value
        ' Calculate total line reactor value
        ' As in TB_LR_TextChanged: the designer and the fill must not write LdcExt.
        If bInInit Or IsInitializing Then Exit Sub

        If bEnterData Then
            dDCLInMicroHenry = Val(TB_DLR.Text)
            ' LdcExt is stored in henries.
            HarmDriveSpec.LdcExt = dDCLInMicroHenry / 1000000
            lbl_Total_LR.Text = CalculateTotalReactor()
            bEnterData = False
        End If

        dDCLInMicroHenry = Val(TB_DLR.Text)
        HarmDriveSpec.LdcExt = dDCLInMicroHenry / 1000000
        lbl_Total_LR.Text = CalculateTotalReactor()
        OutputDebugInfo("TB_DLR_TextChanged")
    End Sub

    Private Sub TB_LR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_LR.TextChanged

        ' Get Line reactor value
        ' Calculate total line reactor value
        ' The designer and the fill on Activated set the box before it shows LineReactorExt: no write back then.
        If bInInit Or IsInitializing Then Exit Sub

        Dim bEnter As Boolean = bEnterData
        If bEnter = True Then
            lbl_Total_LR.Text = CalculateTotalReactor()
            bEnterData = False
        End If

        ' Transfer L value to Z
        If CB_UNIT.SelectedIndex = UNITS.PZ Then
            ' In percent mode the box holds Z%, which is converted to µH for the drive rating
            ' in CB_HP.
            dLRInMicroHenry = GetLFrom_Z(Val(TB_LR.Text)) * 1000000
            ' HarmDriveSpec holds henries, while the form works in µH.
            HarmDriveSpec.LineReactorExt = dLRInMicroHenry / 1000000

            lbl_Total_LR.Text = CalculateTotalReactor()
        Else
            dLRInMicroHenry = Val(TB_LR.Text)
            HarmDriveSpec.LineReactorExt = dLRInMicroHenry / 1000000
            lbl_Total_LR.Text = CalculateTotalReactor()
        End If

        OutputDebugInfo("TB_LR_TextChanged")

    End Sub

    ' Calcualte LR Total
    ' Formular is given by Rocwell
    Private Function CalculateTotalReactor() As String

        Dim dLINRInMicroHenry As Double = HarmDriveSpec.LineReactorExt
        Dim dDCLRInMicroHenry As Double
        Dim dBuildInLRInMircoHencry As Double
        Dim dBuildInDCLInMircoHencry As Double

        dDCLRInMicroHenry = Val(TB_DLR.Text)

        ' Built-in values come from the label text, not the fields. Unchecking CK_INTDCL
        ' zeroes only the label, so the built-in DC link then drops out of the total.
        dBuildInLRInMircoHencry = Val(lbl_BuiltIn_LR.Text)
        dBuildInDCLInMircoHencry = Val(lbl_BuiltIn_DCL.Text)

        ' The line reactor is reread from TB_LR in the current unit. The LineReactorExt value
        ' above is always overwritten.
        If CB_UNIT.SelectedIndex = UNITS.PZ Then    ' if user enters Z then change to L
            dLINRInMicroHenry = GetLFrom_Z(Val(TB_LR.Text)) * 1000000
        Else
            dLINRInMicroHenry = Val(TB_LR.Text)
        End If

        ' Weights: line and built-in line reactors count in full, DC-link reactors at 0.65.
        ' Example: 100 µH line, 200 µH external DC link, 0 built-in DC link and 50 µH built-in
        ' line give 100 + 130 + 0 + 50 = 280 µH.
        Dim dTotalLRInMicroHenry As Double = dLINRInMicroHenry + (DCToACReactor * dDCLRInMicroHenry) + _
                                      (DCToACReactor * dBuildInDCLInMircoHencry) + _
                                       dBuildInLRInMircoHencry

        ' This also updates lbl_Total_LRZ, which GetTotalLRInPercentageZ reads. With no drive
        ' selected, Get_ZFromL returns "" and Val gives 0.
        Dim dTotalLRInPercentageZ As Double = Val(Get_ZFromL(dTotalLRInMicroHenry))
        lbl_Total_LRZ.Text = dTotalLRInPercentageZ

        Return VB6.Format(dTotalLRInMicroHenry, "0.000")

    End Function

    Private Function GetTotalLRInPercentageZ() As Double

        Return Val(lbl_Total_LRZ.Text)

    End Function

    ' SAP line reactor value

    Private Sub SetBuiltInLR()

        dBuildInLRInMicroHenry = DriveLuhy(CB_HP.SelectedIndex)
        lbl_BuiltIn_LR.Text = dBuildInLRInMicroHenry

        dBuildInDCLInMicroHenry = DriveDCLuhy(CB_HP.SelectedIndex)
        lbl_BuiltIn_DCL.Text = dBuildInDCLInMicroHenry

        ' Disable built in DCL if it is available
        If DriveLuhy(CB_HP.SelectedIndex) > 0.0001 Or DriveDCLuhy(CB_HP.SelectedIndex) > 0.0001 Then
            ' Checking the box fires CK_INTDCL_CheckedChanged, which reloads lbl_BuiltIn_DCL
            ' and the total.
            CK_INTDCL.Checked = True
            ' The built-in DC link can be switched off by the user only on ATV61/ATV71 ratings
            ' above 100 (the leading number of the CB_HP text).
            If (HarmDriveSpec.DriveType = "ATV61" Or HarmDriveSpec.DriveType = "ATV71") _
                  And Val(CB_HP.Text) > 100 Then
                CK_INTDCL.Enabled = True
            Else
                CK_INTDCL.Enabled = False
            End If
        Else
            CK_INTDCL.Checked = False
            CK_INTDCL.Enabled = False
        End If

        lbl_Total_LR.Text = CalculateTotalReactor

    End Sub

    ' Get Z% = F(L) the formular given by rockwell
    Private Function Get_ZFromL(ByVal dL As Double) As String
        Dim dVolt, dKW, xKW, dVpa As Double
        Dim dZPercentage As Double

        ' default volt
        dVolt = [GLOBAL].HarmDriveVolt

        If CB_HP.SelectedIndex < 0 Then
            Return ""
        End If

        ' 200% or 150%
        dKW = DrivePower(CB_HP.SelectedIndex)
        xKW = 1.0
        dKW = xKW * dKW

        dVpa = dVolt / Math.Sqrt(3)

        ' This is the drive kW over three times the phase voltage. It scales the reactance
        ' into percent of phase voltage.
        dZPercentage = dKW / (3 * dVpa)

        Dim dLFactor As Double = 0.000001 * dL        ' micro-H

        ' Turing L to Z
        Dim dWL As Double = 6.28318 * dZPercentage * [GLOBAL].HarmFreq * dLFactor

        ' Z% = 100 * 2πfL * (kW / 3Vpa) / Vpa. GetLFrom_Z below inverts it. Example: at 480 V,
        ' Vpa ≈ 277.13.
        Return Format((100 * dWL / dVpa), "0.000")

    End Function

    ' Get L = F(Z)
    Private Function GetLFrom_Z(ByVal Z As Double) As Double

        Dim dVolt, dKW, xKW, dVpa As Double
        Dim dZ, dL, dZPercentage As Double

        ' if drive is not selected there is no power to refer the impedance to: no inductance
        If CB_HP.SelectedIndex < 0 Then
            Return 0
        Else
            dKW = DrivePower(CB_HP.SelectedIndex)
        End If

        OutputDebugInfo("Get L From Z")

        '  200% or 150%
        xKW = 1.0
        dKW = xKW * dKW

        ' default volt
        dVolt = [GLOBAL].HarmDriveVolt

        'V/pa
        dVpa = dVolt / Math.Sqrt(3)

        ' W*L = Z
        dZ = dVpa * Z / 100

        dZPercentage = dKW / (3 * dVpa)

        ' Turing Z to L
        dL = dZ / (6.28318 * dZPercentage * [GLOBAL].HarmFreq)

        Return dL

    End Function

    ' debug function (TEST)
    Private Sub OutputDebugInfo(Optional ByVal sFrom As String = "Unknown")

    End Sub

    ' Clear out error
    Private Sub TB_LR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_LR.Validated
        ErrProvider.SetError(TB_LR, "")
    End Sub

    ' validate input line value < critera
    Private Sub TB_DLR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TB_DLR.Validating

        Dim DLRData As Double

        DLRData = Val(TB_DLR.Text)
        ' The allowed range is 0 to 100000 inclusive. Val returns 0 for non-numeric text, so
        ' such text passes. Cancel keeps focus in the box until the value is fixed.
        If DLRData < 0 Or DLRData > 100000 Then
            e.Cancel = True
            ErrProvider.SetError(TB_DLR, "The size of line reactor is out of range!")
        End If

    End Sub

    ' Clear out error message
    Private Sub TB_DLR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_DLR.Validated
        ErrProvider.SetError(TB_DLR, "")
    End Sub

    Private Sub E_CABLENGTH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles E_CABLENGTH.Validated
        ErrProvider.SetError(sender, "")
    End Sub

    ' utility function to get itme index in comobox
    Private Function GetItemIndex(ByRef o As ComboBox, ByVal item As String) As Integer
        ' This returns -1 when the item is not in the list.
        Return o.Items.IndexOf(item)
    End Function

    ' Initialize array with zero length
    Private Sub InitialArray(ByRef arr As Object)
        ' An empty array is left unchanged.
        If arr.Length = 0 Then Exit Sub
        Dim k As Object
        k = arr(0)
        If TypeOf (k) Is String Then
            Dim i As Integer
            For i = 0 To arr.Length - 1
                arr(i) = ""
            Next
        Else
            If TypeOf (arr.GetValue(0)) Is Short Then
                Dim i As Integer
                For i = 0 To arr.Length - 1
                    arr(i) = 0
                Next
            ElseIf TypeOf (arr.GetValue(0)) Is Double Then
                Dim i As Integer
                For i = 0 To arr.Length - 1
                    arr(i) = 0.0
                Next
            End If
        End If

    End Sub

    ' Sort array
    Private Sub SortArray(ByRef arr As System.Array, ByVal nLength As Long)
        Dim hhh As New Hashtable
        Dim i As Integer
        For i = 0 To nLength - 1
            ' Keys are "KEY0".."KEYn-1" so each item can be looked up by its position.
            hhh.Add("KEY" + (Convert.ToString(i)), arr(i))
        Next
        Dim myenum As IDictionaryEnumerator
        Dim temp As DictionaryEntry
        Dim newhhh As New Hashtable()
        For i = 0 To nLength - 1
            Dim khey, val As String
            khey = ("KEY" + (Convert.ToString(i)))
            val = CStr(hhh.Item(khey))
            For Each temp In GFV.g_DrivePriority
                Dim tmp_driveType As String
                tmp_driveType = temp.Value.DriveName
                If (val.IndexOf(tmp_driveType)) >= 0 Then
                    ' Priority is used as the key and later looked up as "KEY1".."KEYn", so
                    ' priorities must take that form. A duplicate priority makes Hashtable.Add
                    ' throw.
                    newhhh.Add(temp.Value.Priority, val)
                    hhh.Remove(khey)
                End If
            Next
        Next
        Dim mystr() As String
        Dim j As Integer
        ReDim Preserve mystr(hhh.Count - 1)
        j = 0
        myenum = hhh.GetEnumerator
        While myenum.MoveNext
            temp = myenum.Current
            mystr(j) = CStr(temp.Value)
            j = j + 1
        End While
        Dim mystr2() As String
        ReDim mystr2(newhhh.Count + hhh.Count - 1)
        j = 0

        For i = 1 To g_DrivePriority.Count
            Dim val As String
            val = CStr(newhhh.Item("KEY" + (Convert.ToString(i))))
            If (val Is Nothing) = False Then
                mystr2(j) = val
                j = j + 1
            End If
        Next
        ' Items matched to a drive name come first, in priority order. The rest follow in
        ' alphabetical order.
        Array.Sort(mystr)
        For i = j To (mystr2.Length - 1)
            mystr2(i) = mystr(i - j)
        Next
        arr = mystr2

    End Sub

    ' Make sure the tool tip on food messages show up when necessary
    Private Sub DriveEntry_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.ToolTip1.Active = True
    End Sub

    ' SAP line reator values 'lam'
    Private Sub CK_INTDCL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CK_INTDCL.CheckedChanged

        If CK_INTDCL.Checked = True Then
            dBuildInDCLInMicroHenry = DriveDCLuhy(CB_HP.SelectedIndex)
            lbl_BuiltIn_DCL.Text = dBuildInDCLInMicroHenry
        Else
            lbl_BuiltIn_DCL.Text = "0"
        End If

        lbl_Total_LR.Text = CalculateTotalReactor
    End Sub

End Class
