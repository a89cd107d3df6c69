' A dialog for editing the geometry guideline limits, GEOWARN(1..5), GEOERROR(1..5) and the
' multiplier GEOERROR(6). Load fills eleven boxes from these shared arrays. Each box clears on its
' first keystroke and accepts only numeric characters. When focus leaves, the box falls back to
' its earlier text if it is empty or fails to parse, and also if it is zero in any box but the
' last. OK copies the boxes back into the arrays, then rewrites the user's MININEW file with the
' model file name, the five limit pairs, the multiplier and the text application. FirstKey and
' KeyDone carry state from Enter through KeyPress to Leave of whichever box has focus.
Option Strict Off
Option Explicit On
Partial Friend Class GUIDE
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to 1 once the focused box has been cleared, so later keys append instead of clearing
    ''' again.
    ''' </summary>
    Private FirstKey As Short
    ''' <summary>
    ''' Set to 1 by any keystroke, so Leave validates and reformats only boxes that were typed in.
    ''' </summary>
    Private KeyDone As Short
    ' Warning and error limit of each guideline in pairs (GEOWARN(I), GEOERROR(I) in boxes 2I-2,
    ' 2I-1), then the wire-placement multiplier GEOERROR(6) in box 10.
    Private txtFIELD() As TextBox
    ' --- OK: DIAGNOSTIC uses the limits from now on; the INI keeps them for the next start ---
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim I As Short
        For I = 1 To 5
            GEOWARN(I) = EVAL(txtFIELD(2 * I - 2).Text)
            GEOERROR(I) = EVAL(txtFIELD(2 * I - 1).Text)
        Next I
        GEOERROR(6) = EVAL(txtFIELD(10).Text)
        ' The layout STARTUP reads, as ApplicationChange writes it.
        FileClose(11)
        ' Output mode replaces the whole file, so every line STARTUP expects is written here.
        FileOpen(11, UserDir & MININEW, OpenMode.Output)
        PrintLine(11, FILENAME)
        For I = 1 To 5
            WriteLine(11, GEOWARN(I), GEOERROR(I))
        Next I
        WriteLine(11, GEOERROR(6))
        PrintLine(11, WWordPad)
        FileClose(11)
        Me.Close()
    End Sub
    ' --- Cancel ---
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub
    Private Sub GUIDE_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub GUIDE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9, _txtFIELD_10}
        ControlBox = False
        ' Lets GUIDE_KeyDown see Escape while a text box has focus.
        KeyPreview = True
        Icon = New Icon(MINIICON)
        MERR = "GEOMETRY GUIDELINES"
        Me.Text = MERR
        For Each C As Control In Controls
            C.Font = FS
            C.ForeColor = fnFore
            C.BackColor = fnBack
        Next C
        For I = 0 To 10
            txtFIELD(I).BorderStyle = BorderStyle.FixedSingle
        Next I
        For I = 1 To 5
            txtFIELD(2 * I - 2).Text = NSTR(GEOWARN(I), 1)
            txtFIELD(2 * I - 1).Text = NSTR(GEOERROR(I), 1)
        Next I
        txtFIELD(10).Text = NSTR(GEOERROR(6), 1)
        Command1.Font = FSLarge
        Command1.FlatStyle = FlatStyle.Flat
        Command4.FlatStyle = FlatStyle.Flat
        Command1.BackColor = LightBlue
        Command4.BackColor = LightBlue
        KeyDone = 0
        FirstKey = 0
    End Sub
    ' --- Input enter procedure ---
    Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter, _txtFIELD_2.Enter, _txtFIELD_3.Enter, _txtFIELD_4.Enter, _txtFIELD_5.Enter, _txtFIELD_6.Enter, _txtFIELD_7.Enter, _txtFIELD_8.Enter, _txtFIELD_9.Enter, _txtFIELD_10.Enter
        FirstKey = 0
        eventSender.BackColor = LightGray
    End Sub
    Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_5.KeyPress, _txtFIELD_6.KeyPress, _txtFIELD_7.KeyPress, _txtFIELD_8.KeyPress, _txtFIELD_9.KeyPress, _txtFIELD_10.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The first keystroke clears the field; Leave restores TEXTINITIAL if it stays empty.
        If FirstKey = 0 Then
            TEXTINITIAL = eventSender.Text
            eventSender.Text = ""
            FirstKey = 1
        End If
        Select Case KeyAscii
            ' Digits, E, e, '.' and backspace pass through; with no '+' or '-' allowed, a negative
            ' value cannot be typed.
            Case 48 To 57, 69, 101, 46, 8
            Case Else
                KeyAscii = 0
        End Select
        KeyDone = 1
        ' A rejected key becomes character 0 and is marked handled, so nothing is inserted.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave, _txtFIELD_2.Leave, _txtFIELD_3.Leave, _txtFIELD_4.Leave, _txtFIELD_5.Leave, _txtFIELD_6.Leave, _txtFIELD_7.Leave, _txtFIELD_8.Leave, _txtFIELD_9.Leave, _txtFIELD_10.Leave
        ' A failed EVAL sets Err instead of throwing, which the check below relies on.
        On Error Resume Next
        Dim Index As Short = Array.IndexOf(txtFIELD, eventSender)
        If KeyDone = 1 Then
            ' A rejected first key still emptied the box. For example, typing "x" into a box
            ' holding 2 leaves it empty, and this line puts the 2 back.
            If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
            Dim F As Single = EVAL(txtFIELD(Index).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                F = EVAL(TEXTINITIAL)
            End If
            ' A limit of 0 is no guideline (and WIRE divides by GEOWARN(1)); only the multiplier
            ' may be 0, which turns the wire-placement check off.
            If F = 0 And Index < 10 Then
                Msg = "Value must be greater than zero!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                F = EVAL(TEXTINITIAL)
            End If
            ' The value is always written back through NSTR, so the box shows the same format Load
            ' gives it.
            txtFIELD(Index).Text = NSTR(F, 1)
        End If
        ' Undoes the highlight Enter set and resets both flags for the next box.
        txtFIELD(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
