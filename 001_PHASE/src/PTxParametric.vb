Option Strict Off
Option Explicit On
''' <summary>
''' Form that sweeps two transmit-array inputs over a grid and reports element count, cost or size
''' for both architectures, by TxArrayAnalysis; the transmit twin of PRxParametric.
''' </summary>
Friend Class PTxParametric
    Inherits System.Windows.Forms.Form
    Dim FIRSTKEY As Short
    Dim KeyDone As Short
    Dim PAError As Short
    Dim TxSave(5) As Single

    ''' <summary>Sets the input that entry Index of Combo2/Combo3 names.</summary>
    Private Sub SetTxVar(ByVal Index As Integer, ByVal Value As Single)
        Select Case Index
            Case 0 : PEIRP = Value '(required EIRP) (dBW)
            Case 1 : PTxFreqLow = Value '(low frequency) (GHz)
            Case 2 : PTxFreqHigh = Value '(high frequency) (GHz)
            Case 3 : PTxElementEIRP = Value '(element EIRP) (dBW)
            Case 4 : PTxCost = Value '(cost per watt) ($)
            Case 5 : PTxScanAngle = Value '(scan angle) (DEG)
        End Select
    End Sub

    ''' <summary>
    ''' Sweeps variable 1 down the rows and variable 2 across the columns, once per architecture,
    ''' writing FILENAME.TXT on file number 3, and puts the PTx values back afterwards. PAError is
    ''' 1 on a failed check or a trapped error, so the caller does not open the report.
    ''' </summary>
    Private Sub Parametric_Analysis(ByRef Temp3 As String)
        Dim z, z2, Num1, Num2 As Short
        Dim InitialValue, inc1, InitialValue2, inc2, TEMP11, ParaAnaVal, TempCheck As Single
        Dim StartVal3() As Single
        On Error GoTo PAError1
        PAError = 0
        'Save Values of System variables that will change during the parametric analysis
        TxSave = New Single() {PEIRP, PTxFreqLow, PTxFreqHigh, PTxElementEIRP, PTxCost, PTxScanAngle}
        ' Load the initial values, increments and numbers of values
        InitialValue = EVAL(Text1(0).Text)
        inc1 = EVAL(Text1(1).Text)
        Num1 = EVAL(Text1(2).Text)
        InitialValue2 = EVAL(Text1(3).Text)
        inc2 = EVAL(Text1(4).Text)
        Num2 = EVAL(Text1(5).Text)

        ' Verify the parameters
        If Combo2.SelectedIndex = 1 Or Combo3.SelectedIndex = 1 Then '(Freq low is selected as one of the independent variables)
            ' Only the last sweep value is compared with the current high frequency.
            If Combo2.SelectedIndex = 1 Then
                TEMP11 = InitialValue + (Num1 - 1) * inc1
            Else
                TEMP11 = InitialValue2 + (Num2 - 1) * inc2
            End If
            If TEMP11 > PTxFreqHigh Then
                PAError = 1
                Msg = "Lowest frequency will become higher than the highest frequency! "
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand)
                Exit Sub
            End If
        End If

        ' Holds one table row, indexed 1 to Num2; element 0 is not used.
        ReDim StartVal3(Num2)
        Temp3 = FILENAME & ".TXT"
        FileOpen(3, Temp3, OpenMode.Output)
        'print file name and date/time of analysis at the top of the output file
        PrintLine(3, FILENAME & " " & DateString & " " & TimeString)
        PrintLine(3, "Transmit Phased Array Parametric Analysis")
        PrintLine(3, " ")
        PrintLine(3, "Required EIRP (dBW)", TAB(22), NSTR(PEIRP, 1), TAB(32), "element EIRP (dBW)", TAB(55), NSTR(PTxElementEIRP, 1))
        PrintLine(3, "Low frequency (GHz)", TAB(22), NSTR(PTxFreqLow, 1), TAB(32), "cost per watt ($)", TAB(55), NSTR(PTxCost, 1))
        PrintLine(3, "High frequency (GHz)", TAB(22), NSTR(PTxFreqHigh, 1), TAB(32), "scan angle (deg)", TAB(55), NSTR(PTxScanAngle, 1))
        PrintLine(3, "Lattice type", TAB(22), LatticeType(TxLattice))
        PrintLine(3, "Lowest frequency spacing is shown for both architectures.")
        PrintLine(3, " ")

        ' TxArrayAnalysis reads IArrayType to choose the architecture, so this loop counter
        ' switches the model: 1 is mechanical, 2 is superdirectivity.
        For IArrayType = 1 To 2
            ' Run once on the unswept values for the spacing this architecture uses.
            TxArrayAnalysis()
            If TxError = 2 Then GoTo PAError2
            If IArrayType = 1 Then
                PrintLine(3, "Element spacing = " & NSTR(TxSpacing, 1) & " wavelengths")
            Else
                PrintLine(3, " ")
                PrintLine(3, "Superdirectivity spacing = " & NSTR(TxSpacing, 1) & " wavelengths")
            End If
            PrintLine(3, Combo1.Items(Combo1.SelectedIndex).ToString)
            Print(3, Combo2.Items(Combo2.SelectedIndex).ToString)
            ' Columns are 11 characters wide for element counts and 9 otherwise, from character 9.
            If Combo1.SelectedIndex = 0 Then
                PrintLine(3, TAB(31), Combo3.Items(Combo3.SelectedIndex).ToString)
            Else
                PrintLine(3, TAB(27), Combo3.Items(Combo3.SelectedIndex).ToString)
            End If
            Print(3, " ", TAB(9))
            For z = 1 To Num2
                TempCheck = InitialValue2 + inc2 * (z - 1)
                If z < Num2 Then
                    If Combo1.SelectedIndex = 0 Then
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
                ' The sweep writes directly into the inputs that TxArrayAnalysis reads.
                SetTxVar(Combo2.SelectedIndex, ParaAnaVal)
                Print(3, NSTR(ParaAnaVal, 6), TAB(9))
                For z = 1 To Num2
                    SetTxVar(Combo3.SelectedIndex, InitialValue2 + inc2 * (z - 1))
                    TxArrayAnalysis()
                    If TxError = 2 Then GoTo PAError2
                    ' Only the result chosen in Combo1 is kept for this cell.
                    Select Case Combo1.SelectedIndex
                        Case 0 : StartVal3(z) = TxNumElements
                        Case 1 : StartVal3(z) = TxTotalCost
                        Case 2 : StartVal3(z) = TxArraySize
                    End Select
                Next
                'Print Column Values; the last column ends the row with PrintLine.
                For z = 1 To Num2 - 1
                    If Combo1.SelectedIndex = 0 Then
                        Print(3, NSTR(StartVal3(z), 4), TAB(9 + 11 * z))
                    Else
                        Print(3, NSTR(StartVal3(z), 6), TAB(9 + 9 * z))
                    End If
                Next
                If Combo1.SelectedIndex = 0 Then
                    PrintLine(3, NSTR(StartVal3(Num2), 4))
                Else
                    PrintLine(3, NSTR(StartVal3(Num2), 6))
                End If
            Next
            'Restore System variable values, for the next architecture and after the sweep
            For z = 0 To 5 : SetTxVar(z, TxSave(z)) : Next
        Next IArrayType 'END FOR
        FileClose(3)
        Exit Sub
PAError1:
        Msg = "An error has been encountered in the calculation." & vbCr & "Check the independent variable values!"
        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
PAError2:
        ' 1 makes the caller skip opening the report.
        PAError = 1
        FileClose(3)
        For z = 0 To 5 : SetTxVar(z, TxSave(z)) : Next
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error GoTo Command1_Click_Error
        Dim TEMP3 As String
        'EXECUTE BUTTON
        If Combo2.SelectedIndex = Combo3.SelectedIndex Then 'IF SELECTED INDEP. VARIABLES ARE THE SAME
            Msg = "Independent variables are the same!"
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If 'SECOND IV SAME
        TEMP3 = ""
        ' Written back, so File > Save keeps the sweep settings.
        ParTxCombo1 = Combo1.SelectedIndex : ParTxCombo2 = Combo2.SelectedIndex : ParTxCombo3 = Combo3.SelectedIndex
        ParTx0 = EVAL(Text1(0).Text) : ParTx1 = EVAL(Text1(1).Text) : ParTx2 = EVAL(Text1(2).Text)
        ParTx3 = EVAL(Text1(3).Text) : ParTx4 = EVAL(Text1(4).Text) : ParTx5 = EVAL(Text1(5).Text)
        Parametric_Analysis(TEMP3)
        If PAError = 1 Then Exit Sub
        ' Waits until the editor closes; style 3 opens it maximized with focus.
        idProg = Shell(WWordPad & " """ & TEMP3 & """", 3, True)
        Exit Sub
Command1_Click_Error:
        Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number)
        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        'CANCEL BUTTON
        Me.Close()
    End Sub
    Private Sub PTxParametric_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'PRESSING ESC CLOSES THE FORM
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub PTxParametric_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim z As Integer
        Dim Names() As String = {"Required EIRP (dBW)", "Lowest frequency (GHz)", "Highest frequency (GHz)", "Element EIRP (dBW)", "Cost per watt ($)", "Scan angle (deg)"}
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
        MERR = "Transmit phased array parametric analysis"
        Me.Text = MERR

        'Load comboboxes
        Combo1.Items.Add("Number of elements")
        Combo1.Items.Add("Total cost ($K)")
        Combo1.Items.Add("Size (ft^2)")
        Combo2.Items.AddRange(Names)
        Combo3.Items.AddRange(Names)
        'If File Open, Load Data
        Combo1.SelectedIndex = ParTxCombo1
        Combo2.SelectedIndex = ParTxCombo2
        Combo3.SelectedIndex = ParTxCombo3
        Text1(0).Text = Str(ParTx0)
        Text1(1).Text = Str(ParTx1)
        Text1(2).Text = Str(ParTx2)
        Text1(3).Text = Str(ParTx3)
        Text1(4).Text = Str(ParTx4)
        Text1(5).Text = Str(ParTx5)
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
        Select Case KeyAscii
            Case Keys.D0 To Keys.D9, Keys.Back
            ' Increments (1, 4) and counts (2, 5) take digits only.
            Case 69, 101, 46, 43, 45 ' E e . + -
                If Index = 1 Or Index = 2 Or Index = 4 Or Index = 5 Then KeyAscii = 0 : Beep()
            Case Else : KeyAscii = 0 : Beep() 'INVALID KEY CHARACTERS REJECTED
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Dim Index As Integer = Text1.GetIndex(eventSender)
        Dim VARX As Single 'Keep temporary value read from the text box
        Dim Variable As Integer
        On Error Resume Next
        ' Only boxes that had a key pressed are checked and reformatted.
        If KeyDone = 1 Then
            If Text1(Index).Text = "" Then Text1(Index).Text = TextInitial
            VARX = EVAL(Text1(Index).Text)
            If Err.Number > 0 Then Beep() : VARX = EVAL(TextInitial)
            ' The variable a start value (box 0 or 3) belongs to.
            Variable = If(Index = 0, Combo2.SelectedIndex, Combo3.SelectedIndex)
            Select Case Index
                Case 1, 4
                    Text1(Index).Text = NSTR(VARX, 4)
                Case 2
                    ' The row count is held to 1 to 200.
                    If VARX < 1 Then VARX = 1
                    If VARX > 200 Then VARX = 200
                    Text1(Index).Text = NSTR(VARX, 4)
                Case 5
                    ' The column count is held to 1 to 6.
                    If VARX < 1 Then VARX = 1
                    If VARX > 6 Then VARX = 6
                    Text1(Index).Text = NSTR(VARX, 4)
                Case Else
                    If Variable = 5 And (VARX < 0 Or VARX > 90) Then 'scan angle
                        Msg = "Value must be zero or greater and 90 degrees or less !"
                        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        VARX = EVAL(TextInitial)
                    ElseIf VARX <= 0 And (Variable = 1 Or Variable = 2 Or Variable = 4) Then
                        ' Frequencies and cost must be positive; the EIRPs (dBW) may be negative.
                        Msg = "Value must be greater than zero!"
                        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        VARX = EVAL(TextInitial)
                    End If
                    Text1(Index).Text = NSTR(VARX, 1)
            End Select
        End If
        Text1(Index).BackColor = TEXTBack
        KeyDone = 0
        FIRSTKEY = 0
    End Sub
End Class
