Option Strict Off
Option Explicit On
''' <summary>
''' Form that computes a receive phased array's G/T from its elements, and the element gain and
''' system temperature (PRxElementGain, PRxTemp) that the receive array forms take.
''' </summary>
Friend Class RxGT
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' FIRSTKEY is 0 until the first key typed after a box is entered, so KeyPress clears that box
    ''' only once.
    ''' </summary>
    Dim FIRSTKEY As Short
    ''' <summary>
    ''' KeyDone is set by any key press, so Leave checks and reformats only a box that was typed
    ''' into.
    ''' </summary>
    Dim KeyDone As Short

    ''' <summary>
    ''' Reads the nine boxes into the GT values, which Load shows again next time, and sets
    ''' PRxElementGain and PRxTemp for the receive array forms. It then writes FILENAME.TXT and
    ''' opens it in WordPad.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim TEMP3 As String, Eta As Single, GT As Single, Spacing As Single, Cell As Single, z As Short
        On Error GoTo Command1_Click_Error
        TEMP3 = FILENAME & ".TXT"
        GTFreq = EVAL(Text1(0).Text) : GTNumElements = EVAL(Text1(1).Text) : GTDirectivity = EVAL(Text1(2).Text)
        GTEfficiency = EVAL(Text1(3).Text) : GTMismatch = EVAL(Text1(4).Text) : GTSkyTemp = EVAL(Text1(5).Text)
        GTRxNF = EVAL(Text1(6).Text) : GTAntennaTemp = EVAL(Text1(7).Text) : GTScanAngle = EVAL(Text1(8).Text)
        GTLattice = Combo1.SelectedIndex
        ' Efficiency is entered in percent: 95 becomes 0.95, which is the 0.223 dB loss used
        ' below.
        Eta = GTEfficiency / 100
        ' Directivity less the efficiency and mismatch losses: 5 - 0.223 - 1.25 = 3.527 dB.
        PRxElementGain = GTDirectivity + 10 * Math.Log10(Eta) - GTMismatch
        ' Sky and antenna noise weighted by the efficiency, through the mismatch loss, plus the
        ' receiver's 290 * (F - 1): 217.5 + 715.5 = 933.0 K with the defaults.
        PRxTemp = (Eta * GTSkyTemp + (1 - Eta) * GTAntennaTemp) * 10 ^ (-GTMismatch / 10) + 290 * (10 ^ (GTRxNF / 10) - 1)
        ' G/T in dB/K is the element count in dB plus element gain plus the scan loss 10·log10(cos
        ' θ), minus system temperature in dB. With 1000 elements (30 dB), 3.527 dB, 0 degrees and
        ' 933 K (29.70 dB), this is 3.83 dB/K.
        GT = 10 * Math.Log10(GTNumElements) + PRxElementGain + 10 * Math.Log10(Math.Cos(GTScanAngle * CDR)) - 10 * Math.Log10(PRxTemp)
        ' Spacing and cell area as RxArrayAnalysis sizes them, in metres at GTFreq.
        Spacing = 0.2997925 / GTFreq / (1 + Math.Sin(GTScanAngle * CDR))
        ' Square of the spacing, in square metres per element.
        Cell = Spacing * Spacing
        ' Index 1 is hexagonal, whose cell is √3/2 of the square cell, as in RxArrayAnalysis.
        If GTLattice = 1 Then Cell = Math.Sqrt(3) * Cell / 2
        ' File number 3 stays open until the end; the handler closes it for errors other than 53.
        FileOpen(3, TEMP3, OpenMode.Output)
        PrintLine(3, FILENAME & " " & DateString & " " & TimeString)
        PrintLine(3, MERR)
        PrintLine(3, " ")
        ' Echoes the nine inputs with their labels as row names, passing each value through EVAL
        ' and NSTR again.
        For z = 0 To 8
            PrintLine(3, Label1(z).Text, TAB(32), NSTR(EVAL(Text1(z).Text), 1))
        Next
        PrintLine(3, Label1(9).Text, TAB(32), LatticeType(GTLattice))
        PrintLine(3, " ")
        PrintLine(3, "Element gain (dB)", TAB(32), NSTR(PRxElementGain, 1))
        PrintLine(3, "System temperature (K)", TAB(32), NSTR(PRxTemp, 1))
        PrintLine(3, "Array G/T (dB/K)", TAB(32), NSTR(GT, 1))
        PrintLine(3, "Element spacing (m)", TAB(32), NSTR(Spacing, 1))
        ' Element count times cell area, divided twice by 0.3048 to turn square metres into square
        ' feet (1 m² is about 10.76 ft²).
        PrintLine(3, "Array size (ft^2)", TAB(32), NSTR(GTNumElements * Cell / 0.3048 / 0.3048, 1))
        FileClose(3)
        ' The True argument makes this wait until the editor closes.
        idProg = Shell(WWordPad & " """ & TEMP3 & """", AppWinStyle.MaximizedFocus, True)
        Exit Sub
Command1_Click_Error:
        ' Error 53 is file not found, so the message also names the report path.
        If Err.Number = 53 Then
            Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number) & vbCr & TEMP3
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        Else
            Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number)
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            FileClose(3)
        End If
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        'CANCEL BUTTON
        Me.Close()
    End Sub
    Private Sub RxGT_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'PRESSING ESC CLOSES THE FORM
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the boxes and the lattice choice from the GT values, so the last inputs used by
    ''' Execute return.
    ''' </summary>
    Private Sub RxGT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim z As Short
        Me.Font = FS
        For z = 0 To 9
            Label1(z).Font = FS
        Next
        For z = 0 To 8
            Text1(z).Font = FS
            Text1(z).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Next
        Combo1.Font = FS
        Combo1.BackColor = LightBlue
        Command1.Font = FSLarge
        Command4.Font = FS
        Command1.BackColor = LightBlue
        Command4.BackColor = LightBlue
        MERR = "Receive phased array G/T"
        Me.Text = MERR
        Text1(0).Text = NSTR(GTFreq, 1)
        Text1(1).Text = NSTR(GTNumElements, 4)
        Text1(2).Text = NSTR(GTDirectivity, 1)
        Text1(3).Text = NSTR(GTEfficiency, 1)
        Text1(4).Text = NSTR(GTMismatch, 1)
        Text1(5).Text = NSTR(GTSkyTemp, 1)
        Text1(6).Text = NSTR(GTRxNF, 1)
        Text1(7).Text = NSTR(GTAntennaTemp, 1)
        Text1(8).Text = NSTR(GTScanAngle, 1)
        Combo1.Items.Add(LatticeType(0))
        Combo1.Items.Add(LatticeType(1))
        ' The lattice list holds LatticeType 0 and 1, so GTLattice must be 0 or 1 here.
        Combo1.SelectedIndex = GTLattice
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
        ' The first key replaces the text; the old text stays in TextInitial for Leave.
        If FIRSTKEY = 0 Then
            TextInitial = Text1(Index).Text
            Text1(Index).Text = ""
            FIRSTKEY = 1
        End If
        Select Case KeyAscii
            ' Digits and backspace pass unchanged.
            Case Keys.D0 To Keys.D9, Keys.Back
            Case 46, 69, 101 ' Accept ".", E & e, except in the element count
                If Index = 1 Then KeyAscii = 0 : Beep()
            Case 43, 45 ' Accept "+" and "-" in the values in dB
                ' Only the dB boxes (directivity, mismatch, noise figure) take a sign.
                If Index <> 2 And Index <> 4 And Index <> 6 Then KeyAscii = 0 : Beep()
            Case Else : KeyAscii = 0 : Beep() 'INVALID KEY CHARACTERS REJECTED
        End Select
        KeyDone = 1
        ' A rejected key becomes Chr(0) and is marked handled, so it never reaches the box.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Dim Index As Integer = Text1.GetIndex(eventSender)
        Dim VARX As Single
        On Error Resume Next
        ' A box only tabbed through keeps its text as it is.
        If KeyDone = 1 Then
            If Text1(Index).Text = "" Then Text1(Index).Text = TextInitial
            VARX = EVAL(Text1(Index).Text)
            ' On Error Resume Next lets a failed EVAL fall through to here, where the text from
            ' before editing is used instead.
            If Err.Number > 0 Then Beep() : VARX = EVAL(TextInitial)
            Select Case Index
                ' Values in dB may be zero or negative, so they get no range check.
                Case 2, 4, 6 ' directivity, mismatch loss and noise figure in dB
                Case 8
                    If VARX < 0 Or VARX > 90 Then
                        Msg = "Value must be zero or greater and 90 degrees or less !"
                        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        VARX = EVAL(TextInitial)
                    End If
                Case Else
                    ' Frequency, element count, efficiency and the temperatures must be positive.
                    If VARX <= 0 Then
                        Msg = "Value must be greater than zero!"
                        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        VARX = EVAL(TextInitial)
                    End If
            End Select
            ' The element count is formatted with NSTR(…, 4), and every other box with NSTR(…, 1).
            If Index = 1 Then Text1(Index).Text = NSTR(VARX, 4) Else Text1(Index).Text = NSTR(VARX, 1)
        End If
        Text1(Index).BackColor = TEXTBack
        ' Cleared so that the next box left without typing is not reworked.
        KeyDone = 0
    End Sub
End Class
