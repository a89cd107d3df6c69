' A dialog that multiplies the whole structure's geometry by one factor. On load it styles its
' single input box and label from shared font and color settings and seeds the factor with 1.0.
' Key filtering and validation on leaving the box keep the text a positive number, falling back to
' the previous text on bad input. The first button rescales the coordinates and A, refreshes
' NODE's table, sets DIRTY and closes; the second button or Escape closes without changes.
Option Strict Off
Option Explicit On
Friend Class Structure_Scale
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Zero until the first keystroke after the box gains focus; that keystroke saves and clears
	''' the text, so typing replaces the old value.
	''' </summary>
	Dim FirstKey As Short
	''' <summary>
	''' Set by any keystroke, so the leave handler only validates text the user actually edited.
	''' </summary>
	Dim KeyDone As Short
	Dim txtSYMMETRY() As TextBox
	Dim Label1() As Label
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim B As Short
        Dim m As Single
        m = EVAL(Trim(txtSYMMETRY(0).Text))

		For B = 1 To NN
			' Rectangular points scale in all three rows; otherwise row 2 is an angle and stays.
			Select Case CoorType
				Case 0
					DN(1, B) = m * DN(1, B)
					DN(2, B) = m * DN(2, B)
				' With m = 2, a point at (1, 45, 0.5) becomes (2, 45, 1).
				Case Else
					DN(1, B) = m * DN(1, B)
			End Select
			' With CoorType 0 and m = 2, a point at (1, 3, 0.5) becomes (2, 6, 1).
			DN(3, B) = m * DN(3, B)
		Next B

		For B = 1 To NW
			A(B) = m * A(B)
        Next B
        ' Update the node table.
        NODE.Command4_Click(Nothing, New System.EventArgs())
        ' And indicate it needs to be updated.
        DIRTY = 1
		Me.Close()
	End Sub
	
	Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub

    Private Sub Structure_Scale_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim keyCode As Short = eventArgs.KeyCode
        If keyCode = 27 Then
            Me.Close()
        End If
    End Sub
	
	Private Sub Structure_Scale_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		txtSYMMETRY = New TextBox() {_txtSYMMETRY_0}
		Label1 = New Label() {_Label1_0}

		' Hiding the control box leaves the two buttons and Escape as the only ways to close.
		ControlBox = False

        Label1(0).Font = FS
		Label1(0).ForeColor = fnFore
		Label1(0).BackColor = fnBack

		txtSYMMETRY(0).Font = FS
		txtSYMMETRY(0).ForeColor = fnFore
		txtSYMMETRY(0).BackColor = fnBack
        txtSYMMETRY(0).BorderStyle = BorderStyle.FixedSingle
		txtSYMMETRY(0).MaxLength = 11

		Command1.Font = FSLarge
		Command2.Font = FS

		Command1.FlatStyle = FlatStyle.Flat
		Command2.FlatStyle = FlatStyle.Flat
		Command1.BackColor = LightBlue
		Command2.BackColor = LightBlue

		' Lets the form's KeyDown see Escape (key code 27) even while the text box has focus.
		Me.KeyPreview = True

		MERR = "STRUCTURE SCALING"

		txtSYMMETRY(0).Text = "1.0"
		Label1(0).Text = "The following variable multiplies the structure dimensions by a constant."

		KeyDone = 0
		FirstKey = 0
	End Sub

	Private Sub txtSYMMETRY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSYMMETRY_0.Enter
		txtSYMMETRY = New TextBox() {_txtSYMMETRY_0}
		Dim Index As Short
		If eventSender Is _txtSYMMETRY_0 Then Index = 0
		FirstKey = 0
		txtSYMMETRY(Index).BackColor = LightGray
	End Sub
	
	Private Sub txtSYMMETRY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtSYMMETRY_0.KeyPress
		Dim Index As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		txtSYMMETRY = New TextBox() {_txtSYMMETRY_0}
		If eventSender Is _txtSYMMETRY_0 Then Index = 0
		If FirstKey = 0 Then
			TEXTINITIAL = txtSYMMETRY(Index).Text
			txtSYMMETRY(Index).Text = ""
			FirstKey = 1
		End If
		Select Case KeyAscii
			Case 48 To 57 '0-9
			' Only characters that can form a signed or exponent number, plus backspace, pass; any
			' other key becomes character 0 and is marked handled so it is discarded.
			Case 69, 101, 46, 45, 8 'Letter E, letter e, dot, minus, backspace
			Case Else
				KeyAscii = 0
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If (KeyAscii = 0) Then
            eventArgs.Handled = True
        End If
	End Sub
	
	Private Sub txtSYMMETRY_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSYMMETRY_0.Leave
        ' A failing EVAL sets Err rather than throwing, which the check below relies on.
        On Error Resume Next

        txtSYMMETRY = New TextBox() {_txtSYMMETRY_0}
        Dim Index As Short
        If eventSender Is _txtSYMMETRY_0 Then
            Index = 0
        End If
		If KeyDone = 1 Then
			' An emptied box falls back to the text saved on the first keystroke.
			If txtSYMMETRY(Index).Text = "" Then
                txtSYMMETRY(Index).Text = TEXTINITIAL
            End If
            Dim temp As Single = EVAL(txtSYMMETRY(Index).Text)
            If Err().Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                temp = EVAL(TEXTINITIAL)
            End If
            ' Zero or negative factors revert, so "-2" restores the saved value.
            If temp <= 0 Then
                Msg = "Value must be greater than zero!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                temp = EVAL(TEXTINITIAL)
            End If
            txtSYMMETRY(Index).Text = NSTR(temp, 1)
		End If
        txtSYMMETRY(Index).ForeColor = fnFore
        txtSYMMETRY(Index).BackColor = fnBack
		' Clearing both flags makes the next focus start a fresh edit.
		KeyDone = 0
        FirstKey = 0
	End Sub
End Class
