Option Strict Off
Option Explicit On
''' <summary>
''' Form that sizes a receive phased array for a required G/T: element count, cost and size for
''' both architectures, by RxArrayAnalysis.
''' </summary>
Friend Class RxPhasedArray
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays 0 from Text1_Enter until the first key in that visit, so only that first key clears
    ''' the box.
    ''' </summary>
    Dim FIRSTKEY As Short
    ''' <summary>
    ''' Set to 1 by any KeyPress, even a rejected one, so Text1_Leave checks and reformats only
    ''' boxes that were typed in; Leave clears it.
    ''' </summary>
    Dim KeyDone As Short
    ''' <summary>
    ''' Cleared before each RxArrayAnalysis call; a value of 2 after the call makes Command1_Click
    ''' close the report and return without opening it.
    ''' </summary>
    Dim PAError As Short

    ''' <summary>
    ''' Copies the seven boxes and the lattice choice into the PRx globals, writes FILENAME.TXT with
    ''' the inputs and one row per architecture, then opens the file in WWordPad. Shell's wait flag
    ''' is True, so the handler returns only when that program exits.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim TEMP3 As String, x As Single, z As Short
        On Error GoTo Command1_Click_Error
        TEMP3 = FILENAME & ".TXT"
        ' The boxes are read in the same order in which Load filled them, so box 6 is the
        ' temperature and box 5 the scan angle.
        PRxGT = EVAL(Text1(0).Text) : PRxFreqLow = EVAL(Text1(1).Text) : PRxFreqHigh = EVAL(Text1(2).Text)
        PRxElementGain = EVAL(Text1(3).Text) : PRxCostElement = EVAL(Text1(4).Text) : PRxScanAngle = EVAL(Text1(5).Text)
        PRxTemp = EVAL(Text1(6).Text) : PRxLattice = Combo1.SelectedIndex
        FileOpen(3, TEMP3, OpenMode.Output)
        PrintLine(3, FILENAME & " " & DateString & " " & TimeString)
        PrintLine(3, MERR)
        PrintLine(3, " ")
        ' Labels 0 to 6 pair with boxes 0 to 6; label 7 belongs to the lattice combo, printed on
        ' its own below.
        For z = 0 To 6
            PrintLine(3, Label1(z).Text, TAB(32), NSTR(EVAL(Text1(z).Text), 1))
        Next
        PrintLine(3, Label1(7).Text, TAB(32), LatticeType(PRxLattice))
        PrintLine(3, " ")
        PrintLine(3, "Architecture", TAB(20), "Elements", TAB(32), "Cost ($K)", TAB(44), "Size (ft^2)", TAB(58), "Spacing (wavelengths)")
        ' Spacing in wavelengths at the lowest frequency; superdirectivity scales it by fLow/fHigh.
        x = 1 / (1 + Math.Sin(PRxScanAngle * CDR))
        ' RxArrayAnalysis reads IArrayType: 1 is mechanical, 2 is superdirectivity.
        For IArrayType = 1 To 2
            ' Reset on each pass, so a stale 2 from the mechanical pass cannot end the
            ' superdirectivity pass.
            PAError = 0
            RxArrayAnalysis(PAError)
            ' Channel 3 is closed here because the error handler below is not reached on this
            ' path.
            If PAError = 2 Then
                FileClose(3)
                Exit Sub
            End If
            ' x is scaled only in the second pass, after the first row was printed. The mechanical
            ' row therefore shows the unscaled value, while the second row shows it times
            ' fLow/fHigh, e.g. 1 × 2/18 = 0.111 for a 2–18 GHz band.
            If IArrayType = 2 Then x = x * (PRxFreqLow / PRxFreqHigh)
            PrintLine(3, Choose(IArrayType, "Mechanical", "Superdirectivity"), TAB(20), NSTR(NumElements, 4), TAB(32), NSTR(TotalCost, 1), TAB(44), NSTR(ArraySize, 1), TAB(58), NSTR(x, 1))
        Next IArrayType
        FileClose(3)
        ' The report is passed in quotes so that a path containing spaces stays one argument.
        idProg = Shell(WWordPad & " """ & TEMP3 & """", AppWinStyle.MaximizedFocus, True)
        Exit Sub
Command1_Click_Error:
        ' Error 53 is the runtime's file-not-found; its message also shows the report path.
        If Err.Number = 53 Then
            Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number) & vbCr & TEMP3
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        Else
            Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number)
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            ' This branch also releases channel 3 so that the next click can open the file for
            ' output again.
            FileClose(3)
        End If
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        'CANCEL BUTTON
        Me.Close()
    End Sub
    Private Sub RxPhasedArray_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'PRESSING ESC CLOSES THE FORM
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Each open copies the current globals into the controls, so values from the last Execute or a
    ''' loaded project reappear.
    ''' </summary>
    Private Sub RxPhasedArray_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim z As Short
        Me.Font = FS
        For z = 0 To 7
            Label1(z).Font = FS
        Next
        For z = 0 To 6
            Text1(z).Font = FS
            Text1(z).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Next
        Combo1.Font = FS
        Combo1.BackColor = LightBlue
        Command1.Font = FSLarge
        Command4.Font = FS
        Command1.BackColor = LightBlue
        Command4.BackColor = LightBlue
        MERR = "Receive phased array"
        Me.Text = MERR
        Text1(0).Text = NSTR(PRxGT, 1)
        Text1(1).Text = NSTR(PRxFreqLow, 1)
        Text1(2).Text = NSTR(PRxFreqHigh, 1)
        Text1(3).Text = NSTR(PRxElementGain, 1)
        Text1(4).Text = NSTR(PRxCostElement, 1)
        Text1(5).Text = NSTR(PRxScanAngle, 1)
        Text1(6).Text = NSTR(PRxTemp, 1)
        ' Only two lattice items exist, so PRxLattice must be 0 or 1 when SelectedIndex is set
        ' just below.
        Combo1.Items.Add(LatticeType(0))
        Combo1.Items.Add(LatticeType(1))
        Combo1.SelectedIndex = PRxLattice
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
    ''' <summary>
    ''' A KeyAscii of 0 marks a rejected key: it becomes a null character and Handled keeps it out
    ''' of the box.
    ''' </summary>
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Dim Index As Integer = Text1.GetIndex(eventSender)
        ' The first key replaces the text; the old text stays in TextInitial for Leave.
        If FIRSTKEY = 0 Then
            TextInitial = Text1(Index).Text
            Text1(Index).Text = ""
            FIRSTKEY = 1
        End If
        Select Case KeyAscii
            ' Keys.D0 to Keys.D9 are 48 to 57, the same codes as the characters 0 to 9, and
            ' Keys.Back is 8, the backspace character.
            Case Keys.D0 To Keys.D9, Keys.Back, 46, 69, 101 ' digits, backspace, ".", E & e
            Case 43, 45 ' Accept "+" and "-" in G/T and element gain, which may be negative
                ' Only box 0 (G/T) and box 3 (element gain) take a sign; in any other box, + or -
                ' beeps and is dropped.
                If Index <> 0 And Index <> 3 Then KeyAscii = 0 : Beep()
            Case Else : KeyAscii = 0 : Beep() 'INVALID KEY CHARACTERS REJECTED
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    ''' <summary>
    ''' Resume Next lets a failing EVAL set Err so the check below can fall back instead of leaving
    ''' the handler.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Dim Index As Integer = Text1.GetIndex(eventSender)
        Dim VARX As Single
        On Error Resume Next
        If KeyDone = 1 Then
            ' If every typed key was rejected the box is empty, and it gets its old text back.
            If Text1(Index).Text = "" Then Text1(Index).Text = TextInitial
            VARX = EVAL(Text1(Index).Text)
            If Err.Number > 0 Then Beep() : VARX = EVAL(TextInitial)
            Select Case Index
                Case 0, 3 ' G/T and element gain may be negative
                ' The scan angle must lie from 0 to 90 inclusive: 90 passes, while 90.5 or -1
                ' shows the message and restores the old value.
                Case 5
                    If VARX < 0 Or VARX > 90 Then
                        Msg = "Value must be zero or greater and 90 degrees or less !"
                        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        VARX = EVAL(TextInitial)
                    End If
                ' Boxes 1, 2, 4 and 6 (both frequencies, the element cost and the temperature)
                ' must be above zero; typing 0 restores the old value.
                Case Else
                    If VARX <= 0 Then
                        Msg = "Value must be greater than zero!"
                        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        VARX = EVAL(TextInitial)
                    End If
            End Select
            ' Rewrites even a valid entry through NSTR, so the box always shows the formatted
            ' number.
            Text1(Index).Text = NSTR(VARX, 1)
        End If
        Text1(Index).BackColor = TEXTBack
        KeyDone = 0
    End Sub
End Class
