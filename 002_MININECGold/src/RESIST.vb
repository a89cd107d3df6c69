' Lets the user enter one resistivity and one inductance value that apply to all wires at once. On
' load the form styles its controls, copies the global Resistivity and Inductance into its two
' text boxes, and shows currentNode beside it. The text boxes filter keystrokes as the user types
' and check their contents when focus leaves. Command1 parses both boxes into the globals and
' clears the per-wire load arrays for wires 1 to NW, while Command4 and Escape close without
' saving, and every exit closes this form and currentNode together.
Option Strict Off
Option Explicit On
Friend Class RESIST
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Is 0 until the first keypress in the focused box, then 1, so that box is emptied only once.
    ''' </summary>
    Private FirstKey As Short
    ''' <summary>
    ''' Is set to 1 once any key reaches a box, so Leave checks and reformats only a box that was
    ''' typed in.
    ''' </summary>
    Private KeyDone As Short
    ''' <summary>
    ''' Holds the resistivity last written to the first box, which Activated compares against the
    ''' global.
    ''' </summary>
    Private ShownResistivity As Double
    Private txtFIELD() As System.Windows.Forms.TextBox
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Each handler rebuilds the two-box array from the designer fields, so the array is set
        ' whichever event runs first.
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1}
        Resistivity = EVAL(Trim(txtFIELD(0).Text))
        Inductance = EVAL(Trim(txtFIELD(1).Text))
        ' Zeroing WLoad and each wire's own resistance, inductance and loaded flag leaves the
        ' uniform values as the only wire loading.
        WLoad = 0
        For I As Short = 1 To NW
            WResist(I) = 0
            WInductance(I) = 0
            WLoaded(I) = 0
        Next I
        Me.Close()
        currentNode.Close()
	End Sub
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
        currentNode.Close()
	End Sub
	Private Sub RESIST_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1}

        ' Rewrites the box only when the global changed since it was last shown, so an unchanged
        ' value does not overwrite the user's typing.
        If Resistivity <> ShownResistivity Then
            txtFIELD(0).Text = NSTR(Resistivity, 1)
            ShownResistivity = Resistivity
        End If
	End Sub
	Private Sub RESIST_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
		If KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
            currentNode.Close()
		End If
	End Sub
	Private Sub RESIST_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1}
        Me.ControlBox = False
        Label3.Font = FS
        Label3.ForeColor = fnFore
        Label3.BackColor = fnBack
        Label4.Font = FS
        Label4.ForeColor = fnFore
        Label4.BackColor = fnBack
        txtFIELD(0).Font = FS
        txtFIELD(1).Font = FS
        txtFIELD(0).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtFIELD(1).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

        Command1.Font = FSLarge
        Command1.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command1.BackColor = LightBlue
        Command4.Font = FS
        Command4.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command4.BackColor = LightBlue

        ' Lets RESIST_KeyDown see Escape even while a text box has focus.
        Me.KeyPreview = True
        MERR = "LOADING ALL WIRES"
        Me.Text = MERR
        txtFIELD(0).Text = NSTR(Resistivity, 1)
        ShownResistivity = Resistivity
        txtFIELD(1).Text = NSTR(Inductance, 1)
        KeyDone = 0
        FirstKey = 0

        FORMFLAG = 3

        currentNode.Show()
        ' Adds a 100-twip gap to this form's width, placing currentNode just right of the form at
        ' the top; BoundsSpecified.Location keeps its size.
        currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), 0, 0, 0, BoundsSpecified.Location)
	End Sub
	Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1}
        Dim Index As Short
        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        End If
		
		FirstKey = 0
        txtFIELD(Index).BackColor = LightGray
	End Sub
	Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress
        Dim Index As Short
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1}
        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        End If
		
		' The first keystroke saves the text in TEXTINITIAL and empties the box, so typing
		' replaces the value, and Leave can fall back on the saved text.
		If FirstKey = 0 Then
            TEXTINITIAL = txtFIELD(Index).Text
            txtFIELD(Index).Text = ""
			FirstKey = 1
		End If
		
		' Keeps digits (48 to 57), E or e, '.', '-' and backspace (8); for example 'x' (120)
		' becomes 0 and is marked handled, so it never reaches the box.
		Select Case KeyAscii
			Case 48 To 57
			Case 69, 101, 46, 45, 8
			Case Else
				KeyAscii = 0
		End Select
		
		' This is set even for a rejected key, so Leave still reformats the box.
		KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave
        ' A failing EVAL does not throw here; Err().Number is checked after it instead.
        On Error Resume Next
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1}

        Dim Index As Short
        If eventSender Is _txtFIELD_0 Then Index = 0
		If eventSender Is _txtFIELD_1 Then Index = 1
		
		If KeyDone = 1 Then
            ' If the user typed and then deleted everything, the original text is put back before
            ' it is evaluated.
            If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
            Dim Value As Single = EVAL(txtFIELD(Index).Text)
            If Err().Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation) : Value = EVAL(TEXTINITIAL)
            End If
            ' A negative entry such as "-2" falls back to the value evaluated from TEXTINITIAL.
            If Value < 0.0# Then
                Msg = "Value must greater than or equal to zero!"
                MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation) : Value = EVAL(TEXTINITIAL)
            End If
            txtFIELD(Index).Text = NSTR(Value, 1)
        End If
        ' Restores the normal colours in place of the LightGray set in Enter.
        txtFIELD(Index).ForeColor = fnFore
        txtFIELD(Index).BackColor = fnBack
        KeyDone = 0
		FirstKey = 0
	End Sub
End Class
