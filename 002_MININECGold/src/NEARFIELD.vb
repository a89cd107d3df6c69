' Lets the user edit the near-field sampling grid: a start coordinate, an increment and a point
' count for each of x, y and z, plus the value VDL, held in the shared arrays NINIT, NINCR and
' NNEAR. On load the form reads these from FILENAME.DNE when that file exists and shows them in
' ten text boxes. Command1 reads the boxes back, checks them, deletes earlier near-field result
' files and rewrites .DNE. The text boxes' Enter, KeyPress and Leave handlers share FirstKey,
' KeyDone and the global TEXTINITIAL to clear, filter and then validate or restore each entry.
Option Strict Off
Option Explicit On
Friend Class NEARFIELD
	Inherits System.Windows.Forms.Form
	' ************************** NEARFIELD **********************
	Dim FirstKey As Short
	''' <summary>
	''' Set by KeyPress; Leave validates a box only when this is 1, so tabbing through without
	''' typing leaves the text as it is.
	''' </summary>
	Dim KeyDone As Short
	''' <summary>
	''' Set to 1 when saving is refused because of a negative z start.
	''' </summary>
	Dim NearError As Short
	Dim TempName As String
	Dim Label() As System.Windows.Forms.Label
	Dim txtFIELD() As System.Windows.Forms.TextBox
	''' <summary>
	''' Saves the grid and closes the form; when the z check fails it shows a message and the form
	''' stays open with nothing written.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim II As Short
		Dim IJ As Short
		Dim IK As Short
		Dim D1 As Single
		Dim D2 As Single
		Dim D3 As Single
		Dim D4 As Single
		Dim D5 As Single
		Dim D6 As Single
		Dim F1 As Single
		' Box layout used throughout: 0, 3, 6 are the x, y, z starts; 1, 4, 7 the increments; 2,
		' 5, 8 the point counts; 9 is VDL.
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		D1 = EVAL(txtFIELD(0).Text) 'x-coordinate
		D2 = EVAL(txtFIELD(3).Text) 'y-coordinate
		D3 = EVAL(txtFIELD(6).Text) 'z-coordinate
		D4 = EVAL(txtFIELD(1).Text) 'x-increment
		D5 = EVAL(txtFIELD(4).Text) 'y-increment
		D6 = EVAL(txtFIELD(7).Text) 'z-increment
		II = EVAL(txtFIELD(2).Text) 'number of points x
		IJ = EVAL(txtFIELD(5).Text) 'number of points y
		IK = EVAL(txtFIELD(8).Text) 'number of points z
		' CLng widens the product to Long; three counts of up to 400 give 64,000,000, which would
		' overflow Short arithmetic.
		If CLng(II) * IJ * IK = 1 Then
			MSG = "Only one near field point will be calculated!"
			MSG = MSG & vbCrLf & "    Continue?"
			RESPONSE = System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)
			'User chooses No
			If RESPONSE = System.Windows.Forms.DialogResult.No Then
				Exit Sub
			End If
		End If
		' With EnvType above zero, a negative z start is rejected here before any shared value or
		' file is changed.
		If D3 < 0 And EnvType > 0 Then 'VERT GND OR 4 RADIAL
			MSG = "Z-coordinate will cannot be less than zero."
			MSG = MSG & "Near field values will not be saved!"
			System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand)
			NearError = 1
		Else
			NINIT(1) = D1 '1..3
			NINIT(2) = D2
			NINIT(3) = D3
			NINCR(1) = D4 '1..3
			NINCR(2) = D5
			NINCR(3) = D6
			NNEAR(1) = II '1..3
			NNEAR(2) = IJ
			NNEAR(3) = IK
			VDL = EVAL(txtFIELD(9).Text)
			' Earlier near-field result files are removed so none are left over from a different
			' grid.
			If FILEEXISTS(FILENAME & ".NE") Then Kill(FILENAME & ".NE")
			If FILEEXISTS(FILENAME & ".NET") Then Kill(FILENAME & ".NET")
			' Kill takes a wildcard here, so every file whose extension begins with NH is removed,
			' .NHT included.
			If FILEEXISTS(FILENAME & ".NH") Then Kill(FILENAME & ".NH*")
			If FILEEXISTS(FILENAME & ".NHT") Then Kill(FILENAME & ".NHT")
			' The shared arrays keep the values as entered; only the values written to the file
			' are multiplied by F1, so a start of 1.5 with F1 = 2 is stored as 3.
			F1 = DimChange(NDIMTYPE)
			'Save near field data
			TempName = FILENAME & ".DNE"
			If FILEEXISTS(TempName) Then Kill(TempName)
			FileClose(11)
			FileOpen(11, TempName, OpenMode.Output)
			' Header record: a leading 0, then NEARINCR, NEARTYPE and NDIMTYPE; Load reads the
			' fields back in exactly this order, so the two layouts must change together.
			WriteLine(11, 0, NEARINCR, NEARTYPE, NDIMTYPE)
			WriteLine(11, NINIT(1) * F1, NINCR(1) * F1, NNEAR(1)) 'X
			WriteLine(11, NINIT(2) * F1, NINCR(2) * F1, NNEAR(2)) 'Y
			If EnvType > 0 And NINIT(3) < 0 Then NINIT(3) = 0
			WriteLine(11, NINIT(3) * F1, NINCR(3) * F1, NNEAR(3)) 'Z
			WriteLine(11, VDL)
			FileClose(11)
			' The form closes only after a successful save.
			Me.Close()
		End If
	End Sub
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' KeyPreview lets the form see Escape whichever box has focus, so Escape closes without
	''' saving.
	''' </summary>
	Private Sub NEARFIELD_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim keyCode As Short = eventArgs.KeyCode
		If keyCode = System.Windows.Forms.Keys.Escape Then
			Me.Close()
		End If
	End Sub
	
	''' <summary>
	''' Styles the controls, loads the saved grid if there is one, and fills the boxes.
	''' </summary>
	Private Sub NEARFIELD_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim III As Short
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		Label = New System.Windows.Forms.Label() {_LABEL_0, _LABEL_1, _LABEL_2, _LABEL_3, _LABEL_4, _LABEL_5, _LABEL_6, _LABEL_7, _LABEL_8, _LABEL_9, _LABEL_10, _LABEL_11, _LABEL_12, _LABEL_13, _LABEL_14, _LABEL_15}
		' With no control box, Escape and Command4 are the ways to leave without saving.
		Me.ControlBox = False
		MERR = "NEAR FIELDS"
		Me.Text = MERR
		'--- Setting attributes of text boxes, labels, pushbuttons, picture boxes
		For III = 0 To 15
			Label(III).Font = FS
			Label(III).ForeColor = fnFore
			Label(III).BackColor = fnBack
		Next III
		For III = 0 To 9
			txtFIELD(III).Font = FS
			txtFIELD(III).ForeColor = fnFore
			txtFIELD(III).BackColor = fnBack
			txtFIELD(III).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Next III
		Command1.Font = FSLarge
		Command4.Font = FS
		Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command1.BackColor = LightBlue
		Command4.BackColor = LightBlue
		Me.KeyPreview = True
		' MERR is also the caption of every message box this form shows.
		MERR = "NEAR FIELD"
		Me.Text = MERR
		Label(14).Text = "Dimension is " & FU(DimType) & "."
		'Load data
		TempName = FILENAME & ".DNE"
		' When the file is missing, the boxes show whatever the shared arrays already hold.
		If FILEEXISTS(TempName) Then
			FileClose(11)
			FileOpen(11, TempName, OpenMode.Input)
			' The leading 0 of the header is read into III and discarded.
			Input(11, III)
			Input(11, NEARINCR)
			Input(11, NEARTYPE)
			Input(11, NDIMTYPE)
			Input(11, NINIT(1))
			Input(11, NINCR(1))
			Input(11, NNEAR(1))
			Input(11, NINIT(2))
			Input(11, NINCR(2))
			Input(11, NNEAR(2))
			Input(11, NINIT(3))
			Input(11, NINCR(3))
			Input(11, NNEAR(3))
			Input(11, VDL)
			FileClose(11)
		End If
		' These are reset after loading, so the next save writes 0, 0 and the current DimType
		' whatever the file held.
		NEARINCR = 0
		NEARTYPE = 0
		NDIMTYPE = DimType
		' Str puts a leading space before non-negative numbers.
		txtFIELD(0).Text = Str(NINIT(1))
		txtFIELD(1).Text = Str(NINCR(1))
		txtFIELD(2).Text = Str(NNEAR(1))
		txtFIELD(3).Text = Str(NINIT(2))
		txtFIELD(4).Text = Str(NINCR(2))
		txtFIELD(5).Text = Str(NNEAR(2))
		txtFIELD(6).Text = Str(NINIT(3))
		txtFIELD(7).Text = Str(NINCR(3))
		txtFIELD(8).Text = Str(NNEAR(3))
		txtFIELD(9).Text = Str(VDL)
		Label(2).Text = "Z-COORDINATE"
		Label(0).Text = "X-COORDINATE"
		Label(1).Text = "Y-COORDINATE"
		KeyDone = 0
		FirstKey = 0
	End Sub
	''' <summary>
	''' Marks the focused box in light gray and resets FirstKey so the next keystroke starts a fresh
	''' entry.
	''' </summary>
	Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter, _txtFIELD_2.Enter, _txtFIELD_3.Enter, _txtFIELD_4.Enter, _txtFIELD_5.Enter, _txtFIELD_6.Enter, _txtFIELD_7.Enter, _txtFIELD_8.Enter, _txtFIELD_9.Enter
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		Dim Index As Short
		If eventSender Is _txtFIELD_0 Then
			Index = 0
		ElseIf eventSender Is _txtFIELD_1 Then
			Index = 1
		ElseIf eventSender Is _txtFIELD_2 Then
			Index = 2
		ElseIf eventSender Is _txtFIELD_3 Then
			Index = 3
		ElseIf eventSender Is _txtFIELD_4 Then
			Index = 4
		ElseIf eventSender Is _txtFIELD_5 Then
			Index = 5
		ElseIf eventSender Is _txtFIELD_6 Then
			Index = 6
		ElseIf eventSender Is _txtFIELD_7 Then
			Index = 7
		ElseIf eventSender Is _txtFIELD_8 Then
			Index = 8
		ElseIf eventSender Is _txtFIELD_9 Then
			Index = 9
		End If
		FirstKey = 0
		txtFIELD(Index).BackColor = LightGray
	End Sub
	''' <summary>
	''' Clears the box on its first keystroke and drops characters that are not allowed for that
	''' box.
	''' </summary>
	Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_5.KeyPress, _txtFIELD_6.KeyPress, _txtFIELD_7.KeyPress, _txtFIELD_8.KeyPress, _txtFIELD_9.KeyPress
		Dim Index As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		If eventSender Is _txtFIELD_0 Then
			Index = 0
		ElseIf eventSender Is _txtFIELD_1 Then
			Index = 1
		ElseIf eventSender Is _txtFIELD_2 Then
			Index = 2
		ElseIf eventSender Is _txtFIELD_3 Then
			Index = 3
		ElseIf eventSender Is _txtFIELD_4 Then
			Index = 4
		ElseIf eventSender Is _txtFIELD_5 Then
			Index = 5
		ElseIf eventSender Is _txtFIELD_6 Then
			Index = 6
		ElseIf eventSender Is _txtFIELD_7 Then
			Index = 7
		ElseIf eventSender Is _txtFIELD_8 Then
			Index = 8
		ElseIf eventSender Is _txtFIELD_9 Then
			Index = 9
		End If
		' The old text is kept in TEXTINITIAL so Leave can restore it; a rejected key or a
		' backspace pressed first still clears the whole box.
		If FirstKey = 0 Then
			TEXTINITIAL = txtFIELD(Index).Text
			txtFIELD(Index).Text = ""
			FirstKey = 1
		End If
		' Count boxes accept only digits and backspace; the other boxes also accept E, e, '.', '+'
		' and '-' for signed and exponent forms.
		Select Case Index
			Case 2, 5, 8
				Select Case KeyAscii
                    Case 48 To 57
					Case 8
                    Case Else
                        KeyAscii = 0
                End Select
			Case Else
				Select Case KeyAscii
                    Case 48 To 57
                    Case 69, 101, 46, 43, 45, 8
                    Case Else
                        KeyAscii = 0
                End Select
        End Select
        ' Set even for rejected keys, so a box cleared by a rejected first key is restored to
        ' TEXTINITIAL when focus leaves.
        KeyDone = 1
        ' KeyAscii 0 becomes Chr(0) and Handled = True, which stops the character from reaching
        ' the box.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Checks the typed text on leaving a box, shows a message and falls back to TEXTINITIAL when
    ''' the text is invalid, then writes the value back in a standard format.
    ''' </summary>
    Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave, _txtFIELD_2.Leave, _txtFIELD_3.Leave, _txtFIELD_4.Leave, _txtFIELD_5.Leave, _txtFIELD_6.Leave, _txtFIELD_7.Leave, _txtFIELD_8.Leave, _txtFIELD_9.Leave
        ' Errors from EVAL do not stop the handler; Err.Number is read after each EVAL to detect
        ' bad input.
        On Error Resume Next
        Dim NEVAL As Single
        Dim IEVAL As Short
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
        Dim Index As Short
        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        ElseIf eventSender Is _txtFIELD_4 Then
            Index = 4
        ElseIf eventSender Is _txtFIELD_5 Then
            Index = 5
        ElseIf eventSender Is _txtFIELD_6 Then
            Index = 6
        ElseIf eventSender Is _txtFIELD_7 Then
            Index = 7
        ElseIf eventSender Is _txtFIELD_8 Then
            Index = 8
        ElseIf eventSender Is _txtFIELD_9 Then
            Index = 9
        End If
        If KeyDone = 1 Then
            ' An empty box gets its earlier text back unchanged.
            If txtFIELD(Index).Text = "" Then
                txtFIELD(Index).Text = TEXTINITIAL
            Else
                If Index = 0 Or Index = 3 Or Index = 6 Then
                    NEVAL = EVAL(txtFIELD(Index).Text)
                    If Err.Number > 0 Then
                        MSG = "There is an error in the input!"
                        System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        NEVAL = EVAL(TEXTINITIAL)
                    End If
                    ' Only the z start is range-checked against the ground, matching the check in
                    ' Command1_Click.
                    If Index = 6 And EnvType > 0 And NEVAL < 0 Then
                        MSG = "Because of ground plane, value must be greater than zero!"
                        System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        NEVAL = EVAL(TEXTINITIAL)
                    End If
                    txtFIELD(Index).Text = NSTR(NEVAL, 1)
                ElseIf Index = 1 Or Index = 4 Or Index = 7 Then
                    NEVAL = EVAL(txtFIELD(Index).Text)
                    If Err.Number > 0 Then
                        MSG = "There is an error in the input!"
                        System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        NEVAL = EVAL(TEXTINITIAL)
                    End If
                    txtFIELD(Index).Text = NSTR(NEVAL, 1)
                ElseIf Index = 9 Then
                    NEVAL = EVAL(txtFIELD(Index).Text)
                    If Err.Number > 0 Then
                        MSG = "There is an error in the input!"
                        System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        NEVAL = EVAL(TEXTINITIAL)
                    End If
                    If NEVAL < 0 Then
                        MSG = "Value must be greater than or equal to zero!"
                        System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        NEVAL = EVAL(TEXTINITIAL)
                    End If
                    txtFIELD(Index).Text = NSTR(NEVAL, 1)
                ElseIf Index = 2 Or Index = 5 Or Index = 8 Then
                    ' Counts must lie between 1 and 400; typing 0 or 500 shows a message and
                    ' restores the earlier count.
                    IEVAL = EVAL(txtFIELD(Index).Text)
                    If IEVAL < 1 Then
                        MSG = "Number of near field points must be greater than zero!"
                        System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        IEVAL = EVAL(TEXTINITIAL)
                    End If
                    If IEVAL > 400 Then
                        MSG = "Number of near field points cannot be greater than 400!"
                        System.Windows.Forms.MessageBox.Show(MSG, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        IEVAL = EVAL(TEXTINITIAL)
                    End If
                    txtFIELD(Index).Text = NSTR(IEVAL, 4)
                End If
            End If
        End If
        ' Colors and both flags are reset on every exit, whether or not anything was typed.
        txtFIELD(Index).ForeColor = fnFore
        txtFIELD(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
