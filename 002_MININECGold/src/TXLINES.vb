' Edits a list of two-port transmission lines and copies it into the shared arrays TxPort1,
' TxPort2, TxLength and TxLenZo with count NTxLines. Load fills the list box from those arrays.
' The add, modify and delete routines then edit the list through the four text boxes, and Apply
' writes the list back before the form closes. Each list row is one fixed-width string: two
' 8-character port fields, then two 14-character fields for length and impedance. Those fields are
' always cut back out with Mid at the same offsets. ApplyCheck reports failure through the shared
' ApplyCheckFlag, which callers must clear before calling it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Friend Class Txlines
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' FirstKey marks that the current box has already been cleared by its first keystroke. KeyDone
	''' marks that any key was typed before focus left. Whindex remembers the last text box entered,
	''' for Activated. LITEM is the row index ApplyCheck skips.
	''' </summary>
	Dim FirstKey, KeyDone, LITEM, Whindex As Short
	Dim Temp(3) As String
	Dim Label1() As System.Windows.Forms.Label
	Dim txtINPUT() As TextBox
	
	Private Sub txlines_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' These shortcuts reach the form because Load sets KeyPreview, so they work while a text
		' box has focus.
		If eventArgs.Alt And eventArgs.KeyCode = System.Windows.Forms.Keys.A Then
			ApplyCommand1()
		ElseIf eventArgs.Alt And eventArgs.KeyCode = System.Windows.Forms.Keys.M Then
			ApplyCOMMAND2()
		ElseIf eventArgs.Alt And eventArgs.KeyCode = System.Windows.Forms.Keys.D Then
			ApplyCommand3()
		ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
			' Escape Key to Exit the Form (In this case)
			Me.Close()
			' The companion currentNode window is shown by Load, so it is closed together with
			' this form.
			currentNode.Close()
		End If
	End Sub
	
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		' The control array is rebuilt at the start of each handler, so indexing never depends on
		' which handler ran first.
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		Dim I, K, J As Short
		Dim L1, L2, L3 As String
		' With a single row nothing is refreshed, and a multi-row selection also leaves the boxes
		' alone. J counts the selected rows.
		If List1.Items.Count > 1 Then
			J = 0
			For K = 1 To List1.Items.Count
				If List1.GetSelected(K - 1) = True Then J = J + 1
			Next K
			If Not J > 1 Then
				I = List1.SelectedIndex
				If I > -1 Then
					L1 = Str(I + 1)
					L2 = Str(List1.Items.Count)
					NUMINDEX.Text = "Two-port transmission line" + L1 + " of " + L2
					L3 = List1.Items(I)
					' The Mid offsets 1, 9, 17 and 31 match the {0,-8}{1,-8}{2,-14}{3,-14} layout,
					' so each value must fit its width.
					txtINPUT(0).Text = Mid(L3, 1, 8)
					txtINPUT(1).Text = Mid(L3, 9, 8)
					txtINPUT(2).Text = Mid(L3, 17, 14)
					txtINPUT(3).Text = Mid(L3, 31, 14)
				End If
			End If
		End If
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		ApplyCommand1()
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		ApplyCOMMAND2()
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		ApplyCommand3()
	End Sub
	
	Private Sub ApplyCommand1()
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		Dim I As Short
		I = List1.Items.Count + 1
		' The list holds at most 30 rows; the new count is tested before anything is validated.
		If I > 30 Then
			Msg = "The number of two-port transmission lines exceeds the maximum of " & Str(CShort(30)) & " !"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
			Exit Sub
		End If
		' LITEM = -1 matches no row, so an added line is checked for duplicates against every
		' existing row.
		LITEM = -1
		ApplyCheckFlag = 0
		ApplyCheck()
		If ApplyCheckFlag = 1 Then Exit Sub
		TempList = String.Format("{0,-8}{1,-8}{2,-14}{3,-14}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text)
		Dim IL As Short
		' The new row goes after the selected row. For example, with four rows and index 1
		' selected, IL = 2 and the new row becomes the third. With no selection, SelectedIndex is
		' -1 and the row goes to the top.
		If List1.Items.Count = 0 Then
			IL = 0
		Else
			IL = List1.SelectedIndex + 1
		End If
		'
		' This routine inserts the new TLine values in the Listbox
		'
		List1.Items.Insert(IL, TempList)
		List1.SelectedIndex = IL
		Dim L1, L2 As String
		L1 = Str(IL + 1)
		L2 = Str(List1.Items.Count)
		NUMINDEX.Text = "Two-port transmission line " + L1 + " of " + L2
		' All rows are cleared and then only the new row is selected, so the boxes and label stay
		' tied to one row.
		For I = 0 To List1.Items.Count - 1
			List1.SetSelected(I, False)
		Next I
		List1.SetSelected(IL, True)
	End Sub
	
	''' <summary>
	''' Validates the four text boxes for ApplyCommand1 and ApplyCOMMAND2. It shows the first
	''' problem found, sets ApplyCheckFlag to 1 and returns; otherwise it leaves the flag as the
	''' caller set it.
	''' </summary>
	Private Sub ApplyCheck()
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		Dim I, LTx4 As Short, LTx1, LTx2, LP1, LP2, LP3 As String
		TempList = ""
		If txtINPUT(0).Text = txtINPUT(1).Text Then
			Msg = "Two-port transmission line ports cannot be the same!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
			ApplyCheckFlag = 1
			Exit Sub
		End If
		' Ports must be ascending, so a line from 3 to 1 must be entered as 1 to 3. Together with
		' the equality test this means port 1 is below port 2.
		If EVAL(txtINPUT(0).Text) <= EVAL(txtINPUT(1).Text) Then GoTo TX10
		Msg = "Port #1 has to be at a lower current port than Port #2!"
		MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
		ApplyCheckFlag = 1
		Exit Sub
TX10:
		' This check runs only when EnvType is nonzero, and it rejects the line when Z gives 0 for
		' both ports.
		If EnvType = 0 Then GoTo TX15
		If Z(EVAL(txtINPUT(0).Text)) <> 0 Or Z(EVAL(txtINPUT(1).Text)) <> 0 Then GoTo TX15
		Msg = "Both ports of a 2-port transmission line cannot be grounded."
		MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
		ApplyCheckFlag = 1
		Exit Sub
TX15:
		TempList = String.Format("{0,-8}{1,-8}{2,-14}{3,-14}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text)
		LTx1 = EVAL(Mid(TempList, 1, 8))
		LTx2 = EVAL(Mid(TempList, 9, 8))
		LTx4 = List1.Items.Count - 1
		If LTx4 < 0 Then Exit Sub
		' Duplicates are judged on the port pair alone; length and impedance may differ. The row
		' at LITEM is skipped so a row can be modified in place.
		For I = 0 To LTx4
			If LITEM = I Then GoTo TX20
			LP1 = List1.Items(I)
			LP2 = EVAL(Mid(LP1, 1, 8))
			LP3 = EVAL(Mid(LP1, 9, 8))
			If LTx1 = LP2 And LTx2 = LP3 Then
				Msg = "Ports are already in the list!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
				ApplyCheckFlag = 1
				Exit For
			End If
TX20:
		Next I
	End Sub
	
	Private Sub ApplyCOMMAND2()
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		Dim I, J As Short
		' The selected row is both the row replaced and the row skipped by the duplicate check.
		LITEM = List1.SelectedIndex
		ApplyCheckFlag = 0
		ApplyCheck()
		If ApplyCheckFlag = 1 Then Exit Sub
		If List1.Items.Count = 0 Then Exit Sub
		TempList = String.Format("{0,-8}{1,-8}{2,-14}{3,-14}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text)
		J = LITEM
		' Removing and then inserting at the same index replaces the row while keeping its
		' position.
		List1.Items.RemoveAt(J)
		List1.Items.Insert(J, TempList)
		For I = 0 To List1.Items.Count - 1
			List1.SetSelected(I, False)
		Next I
		List1.SetSelected(J, True)
	End Sub
	
	Private Sub ApplyCommand3()
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		Dim I, K As Short, TMNT As String
		K = List1.Items.Count - 1
		' Rows are removed from the end backward, so earlier indices stay valid while later rows
		' are deleted.
		For I = K To 0 Step -1
			If List1.GetSelected(I) = True Then List1.Items.RemoveAt(I)
		Next I
		K = List1.Items.Count
		If K > 0 Then
			List1.SelectedIndex = 0
			NUMINDEX.Text = "Two-port transmission line " & Str(1) & " of " & Str(K)
			TMNT = List1.Items(0)
			txtINPUT(0).Text = Mid(TMNT, 1, 8)
			txtINPUT(1).Text = Mid(TMNT, 9, 8)
			txtINPUT(2).Text = Mid(TMNT, 17, 14)
			txtINPUT(3).Text = Mid(TMNT, 31, 14)
		Else
			' With the list empty, the boxes fall back to ports 1 and 2, length 1 and impedance
			' 50.
			txtINPUT(0).Text = "1"
			txtINPUT(1).Text = "2"
			txtINPUT(2).Text = "1"
			txtINPUT(3).Text = "50"
			NUMINDEX.Text = ""
		End If
	End Sub
	
	''' <summary>
	''' Writes the list into the shared arrays from index 1. Rows are read from last to first, so
	''' TxPort1(1) holds the last list row. For example, rows A, B, C become entries 1 = C, 2 = B, 3
	''' = A. The first invalid row shows an error and sets NTxLines to 0, discarding every line. On
	''' success NTxLines and DIRTY are set.
	''' </summary>
	Private Sub Apply()
		Dim I, J As Short
		Dim K As Short
		Dim L1 As String
		J = List1.Items.Count
		If J = 0 Then
			NTxLines = 0
			Exit Sub
		End If
		J = List1.Items.Count
		If J <= 0 Then Exit Sub
		K = 0

		For I = J - 1 To 0 Step -1
			L1 = List1.Items(I)
			Temp(0) = Mid(L1, 1, 8)
			Temp(1) = Mid(L1, 9, 8)
			Temp(2) = Mid(L1, 17, 14)
			Temp(3) = Mid(L1, 31, 14)
			K = K + 1
			TxPort1(K) = EVAL(Temp(0))
			TxPort2(K) = EVAL(Temp(1))
			TxLength(K) = EVAL(Temp(2))
			TxLenZo(K) = EVAL(Temp(3))
			' Rows stored before a later row fails stay in the arrays, but NTxLines = 0 marks none
			' of them as defined.
			If TxPort1(K) <> TxPort2(K) Then GoTo TX20
			Msg = "Coincident Port #1 and Port#2 is not allowed!" + vbCrLf
			Msg = Msg + "2-port transmission lines are not defined!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
			NTxLines = 0
			Exit Sub
TX20:
			If EnvType = 0 Then GoTo TX25
			If Z(TxPort1(K)) <> 0 Or Z(TxPort2(K)) <> 0 Then GoTo TX25
			Msg = "Both ports of a 2-port transmission line cannot be grounded." + vbCrLf
			Msg = Msg + "2-port transmission lines are not defined!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
			NTxLines = 0
			Exit Sub
TX25:
		Next I
		NTxLines = K
		DIRTY = 1
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		' The list is committed before closing; the Command7 handler closes without calling Apply.
		Apply()
		Me.Close()
		currentNode.Close()
	End Sub
	
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		Me.Close()
		currentNode.Close()
	End Sub
	
	Private Sub Txlines_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		' A positive ChNode is copied into a port box: box 0 when it was entered last, otherwise
		' box 1, including after boxes 2 or 3.
		If ChNode <= 0 Then Exit Sub
		If Whindex = 0 Then
			txtINPUT(0).Text = NSTR(ChNode, 4)
		Else
			txtINPUT(1).Text = NSTR(ChNode, 4)
		End If
	End Sub
	
	Private Sub Txlines_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		Label1 = New Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3}

		Dim I As Short
		Dim K As Short
		' The title-bar close box is removed, leaving the buttons and Escape to close this form
		' and currentNode together.
		ControlBox = False
		Me.Font = FS
		Command1.Font = FS
		Command2.Font = FS
		Command3.Font = FS
		Command4.Font = FSLarge
		Command7.Font = FS
		Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command1.BackColor = LightBlue
		Command2.BackColor = LightBlue
		Command3.BackColor = LightBlue
		Command4.BackColor = LightBlue
		Command7.BackColor = LightBlue
		List1.Font = FSC
		List1.ForeColor = fnFore
		List1.BackColor = fnBack
		List1.BorderStyle = BorderStyle.FixedSingle
		List1.SelectionMode = SelectionMode.One
		NUMINDEX.Font = FS
		NUMINDEX.ForeColor = fnFore
		NUMINDEX.BackColor = fnBack
		LabelList.Font = FS
		LabelList.ForeColor = fnFore
		LabelList.BackColor = fnBack
		For I = 0 To 3
			Label1(I).Font = FS
			Label1(I).ForeColor = fnFore
			Label1(I).BackColor = fnBack
			txtINPUT(I).Font = FS
			txtINPUT(I).ForeColor = fnFore
			txtINPUT(I).BackColor = fnBack
			txtINPUT(I).BorderStyle = BorderStyle.FixedSingle
		Next I
		LabelList.Text = "Port #1     Port #2     Line length          Characteristic impedance"
		KeyPreview = True
		MERR = "TWO-PORT TRANSMISSION LINES"
		Me.Text = MERR
		If NTxLines <= 0 Then GoTo TX5
		' Entries are added in array order, and the last one is selected and loaded into the
		' boxes. K equals NTxLines here as long as the list started empty.
		For I = 1 To NTxLines
			TempList = String.Format("{0,-8}{1,-8}{2,-14}{3,-14}", NSTR(TxPort1(I), 4), NSTR(TxPort2(I), 4), NSTR(TxLength(I), 1), NSTR(TxLenZo(I), 1))
			List1.Items.Add(TempList)
		Next I
		K = List1.Items.Count
		List1.SetSelected(K - 1, True)
		txtINPUT(0).Text = NSTR(TxPort1(K), 4)
		txtINPUT(1).Text = NSTR(TxPort2(K), 4)
		txtINPUT(2).Text = NSTR(TxLength(K), 1)
		txtINPUT(3).Text = NSTR(TxLenZo(K), 1)
		GoTo TX10
TX5:
		K = 0
		txtINPUT(0).Text = "1"
		' The default second port is NP, the number of current ports.
		txtINPUT(1).Text = NSTR(NP, 4)
		txtINPUT(2).Text = "1"
		txtINPUT(3).Text = "50"
TX10:
		KeyDone = 0
		FirstKey = 0
		FORMFLAG = 12
		currentNode.Show()
		' currentNode is placed to the right of this form: its x position is the form width plus
		' 100 twips, converted back to pixels.
		currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), 0, 0, 0, BoundsSpecified.Location)
	End Sub
	
	Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Enter, _txtINPUT_1.Enter, _txtINPUT_2.Enter, _txtINPUT_3.Enter
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		Dim Index As Short
		If eventSender Is _txtINPUT_0 Then
			Index = 0
		ElseIf eventSender Is _txtINPUT_1 Then
			Index = 1
		ElseIf eventSender Is _txtINPUT_2 Then
			Index = 2
		ElseIf eventSender Is _txtINPUT_3 Then
			Index = 3
		End If
		' Stores which box was entered so Activated knows whether to fill port 1 or port 2.
		' FirstKey is reset so the next keystroke clears the box.
		Whindex = Index
		FirstKey = 0
		txtINPUT(Index).BackColor = LightGray
	End Sub
	
	Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_0.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		Dim Index As Short
		If eventSender Is _txtINPUT_0 Then
			Index = 0
		ElseIf eventSender Is _txtINPUT_1 Then
			Index = 1
		ElseIf eventSender Is _txtINPUT_2 Then
			Index = 2
		ElseIf eventSender Is _txtINPUT_3 Then
			Index = 3
		End If
		' The first key typed in a box saves its text in TEXTINITIAL and empties it, so typing
		' replaces the value rather than appending. For example, typing 7 into a box holding 3
		' leaves "7" with TEXTINITIAL = "3".
		If FirstKey <> 0 Then GoTo TX5
		TEXTINITIAL = txtINPUT(Index).Text
		txtINPUT(Index).Text = ""
		FirstKey = 1
TX5:
		Select Case Index
			' Port boxes accept only digits and backspace. Length and impedance boxes also accept
			' E, e, ., + and -, so values like 1.5E-2 can be typed.
			Case 0, 1
				Select Case KeyAscii
					Case 48 To 57 '0-9
					Case 8 'backspace
					Case Else
						KeyAscii = 0
				End Select
			Case Else
				Select Case KeyAscii
					Case 48 To 57 '0-9
					Case 69, 101, 46, 43, 45, 8 'E, e, ., +, -, backspace
					Case Else
						KeyAscii = 0
				End Select
		End Select
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		' A rejected key is turned into character 0 and marked handled, so it never reaches the
		' box.
		If (KeyAscii = 0) Then eventArgs.Handled = True
	End Sub
	
	Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Leave, _txtINPUT_1.Leave, _txtINPUT_2.Leave, _txtINPUT_3.Leave
		' On Error Resume Next lets a failed EVAL set Err.Number instead of throwing, which the
		' test below relies on.
		On Error Resume Next
		txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

		Dim Index As Short
		If eventSender Is _txtINPUT_0 Then
			Index = 0
		ElseIf eventSender Is _txtINPUT_1 Then
			Index = 1
		ElseIf eventSender Is _txtINPUT_2 Then
			Index = 2
		ElseIf eventSender Is _txtINPUT_3 Then
			Index = 3
		End If
		' When no key was typed, validation is skipped and only the colours are restored.
		If Not (KeyDone = 1) Then GoTo TX5
		' An emptied box reverts to the text it held before the first keystroke.
		If txtINPUT(Index).Text = "" Then txtINPUT(Index).Text = TEXTINITIAL
		Dim LVAL As Double, L1 As Short
		LVAL = EVAL(txtINPUT(Index).Text)
		If Err.Number > 0 Then
			Msg = "There is an error in the input!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
			LVAL = EVAL(TEXTINITIAL)
		End If
		Select Case Index
			Case 0, 1 ' Port numbers
				L1 = LVAL
				' Invalid ports revert to TEXTINITIAL. For example, with NP = 4, typing 5 shows a
				' warning and restores the old port.
				If L1 <= 0 Then
					Msg = "Port numbers must be greater than zero!"
					MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
					L1 = EVAL(TEXTINITIAL)
				End If
				If L1 <= NP Then GoTo TX9
				Msg = "Port numbers cannot be greater than the number of current ports!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				L1 = EVAL(TEXTINITIAL)
TX9:
				txtINPUT(Index).Text = NSTR(L1, 4)
			Case 2
				' A zero line length is rejected, but negative lengths pass. The impedance box
				' below is only reformatted, with no range check.
				If LVAL <> 0 Then GoTo TX10
				Msg = "Line length cannot be equal to zero!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				LVAL = EVAL(TEXTINITIAL)
TX10:
				txtINPUT(Index).Text = NSTR(LVAL, 1)
			Case 3
				txtINPUT(Index).Text = NSTR(LVAL, 1)
		End Select
TX5:
		txtINPUT(Index).ForeColor = fnFore
		txtINPUT(Index).BackColor = fnBack
		' Both flags are cleared so the next box entered starts with a fresh first keystroke.
		KeyDone = 0
		FirstKey = 0
	End Sub
End Class
