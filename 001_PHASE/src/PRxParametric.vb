Option Strict Off
Option Explicit On
''' <summary>
''' Form that sweeps two receive-array inputs over a grid and reports element count, cost or size
''' for both architectures.
''' </summary>
Friend Class PRxParametric
	Inherits System.Windows.Forms.Form
	Dim FIRSTKEY As Short
    Dim KeyDone As Short
    Dim PAError As Short
    Dim PRxGTSave As Single
    Dim PRxFreqLowSave As Single
    Dim PRxFreqHighSave As Single
    Dim PRxElementGainSave As Single
    Dim PRxTempSave As Single
    Dim PRxCostElementSave As Single
    Dim PRxScanAngleSave As Single

    ''' <summary>
    ''' Sweeps variable 1 down the rows and variable 2 across the columns, once per architecture,
    ''' writing FILENAME.TXT on file number 3. PAError is set to 1 on a failed check or a trapped
    ''' error, so the caller does not open the report.
    ''' </summary>
    Private Sub Parametric_Analysis(ByRef Temp3 As String, ByRef TEMP4 As String, ByRef PAError As Integer)
        'NOTE: This procedure MODIFIED TO INCLUDE CHANGES MADE ON 11 OCTOBER 1995 TO RX PA MODEL

        Dim ParaAnaStartVal, ParaAnaIncrement, ParaAnaNumVals, ParaAnaIndepVar As Single
        Dim ParaAnaStartVal2, ParaAnaIncrement2, ParaAnaIndepVar2, ParaAnaNumVals2 As Short
        Dim z As Short, TEMP As Single, TEMP10 As String, Z3 As Single
        Dim TempCheck, ParaAnaLastVal, ParaAnaVal As Single
        'Parametric analysis over two independent variables

        On Error GoTo PAError1
        ' Degrees to radians, pi/180.
        CDR = 4 * Math.Atan(1) / 180
        'Initialize for no error
        PAError = 0
        'Save Values of System variables that will change during the parametric analysis
        PRxGTSave = PRxGT
        PRxFreqLowSave = PRxFreqLow
        PRxFreqHighSave = PRxFreqHigh
        PRxElementGainSave = PRxElementGain
        PRxTempSave = PRxTemp
        PRxCostElementSave = PRxCostElement
        PRxScanAngleSave = PRxScanAngle

        Dim Num1 As Short, Num2 As Short, Num3 As Short, Num4 As Short
        Dim inc1 As Single, inc2 As Single, inc3 As Single, inc4 As Single
        Dim StartVal3() As Single, IV1 As String, IV2 As String, Z2 As Short
        Dim InitialValue, InitialValue2 As Single
        ' Load the initial values, increments and numbers of values
        InitialValue = EVAL(Text1(0).Text)
        inc1 = EVAL(Text1(1).Text)
        Num1 = EVAL(Text1(2).Text)
        InitialValue2 = EVAL(Text1(3).Text)
        inc2 = EVAL(Text1(4).Text)
        Num2 = EVAL(Text1(5).Text)
        Dim TEMP11 As Single

        ' Verify the parameters
        If Combo2.SelectedIndex = 1 Or Combo3.SelectedIndex = 1 Then '(Freq low is selected as one of the independent variables)
            ' The last sweep value is start + (count - 1) * increment; for example, 2 + 4 * 0.5 =
            ' 4 GHz for five values. Only this last value is compared with the current high
            ' frequency.
            If Combo2.SelectedIndex = 1 Then
                TEMP11 = InitialValue + (Num1 - 1) * inc1
            Else
                TEMP11 = InitialValue2 + (Num2 - 1) * inc2
            End If

            If TEMP11 > PRxFreqHigh Then
                PAError = 1
                Msg = "Lowest frequency will become higher than the highest frequency! "
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand)
                Exit Sub
            End If
        End If

        ' Holds one table row, indexed 1 to Num2; element 0 is not used.
        ReDim StartVal3(Num2)

        ' Keeps the original values of the two swept inputs so they can be put back after the
        ' sweep or an error.
        Select Case Combo2.SelectedIndex
            Case 0 : ParaAnaIndepVar = PRxGT
            Case 1 : ParaAnaIndepVar = PRxFreqLow
            Case 2 : ParaAnaIndepVar = PRxFreqHigh
            Case 3 : ParaAnaIndepVar = PRxElementGain
            Case 4 : ParaAnaIndepVar = PRxTemp
            Case 5 : ParaAnaIndepVar = PRxCostElement
            Case 6 : ParaAnaIndepVar = PRxScanAngle
        End Select
        Select Case Combo3.SelectedIndex
            Case 0 : ParaAnaLastVal = PRxGT
            Case 1 : ParaAnaLastVal = PRxFreqLow
            Case 2 : ParaAnaLastVal = PRxFreqHigh
            Case 3 : ParaAnaLastVal = PRxElementGain
            Case 4 : ParaAnaLastVal = PRxTemp
            Case 5 : ParaAnaLastVal = PRxCostElement
            Case 6 : ParaAnaLastVal = PRxScanAngle
        End Select

        Temp3 = FILENAME & ".TXT"
        If FILEEXISTS(Temp3) Then Kill(Temp3)
        FileOpen(3, Temp3, OpenMode.Output)
        'print file name and date/time of analysis at the top of the output file
        PrintLine(3, FILENAME & " " & DateString & " " & TimeString)

        PrintLine(3, "Receive Phased Array Parametric Analysis")

        PrintLine(3, " ")
        PrintLine(3, "Required G/T (dB/K)", TAB(22), NSTR(PRxGT, 1), TAB(32), "system temperature (K)", TAB(55), NSTR(PRxTemp, 1))

        PrintLine(3, "Low frequency (GHz)", TAB(22), NSTR(PRxFreqLow, 1), TAB(32), "cost per element ($)", TAB(55), NSTR(PRxCostElement, 1))
        PrintLine(3, "High frequency (GHz)", TAB(22), NSTR(PRxFreqHigh, 1), TAB(32), "scan angle (deg)", TAB(55), NSTR(PRxScanAngle, 1))
        PrintLine(3, "Element gain (dB)", TAB(22), NSTR(PRxElementGain, 1), TAB(32), TAB(32), "lattice type", TAB(55), LatticeType(PRxLattice))

        PrintLine(3, "Lowest frequency spacing is shown for both architectures.")
        PrintLine(3, " ")

        ' Spacing in wavelengths for the scan angle. For superdirectivity it is scaled by
        ' fLow/fHigh, e.g. 0.667 * 2/4 = 0.333.
        z3 = 1 / (1 + Math.Sin(PRxScanAngle * CDR))

        ' RxArrayAnalysis reads IArrayType to choose the architecture, so this loop counter
        ' switches the model: 1 is mechanical, 2 is superdirectivity.
        For IArrayType = 1 To 2
            If IArrayType = 1 Then
                PrintLine(3, "Element spacing = " & NSTR(z3, 1) & " wavelengths")
            Else
                PrintLine(3, " ")
                TEMP = z3
                z3 = TEMP * (PRxFreqLowSave / PRxFreqHighSave) 'spacing increases as freq. raised
                PrintLine(3, "Superdirectivity spacing = " & NSTR(z3, 1) & " wavelengths")
            End If
            PrintLine(3, Combo1.Items(Combo1.SelectedIndex).ToString)
            Print(3, Combo2.Items(Combo2.SelectedIndex).ToString)
            If Combo1.SelectedIndex = 0 Then
                ' Columns are 11 characters wide for element counts and 9 otherwise, starting at
                ' character 9. Positions 31 and 27 put this title over the second column.
                PrintLine(3, TAB(31), Combo3.Items(Combo3.SelectedIndex).ToString)
            Else
                PrintLine(3, TAB(27), Combo3.Items(Combo3.SelectedIndex).ToString)
            End If
            Print(3, " ", TAB(9))
            For z = 1 To Num2
                TempCheck = InitialValue2 + inc2 * (z - 1)
                If z < Num2 Then
                    If Combo1.SelectedIndex = 0 Then
                        ' Column z+1 starts at 9 + 11z here and at 9(z+1) = 9 + 9z otherwise,
                        ' matching the data rows below.
                        Print(3, NSTR(TempCheck, 4), TAB(9 + 11 * z))
                    Else
                        Print(3, NSTR(TempCheck, 6), TAB(9 * (z + 1)))
                    End If
                Else
                    If Combo1.SelectedIndex = 0 Then
                        PrintLine(3, NSTR(TempCheck, 4))
                    Else
                        PrintLine(3, NSTR(TempCheck, 6))
                    End If
                End If
            Next
            For z2 = 1 To Num1
                ParaAnaVal = InitialValue + inc1 * (z2 - 1)
                Select Case Combo2.SelectedIndex
                    ' The sweep writes directly into the inputs that RxArrayAnalysis reads.
                    Case 0 : PRxGT = ParaAnaVal '(required G/T low freq) (dB/K)
                    Case 1 : PRxFreqLow = ParaAnaVal '(low frequency) (GHz)
                    Case 2 : PRxFreqHigh = ParaAnaVal '(high frequency) (GHz)
                    Case 3 : PRxElementGain = ParaAnaVal '(element gain) (dB)
                    Case 4 : PRxTemp = ParaAnaVal '(system temp) (K)
                    Case 5 : PRxCostElement = ParaAnaVal '(cost per element) ($)
                    Case 6 : PRxScanAngle = ParaAnaVal '(scan angle) (DEG)
                End Select
                Print(3, NSTR(ParaAnaVal, 6), TAB(9))
                For z = 1 To Num2
                    TempCheck = InitialValue2 + inc2 * (z - 1)
                    Select Case Combo3.SelectedIndex
                        Case 0 : PRxGT = TempCheck '(required G/T low freq) (dB/K)
                        Case 1 : PRxFreqLow = TempCheck '(low frequency) (GHz)
                        Case 2 : PRxFreqHigh = TempCheck '(high frequency) (GHz)
                        Case 3 : PRxElementGain = TempCheck '(element gain) (dB)
                        Case 4 : PRxTemp = TempCheck '(system temp) (K)
                        Case 5 : PRxCostElement = TempCheck '(cost per element) ($)
                        Case 6 : PRxScanAngle = TempCheck '(scan angle) (DEG)
                    End Select
                    RxArrayAnalysis(Me.PAError)
                    ' Me. is needed here because the ByRef parameter PAError hides the form field,
                    ' and RxArrayAnalysis sets only the field to 2.
                    If Me.PAError = 2 Then
                        FileClose(3)
                        PAError = 1
                        GoTo PARestore
                    End If
                    Select Case Combo1.SelectedIndex
                        'Put TEMP = the correct variable
                        Case 0 : TEMP = NumElements
                        Case 1 : TEMP = TotalCost
                        Case 2 : TEMP = ArraySize
                    End Select
                    ' Only the result chosen in Combo1 is kept for this cell.
                    StartVal3(z) = TEMP
                Next
                'Print Column Values
                For z = 1 To Num2 - 1
                    If Combo1.SelectedIndex = 0 Then
                        Print(3, NSTR(StartVal3(z), 4), TAB(9 + 11 * z))
                    Else
                        Print(3, NSTR(StartVal3(z), 6), TAB(9 + 9 * z))
                    End If
                Next
                ' The last column ends the row with PrintLine.
                If Combo1.SelectedIndex = 0 Then
                    PrintLine(3, NSTR(StartVal3(Num2), 4))
                Else
                    PrintLine(3, NSTR(StartVal3(Num2), 6))
                End If
            Next
        Next IArrayType 'END FOR

        FileClose(3)
        Select Case Combo2.SelectedIndex
            Case 0 : PRxGT = ParaAnaIndepVar '(required G/T low freq) (dB/K)
            Case 1 : PRxFreqLow = ParaAnaIndepVar '(low frequency) (GHz)
            Case 2 : PRxFreqHigh = ParaAnaIndepVar '(high frequency) (GHz)
            Case 3 : PRxElementGain = ParaAnaIndepVar '(element gain) (dB)
            Case 4 : PRxTemp = ParaAnaIndepVar '(system temp) (K)
            Case 5 : PRxCostElement = ParaAnaIndepVar '(cost per element) ($)
            Case 6 : PRxScanAngle = ParaAnaIndepVar '(scan angle) (DEG)
        End Select
        Select Case Combo3.SelectedIndex
            Case 0 : PRxGT = ParaAnaLastVal '(required G/T low freq) (dB/K)
            Case 1 : PRxFreqLow = ParaAnaLastVal '(low frequency) (GHz)
            Case 2 : PRxFreqHigh = ParaAnaLastVal '(high frequency) (GHz)
            Case 3 : PRxElementGain = ParaAnaLastVal '(element gain) (dB)
            Case 4 : PRxTemp = ParaAnaLastVal '(system temp) (K)
            Case 5 : PRxCostElement = ParaAnaLastVal '(cost per element) ($)
            Case 6 : PRxScanAngle = ParaAnaLastVal '(scan angle) (DEG)
        End Select
PARestore:
        'Restore System variable values
        PRxGT = PRxGTSave
        ' All seven inputs are restored, so producing the report leaves the model values
        ' unchanged.
        PRxFreqLow = PRxFreqLowSave
        PRxFreqHigh = PRxFreqHighSave
        PRxElementGain = PRxElementGainSave
        PRxTemp = PRxTempSave
        PRxCostElement = PRxCostElementSave
        PRxScanAngle = PRxScanAngleSave

        Exit Sub
PAError1:
        ' 1 makes the caller skip opening the report.
        PAError = 1

        Select Case Combo2.SelectedIndex
            Case 0 : PRxGT = ParaAnaIndepVar '(required G/T low freq) (dB/K)
            Case 1 : PRxFreqLow = ParaAnaIndepVar '(low frequency) (GHz)
            Case 2 : PRxFreqHigh = ParaAnaIndepVar '(high frequency) (GHz)
            Case 3 : PRxElementGain = ParaAnaIndepVar '(element gain) (dB)
            Case 4 : PRxTemp = ParaAnaIndepVar '(system temp) (K)
            Case 5 : PRxCostElement = ParaAnaIndepVar '(cost per element) ($)
            Case 6 : PRxScanAngle = ParaAnaIndepVar '(scan angle) (DEG)
        End Select
        Select Case Combo3.SelectedIndex
            Case 0 : PRxGT = ParaAnaLastVal '(required G/T low freq) (dB/K)
            Case 1 : PRxFreqLow = ParaAnaLastVal '(low frequency) (GHz)
            Case 2 : PRxFreqHigh = ParaAnaLastVal '(high frequency) (GHz)
            Case 3 : PRxElementGain = ParaAnaLastVal '(element gain) (dB)
            Case 4 : PRxTemp = ParaAnaLastVal '(system temp) (K)
            Case 5 : PRxCostElement = ParaAnaLastVal '(cost per element) ($)
            Case 6 : PRxScanAngle = ParaAnaLastVal '(scan angle) (DEG)
        End Select

        IV2 = "An error has been encountered in the calculation." & vbCr
        IV1 = IV2 & "Check the independent variable values!"
        System.Windows.Forms.MessageBox.Show(IV1, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error GoTo Command1_Click_Error
        Dim TEMP3, TEMP4 As String
        'EXECUTE BUTTON
        If Combo2.SelectedIndex = Combo3.SelectedIndex Then 'IF SELECTED INDEP. VARIABLES ARE THE SAME
            Msg = "Independent variables are the same!"
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If 'SECOND IV SAME
        'Execute
        TEMP3 = ""
        TEMP4 = ""
        ParRxCombo1 = Combo1.SelectedIndex : ParRxCombo2 = Combo2.SelectedIndex : ParRxCombo3 = Combo3.SelectedIndex
        ParRx0 = EVAL(Text1(0).Text) : ParRx1 = EVAL(Text1(1).Text) : ParRx2 = EVAL(Text1(2).Text)
        ParRx3 = EVAL(Text1(3).Text) : ParRx4 = EVAL(Text1(4).Text) : ParRx5 = EVAL(Text1(5).Text)

        Parametric_Analysis(TEMP3, TEMP4, PAError)
        If PAError = 1 Then Exit Sub
        ' Waits until the editor closes; the path is quoted so names with spaces work. Style 3
        ' opens it maximized with focus.
        idProg = Shell(WWordPad & " """ & TEMP3 & """", 3, True)
        Exit Sub
        '---------------------------------------------------
Command1_Click_Error:
        If Err.Number = 53 Then
            'File not found
            Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number) & vbCr & TEMP3
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        Else
            Msg = "Error in " & MERR & vbCr
            Msg = Msg & ErrorToString(Err.Number)
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        'CANCEL BUTTON
        Me.Close()
    End Sub
    Private Sub PRxParametric_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim Shift As Integer = eventArgs.KeyData \ &H10000
        'PRESSING ESC CLOSES THE FORM
        If KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub PRxParametric_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim z As Integer
        Me.Font = FS
        For z = 0 To 8
            Label1(z).Font = FS
        Next
        For z = 0 To 5
            Text1(z).Font = FS
            Text1(z).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Next
        Combo1.Font = FS
        Combo2.Font = FS
        Combo3.Font = FS
        Combo1.BackColor = LightBlue
        Combo2.BackColor = LightBlue
        Combo3.BackColor = LightBlue

        Command1.Font = FSLarge
        Command4.Font = FS
        Command1.BackColor = LightBlue
        Command4.BackColor = LightBlue
        MERR = "Receive phased array parametric analysis"
        Me.Text = MERR

        'Load comboboxes
        Combo1.Items.Add("Number of elements")
        Combo1.Items.Add("Total cost ($K)")
        Combo1.Items.Add("Size (ft^2)")
        Combo2.Items.Add("Required G/T (dB/K)") '(required G/T low freq) (dB/K)
        Combo2.Items.Add("Lowest frequency (GHz)") '(low frequency) (GHz)
        Combo2.Items.Add("Highest frequency (GHz)") '(high frequency) (GHz)
        Combo2.Items.Add("Element gain (dB)") '(element gain) (dB)
        Combo2.Items.Add("System temperature (K)") '(system temp) (K)
        Combo2.Items.Add("Element cost ($)") '(cost per element) ($)
        Combo2.Items.Add("Scan angle (deg)") '(scan angle) (DEG)
        'Duplicate for Combo3
        Combo3.Items.Add("Required G/T (dB/K)") '(required G/T low freq) (dB/K)
        Combo3.Items.Add("Lowest frequency (GHz)") '(low frequency) (GHz)
        Combo3.Items.Add("Highest frequency (GHz)") '(high frequency) (GHz)
        Combo3.Items.Add("Element gain (dB)") '(element gain) (dB)
        Combo3.Items.Add("System temperature (K)") '(system temp) (K)
        Combo3.Items.Add("Element cost ($)") '(cost per element) ($)
        Combo3.Items.Add("Scan angle (deg)") '(scan angle) (DEG)
        'If File Open, Load Data
        Combo1.SelectedIndex = ParRxCombo1
        Combo2.SelectedIndex = ParRxCombo2
        Combo3.SelectedIndex = ParRxCombo3
        Text1(0).Text = Str(ParRx0)
        Text1(1).Text = Str(ParRx1)
        Text1(2).Text = Str(ParRx2)
        Text1(3).Text = Str(ParRx3)
        Text1(4).Text = Str(ParRx4)
        Text1(5).Text = Str(ParRx5)
        ' Lets the form see Esc before the focused control does.
        Me.KeyPreview = True
        Me.Icon = New System.Drawing.Icon(MINIICON)
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        Dim Index As Integer = Text1.GetIndex(eventSender)
        FIRSTKEY = 0
        'CHANGE BACKGROUND COLOR OF ACTIVE TEXT BOX
        Text1(Index).BackColor = LightGray
    End Sub
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Dim Index As Integer = Text1.GetIndex(eventSender)
        ' The first key after entering a box replaces its text; the old text stays in TextInitial
        ' for Leave to fall back to.
        If FIRSTKEY = 0 Then
            TextInitial = Text1(Index).Text
            Text1(Index).Text = ""
            FIRSTKEY = 1
        End If
        Select Case Index
            ' Increments (1, 4) and counts (2, 5) take digits only, so a typed increment cannot be
            ' negative or fractional.
            Case 1, 2, 4, 5
                '            0 1 2 3 4 5 6 7 8 9
                Select Case KeyAscii
                    ' Keys.D0 to Keys.D9 are 48 to 57 and Keys.Back is 8, the same as the
                    ' character codes, so they compare directly with KeyAscii.
                    Case Keys.D0 To Keys.D9
                    Case Keys.Back ' BACKSPACE
                    Case Else : KeyAscii = 0 : Beep() 'INVALID KEY CHARACTERS REJECTED
                End Select
            Case Else
                '            0 1 2 3 4 5 6 7 8 9 E e . + -
                Select Case KeyAscii
                    Case Keys.D0 To Keys.D9
                    Case 69, 101 ' Accept E & e
                    Case 46 ' Accept "." character ascii code
                    Case 43 ' Accept "+" character ascii code
                    Case 45 ' Accept "-" character ascii code
                    Case Keys.Back ' BACKSPACE
                    Case Else : KeyAscii = 0 : Beep() 'INVALID KEY CHARACTERS REJECTED
                End Select
        End Select
        KeyDone = 1
        ' Setting Handled drops a rejected key.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Dim Index As Integer = Text1.GetIndex(eventSender)
        Dim VARX As Single 'Keep temporary value read from the text box
        On Error Resume Next
        ' Only boxes that had a key pressed are checked and reformatted.
        If KeyDone = 1 Then
            If Text1(Index).Text = "" Then Text1(Index).Text = TextInitial
            VARX = EVAL(Text1(Index).Text)
            ' On Error Resume Next lets a bad EVAL reach this point; the text from before editing
            ' is used instead.
            If Err.Number > 0 Then 'ERROR!
                Beep()
                VARX = EVAL(TextInitial)
            End If
            Select Case Index
                Case 1, 4
                    Text1(Index).Text = NSTR(VARX, 4)
                Case 2
                    ' The row count is held to 1 to 200.
                    If VARX < 1 Then VARX = 1
                    If VARX > 200 Then VARX = 200
                    Text1(Index).Text = NSTR(VARX, 4)
                Case 5
                    If VARX < 1 Then VARX = 1
                    ' The column count is held to 1 to 6.
                    If VARX > 6 Then VARX = 6
                    Text1(Index).Text = NSTR(VARX, 4)
                Case Else
                    ' Scan angle as variable 1 must be 0 to 90 degrees.
                    If Combo2.SelectedIndex = 6 And Index = 0 Then '(If Independent variable #1 is selected as Scan Angle, check the range)
                        If VARX < 0 Or VARX > 90 Then
                            Msg = "Value must be zero or greater and 90 degrees or less !"
                            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                            VARX = EVAL(TextInitial) 'If Scan Angle is selected as the independent variable and the VARX is put out of range, Assign VARX to the initial value
                        End If
                        Text1(Index).Text = NSTR(VARX, 4)
                    Else
                        If Combo3.SelectedIndex = 6 And Index = 3 Then
                            If VARX < 0 Or VARX > 90 Then 'If Scan Angle is selected as the independent variable # 2, check the range
                                Msg = "Value must be zero or greater and 90 degrees or less !"
                                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                VARX = EVAL(TextInitial)
                            End If
                            Text1(Index).Text = NSTR(VARX, 4)
                        Else
                            'List required G/T low freq as an independent variable because it can be negative
                            If Combo2.SelectedIndex = 0 And Index = 0 Then
                                Text1(Index).Text = NSTR(VARX, 4)
                            Else
                                If Combo3.SelectedIndex = 0 And Index = 3 Then
                                    Text1(Index).Text = NSTR(VARX, 4)
                                Else
                                    'List element gain low freq as an independent variable because it can be negative
                                    If Combo2.SelectedIndex = 3 And Index = 0 Then
                                        Text1(Index).Text = NSTR(VARX, 4)
                                    Else
                                        If Combo3.SelectedIndex = 3 And Index = 3 Then
                                            Text1(Index).Text = NSTR(VARX, 4)
                                        Else
                                            ' Frequencies, temperature and cost must be positive;
                                            ' G/T and element gain, handled above, may be
                                            ' negative.
                                            If VARX <= 0 Then '(otherwise must be larger than zero)
                                                Msg = "Value must be greater than zero!"
                                                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                                VARX = EVAL(TextInitial)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    Text1(Index).Text = NSTR(VARX, 1)
            End Select
        End If
        Text1(Index).BackColor = TEXTBack
    End Sub
End Class
