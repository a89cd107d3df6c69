' Keeps an editable list of up to 30 two-port networks, each a port pair plus the real and
' imaginary parts of Y11, Y12 and Y22. On load the shared arrays NetPort1, NetPort2 and Y11R
' through Y22I are formatted into fixed-width rows in List1. The add, modify and delete buttons
' (or Alt+A, Alt+M, Alt+D) then edit those rows from the eight text boxes, with ApplyCheck vetting
' a row first. Command4 runs Apply, which re-validates every row and only then writes the rows
' back to the arrays and NNetwork. ApplyCheckFlag, TempList, Msg and MERR are shared between these
' steps.
Option Strict Off
Option Explicit On
Friend Class NETWORKS
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set to 1 by the first keypress after a box is entered, so that only that key saves and
	''' clears the old text; Enter and Leave reset it to 0.
	''' </summary>
	Private FirstKey As Short
	''' <summary>
	''' Set to 1 by any keypress in a box, even a rejected one; Leave validates only when it is 1,
	''' so tabbing through a box leaves its text alone.
	''' </summary>
	Private KeyDone As Short
	''' <summary>
	''' Row index that ApplyCheck skips in its duplicate-port test: -1 when adding, the selected row
	''' when modifying.
	''' </summary>
	Private LITEM As Short
	''' <summary>
	''' Index of the box last entered; Activated uses it to pick the Port #1 or Port #2 box.
	''' </summary>
	Private WhIndex As Short
	Private Temp(7) As String
	''' <summary>
	''' Rebuilt from the designer controls at the start of nearly every handler, so index-based
	''' access works whichever handler runs first.
	''' </summary>
	Private Label1() As Label
	Private txtINPUT() As TextBox

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' The form opens as an MDI child of the form found from PARENT_Renamed, and that form is
		' shown first.
		MdiParent = PARENT_Renamed.FindForm()
		PARENT_Renamed.FindForm.Show()
	End Sub

	''' <summary>
	''' KeyPreview is set in Load, so these shortcuts reach the form even while a text box or the
	''' list has focus.
	''' </summary>
	Private Sub networks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.Alt And e.KeyCode = System.Windows.Forms.Keys.A Then
			ApplyCommand1()
		ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.M Then 
			ApplyCOMMAND2()
		ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.D Then 
			ApplyCommand3()
		ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then 
			Me.Close()
			currentNode.Close()
		End If
	End Sub

	''' <summary>
	''' Splits the selected row back into the eight boxes, using the same column widths the
	''' String.Format calls write: 8, 8, then six of 12.
	''' </summary>
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7
		
		Dim N As Short
		Dim I As Short
		Dim TESTL As String
		Dim QQ As String
		Dim MTEMP As String
		Dim SelItems As Short
		' Only acts when the list holds two or more rows, and does nothing if more than one row is
		' selected.
		If List1.Items.Count > 1 Then
			SelItems = 0
			For I = 1 To List1.Items.Count
				If List1.GetSelected(I - 1) Then
					SelItems = SelItems + 1
				End If
			Next I
			If SelItems > 1 Then Exit Sub
			N = List1.SelectedIndex
			If N > -1 Then
				TESTL = Str(N + 1)
				QQ = Str(List1.Items.Count)
				NUMINDEX.Text = "NETWORK " & TESTL & " of " & QQ
				MTEMP = List1.Items(N)
				' Column starts 1, 9, 17, 29, 41, 53, 65 and 77 follow from widths 8+8+12×6, so a
				' row is 88 characters wide.
				txtINPUT(0).Text = Mid(MTEMP, 1, 8)
				txtINPUT(1).Text = Mid(MTEMP, 9, 8)
				txtINPUT(2).Text = Mid(MTEMP, 17, 12)
				txtINPUT(3).Text = Mid(MTEMP, 29, 12)
				txtINPUT(4).Text = Mid(MTEMP, 41, 12)
				txtINPUT(5).Text = Mid(MTEMP, 53, 12)
				txtINPUT(6).Text = Mid(MTEMP, 65, 12)
				txtINPUT(7).Text = Mid(MTEMP, 77, 12)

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

	''' <summary>
	''' Inserts the boxes as a new row just below the selected row, after the limit check and
	''' ApplyCheck.
	''' </summary>
	Private Sub ApplyCommand1()
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7
		
		Dim I As Short
		Dim NT As Short
		' With 30 rows already listed NT becomes 31 and the add is refused.
		NT = List1.Items.Count + 1
		If NT > 30 Then
			Msg = "Number of two-port networks exceeds the maximum of " & Str(30S) & "!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		' -1 matches no row, so the new port pair is compared against every existing row.
		LITEM = -1
		ApplyCheckFlag = 0
		ApplyCheck()
		If ApplyCheckFlag = 1 Then Exit Sub
		' Left-aligned padding to 8 and 12 characters; with MaxLength 5 and 11 on typed input,
		' each typed field leaves at least one trailing space before the next column.
		TempList = String.Format("{0,-8}{1,-8}{2,-12}{3,-12}{4,-12}{5,-12}{6,-12}{7,-12}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text, txtINPUT(4).Text, txtINPUT(5).Text, txtINPUT(6).Text, txtINPUT(7).Text)
		Dim LineNo As Short
		If List1.Items.Count = 0 Then
			LineNo = 0
		Else
			' Example: with four rows and row index 1 selected, LineNo is 2, so the new row
			' becomes the third and the label reads Network 3 of 5. With nothing selected,
			' SelectedIndex is -1 and the row goes to the top.
			LineNo = List1.SelectedIndex + 1
		End If
		List1.Items.Insert(LineNo, TempList)
		Dim TESTL As String = Str(LineNo + 1)
		Dim QQ As String = Str(List1.Items.Count)
		NUMINDEX.Text = "Network " & TESTL & " of " & QQ
		' Clears every selection before selecting the new row, so the boxes and the highlighted
		' row stay in step.
		For I = 0 To List1.Items.Count - 1
			List1.SetSelected(I, False)
		Next I
		List1.SetSelected(LineNo, True)
	End Sub

	''' <summary>
	''' Validates the eight boxes as one network. Any failure shows a message, sets ApplyCheckFlag
	''' to 1 and returns; callers test that flag after the call.
	''' </summary>
	Private Sub ApplyCheck()
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		Dim TestItem As String
		Dim I As Short
		Dim TestSUM, R1, Xa, XX, AA1 As Single
		TestSUM = 0.0!
		' The test uses the sum of the absolute values of the six admittances, so only a network
		' whose values are all zero counts as empty.
		For I = 2 To 7
			TestSUM = TestSUM + System.Math.Abs(EVAL(txtINPUT(I).Text))
		Next I
		
		If System.Math.Abs(TestSUM) < 0.0000000001 Then
			Msg = "This 2-port network has no values for admittances!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			ApplyCheckFlag = 1
			Exit Sub
		End If
		' Compared as numbers through EVAL, so for example ports 3 and 2 are rejected even though
		' each would pass on its own.
		If EVAL(txtINPUT(0).Text) > EVAL(txtINPUT(1).Text) Then
			Msg = "Port #1 has to be at a lower current port than Port #2!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			ApplyCheckFlag = 1
			Exit Sub
		End If
		If EVAL(txtINPUT(0).Text) = EVAL(txtINPUT(1).Text) Then
			Msg = "Two-port network ports cannot be the same!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			ApplyCheckFlag = 1
			Exit Sub
		End If
		' The grounded test applies only when EnvType is nonzero and Z holds exactly zero at both
		' port numbers.
		If EnvType <> 0 Then
			If Z(CInt(EVAL(txtINPUT(0).Text))) = 0.0! And Z(CInt(EVAL(txtINPUT(1).Text))) = 0.0! Then
				Msg = "Both ports of a 2-port network cannot be grounded."
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				ApplyCheckFlag = 1
				Exit Sub
			End If
		End If
		' Rebuilt here so the port values are read from the same padded columns as the stored
		' rows.
		TempList = String.Format("{0,-8}{1,-8}{2,-12}{3,-12}{4,-12}{5,-12}{6,-12}{7,-12}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text, txtINPUT(4).Text, txtINPUT(5).Text, txtINPUT(6).Text, txtINPUT(7).Text)
		AA1 = EVAL(Mid(TempList, 1, 8))
		R1 = EVAL(Mid(TempList, 9, 8))
		' An empty list has nothing to duplicate, so the check ends with the flag still 0.
		If List1.Items.Count - 1 < 0 Then Exit Sub
		For I = 0 To List1.Items.Count - 1
			' Skipping LITEM lets a modified row keep its own port pair without clashing with its
			' old copy.
			If LITEM <> I Then
				TestItem = List1.Items(I)
				XX = EVAL(Mid(TestItem, 1, 8))
				Xa = EVAL(Mid(TestItem, 9, 8))
				' Only the port pair is compared; two rows with the same ports and different
				' admittances still count as duplicates.
				If AA1 = XX And R1 = Xa Then
					Msg = "Ports are already in the list!"
					MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
					ApplyCheckFlag = 1
					Exit For
				End If
			End If
		Next I
	End Sub
	
	''' <summary>
	''' Replaces the selected row with the boxes' contents in place.
	''' </summary>
	Private Sub ApplyCOMMAND2()
		Static TEMPinit(7) As String
		Dim I As Short
		
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		' Set before ApplyCheck so the row being replaced is excluded from the duplicate test.
		LITEM = List1.SelectedIndex
		ApplyCheckFlag = 0
		ApplyCheck()
		If ApplyCheckFlag = 1 Then Exit Sub
		If List1.Items.Count = 0 Then Exit Sub
		TempList = String.Format("{0,-8}{1,-8}{2,-12}{3,-12}{4,-12}{5,-12}{6,-12}{7,-12}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text, txtINPUT(4).Text, txtINPUT(5).Text, txtINPUT(6).Text, txtINPUT(7).Text)
		Dim LineN As Short = LITEM
		' Removing then inserting at the same index keeps the row's position and the count
		' unchanged.
		List1.Items.RemoveAt(LineN)
		List1.Items.Insert(LineN, TempList)
		For I = 0 To List1.Items.Count - 1
			List1.SetSelected(I, False)
		Next I
		List1.SetSelected(LineN, True)
	End Sub

	''' <summary>
	''' Deletes every selected row, then shows the new first row, or resets the boxes to defaults
	''' when the list is empty.
	''' </summary>
	Private Sub ApplyCommand3()
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		Dim I As Short
		Dim XX As Short
		Dim TEMP As String
		XX = List1.Items.Count - 1
		' Walking backward keeps the indices of rows not yet visited valid as rows are removed.
		For I = XX To 0 Step -1
			If List1.GetSelected(I) Then
				List1.Items.RemoveAt(I)
			End If
		Next I
		XX = List1.Items.Count
		If XX > 0 Then
			' Setting SelectedIndex also raises SelectedIndexChanged, which fills the boxes when
			' two or more rows remain; the lines below fill them in every case.
			List1.SelectedIndex = 0
			NUMINDEX.Text = "Network " & Str(1) & " of " & Str(XX)
			TEMP = List1.Items(0)
			txtINPUT(0).Text = Mid(TEMP, 1, 8)
			txtINPUT(1).Text = Mid(TEMP, 9, 8)
			txtINPUT(2).Text = Mid(TEMP, 17, 12)
			txtINPUT(3).Text = Mid(TEMP, 29, 12)
			txtINPUT(4).Text = Mid(TEMP, 41, 12)
			txtINPUT(5).Text = Mid(TEMP, 53, 12)
			txtINPUT(6).Text = Mid(TEMP, 65, 12)
			txtINPUT(7).Text = Mid(TEMP, 77, 12)

			Exit Sub
		ElseIf XX = 0 Then 
			txtINPUT(0).Text = "1"
			txtINPUT(1).Text = "2"
			txtINPUT(2).Text = ".02"
			txtINPUT(3).Text = "0"
			txtINPUT(4).Text = "0"
			txtINPUT(5).Text = "0"
			txtINPUT(6).Text = "0"
			txtINPUT(7).Text = "0"
			NUMINDEX.Text = ""
		End If
	End Sub

	''' <summary>
	''' Copies the list rows into the shared arrays at 1-based slots and sets NNetwork to the row
	''' count; an empty list just sets NNetwork to 0.
	''' </summary>
	Private Sub Apply()
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		Dim TestSUM As Single
		Dim TEMP As String
		Dim I, N As Short
		N = List1.Items.Count
		If N = 0 Then
			NNetwork = 0
			Exit Sub
		End If
		If N > 0 Then
			Dim II As Short
			Dim NP1, NP2 As Single
			II = 0S
			' Every row is checked before any stored network is written.
			ApplyCheckFlag = 1
			' Any failing row returns with ApplyCheckFlag still 1, so the caller does not close
			' the form and no array is written.
			For I = N - 1 To 0 Step -1
				TEMP = List1.Items(I)
				' Rows are 0-based in the list but 1-based in the arrays and in messages: row
				' index 0 is Network 1.
				II = I + 1
				NP1 = EVAL(Trim(Mid(TEMP, 1, 8)))
				NP2 = EVAL(Trim(Mid(TEMP, 9, 8)))
				TestSUM = System.Math.Abs(EVAL(Trim(Mid(TEMP, 17, 12)))) + System.Math.Abs(EVAL(Trim(Mid(TEMP, 29, 12)))) + System.Math.Abs(EVAL(Trim(Mid(TEMP, 41, 12)))) + System.Math.Abs(EVAL(Trim(Mid(TEMP, 53, 12)))) + System.Math.Abs(EVAL(Trim(Mid(TEMP, 65, 12)))) + System.Math.Abs(EVAL(Trim(Mid(TEMP, 77, 12))))
				If System.Math.Abs(TestSUM) < 0.0000000001 Then
					Msg = "Network " & Str(II) & " has no values for admittances." & vbCrLf
					Msg = Msg & "This network needs to be changed!"
					MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
					Exit Sub
				End If
				' Same order of tests as ApplyCheck, but the duplicate-port test is not repeated
				' here.
				If NP1 > NP2 Then
					Msg = "Port #1 has to be at a lower current port than Port #2!" & vbCrLf
					Msg = Msg & "Network " & Str(II) & "needs to be changed!"
					MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
					Exit Sub
				End If
				If NP1 = NP2 Then
					Msg = "Two-port network ports cannot be the same!" & vbCrLf
					Msg = Msg & "Network " & Str(II) & "needs to be changed!"
					MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
					Exit Sub
				End If
				If EnvType <> 0 Then
					If Z(EVAL(CStr(NP1))) = 0.0! And Z(EVAL(CStr(NP2))) = 0.0! Then
						Msg = "Both ports of a 2-port network cannot be grounded." & vbCrLf
						Msg = Msg & "Network " & Str(II) & "needs to be changed!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
						Exit Sub
					End If
				End If
			Next I
			' Reached only when every row passed, so clearing the flag here tells Command4 it may
			' close.
			ApplyCheckFlag = 0
			' Rows are written at slots 1 to N; slots above N keep whatever they held, and
			' NNetwork marks how many count.
			For I = N - 1 To 0 Step -1
				TEMP = List1.Items(I)
				II = I + 1
				NetPort1(II) = EVAL(Trim(Mid(TEMP, 1, 8)))
				NetPort2(II) = EVAL(Trim(Mid(TEMP, 9, 8)))
				Y11R(II) = EVAL(Trim(Mid(TEMP, 17, 12)))
				Y11I(II) = EVAL(Trim(Mid(TEMP, 29, 12)))
				Y12R(II) = EVAL(Trim(Mid(TEMP, 41, 12)))
				Y12I(II) = EVAL(Trim(Mid(TEMP, 53, 12)))
				Y22R(II) = EVAL(Trim(Mid(TEMP, 65, 12)))
				Y22I(II) = EVAL(Trim(Mid(TEMP, 77, 12)))
			Next I
			NNetwork = N
		End If
	End Sub
	
	''' <summary>
	''' Saves the list and, when every row is valid, closes the dialog together with currentNode.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		ApplyCheckFlag = 0
		Apply()
		' Flag 1 means Apply stopped on a bad row; the form stays open so the row can be
		' corrected.
		If ApplyCheckFlag = 1 Then Exit Sub
		Me.Close()
		currentNode.Close()
	End Sub
	
	''' <summary>
	''' Closes without Apply, so list edits made since the form opened are not written to the shared
	''' arrays.
	''' </summary>
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		Me.Close()
		currentNode.Close()
	End Sub
	
	''' <summary>
	''' Each time the form is activated, a positive ChNode is written as a port number into the box
	''' chosen by WhIndex.
	''' </summary>
	Private Sub Networks_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		If ChNode > 0 Then
			' WhIndex 0 targets the Port #1 box; any other value, including the admittance boxes 2
			' to 7, targets Port #2.
			If WhIndex = 0 Then
				txtINPUT(0).Text = NSTR(ChNode, 4)
			Else
				txtINPUT(1).Text = NSTR(ChNode, 4)
			End If
		End If
	End Sub
	
	Private Sub NETWORKS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		ReDim Label1(7)
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		Label1(0) = _Label1_0
		Label1(1) = _Label1_1
		Label1(2) = _Label1_2
		Label1(3) = _Label1_3
		Label1(4) = _Label1_4
		Label1(5) = _Label1_5
		Label1(6) = _Label1_6
		Label1(7) = _Label1_7

		Dim I As Short
		Dim NK As Short
		
		' Without a control box the form closes only through Command4, Command7 or Escape, each of
		' which also closes currentNode.
		Me.ControlBox = False
		Me.Font = FS
		Command1.Font = FS
		Command2.Font = FS
		Command3.Font = FS
		Command4.Font = FSLarge
		Command7.Font = FS
		Command1.FlatStyle = FlatStyle.Flat
		Command2.FlatStyle = FlatStyle.Flat
		Command3.FlatStyle = FlatStyle.Flat
		Command4.FlatStyle = FlatStyle.Flat
		Command7.FlatStyle = FlatStyle.Flat
		Command1.BackColor = LightBlue
		Command2.BackColor = LightBlue
		Command3.BackColor = LightBlue
		Command4.BackColor = LightBlue
		Command7.BackColor = LightBlue
		List1.Font = FSC
		List1.ForeColor = fnFore
		List1.BackColor = fnBack
		NUMINDEX.Font = FS
		NUMINDEX.ForeColor = fnFore
		NUMINDEX.BackColor = fnBack
		Label0.Font = FS
		Label0.ForeColor = fnFore
		Label0.BackColor = fnBack
		For I = 0 To 7
			Label1(I).Font = FS
			Label1(I).ForeColor = fnFore
			Label1(I).BackColor = fnBack
			txtINPUT(I).Font = FS
			txtINPUT(I).ForeColor = fnFore
			txtINPUT(I).BackColor = fnBack
			txtINPUT(I).BorderStyle = BorderStyle.FixedSingle
		Next I
		List1.BorderStyle = BorderStyle.FixedSingle
		List1.SelectionMode = SelectionMode.One
		Label0.Text = "Port #1      Port #2    Y11                                           Y12                                           Y22"
		Me.KeyPreview = True
		MERR = "TWO-PORT NETWORKS"
		Me.Text = MERR
		' The limits keep typed text shorter than the 8- and 12-character list columns, so the Mid
		' slices stay aligned.
		txtINPUT(0).MaxLength = 5
		txtINPUT(1).MaxLength = 5
		txtINPUT(2).MaxLength = 11
		txtINPUT(3).MaxLength = 11
		txtINPUT(4).MaxLength = 11
		txtINPUT(5).MaxLength = 11
		txtINPUT(6).MaxLength = 11
		txtINPUT(7).MaxLength = 11
		' NNetwork gives how many array slots, from 1, hold networks; the last one is shown in the
		' boxes and its row selected.
		If NNetwork > 0 Then
			NK = NNetwork
			For I = 1 To NK
				' Ports are formatted with NSTR mode 4 and admittances with mode 1, the same
				' pairing Leave uses when it rewrites a box.
				TempList = String.Format("{0,-8}{1,-8}{2,-12}{3,-12}{4,-12}{5,-12}{6,-12}{7,-12}", NSTR(NetPort1(I), 4), NSTR(NetPort2(I), 4), NSTR(Y11R(I), 1), NSTR(Y11I(I), 1), NSTR(Y12R(I), 1), NSTR(Y12I(I), 1), NSTR(Y22R(I), 1), NSTR(Y22I(I), 1))
				List1.Items.Add(TempList)
			Next I
			txtINPUT(0).Text = NSTR(NetPort1(NNetwork), 4)
			txtINPUT(1).Text = NSTR(NetPort2(NNetwork), 4)
			txtINPUT(2).Text = NSTR(Y11R(NNetwork), 1)
			txtINPUT(3).Text = NSTR(Y11I(NNetwork), 1)
			txtINPUT(4).Text = NSTR(Y12R(NNetwork), 1)
			txtINPUT(5).Text = NSTR(Y12I(NNetwork), 1)
			txtINPUT(6).Text = NSTR(Y22R(NNetwork), 1)
			txtINPUT(7).Text = NSTR(Y22I(NNetwork), 1)
			List1.SelectedIndex = NNetwork - 1
		Else
			txtINPUT(0).Text = "1"
			txtINPUT(1).Text = "2"
			txtINPUT(2).Text = ".02"
			txtINPUT(3).Text = "0"
			txtINPUT(4).Text = "0"
			txtINPUT(5).Text = "0"
			txtINPUT(6).Text = "0"
			txtINPUT(7).Text = "0"
			NUMINDEX.Text = ""
		End If
		' Both key flags start cleared so the first key in any box is treated as a fresh entry.
		FirstKey = 0
		KeyDone = 0
		FORMFLAG = 11
		currentNode.Show()
		' currentNode is placed with its left edge at this form's width and its top at 0; only the
		' location is changed.
		currentNode.SetBounds(MINDISPL.TwipsToPixels(MINDISPL.PixelsToTwips(Me.Width)), 0, 0, 0, BoundsSpecified.Location)
	End Sub
	
	''' <summary>
	''' Records which box gained focus and marks it in light gray until Leave restores the normal
	''' colors.
	''' </summary>
	Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Enter, _txtINPUT_1.Enter, _txtINPUT_2.Enter, _txtINPUT_3.Enter, _txtINPUT_4.Enter, _txtINPUT_5.Enter, _txtINPUT_6.Enter, _txtINPUT_7.Enter
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		Dim Index As Short
		If eventSender Is _txtINPUT_0 Then
			Index = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			Index = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			Index = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			Index = 3
		ElseIf eventSender Is _txtINPUT_4 Then 
			Index = 4
		ElseIf eventSender Is _txtINPUT_5 Then 
			Index = 5
		ElseIf eventSender Is _txtINPUT_6 Then 
			Index = 6
		ElseIf eventSender Is _txtINPUT_7 Then 
			Index = 7
		End If
		WhIndex = Index
		FirstKey = 0
		txtINPUT(Index).BackColor = LightGray
	End Sub
	
	''' <summary>
	''' The first key in a box saves the old text to TEXTINITIAL and empties the box, so typing
	''' replaces rather than appends; this happens even when that key is rejected.
	''' </summary>
	Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_0.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_3.KeyPress, _txtINPUT_4.KeyPress, _txtINPUT_5.KeyPress, _txtINPUT_6.KeyPress, _txtINPUT_7.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		Dim Index As Short
		If eventSender Is _txtINPUT_0 Then
			Index = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			Index = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			Index = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			Index = 3
		ElseIf eventSender Is _txtINPUT_4 Then 
			Index = 4
		ElseIf eventSender Is _txtINPUT_5 Then 
			Index = 5
		ElseIf eventSender Is _txtINPUT_6 Then 
			Index = 6
		ElseIf eventSender Is _txtINPUT_7 Then 
			Index = 7
		End If
		If FirstKey = 0 Then
			TEXTINITIAL = txtINPUT(Index).Text
			txtINPUT(Index).Text = ""
			FirstKey = 1
		End If
		Select Case Index
			Case 0, 1
				' Port boxes accept only digits 0-9 and backspace.
				Select Case KeyAscii
					Case 48 To 57, 8
					Case Else
						KeyAscii = 0
				End Select
			Case Else
				Select Case KeyAscii
					' Admittance boxes also accept E, e, '.', '+' and '-', enough for signed
					' decimals and exponent notation such as 2.5E-3.
					Case 48 To 57, 69, 101, 46, 43, 45, 8
					Case Else
						KeyAscii = 0
				End Select
		End Select
		KeyDone = 1
		' A rejected key becomes character 0 and is marked handled, so it never reaches the box.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' When a key was typed, restores, parses and range-checks the box's value, then rewrites it
	''' through NSTR; any bad value falls back to TEXTINITIAL.
	''' </summary>
	Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Leave, _txtINPUT_1.Leave, _txtINPUT_2.Leave, _txtINPUT_3.Leave, _txtINPUT_4.Leave, _txtINPUT_5.Leave, _txtINPUT_6.Leave, _txtINPUT_7.Leave
		' Lets a failure inside EVAL set Err instead of raising, so the Err.Number test below can
		' restore the old value.
		On Error Resume Next
		ReDim txtINPUT(7)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7

		Dim Index As Short
		If eventSender Is _txtINPUT_0 Then
			Index = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			Index = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			Index = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			Index = 3
		ElseIf eventSender Is _txtINPUT_4 Then 
			Index = 4
		ElseIf eventSender Is _txtINPUT_5 Then 
			Index = 5
		ElseIf eventSender Is _txtINPUT_6 Then 
			Index = 6
		ElseIf eventSender Is _txtINPUT_7 Then 
			Index = 7
		End If

		If KeyDone = 1 Then
			Dim Value As Single
			' A box left empty, including one cleared by a rejected first key, gets its text from
			' before the edit.
			If txtINPUT(Index).Text = "" Then txtINPUT(Index).Text = TEXTINITIAL
			Value = EVAL(txtINPUT(Index).Text)
			If Err.Number > 0 Then
				Msg = "An error occurred in the input!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Value = EVAL(TEXTINITIAL)
			End If
			Select Case Index
				' Port values must lie in 1 to NP; for example, with NP = 4 an entry of 5 is
				' refused and the old text returns.
				Case 0, 1
					If Value <= 0.0! Then
						Msg = "Ports must be greater than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						Value = EVAL(TEXTINITIAL)
					End If
					If Value > NP Then
						Msg = "Ports must be less than or equal to the number of current ports!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						Value = EVAL(TEXTINITIAL)
					End If
					txtINPUT(Index).Text = NSTR(Value, 4)
				' Boxes 2, 4 and 6 hold the real parts (conductances), which may not be negative.
				Case 2, 4, 6
					If Value < 0.0# Then
						Msg = "Conductance (admittance real value) cannot be less than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
						Value = EVAL(TEXTINITIAL)
					End If
					txtINPUT(Index).Text = NSTR(Value, 1)
				' Boxes 3, 5 and 7 hold the imaginary parts and accept any sign.
				Case 3, 5, 7
					txtINPUT(Index).Text = NSTR(Value, 1)
			End Select
		End If
		txtINPUT(Index).ForeColor = fnFore
		txtINPUT(Index).BackColor = fnBack
		' Clearing both flags means the next focus on any box starts a fresh edit.
		KeyDone = 0
		FirstKey = 0
	End Sub
End Class
