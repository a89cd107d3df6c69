Option Strict Off
Option Explicit On
''' <summary>
''' Form that sizes a transmit phased array for a required EIRP: element count, cost and size for
''' both architectures, by TxArrayAnalysis.
''' </summary>
Friend Class TxPhasedArray
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays 0 until the first key after entering a box; Enter and Leave both reset it.
    ''' </summary>
    Dim FIRSTKEY As Short
    ''' <summary>
    ''' Set by any KeyPress so that Text1_Leave validates only edited boxes.
    ''' </summary>
    Dim KeyDone As Short

    ''' <summary>
    ''' Copies the six boxes and the lattice into the PTx globals that TxArrayAnalysis reads, writes
    ''' FILENAME.TXT, and opens it in WWordPad only if both analysis passes succeeded.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error GoTo Command1_Click_Error
        Dim TEMP3 As String
        'EXECUTE BUTTON: the values go back to the globals, so File > Save keeps them
        PEIRP = EVAL(Text1(0).Text) : PTxFreqLow = EVAL(Text1(1).Text) : PTxFreqHigh = EVAL(Text1(2).Text)
        PTxElementEIRP = EVAL(Text1(3).Text) : PTxCost = EVAL(Text1(4).Text) : PTxScanAngle = EVAL(Text1(5).Text)
        TxLattice = Combo1.SelectedIndex
        TEMP3 = FILENAME & ".TXT"
        FileOpen(3, TEMP3, OpenMode.Output)
        PrintLine(3, FILENAME & " " & DateString & " " & TimeString)
        PrintLine(3, "Transmit Phased Array")
        PrintLine(3, " ")
        ' The inputs print in two columns, with labels at tab 1 and 32 and their values at tab 22
        ' and 55.
        PrintLine(3, "Required EIRP (dBW)", TAB(22), NSTR(PEIRP, 1), TAB(32), "cost per watt ($)", TAB(55), NSTR(PTxCost, 1))
        PrintLine(3, "Low frequency (GHz)", TAB(22), NSTR(PTxFreqLow, 1), TAB(32), "scan angle (deg)", TAB(55), NSTR(PTxScanAngle, 1))
        PrintLine(3, "High frequency (GHz)", TAB(22), NSTR(PTxFreqHigh, 1), TAB(32), "lattice type", TAB(55), LatticeType(TxLattice))
        PrintLine(3, "Element EIRP (dBW)", TAB(22), NSTR(PTxElementEIRP, 1))
        PrintLine(3, " ")
        PrintLine(3, "Architecture", TAB(20), "Elements", TAB(32), "Total cost ($K)", TAB(50), "Size (ft^2)", TAB(64), "Spacing (wavelengths)")
        ' TxArrayAnalysis reads IArrayType: 1 is mechanical, 2 superdirectivity.
        For IArrayType = 1 To 2
            ' TxArrayAnalysis clears TxError when it starts and sets it to 2 after showing its own
            ' message, so no second message box is needed here.
            TxArrayAnalysis()
            ' On failure the rows already written stay in the file; the footer is still printed
            ' and the file is closed, but the viewer is skipped below.
            If TxError = 2 Then Exit For
            ' Unlike the receive form, the spacing here comes already scaled from TxArrayAnalysis,
            ' so both rows print TxSpacing as it stands.
            PrintLine(3, If(IArrayType = 1, "Mechanical", "Superdirectivity"), TAB(20), NSTR(TxNumElements, 4), TAB(32), NSTR(TxTotalCost, 1), TAB(50), NSTR(TxArraySize, 1), TAB(64), NSTR(TxSpacing, 1))
        Next
        PrintLine(3, "Spacing is in wavelengths at the lowest frequency.")
        FileClose(3)
        If TxError = 2 Then Exit Sub
        ' Window style 3 is maximized with focus; the wait flag holds this handler until the
        ' viewer exits.
        idProg = Shell(WWordPad & " """ & TEMP3 & """", 3, True)
        Exit Sub
Command1_Click_Error:
        FileClose(3)
        Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number)
        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        'CANCEL BUTTON
        Me.Close()
    End Sub
    Private Sub TxPhasedArray_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'PRESSING ESC CLOSES THE FORM
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' This form has six boxes and seven labels (six plus the lattice), one fewer of each than the
    ''' receive form, which also has a temperature box.
    ''' </summary>
    Private Sub TxPhasedArray_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim z As Integer
        Me.Font = FS
        For z = 0 To 6
            Label1(z).Font = FS
        Next
        For z = 0 To 5
            Text1(z).Font = FS
            Text1(z).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Next
        Combo1.Font = FS
        Combo1.BackColor = LightBlue
        Command1.Font = FSLarge
        Command4.Font = FS
        Command1.BackColor = LightBlue
        Command4.BackColor = LightBlue
        MERR = "Transmit phased array"
        Me.Text = MERR
        ' Items are added before SelectedIndex is set; TxLattice must therefore be 0 or 1.
        Combo1.Items.Add(LatticeType(0))
        Combo1.Items.Add(LatticeType(1))
        Combo1.SelectedIndex = TxLattice
        Text1(0).Text = NSTR(PEIRP, 1)
        Text1(1).Text = NSTR(PTxFreqLow, 1)
        Text1(2).Text = NSTR(PTxFreqHigh, 1)
        Text1(3).Text = NSTR(PTxElementEIRP, 1)
        Text1(4).Text = NSTR(PTxCost, 1)
        Text1(5).Text = NSTR(PTxScanAngle, 1)
        ' Lets the form see Esc before the focused control does.
        Me.KeyPreview = True
        Me.Icon = New System.Drawing.Icon(MINIICON)
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        Dim Index As Integer = Text1.GetIndex(eventSender)
        FIRSTKEY = 0
        Text1(Index).BackColor = LightGray
    End Sub
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Dim Index As Integer = Text1.GetIndex(eventSender)
        ' The first key replaces the old text, kept in TextInitial for Leave to fall back to.
        If FIRSTKEY = 0 Then
            TextInitial = Text1(Index).Text
            Text1(Index).Text = ""
            FIRSTKEY = 1
        End If
        Select Case KeyAscii
            Case Keys.D0 To Keys.D9, Keys.Back
            ' Every box here accepts the exponent letters, the point and both signs, so any field
            ' may be typed in scientific notation or negative.
            Case 69, 101, 46, 43, 45 ' E e . + -
            Case Else : KeyAscii = 0 : Beep() 'INVALID KEY CHARACTERS REJECTED
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    ''' <summary>
    ''' Box 5 must be 0 to 90 degrees and boxes 1, 2 and 4 above zero; boxes 0 and 3 take any value
    ''' EVAL accepts.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Dim Index As Integer = Text1.GetIndex(eventSender)
        Dim VARX As Single
        On Error Resume Next
        If KeyDone = 1 Then
            If Text1(Index).Text = "" Then Text1(Index).Text = TextInitial
            VARX = EVAL(Text1(Index).Text)
            If Err.Number > 0 Then Beep() : VARX = EVAL(TextInitial)
            If Index = 5 And (VARX < 0 Or VARX > 90) Then
                Msg = "Value must be zero or greater and 90 degrees or less !"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                VARX = EVAL(TextInitial)
            ElseIf VARX <= 0 And (Index = 1 Or Index = 2 Or Index = 4) Then
                ' Frequencies and cost must be positive; the EIRPs (dBW) may be negative.
                Msg = "Value must be greater than zero!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                VARX = EVAL(TextInitial)
            End If
            ' Every edited value goes back through NSTR, including one restored from TextInitial.
            Text1(Index).Text = NSTR(VARX, 1)
        End If
        Text1(Index).BackColor = TEXTBack
        KeyDone = 0
        ' Clearing FIRSTKEY here as well as in Enter means the next visit to any box starts by
        ' replacing its text.
        FIRSTKEY = 0
    End Sub
End Class
