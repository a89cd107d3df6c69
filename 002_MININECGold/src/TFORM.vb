' Dialog that rotates and translates a chosen range of wires in the shared geometry arrays, either
' in place or by appending numbered copies. Load fills ten text fields with defaults, and the
' Enter, KeyPress and Leave handlers filter keystrokes and check each field, reverting to the text
' saved at the first keystroke when input is bad. COMMAND2_Click re-reads every field, runs the
' rotation pass and then the translation pass over DN, ND, A, NS and CAP, raises NN and NW when
' copies were added, sets DIRTY and closes the form. FirstKey and KeyDone carry state between the
' Enter, KeyPress and Leave events of the same field.
Option Strict Off
Option Explicit On
Friend Class TFORM
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Zero until the first keystroke in the focused field; that keystroke saves the old text to
	''' TEXTINITIAL and clears the box so typing replaces it.
	''' </summary>
	Dim FirstKey As Short
	''' <summary>
	''' Set by any keystroke; Leave only checks and stores a field when this is 1, so tabbing
	''' through a field leaves it as it was.
	''' </summary>
	Dim KeyDone As Short
	Dim FWIRE As Short
	Dim LWIRE As Short
	Dim NMOVE As Short
	Dim NROTATE As Short
	''' <summary>
	''' Per-node marker for in-place passes: nonzero once a node has been moved, so a node shared by
	''' two wires in the range is moved only once. It is sized to NN before each pass.
	''' </summary>
	Dim NNFLAG() As Short
	Dim PITCH As Single
	Dim Roll As Single
	Dim YAW As Single
	Dim XMOVE As Single
	Dim YMOVE As Single
	Dim ZMOVE As Single
	
	Dim txtFIELD() As TextBox
	Dim Label1() As Label
	Dim Label2() As Label
	
	Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim NREF As Short
		Dim NVIEW As Short
		Dim NTR As Short
		Dim J As Short
		Dim N As Short
		Dim N1 As Short
		Dim i As Short
		Dim IC As Short
		Dim NT As Short
		Dim ANG1 As Single
		Dim ANG3 As Single
		Dim NADD As Short
		Dim ANG2 As Single
		Dim XARG As Single
		Dim XPRIM As Single
		Dim YPRIM As Single
		Dim ZPRIM As Single
		Dim XSAVE As Single
		Dim YSAVE As Single
		Dim ZSAVE As Single
		Dim SANG1 As Single
		Dim CANG1 As Single
		Dim SANG2 As Single
		Dim CANG2 As Single
		Dim SANG3 As Single
		Dim CANG3 As Single
		Dim NS1 As Short
		
		On Error GoTo CleanUp_Renamed
		
		txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' Values are taken from the field texts, not from the variables set in Leave. Yaw is read
		' with Val and negated, so a positive entry turns the opposite way in the formulas below.
		PITCH = EVAL(txtFIELD(0).Text)
		YAW = -Val(txtFIELD(1).Text)
		Roll = EVAL(txtFIELD(9).Text)
		XMOVE = EVAL(txtFIELD(2).Text)
		YMOVE = EVAL(txtFIELD(3).Text)
		ZMOVE = EVAL(txtFIELD(4).Text)
		FWIRE = EVAL(txtFIELD(5).Text)
		LWIRE = EVAL(txtFIELD(6).Text)
		NROTATE = EVAL(txtFIELD(7).Text)
		NMOVE = EVAL(txtFIELD(8).Text)

		If (PITCH <> 0) Or (YAW <> 0) Or (Roll <> 0) Then
			
			ReDim NNFLAG(NN)
			NREF = NN
			NVIEW = NW
			' Wire capacity check before any array is changed: with NW=10, wires 2 to 4 and
			' NROTATE=3, NTR=10+3*3=19, which passes.
			NTR = NW + ((LWIRE - FWIRE) + 1) * NROTATE
			If NTR > 4000 Then
				Msg = "Number of wires exceeds the maximum of " & Str(4000) & "!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Sub
			End If
			
			' Point capacity check: the NS values of the wires in the range are summed and
			' multiplied by the number of copies, then compared with 8000.
			NTR = 0
			i = FWIRE
			Do While i <= LWIRE
				NTR = NTR + NS(i)
				i = i + 1
			Loop 
			
			NTR = NTR * NROTATE
			If NTR > 8000 Then
				Msg = "Number of geometry points exceeds the maximum of " & Str(8000) & "!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Sub
			End If
			
			' Polar nodes are turned into Cartesian ones before rotating: DN(1) is taken as the
			' radius and DN(2) as the angle, with the angle sign flipped when CoorType is 2.
			' CoorType is then 0, so the same block in the translation pass does nothing.
			IC = CoorType
			If (CoorType > 0) And (NN > 0) Then
				If CoorType = 2 Then
					NS1 = -1
				Else
					NS1 = 1
				End If
				
				For N = 1 To NN
					XARG = DN(1, N)
					DN(1, N) = XARG * COSR(DN(2, N))
					DN(2, N) = XARG * SINR(NS1 * DN(2, N))
				Next 
				CoorType = 0
			End If
			
			' With NROTATE zero a single in-place pass is made; otherwise there is one pass per
			' copy.
			If NROTATE = 0 Then
				NT = 1
			Else
				NT = NROTATE
			End If
			
			J = 1
			Do While J <= NT
				' Copy J is rotated from the original wires by J times each step, so with a pitch
				' of 30 and three copies the copies sit at 30, 60 and 90.
				ANG1 = PITCH * J
				ANG3 = YAW * J
				ANG2 = Roll * J
				SANG2 = SINR(ANG1)
				CANG2 = COSR(ANG1)
				SANG3 = SINR(ANG3)
				CANG3 = COSR(ANG3)
				' SANG1 receives the cosine and CANG1 the sine of the roll angle, and the formulas
				' below use them that way.
				SANG1 = COSR(ANG2)
				CANG1 = SINR(ANG2)
				
				If NROTATE > 0 Then
					' Each copied wire takes the next wire slot and two new end nodes, so copies
					' never share nodes with the original or with each other. Nodes are turned
					' first in the X-Z plane by yaw, then in the X-Y plane by roll, then in the
					' Y-Z plane by pitch.
					For N = FWIRE To LWIRE
						NVIEW = NVIEW + 1
						A(NVIEW) = A(N)
						NS(NVIEW) = NS(N)
						CAP(0, NVIEW) = CAP(0, N)
						CAP(1, NVIEW) = CAP(1, N)
						For IC = 1 To 2
							N1 = ND(IC, N)
							NREF = NREF + 1
							ND(IC, NVIEW) = NREF
							XPRIM = DN(1, N1)
							YPRIM = DN(2, N1)
							ZPRIM = DN(3, N1)
							XSAVE = XPRIM * CANG3 - ZPRIM * SANG3
							ZSAVE = XPRIM * SANG3 + ZPRIM * CANG3
							DN(1, NREF) = XSAVE * SANG1 - YPRIM * CANG1
							YSAVE = XSAVE * CANG1 + YPRIM * SANG1
							DN(2, NREF) = YSAVE * CANG2 - ZSAVE * SANG2
							DN(3, NREF) = YSAVE * SANG2 + ZSAVE * CANG2
						Next 
					Next 
				Else
					' In-place mode rewrites the existing nodes of the range; NNFLAG stores the
					' node's own index, which is nonzero because nodes start at 1.
					For N = 1 To NN
						NNFLAG(N) = 0
					Next 
					For N = FWIRE To LWIRE
						For IC = 1 To 2
							N1 = ND(IC, N)
							NREF = N1
							If NNFLAG(N1) = 0 Then
								NNFLAG(N1) = NREF
								XPRIM = DN(1, N1)
								YPRIM = DN(2, N1)
								ZPRIM = DN(3, N1)
								XSAVE = XPRIM * CANG3 - ZPRIM * SANG3
								ZSAVE = XPRIM * SANG3 + ZPRIM * CANG3
								DN(1, N1) = XSAVE * SANG1 - YPRIM * CANG1
								YSAVE = XSAVE * CANG1 + YPRIM * SANG1
								DN(2, N1) = YSAVE * CANG2 - ZSAVE * SANG2
								DN(3, N1) = YSAVE * SANG2 + ZSAVE * CANG2
							End If
						Next 
					Next 
				End If
				
				J = J + 1
			Loop 
			
			' Counts only grow in copy mode; an in-place pass keeps NN and NW.
			If NROTATE > 0 Then
				NN = NREF
				NW = NVIEW
			End If
		End If
		
		' Translation runs whenever any move offset is nonzero, including after rotated copies
		' were added.
		If (XMOVE <> 0) Or (YMOVE <> 0) Or (ZMOVE <> 0) Then
			ReDim NNFLAG(NN)
			NREF = NN
			NVIEW = NW
			' NW and NN here already include any rotated copies, but the range FWIRE to LWIRE
			' still names the original wires.
			NTR = NW + ((LWIRE - FWIRE) + 1) * NMOVE
			If NTR > 4000 Then
				Msg = "The number of wires exceeds the maximum of " & Str(4000) & "!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Sub
			End If
			
			NTR = 0
			i = FWIRE
			Do While i <= LWIRE
				NTR = NTR + NS(i)
				i = i + 1
			Loop 
			
			NTR = NTR * NMOVE
			
			If NTR > 8000 Then
				Msg = "The number of geometry points exceeds the maximum of " & Str(8000) & "!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Sub
			End If
			
			IC = CoorType
			If (CoorType > 0) And (NN > 0) Then
				If CoorType = 2 Then
					NS1 = -1
				Else
					NS1 = 1
				End If
				
				For N = 1 To NN
					XARG = DN(1, N)
					DN(1, N) = XARG * COSR(DN(2, N))
					DN(2, N) = XARG * SINR(NS1 * DN(2, N))
				Next 
				CoorType = 0
			End If
			
			If NMOVE = 0 Then
				NADD = 1
			Else
				NADD = NMOVE
			End If
			
			NREF = NN
			
			J = 1
			Do While J <= NADD
				
				' Offsets are multiples of the step, so XMOVE=0.5 with NMOVE=3 places copies at
				' 0.5, 1.0 and 1.5 along X.
				XSAVE = XMOVE * J
				YSAVE = YMOVE * J
				ZSAVE = ZMOVE * J
				
				If NMOVE > 0 Then
					' Same copy scheme as rotation: new wire slots and two fresh end nodes per
					' wire, each shifted by the offset.
					For N = FWIRE To LWIRE
						NVIEW = NVIEW + 1
						A(NVIEW) = A(N)
						NS(NVIEW) = NS(N)
						CAP(0, NVIEW) = CAP(0, N)
						CAP(1, NVIEW) = CAP(1, N)
						For IC = 1 To 2
							N1 = ND(IC, N)
							NREF = NREF + 1
							ND(IC, NVIEW) = NREF
							XPRIM = DN(1, N1)
							YPRIM = DN(2, N1)
							ZPRIM = DN(3, N1)
							DN(1, NREF) = XPRIM + XSAVE
							DN(2, NREF) = YPRIM + YSAVE
							DN(3, NREF) = ZPRIM + ZSAVE
						Next 
					Next 
				Else
					' In-place shift of the range, with NNFLAG keeping shared nodes from being
					' shifted twice.
					For N = 1 To NN
						NNFLAG(N) = 0
					Next 
					For N = FWIRE To LWIRE
						For IC = 1 To 2
							N1 = ND(IC, N)
							NREF = N1
							If NNFLAG(N1) = 0 Then
								NNFLAG(N1) = NREF
								XPRIM = DN(1, N1)
								YPRIM = DN(2, N1)
								ZPRIM = DN(3, N1)
								DN(1, NREF) = XPRIM + XSAVE
								DN(2, NREF) = YPRIM + YSAVE
								DN(3, NREF) = ZPRIM + ZSAVE
							End If
						Next 
					Next 
				End If
				J = J + 1
			Loop 
			
			If NMOVE > 0 Then
				NN = NREF
				NW = NVIEW
			End If
		End If
		
		' Nodes from NN+1 to NREF are written back as radius and an ATAN2 angle, the angle negated
		' for CoorType 2.
		If CoorType = 1 Then
			For N = (NN + 1) To NREF
				XPRIM = DN(1, N)
				YPRIM = DN(2, N)
				DN(1, N) = System.Math.Sqrt(XPRIM * XPRIM + YPRIM * YPRIM)
				DN(2, N) = ATAN2(XPRIM, YPRIM)
			Next 
		Else
			If CoorType = 2 Then
				
				For N = NN + 1 To NREF
					XPRIM = DN(1, N)
					YPRIM = DN(2, N)
					DN(1, N) = System.Math.Sqrt(XPRIM * XPRIM + YPRIM * YPRIM)
					DN(2, N) = -ATAN2(XPRIM, YPRIM)
				Next 
			End If
		End If
		' DIRTY marks the geometry as changed for the rest of the program before the form closes.
		DIRTY = 1
		
		Command4_Click(Command4, New System.EventArgs())
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
		
' Any runtime error in the passes lands here; arrays keep whatever the loops had written, the form
' closes, and the message warns that the geometry may be incomplete.
CleanUp_Renamed: 
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Command4_Click(Command4, New System.EventArgs())
		
		Msg = "Transform could not be completed!" & vbCrLf & "Geometry description may be incomplete!"
		MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
		
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Me.Close()
	End Sub
	
	Private Sub TFORM_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Select Case KeyCode
			' Escape closes the dialog without applying anything; KeyPreview lets the form see it
			' even while a text box has focus.
			Case 27
				Command4_Click(Command4, New System.EventArgs())
		End Select
	End Sub
	
	Private Sub TFORM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim J As Short
		Dim I As Short
		txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		Label1 = New Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7, _Label1_8, _Label1_9}
		Label2 = New Label() {_Label2_0}
		' With the control box hidden, the form closes only through Command4, Escape or the end of
		' COMMAND2_Click.
		ControlBox = False
		Label3.Font = FS
		Label3.ForeColor = FnFore
		Label3.BackColor = FnBack
		
		Label4.Font = FS
		Label4.ForeColor = FnFore
		Label4.BackColor = FnBack
		
		For J = 0 To 9
			txtFIELD(J).Font = FS
			txtFIELD(J).ForeColor = FnFore
			txtFIELD(J).BackColor = FnBack
			txtFIELD(J).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
			Label1(J).Font = FS
			Label1(J).ForeColor = FnFore
			Label1(J).BackColor = FnBack
		Next 
		
		Label2(0).Font = FS
		Label2(0).ForeColor = FnFore
		Label2(0).BackColor = FnBack
		
		COMMAND2.Font = FSLarge
		Command4.Font = FS
		COMMAND2.BackColor = LightBlue
		Command4.BackColor = LightBlue
		KeyPreview = True
		MERR = "TRANSFORMATIONS"
		Me.Text = MERR

		' FU(DimType) supplies the length unit shown in the translation heading.
		Label3.Text = "TRANSLATION (" & FU(DimType) & ")"
		PITCH = 0
		YAW = 0
		Roll = 0
		XMOVE = 0
		YMOVE = 0
		ZMOVE = 0
		' Defaults cover every wire with one in-place pass and all angles and offsets at zero.
		FWIRE = 1
		LWIRE = NW
		NROTATE = 0
		NMOVE = 0
		For I = 0 To 4
			txtFIELD(I).Text = 0
		Next I
		txtFIELD(5).Text = FWIRE
		txtFIELD(6).Text = LWIRE
		txtFIELD(7).Text = NROTATE
		txtFIELD(8).Text = NMOVE
		txtFIELD(9).Text = 0

		KeyDone = 0
		FirstKey = 0
		
	End Sub
	
	Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_9.Enter, _txtFIELD_8.Enter, _txtFIELD_7.Enter, _txtFIELD_6.Enter, _txtFIELD_5.Enter, _txtFIELD_4.Enter, _txtFIELD_3.Enter, _txtFIELD_2.Enter, _txtFIELD_1.Enter, _txtFIELD_0.Enter
		txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		Dim J As Short
		' Maps the sender to its field index so the matching box can be highlighted.
		If eventSender Is _txtFIELD_0 Then
			J = 0
		ElseIf eventSender Is _txtFIELD_1 Then 
			J = 1
		ElseIf eventSender Is _txtFIELD_2 Then 
			J = 2
		ElseIf eventSender Is _txtFIELD_3 Then 
			J = 3
		ElseIf eventSender Is _txtFIELD_4 Then 
			J = 4
		ElseIf eventSender Is _txtFIELD_5 Then 
			J = 5
		ElseIf eventSender Is _txtFIELD_6 Then 
			J = 6
		ElseIf eventSender Is _txtFIELD_7 Then 
			J = 7
		ElseIf eventSender Is _txtFIELD_8 Then 
			J = 8
		ElseIf eventSender Is _txtFIELD_9 Then 
			J = 9
		End If
		FirstKey = 0
		txtFIELD(J).BackColor = LightGray
	End Sub
	
	Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_9.KeyPress, _txtFIELD_8.KeyPress, _txtFIELD_7.KeyPress, _txtFIELD_6.KeyPress, _txtFIELD_5.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_0.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		
		Dim J As Short
		If eventSender Is _txtFIELD_0 Then
			J = 0
		ElseIf eventSender Is _txtFIELD_1 Then 
			J = 1
		ElseIf eventSender Is _txtFIELD_2 Then 
			J = 2
		ElseIf eventSender Is _txtFIELD_3 Then 
			J = 3
		ElseIf eventSender Is _txtFIELD_4 Then 
			J = 4
		ElseIf eventSender Is _txtFIELD_5 Then 
			J = 5
		ElseIf eventSender Is _txtFIELD_6 Then 
			J = 6
		ElseIf eventSender Is _txtFIELD_7 Then 
			J = 7
		ElseIf eventSender Is _txtFIELD_8 Then 
			J = 8
		ElseIf eventSender Is _txtFIELD_9 Then 
			J = 9
		End If
		' The first key in a field saves its text for reverting in Leave and empties the box.
		If FirstKey = 0 Then
			TEXTINITIAL = txtFIELD(J).Text
			txtFIELD(J).Text = ""
			FirstKey = 1
		End If
		
		Select Case J
			' Fields 5 to 8 take whole numbers, so only digits and backspace pass; the other
			' fields also accept E, e, the decimal point and signs for EVAL.
			Case 5 To 8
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
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		' Rejected keys become character 0 and are marked handled so they never reach the box.
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_9.Leave, _txtFIELD_8.Leave, _txtFIELD_7.Leave, _txtFIELD_6.Leave, _txtFIELD_5.Leave, _txtFIELD_4.Leave, _txtFIELD_3.Leave, _txtFIELD_2.Leave, _txtFIELD_1.Leave, _txtFIELD_0.Leave
		Dim INPUTGO As Single
		Dim J As Short
		
		txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		' Errors raised by EVAL are caught through Err.Number below instead of stopping the
		' handler.
		On Error Resume Next
		txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9}
		
		If eventSender Is _txtFIELD_0 Then
			J = 0
		ElseIf eventSender Is _txtFIELD_1 Then 
			J = 1
		ElseIf eventSender Is _txtFIELD_2 Then 
			J = 2
		ElseIf eventSender Is _txtFIELD_3 Then 
			J = 3
		ElseIf eventSender Is _txtFIELD_4 Then 
			J = 4
		ElseIf eventSender Is _txtFIELD_5 Then 
			J = 5
		ElseIf eventSender Is _txtFIELD_6 Then 
			J = 6
		ElseIf eventSender Is _txtFIELD_7 Then 
			J = 7
		ElseIf eventSender Is _txtFIELD_8 Then 
			J = 8
		ElseIf eventSender Is _txtFIELD_9 Then 
			J = 9
		End If
		
		' Only edited fields are parsed; an emptied field counts as 0.
		If KeyDone = 1 Then
			If txtFIELD(J).Text = "" Then txtFIELD(J).Text = "0"
			INPUTGO = EVAL(txtFIELD(J).Text)
			If Err.Number > 0 Then
				Msg = "There is an error in the input!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				INPUTGO = EVAL(TEXTINITIAL)
			End If
			Select Case J
				Case 0
					PITCH = INPUTGO
					' Angles must lie in 0 up to but not including 360; anything else reverts to
					' the saved text.
					If PITCH < 0 Then
						Msg = "Pitch must be greater than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						PITCH = EVAL(TEXTINITIAL)
					ElseIf PITCH >= 360 Then 
						Msg = "Pitch cannot be greater than 360 degrees!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						PITCH = EVAL(TEXTINITIAL)
					End If
					txtFIELD(J).Text = NSTR(PITCH, 2)
				Case 1
					YAW = INPUTGO
					If YAW < 0 Then
						Msg = "Yaw must be greater than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						YAW = EVAL(TEXTINITIAL)
					ElseIf YAW >= 360 Then 
						Msg = "Yaw cannot be greater than 360 degrees!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						YAW = EVAL(TEXTINITIAL)
					End If
					txtFIELD(J).Text = NSTR(YAW, 2)
				Case 2
					XMOVE = INPUTGO
					txtFIELD(J).Text = NSTR(INPUTGO, 1)
				Case 3
					YMOVE = INPUTGO
					txtFIELD(J).Text = NSTR(INPUTGO, 1)
				Case 4
					ZMOVE = INPUTGO
					txtFIELD(J).Text = NSTR(INPUTGO, 1)
				Case 5
					' First wire must be at least 1; a value above LWIRE is clamped to LWIRE
					' rather than reverted.
					If INPUTGO < 1 Then
						Msg = "Value must be greater than or equal to one!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						INPUTGO = EVAL(TEXTINITIAL)
					ElseIf INPUTGO > LWIRE Then 
						Msg = "First wire cannot be greater than the last wire!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						INPUTGO = LWIRE
					End If
					FWIRE = INPUTGO
					txtFIELD(J).Text = NSTR(INPUTGO, 4)
				Case 6
					' Last wire may not fall below FWIRE and is clamped to the current wire count
					' NW.
					If INPUTGO < FWIRE Then
						Msg = "Last wire cannot be less than the first wire!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						INPUTGO = EVAL(TEXTINITIAL)
					ElseIf INPUTGO > NW Then 
						Msg = "Value cannot be greater than the number of wires!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						INPUTGO = NW
					End If
					LWIRE = INPUTGO
					txtFIELD(J).Text = NSTR(INPUTGO, 4)
				Case 7
					' Copy counts get no range check here; COMMAND2_Click's capacity checks bound
					' them.
					NROTATE = INPUTGO
					txtFIELD(J).Text = NSTR(INPUTGO, 4)
				Case 8
					NMOVE = INPUTGO
					txtFIELD(J).Text = NSTR(INPUTGO, 4)
				Case 9
					Roll = INPUTGO
					If Roll < 0 Then
						Msg = "Roll must be greater than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						Roll = EVAL(TEXTINITIAL)
					ElseIf Roll >= 360 Then 
						Msg = "Roll cannot be greater than 360 degrees!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						Roll = EVAL(TEXTINITIAL)
					End If
					txtFIELD(J).Text = NSTR(Roll, 2)
			End Select
		End If
		
		' Restores the normal colours and clears both flags so the next field starts fresh.
		Dim D As TextBox
		D = txtFIELD(J)
		D.ForeColor = FnFore
		D.BackColor = FnBack
		KeyDone = False
		FirstKey = False
	End Sub
End Class
