' Takes the element and array inputs from seven text boxes and a lattice combo, works out element
' gain, element EIRP and array EIRP in dB, and writes them with the spacing and array size to
' FILENAME.TXT on file number 3. It then opens that report in WordPad and waits for it to close.
' Load fills the boxes from the EIRP globals, and Execute writes them back before computing,
' setting PTxElementEIRP as it goes. Enter, KeyPress and Leave share FIRSTKEY, KeyDone and
' TextInitial: the first typed key clears the box, keys are filtered, and on leaving the box the
' value is checked and falls back to the earlier text if bad.
Option Strict Off
Option Explicit On
''' <summary>
''' Form that computes a transmit phased array's EIRP from its element data, and the element EIRP
''' (PTxElementEIRP) that TxPhasedArray and PTxParametric take.
''' </summary>
Friend Class TxEIRP
    Inherits System.Windows.Forms.Form
    Dim FIRSTKEY As Short
    Dim KeyDone As Short

    ''' <summary>
    ''' Every output comes from the boxes' current text; any trapped error jumps to the handler
    ''' before the editor is opened.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error GoTo Command1_Click_Error
        Dim TEMP3 As String
        Dim CDR, GainElement, x, Cell As Single
        'EXECUTE BUTTON: the values go back to the globals, so File > Save keeps them
        EIRPFreq = EVAL(Text1(0).Text) : EIRPNumElements = EVAL(Text1(1).Text) : EIRPDirectivity = EVAL(Text1(2).Text)
        EIRPEfficiency = EVAL(Text1(3).Text) : EIRPMismatch = EVAL(Text1(4).Text) : EIRPPowerElement = EVAL(Text1(5).Text)
        EIRPScanAngle = EVAL(Text1(6).Text) : EIRPLattice = Combo1.SelectedIndex
        ' Degrees to radians, pi/180 taken from 4*atan(1).
        CDR = 4 * Math.Atan(1) / 180
        ' Directivity less the efficiency and mismatch losses: 5 - 0.2228 - 1.25 = 3.5272 dB by default.
        GainElement = EIRPDirectivity + 10 * Math.Log10(EIRPEfficiency / 100) - EIRPMismatch
        ' 5 W (6.9897 dBW) into that gain is the default 10.5169 dBW.
        PTxElementEIRP = 10 * Math.Log10(EIRPPowerElement) + GainElement
        ' N elements give N times the power and N times the gain; the aperture projects as cos(scan).
        EIRPdBW = 10 * Math.Log10(EIRPNumElements * EIRPPowerElement) + 10 * Math.Log10(EIRPNumElements) + GainElement + 10 * Math.Log10(Math.Cos(EIRPScanAngle * CDR))
        ' Grating-lobe spacing in wavelengths, and the cell area (m^2) as RxArrayAnalysis sizes it.
        x = 1 / (1 + Math.Sin(EIRPScanAngle * CDR))
        ' At a 30 deg scan x = 1/1.5 = 0.6667, and at 10 GHz the side is 0.6667 * 0.02998 =
        ' 0.01999 m, so the square cell is 0.0003994 m^2.
        Cell = (x * 0.2997925 / EIRPFreq) ^ 2
        ' The same cell in the hexagonal lattice is 0.866 * 0.0003994 = 0.0003459 m^2.
        If EIRPLattice = 1 Then Cell = Math.Sqrt(3) * Cell / 2 'HEXAGONAL
        TEMP3 = FILENAME & ".TXT"
        FileOpen(3, TEMP3, OpenMode.Output)
        PrintLine(3, FILENAME & " " & DateString & " " & TimeString)
        PrintLine(3, "Transmit Phased Array EIRP")
        PrintLine(3, " ")
        PrintLine(3, "Frequency (GHz)", TAB(32), NSTR(EIRPFreq, 1))
        PrintLine(3, "Number of elements", TAB(32), NSTR(EIRPNumElements, 4))
        PrintLine(3, "Element directivity (dB)", TAB(32), NSTR(EIRPDirectivity, 1))
        PrintLine(3, "Element efficiency (%)", TAB(32), NSTR(EIRPEfficiency, 1))
        PrintLine(3, "Mismatch loss (dB)", TAB(32), NSTR(EIRPMismatch, 1))
        PrintLine(3, "Power per element (W)", TAB(32), NSTR(EIRPPowerElement, 1))
        PrintLine(3, "Scan angle (deg)", TAB(32), NSTR(EIRPScanAngle, 1))
        PrintLine(3, "Lattice type", TAB(32), LatticeType(EIRPLattice))
        PrintLine(3, " ")
        PrintLine(3, "Element gain (dB)", TAB(32), NSTR(GainElement, 1))
        PrintLine(3, "Element EIRP (dBW)", TAB(32), NSTR(PTxElementEIRP, 1))
        ' With 100 elements of 5 W, a 3.5272 dB element gain and broadside scan, array EIRP is
        ' 26.9897 + 20 + 3.5272 = 50.5169 dBW; at 60 deg the cos term takes 3.0103 dB off.
        PrintLine(3, "Array EIRP (dBW)", TAB(32), NSTR(EIRPdBW, 1))
        PrintLine(3, "Element spacing (wavelengths)", TAB(32), NSTR(x, 1))
        ' Cell area times count, converted from m^2 by 0.3048^2: 100 square cells of 0.0003994 m^2
        ' give 0.43 ft^2.
        PrintLine(3, "Array size (ft^2)", TAB(32), NSTR(EIRPNumElements * Cell / 0.3048 / 0.3048, 1))
        FileClose(3)
        ' True makes Shell wait until the editor closes, so this handler does not return until
        ' then.
        idProg = Shell(WWordPad & " """ & TEMP3 & """", 3, True)
        Exit Sub
' Closes file 3 so that a failure while writing the report does not leave it open for the next
' Execute.
Command1_Click_Error:
        FileClose(3)
        Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number)
        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        'CANCEL BUTTON
        Me.Close()
    End Sub
    Private Sub TxEIRP_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'PRESSING ESC CLOSES THE FORM
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub TxEIRP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim z As Integer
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
        MERR = "Transmit phased array EIRP"
        Me.Text = MERR
        Combo1.Items.Add(LatticeType(0))
        Combo1.Items.Add(LatticeType(1))
        ' Items are added first because SelectedIndex can only point at an existing entry; an
        ' EIRPLattice outside 0 to 1 raises an error here.
        Combo1.SelectedIndex = EIRPLattice
        Text1(0).Text = NSTR(EIRPFreq, 1)
        Text1(1).Text = NSTR(EIRPNumElements, 4)
        Text1(2).Text = NSTR(EIRPDirectivity, 1)
        Text1(3).Text = NSTR(EIRPEfficiency, 1)
        Text1(4).Text = NSTR(EIRPMismatch, 1)
        Text1(5).Text = NSTR(EIRPPowerElement, 1)
        Text1(6).Text = NSTR(EIRPScanAngle, 1)
        Me.KeyPreview = True
        Me.Icon = New System.Drawing.Icon(MINIICON)
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        Dim Index As Integer = Text1.GetIndex(eventSender)
        ' Resetting FIRSTKEY lets the first key of each visit replace the box's text.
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
            ' Signs and exponents pass even in boxes that must be positive; Leave rejects such
            ' values.
            Case 69, 101, 46, 43, 45 ' E e . + - except in the number of elements
                If Index = 1 Then KeyAscii = 0 : Beep()
            Case Else : KeyAscii = 0 : Beep() 'INVALID KEY CHARACTERS REJECTED
        End Select
        ' Marks that something was typed, so Leave checks only edited boxes.
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A rejected key becomes Chr(0) and is marked handled, so it never reaches the box.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Dim Index As Integer = Text1.GetIndex(eventSender)
        Dim VARX As Single
        On Error Resume Next
        ' A box that was only tabbed through keeps its text and just gets its colour back.
        If KeyDone = 1 Then
            If Text1(Index).Text = "" Then Text1(Index).Text = TextInitial
            VARX = EVAL(Text1(Index).Text)
            ' Under Resume Next a bad entry falls through to here, and the text from before the
            ' first key is parsed instead.
            If Err.Number > 0 Then Beep() : VARX = EVAL(TextInitial)
            If Index = 6 And (VARX < 0 Or VARX > 90) Then
                Msg = "Value must be zero or greater and 90 degrees or less !"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                VARX = EVAL(TextInitial)
            ElseIf VARX <= 0 And (Index = 0 Or Index = 1 Or Index = 3 Or Index = 5) Then
                ' Frequency, count, efficiency and power must be positive; the dB values may not be.
                Msg = "Value must be greater than zero!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                VARX = EVAL(TextInitial)
            End If
            ' The element count uses NSTR's style 4, as Load does, and every other box uses style
            ' 1.
            Text1(Index).Text = NSTR(VARX, If(Index = 1, 4, 1))
        End If
        Text1(Index).BackColor = TEXTBack
        KeyDone = 0
        FIRSTKEY = 0
    End Sub
End Class
