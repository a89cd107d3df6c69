' A dialog for picking a passive circuit number from 0 to CirTotal before opening the LPAli form.
' The load handler styles the controls and shows the number box and Command3 only when circuits
' exist. The key-press and leave handlers share FirstKey, KeyDone and TEXTINITIAL. The first
' keystroke saves and clears the old text. Leaving the box validates the entry, falling back to
' the saved text. Command1 and Command3 both store the choice in ICIR and switch to LPAli.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic

Friend Class NumCir
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to 1 once the first keystroke has saved and cleared the box; reset to 0 on Enter and
    ''' Leave so each visit starts fresh.
    ''' </summary>
    Private FirstKey As Short
	''' <summary>
	''' Set to 1 by any key press so Leave validates only when the user actually typed something.
	''' </summary>
	Private KeyDone As Short
	Private txtSYMMETRY As System.Windows.Forms.TextBox()
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Stores 0 in ICIR, unlike Command3, which stores the typed number.
		ICIR = 0
        Close()
        LPAli.Show()
        LPAli.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
    End Sub
	
	Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Close()
	End Sub
	
	Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' Reads whatever text the box holds when clicked and evaluates it into ICIR.
        ICIR = EVAL(txtSYMMETRY(0).Text)
        Close()
        LPAli.Show()
        LPAli.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
    End Sub
	
	Private Sub NumCir_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			Close()
		End If
	End Sub
	
	Private Sub NumCir_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        txtSYMMETRY = New System.Windows.Forms.TextBox() {_txtSYMMETRY_0}
        ' Lets the form see Escape even while the text box has focus.
        KeyPreview = True
        MERR = "PASSIVE CIRCUITS"
        Text = MERR
        ControlBox = False
		txtSYMMETRY(0).Font = FS
		txtSYMMETRY(0).ForeColor = fnFore
		txtSYMMETRY(0).BackColor = fnBack
		Command1.Font = FSLarge
		Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command1.BackColor = LightBlue
		Command2.Font = FS
		Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command2.BackColor = LightBlue
        Command3.Font = FSLarge
        Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Command3.BackColor = LightBlue
        Label1.Font = FS
        Label1.ForeColor = fnFore
        Label1.BackColor = fnBack
        Label1.Text = "Modify circuit " & Str(CirTotal)
        Label2.Font = FS
        Label2.ForeColor = fnFore
        Label2.BackColor = fnBack
        Label2.Text = "Number of defined circuits = " & Str(CirTotal)

        ' Defaults the box to the first circuit when any exist, otherwise to 0.
        If CirTotal > 0 Then
            txtSYMMETRY(0).Text = "1"
        Else
            txtSYMMETRY(0).Text = "0"
        End If

        Command3.Visible = False
        Label1.Visible = False
        txtSYMMETRY(0).Visible = False

        ' With no circuits, only the summary label and the other buttons stay visible.
        If CirTotal > 0 Then
            Command3.Visible = True
            Label1.Visible = True
            txtSYMMETRY(0).Visible = True
        End If


        KeyDone = 0
		FirstKey = 0
	End Sub
	
	
    Private Sub txtSYMMETRY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSYMMETRY_0.Enter
        txtSYMMETRY = New System.Windows.Forms.TextBox() {_txtSYMMETRY_0}
        Dim Index As Short = 0

		FirstKey = 0
		txtSYMMETRY(Index).BackColor = LightGray
	End Sub
	
    Private Sub txtSYMMETRY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtSYMMETRY_0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        txtSYMMETRY = New System.Windows.Forms.TextBox() {_txtSYMMETRY_0}
        Dim Index As Integer = 0

		' On the first keystroke, remember the old text so Leave can restore it, then clear the
		' box so typing replaces it.
		If FirstKey = 0 Then
			TEXTINITIAL = txtSYMMETRY(Index).Text
			txtSYMMETRY(Index).Text = ""
			FirstKey = 1
		End If
		' Only digits and backspace pass; any other key becomes 0 and is swallowed, so minus signs
		' and decimal points cannot be typed.
		Select Case KeyAscii
			Case 48 To 57
			Case 8
			Case Else
				KeyAscii = 0
		End Select
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub txtSYMMETRY_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSYMMETRY_0.Leave
        On Error Resume Next
        Dim M As Single
        txtSYMMETRY = New System.Windows.Forms.TextBox() {_txtSYMMETRY_0}
        Dim Index As Short = 0

        If KeyDone = 1 Then
            ' An emptied box falls back to the text saved on the first keystroke.
            If txtSYMMETRY(Index).Text = "" Then txtSYMMETRY(Index).Text = TEXTINITIAL
            M = EVAL(txtSYMMETRY(Index).Text)

            ' Relies on On Error Resume Next: an EVAL failure leaves Err set instead of throwing,
            ' and the old text is used.
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR)
                M = EVAL(TEXTINITIAL)
            End If

            If M < 0 Then
                Msg = "Circuit number cannot be less than zero!"
                MessageBox.Show(Msg, MERR)
                M = EVAL(TEXTINITIAL)
            End If

            ' With CirTotal = 3, typing 5 shows the limit message and M reverts to TEXTINITIAL,
            ' e.g. "1".
            If M > CirTotal Then
                Msg = "Circuit number cannot be greater than " & Str(CirTotal) & "!"
                MessageBox.Show(Msg, MERR)
                M = EVAL(TEXTINITIAL)
            End If

            ' Writes the accepted or reverted value back so the box always shows a number in
            ' range.
            txtSYMMETRY(Index).Text = NSTR(M, 4)
        End If

        txtSYMMETRY(Index).ForeColor = fnFore
        txtSYMMETRY(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0

    End Sub
End Class
