Option Strict Off
Option Explicit On
Partial Friend Class PWAVE
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays 0 until the first keystroke after a field gets focus. It makes KeyPress clear the
    ''' field and save its text only once.
    ''' </summary>
    Private FirstKey As Short
    ''' <summary>
    ''' Set by any keystroke. Leave checks and reformats a field only when it is 1.
    ''' </summary>
    Private KeyDone As Short
    ''' <summary>
    ''' The eight input fields in order: zenith, its increment, its count, azimuth, its increment,
    ''' its count, PETA, and the field magnitude.
    ''' </summary>
    Private txtFIELD() As TextBox
    ' --- OK: the incident plane wave replaces the sources (PLMAG <> 0 marks it) ---
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Each value is taken straight from the field's text through EVAL. Edited fields have
        ' already passed Leave's checks and formatting.
        PZENITH = EVAL(txtFIELD(0).Text)
        PZINCR = EVAL(txtFIELD(1).Text)
        PZNUM = EVAL(txtFIELD(2).Text)
        PAZIMUTH = EVAL(txtFIELD(3).Text)
        PAINCR = EVAL(txtFIELD(4).Text)
        PANUM = EVAL(txtFIELD(5).Text)
        PETA = EVAL(txtFIELD(6).Text)
        PWMAG = EVAL(txtFIELD(7).Text)
        ' PLMAG is set only on OK; Cancel and Escape leave it and every other value as they were.
        PLMAG = 1
        Me.Close()
    End Sub
    ' --- Cancel ---
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub
    Private Sub PWAVE_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub PWAVE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim N As Short
        ' The labels are held only long enough to style them with the fields.
        Dim Label1() As Label = {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7}
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7}
        ControlBox = False
        ' KeyPreview routes Escape to PWAVE_KeyDown, the only close path besides the buttons once
        ' ControlBox is off.
        KeyPreview = True
        Icon = New Icon(MINIICON)
        MERR = "PLANE WAVE SOURCE"
        Me.Text = MERR
        For N = 0 To 7
            Label1(N).Font = FS
            Label1(N).ForeColor = fnFore
            Label1(N).BackColor = fnBack
            txtFIELD(N).Font = FS
            txtFIELD(N).ForeColor = fnFore
            txtFIELD(N).BackColor = fnBack
            txtFIELD(N).BorderStyle = BorderStyle.FixedSingle
        Next N
        Command1.Font = FSLarge
        Command4.Font = FS
        Command1.BackColor = LightBlue
        Command4.BackColor = LightBlue
        ' Each field shows the stored global, formatted through NSTR with the same format code
        ' that Leave applies to that field.
        txtFIELD(0).Text = NSTR(PZENITH, 2)
        txtFIELD(1).Text = NSTR(PZINCR, 2)
        txtFIELD(2).Text = NSTR(PZNUM, 4)
        txtFIELD(3).Text = NSTR(PAZIMUTH, 2)
        txtFIELD(4).Text = NSTR(PAINCR, 2)
        txtFIELD(5).Text = NSTR(PANUM, 4)
        txtFIELD(6).Text = NSTR(PETA, 2)
        txtFIELD(7).Text = NSTR(PWMAG, 1)
        KeyDone = 0
        FirstKey = 0
    End Sub
    ' --- Input enter procedure ---
    Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter, _txtFIELD_2.Enter, _txtFIELD_3.Enter, _txtFIELD_4.Enter, _txtFIELD_5.Enter, _txtFIELD_6.Enter, _txtFIELD_7.Enter
        FirstKey = 0
        ' The grey background marks the active field until Leave restores fnBack.
        eventSender.BackColor = LightGray
    End Sub
    Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_5.KeyPress, _txtFIELD_6.KeyPress, _txtFIELD_7.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The first keystroke clears the field; Leave restores TEXTINITIAL if it stays empty.
        If FirstKey = 0 Then
            TEXTINITIAL = eventSender.Text
            eventSender.Text = ""
            FirstKey = 1
        End If
        ' Angles and magnitude take digits, E, e, '.', '+', '-' and backspace; the counts digits.
        Select Case KeyAscii
            Case 48 To 57, 8
            Case 69, 101, 46, 43, 45
                ' The two count fields, 2 and 5, take only digits and backspace.
                If eventSender Is _txtFIELD_2 Or eventSender Is _txtFIELD_5 Then KeyAscii = 0
            Case Else
                KeyAscii = 0
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A rejected key becomes character 0 and is marked Handled, so nothing is inserted. A
        ' rejected first key has still cleared the field, so Leave restores TEXTINITIAL.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave, _txtFIELD_2.Leave, _txtFIELD_3.Leave, _txtFIELD_4.Leave, _txtFIELD_5.Leave, _txtFIELD_6.Leave, _txtFIELD_7.Leave
        ' A failing EVAL sets Err instead of throwing, and Err is checked right after the call.
        On Error Resume Next
        Dim Index As Short = Array.IndexOf(txtFIELD, eventSender)
        Dim RESPONSE As Single
        If KeyDone = 1 Then
            ' An emptied field takes back its text from before the first keystroke.
            If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
            RESPONSE = EVAL(txtFIELD(Index).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' After bad input, the field falls back to the value of its old text.
                RESPONSE = EVAL(TEXTINITIAL)
            End If
            Select Case Index
                Case 2, 5 ' numbers of angles
                    ' Entering 0 for the number of zenith angles shows the message and restores
                    ' the previous count.
                    If RESPONSE < 1 Then
                        Msg = "Number of angles must be at least one!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    End If
                    txtFIELD(Index).Text = NSTR(RESPONSE, 4)
                Case 7 ' field magnitude
                    ' Zero and negative magnitudes both fall back to the old text.
                    If RESPONSE <= 0 Then
                        Msg = "Magnitude must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    End If
                    txtFIELD(Index).Text = NSTR(RESPONSE, 1)
                Case Else
                    ' The angles, the increments and PETA take any value EVAL accepts.
                    txtFIELD(Index).Text = NSTR(RESPONSE, 2)
            End Select
        End If
        txtFIELD(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
