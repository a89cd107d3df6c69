Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Dialog for the radiation pattern sweep: two angles, each with a start, a step and a count. The
''' values are kept in the shared PINIT, PINCR and NPAT arrays in spherical form and shown in the
''' boxes in spherical or geographic form according to PATTYPE; OK writes them to the .DP file.
''' </summary>
Friend Class PATTERN
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set to 1 by the first keystroke in a box so later keys append instead of clearing it again;
	''' reset on Enter and Leave.
	''' </summary>
	Dim FirstKey As Short
	''' <summary>
	''' Marks that a box got a key press, so Leave validates it; any key counts, even one the filter
	''' drops.
	''' </summary>
	Dim KeyDone As Short
	''' <summary>
	''' Caption of the coordinate button, indexed by PATTYPE (0 spherical, 1 geographic).
	''' </summary>
	Dim PATCOOR(1) As String
	''' <summary>
	''' The six boxes by index: 0 to 2 are start, step and count of the first angle, 3 to 5 the same
	''' for azimuth.
	''' </summary>
	Dim txtFIELD() As System.Windows.Forms.TextBox
	Dim LABEL1() As System.Windows.Forms.Label
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		On Error Resume Next
		' The control arrays are rebuilt in every handler before they are indexed.
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5}
		
		' Geographic mode needs a ground environment, so with EnvType 0 the type falls back to
		' spherical.
		If EnvType = 0 And PATTYPE = 1 Then
			PATTYPE = 0
			MSG = "A ground must be included with the geographic coordinate!"
			MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Me.Close()
		End If
		
		' Reads the values as shown, so in geographic mode they are still elevation and negated
		' azimuth at this point.
		PINIT(1) = EVAL(txtFIELD(0).Text)
		PINIT(2) = EVAL(txtFIELD(3).Text)
		PINCR(1) = EVAL(txtFIELD(1).Text)
		PINCR(2) = EVAL(txtFIELD(4).Text)
		NPAT(1) = EVAL(txtFIELD(2).Text)
		NPAT(2) = EVAL(txtFIELD(5).Text)
		
		' Asks first, because two counts of 1 give a single direction.
		If NPAT(1) = 1 And NPAT(2) = 1 Then
			MSG = "Only one pattern point will be calculated!"
			MSG = MSG & vbCrLf & "    Continue?"
			RESPONSE = MessageBox.Show(MSG, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If RESPONSE = DialogResult.No Then Return
		End If
		
		' With a zero step every point repeats the start, so the count drops to 1.
		If PINCR(1) = 0 Then NPAT(1) = 1
		If PINCR(2) = 0 Then NPAT(2) = 1
		
		Dim I As Short
		Dim DPMAX As Single
		Dim DTHP As Single
		Dim TEMP As String
		If PATTYPE = 0 Then
			If EnvType = 0 Then
				DPMAX = 180
			Else
				DPMAX = 90
			End If
			
			' Cuts the count to the points that stay within DPMAX. Example: start 0, step 10,
			' count 30, DPMAX 180: I=19 gives 180 and passes, I=20 gives 190 and exits, so NPAT(1)
			' becomes 19. If no point is out of range, the loop ends with I = count + 1 and the
			' count is unchanged.
			For I = 1 To NPAT(1)
				DTHP = (PINIT(1) + (PINCR(1) * (I - 1)))
				If (DTHP > DPMAX) Then Exit For
			Next I
			NPAT(1) = I - 1
			txtFIELD(2).Text = Str(NPAT(1))
			
			' Same cut for azimuth against 360 degrees.
			For I = 1 To NPAT(2)
				DTHP = (PINIT(2) + (PINCR(2) * (I - 1)))
				If (DTHP > 360) Then Exit For
			Next I
			NPAT(2) = I - 1
			txtFIELD(5).Text = Str(NPAT(2))
		Else
			' In geographic form elevation falls from its start, so the sweep ends below 0.
			' Example: start 80, step -10, count 20 keeps 9 points (80 down to 0).
			For I = 1 To NPAT(1)
				DTHP = (PINIT(1) + (PINCR(1) * (I - 1)))
				If (DTHP < 0) Then Exit For
			Next I
			NPAT(1) = I - 1
			txtFIELD(2).Text = Str(NPAT(1))
			
			' Geographic azimuth is negative and falls, so its sweep ends below -360.
			For I = 1 To NPAT(2)
				DTHP = (PINIT(2) + (PINCR(2) * (I - 1)))
				If (DTHP < -360) Then Exit For
			Next I
			NPAT(2) = I - 1
			txtFIELD(5).Text = Str(NPAT(2))
		End If
		
		'       KILL RADIATION PATTERN FILES
		If (FILEEXISTS(FILENAME & ".P")) Then Kill(FILENAME & ".P*")
		If (FILEEXISTS(FILENAME & ".DET")) Then Kill(FILENAME & ".DE*")
		
		If PATTYPE = 1 Then
			' Turns geographic values back to spherical before saving: zenith = 90 - elevation,
			' and azimuth and both steps change sign. Example: elevation 30 with step -10 becomes
			' zenith 60 with step 10. The saved file is therefore always spherical, and PATTYPE
			' only records the display form.
			PINIT(1) = (90 - PINIT(1))
			PINCR(1) = -PINCR(1)
			PINIT(2) = -PINIT(2)
			PINCR(2) = -PINCR(2)
		End If
		
		TEMP = FILENAME & ".DP"
		If (FILEEXISTS(TEMP)) Then Kill(TEMP)
		
		' Makes sure channel 11 is free before it is opened for output.
		FileClose(11)
		' Open radiation input file
		FileOpen(11, TEMP, OpenMode.Output)
		'   Open radiation pattern input file
		WriteLine(11, PATTYPE)
		' The file holds, line by line: PATTYPE; start, step and count of the first angle; the
		' same for azimuth; then the product of PZNUM and PANUM.
		WriteLine(11, PINIT(1), PINCR(1), NPAT(1))
		WriteLine(11, PINIT(2), PINCR(2), NPAT(2))
		I = PZNUM * PANUM
		WriteLine(11, I)
		'     Number of patterns to be calculated
		FileClose(11)
		Me.Close()
	End Sub
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		' Load and coordinate_Click keep the shared values in geographic form while the dialog is
		' shown, so Cancel must turn them back to spherical or other code would read them
		' converted.
		If PATTYPE = 1 Then
			PINIT(1) = (90 - PINIT(1))
			PINCR(1) = -PINCR(1)
			PINIT(2) = -PINIT(2)
			PINCR(2) = -PINCR(2)
		End If
		Me.Close()
	End Sub
	Private Sub coordinate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles coordinate.Click
		
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5}
		
		LABEL1 = New System.Windows.Forms.Label() {_LABEL1_0, _LABEL1_1, _LABEL1_2, _LABEL1_3, _LABEL1_4, _LABEL1_5, _LABEL1_6, _LABEL1_7, _LABEL1_8}
		
		' Toggles PATTYPE between 0 and 1.
		PATTYPE = PATTYPE + 1
		If PATTYPE > 1 Then PATTYPE = 0
		
		' Switching to geographic without a ground is refused and the dialog closes.
		If EnvType = 0 And PATTYPE = 1 Then
			PATTYPE = 0
			MSG = "A ground must be included with the geographic coordinate!"
			MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Me.Close()
			
		Else
			coordinate.Text = PATCOOR(PATTYPE)
			Select Case PATTYPE
				Case 0
					LABEL1(6).Text = "ZENITH (DEG)"
				Case 1
					LABEL1(6).Text = "ELEVATION (DEG)"
			End Select
			' Takes the values as shown, then maps them to the other form and shows them again.
			' The mapping is its own inverse (90 - (90 - x) = x, and a sign change twice is none),
			' so the same lines convert either way. Example: zenith 30 becomes elevation 60, and
			' 60 goes back to 30.
			PINIT(1) = EVAL(txtFIELD(0).Text)
			PINCR(1) = EVAL(txtFIELD(1).Text)
			NPAT(1) = EVAL(txtFIELD(2).Text)
			PINIT(2) = EVAL(txtFIELD(3).Text)
			PINCR(2) = EVAL(txtFIELD(4).Text)
			NPAT(2) = EVAL(txtFIELD(5).Text)
			
			PINIT(1) = (90 - PINIT(1))
			PINCR(1) = -PINCR(1)
			PINIT(2) = -PINIT(2)
			PINCR(2) = -PINCR(2)
			
			txtFIELD(0).Text = Str(PINIT(1))
			txtFIELD(1).Text = Str(PINCR(1))
			txtFIELD(2).Text = Str(NPAT(1))
			txtFIELD(3).Text = Str(PINIT(2))
			txtFIELD(4).Text = Str(PINCR(2))
			txtFIELD(5).Text = Str(NPAT(2))
		End If
		
	End Sub
	
	Private Sub PATTERN_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Escape takes the Cancel path; it reaches this handler because Load sets KeyPreview.
		If KeyCode = System.Windows.Forms.Keys.Escape Then Command4_Click(Command4, New System.EventArgs())
	End Sub
	Private Sub PATTERN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim D0 As Short
		
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5}
		LABEL1 = New System.Windows.Forms.Label() {_LABEL1_0, _LABEL1_1, _LABEL1_2, _LABEL1_3, _LABEL1_4, _LABEL1_5, _LABEL1_6, _LABEL1_7, _LABEL1_8}
		' Without the control box the dialog closes only through its buttons, Escape or the mode
		' checks.
		ControlBox = False
		For D0 = 0 To 8
			LABEL1(D0).Font = FS
			LABEL1(D0).ForeColor = fnFore
			LABEL1(D0).BackColor = fnBack
		Next D0
		For D0 = 0 To 5
			txtFIELD(D0).Font = FS
			txtFIELD(D0).ForeColor = fnFore
			txtFIELD(D0).BackColor = fnBack
			txtFIELD(D0).BorderStyle = BorderStyle.FixedSingle
		Next D0
		
		Command1.Font = FSLarge
		Command4.Font = FS
		Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		coordinate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		
		coordinate.Font = FS
		coordinate.BackColor = LightBlue
		
		Command1.BackColor = LightBlue
		Command4.BackColor = LightBlue
		coordinate.BackColor = LightBlue
		
		PATCOOR(0) = "spherical"
		PATCOOR(1) = "geographic"
		MERR = "RADIATION PATTERN"
		Me.KeyPreview = True
		Me.Text = MERR
		
		If (DimType = 4) And (CoorType = 2) Then PATTYPE = 1
		If (EnvType = 0) And (PATTYPE = 1) Then _
			PATTYPE = 0
		
		' The shared values are stored in spherical form, so they are converted for display here,
		' and the handlers that close the dialog convert them back.
		If PATTYPE = 1 Then
			PINIT(1) = (90 - PINIT(1))
			PINCR(1) = -PINCR(1)
			PINIT(2) = -PINIT(2)
			PINCR(2) = -PINCR(2)
		End If
		txtFIELD(0).Text = Str(PINIT(1))
		txtFIELD(1).Text = Str(PINCR(1))
		txtFIELD(2).Text = Str(NPAT(1))
		txtFIELD(3).Text = Str(PINIT(2))
		txtFIELD(4).Text = Str(PINCR(2))
		txtFIELD(5).Text = Str(NPAT(2))
		coordinate.Text = PATCOOR(PATTYPE)
		
		Select Case PATTYPE
			Case 0
				LABEL1(6).Text = "ZENITH (DEG)"
			Case 1
				LABEL1(6).Text = "ELEVATION (DEG)"
		End Select
		KeyDone = 0
		FirstKey = 0
	End Sub
	
	Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter, _txtFIELD_2.Enter, _txtFIELD_3.Enter, _txtFIELD_4.Enter, _txtFIELD_5.Enter
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5}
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
		End If
		' The next key press will replace the box contents rather than add to them.
		FirstKey = 0
		txtFIELD(Index).BackColor = LightGray
	End Sub
	Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_5.KeyPress
		Dim Index As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5}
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
		End If
		' The first key saves the current text and clears the box. Leave restores the saved text
		' if the box is then empty or invalid.
		If FirstKey = 0 Then
			TEXTINITIAL = txtFIELD(Index).Text
			txtFIELD(Index).Text = ""
			FirstKey = 1
		End If
		' Count boxes (2 and 5) accept only digits and Backspace; angle boxes also accept E, e,
		' '.', '+' and '-' for signed and exponent numbers.
		Select Case Index
			Case 2, 5
				Select Case KeyAscii
					Case 48 To 57
					Case Keys.Back
					Case Else
						KeyAscii = 0
				End Select
			Case Else
				Select Case KeyAscii
					Case 48 To 57
					Case Asc("E"), Asc("e")
					Case Asc(".")
					Case Asc("+")
					Case Asc("-")
					Case Keys.Back
					Case Else
						KeyAscii = 0
				End Select
		End Select
		KeyDone = 1
		' A rejected key is set to code 0 and marked handled, so it never reaches the box.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave, _txtFIELD_2.Leave, _txtFIELD_3.Leave, _txtFIELD_4.Leave, _txtFIELD_5.Leave
		Dim Index As Short
		Dim Temp As Single
		' Can occur on forced focus shift
		On Error Resume Next
		txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5}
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
		End If
		
		' Unchanged boxes are not checked, so their original text stays as it is.
		If KeyDone = 1 Then
			' If KeyDone then contents have been modified.
			If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
			Temp = EVAL(txtFIELD(Index).Text())
			' The earlier On Error Resume Next lets an EVAL failure end up here as an error
			' number, and the saved text is used again.
			If Err.Number > 0 Then
				' User has defined an illegal variable.
				MSG = "There is an error in the input!"
				MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Temp = EVAL(TEXTINITIAL)
			End If
			
			Select Case Index
				Case 2, 5
					' Counts must lie from 1 to 400: 0 or less becomes 1, and more than 400 goes
					' back to the saved value.
					If Temp <= 0 Then
						Temp = 1
						MSG = "Number of increments must be greater than zero!"
						MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
					End If
					If Temp > 400 Then
						Temp = EVAL(TEXTINITIAL)
						MSG = "Number of increments cannot be greater than 400!"
						MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
					End If
					txtFIELD(Index).Text = NSTR(Temp, 4)
				Case 0 ' Initial Value field
					
					' Zenith start ranges: [-90, 180) in free space, [0, 90) over ground.
					' Geographic elevation: [0, 90).
					If PATTYPE = 0 Then
						If EnvType = 0 Then
							' Free Space
							If Temp < -90 Or Temp >= 180 Then
								MSG = "The zenith angle cannot be less than -90 degrees "
								MSG = MSG & "and greater than or equal to 180 degrees!"
								MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
								Temp = EVAL(TEXTINITIAL)
							End If
						Else
							' Over Ground
							If (Temp < 0) Or (Temp >= 90) Then
								MSG = "The zenith angle cannot be less than zero degrees "
								MSG = MSG & "or geater than or equal to 90 degrees!"
								MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
								Temp = EVAL(TEXTINITIAL)
							End If
						End If
						txtFIELD(Index).Text = NSTR(Temp, 2)
					Else ' Geographic coordinate system
						If (Temp < 0) Or (Temp >= 90) Then
							MSG = "The elevation angle cannot be less than zero degrees "
							MSG = MSG & "or greater than or equal to 90 degrees!"
							MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							Temp = EVAL(TEXTINITIAL)
						End If
					End If
					txtFIELD(Index).Text = NSTR(Temp, 2)
				Case 3 ' Initial value azimuth angle
					' Spherical azimuth lies in [0, 360); geographic azimuth is negated, so it
					' lies in [-360, 0].
					If PATTYPE = 0 Then
						If Temp < 0 Or Temp >= 360 Then
							MSG = "The azimuth angle cannot be less than zero degrees "
							MSG = MSG & "or greater than or equal to 360 degrees!"
							MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							Temp = EVAL(TEXTINITIAL)
						End If
					Else ' Geographic system 
						If (Temp > 0) Or (Temp < -360) Then
							MSG = "The azimuth angle cannot be greater than zero "
							MSG = MSG & "or less than -360 degrees!"
							MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							Temp = EVAL(TEXTINITIAL)
						End If
					End If
					txtFIELD(Index).Text = NSTR(Temp, 2)
				Case 1, 4 ' Zenith increment field
					' Steps are 0 or more in spherical form and 0 or less in geographic form,
					' matching the sign change applied by the conversion.
					If PATTYPE = 0 Then
						If (Temp < 0) Then
							MSG = "Increments cannot be less than zero!"
							MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							Temp = EVAL(TEXTINITIAL)
						End If
					Else ' Geographic coordinate system
						If (Temp > 0) Then
							MSG = "Increments cannot greater than zero!"
							MessageBox.Show(MSG, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							Temp = EVAL(TEXTINITIAL)
						End If
					End If
					txtFIELD(Index).Text = NSTR(Temp, 2)
			End Select
		End If
		' Removes the highlight set on Enter and clears both key flags for the next box.
		txtFIELD(Index).ForeColor = fnFore
		txtFIELD(Index).BackColor = fnBack
		KeyDone = 0
		FirstKey = 0
	End Sub
End Class
