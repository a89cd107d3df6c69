Option Strict Off
Option Explicit On
Partial Friend Class LPAli
	Inherits System.Windows.Forms.Form
	' Passive circuit editor, opened by NumCir: ICIR = 0 adds circuit CirTotal + 1, otherwise circuit
	' ICIR is changed. One row per component: type (1 R, 2 L, 3 C), value (ohms, mH, uF; held in
	' ohms, henries, farads as DESCRIBE prints them), + node, - node. The load port is node 1 to 0.
	Dim txtINPUT() As System.Windows.Forms.TextBox
	Dim FirstKey As Short
	Dim KeyDone As Short
	Dim UNITS() As Single = {0, 1, 1000, 1000000.0}

	Private Function ROW() As String
		Return String.Format("{0,-8}{1,-15}{2,-8}{3,-8}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text)
	End Function

	' Column C (0 to 3) of list row R, at the offsets ROW writes.
	Private Function COLUMN(ByVal R As Short, ByVal C As Short) As Single
		Return EVAL(Mid(List1.Items(R), 1 + Choose(C + 1, 0, 8, 23, 31), Choose(C + 1, 8, 15, 8, 8)))
	End Function

	Private Sub LPAli_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim I As Short
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		Icon = New Icon(MINIICON)
		ControlBox = False
		' KeyPreview lets the form's KeyDown see Escape while a text box has focus.
		KeyPreview = True
		MERR = "PASSIVE CIRCUITS"
		Text = MERR & " - circuit" & Str(If(ICIR = 0, CirTotal + 1, ICIR))
		For Each Ctl As Control In Controls
			Ctl.Font = FS
			If TypeOf Ctl Is Button Then
				CType(Ctl, Button).FlatStyle = FlatStyle.Flat
				Ctl.BackColor = LightBlue
			Else
				Ctl.ForeColor = fnFore
				Ctl.BackColor = fnBack
			End If
		Next Ctl
		Command4.Font = FSLarge
		LabelList.Font = FSC
		List1.Font = FSC
		List1.BorderStyle = BorderStyle.FixedSingle
		txtINPUT(0).Text = "1" : txtINPUT(1).Text = "50" : txtINPUT(2).Text = "1" : txtINPUT(3).Text = "0"
		If ICIR > 0 Then
			For I = 1 To NCOM(ICIR)
				txtINPUT(0).Text = NSTR(ResType(ICIR, I), 4)
				txtINPUT(1).Text = NSTR(RVALUE(ICIR, I) * UNITS(ResType(ICIR, I)), 1)
				txtINPUT(2).Text = NSTR(PNODE(ICIR, I), 4)
				txtINPUT(3).Text = NSTR(NNODE(ICIR, I), 4)
				List1.Items.Add(ROW())
			Next I
		End If
		KeyDone = 0
		FirstKey = 0
	End Sub

	Private Sub LPAli_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If eventArgs.KeyCode = Keys.Escape Then Close()
	End Sub

	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		Dim I As Short
		If List1.SelectedIndex < 0 Then Exit Sub
		For I = 0 To 3
			txtINPUT(I).Text = NSTR(COLUMN(List1.SelectedIndex, I), If(I = 1, 1, 4))
		Next I
	End Sub

	' Add: the row goes below the selection.
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		If List1.Items.Count >= MCOM Then
			Msg = "Number of components cannot exceed the maximum number " & Str(MCOM) & "!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		List1.Items.Insert(List1.SelectedIndex + 1, ROW())
		List1.SelectedIndex += 1
	End Sub

	' Modify: the selected row takes the boxes' values.
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim I As Short = List1.SelectedIndex
		If I < 0 Then Exit Sub
		List1.Items(I) = ROW()
	End Sub

	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		If List1.SelectedIndex >= 0 Then List1.Items.RemoveAt(List1.SelectedIndex)
	End Sub

	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		Close()
	End Sub

	' Adds, over the spanning trees of the circuit's graph (node 1 joined to node 0 when Merge = 1),
	' the product of the branch admittances times s (s/R, 1/L, s^2 C) into T(power of s). s is in
	' rad/us, as PowerCalc takes w = 2 pi f[MHz], so L is in uH and C in uF. No term is negative,
	' so a coefficient is zero only when no tree gives that power.
	Private Sub TREES(ByVal Merge As Short, ByRef T() As Double)
		Dim M, I, J, A, B, K, Power, Nodes As Short, Mask As Integer, Coef As Double
		Dim P(MCOM), Q(MCOM), E(MCOM), Label(MCIRN) As Short, V(MCOM) As Double, Used(MCIRN) As Boolean
		M = List1.Items.Count
		Used(0) = True : Used(1 - Merge) = True
		For I = 1 To M
			P(I) = COLUMN(I - 1, 2) : Q(I) = COLUMN(I - 1, 3)
			If P(I) = 1 Then P(I) = 1 - Merge
			If Q(I) = 1 Then Q(I) = 1 - Merge
			Used(P(I)) = True : Used(Q(I)) = True
			V(I) = COLUMN(I - 1, 1)
			Select Case COLUMN(I - 1, 0)
				Case 1 : V(I) = 1 / V(I) : E(I) = 1
				Case 2 : V(I) = 1 / (V(I) * 1000) : E(I) = 0
				Case 3 : E(I) = 2
			End Select
		Next I
		Nodes = 0
		For I = 0 To MCIRN
			If Used(I) Then Nodes += 1
		Next I
		' Each set of Nodes - 1 components that closes no loop is a spanning tree.
		For Mask = 0 To (1 << M) - 1
			For I = 0 To MCIRN : Label(I) = I : Next I
			K = 0 : Coef = 1 : Power = 0
			For I = 1 To M
				If ((Mask >> (I - 1)) And 1) = 1 Then
					A = Label(P(I)) : B = Label(Q(I))
					If A = B Then K = -1 : Exit For
					For J = 0 To MCIRN
						If Label(J) = B Then Label(J) = A
					Next J
					K += 1 : Coef *= V(I) : Power += E(I)
				End If
			Next I
			If K = Nodes - 1 Then T(Power) += Coef
		Next Mask
	End Sub

	' OK: the impedance at node 1 to node 0 is Z = s T(node 1 joined to 0) / T(circuit), so
	' N(s) = s T1(s), D(s) = T0(s); the common power of s is taken out and D's lowest term made 1.
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim I, K, LoD, LoN, HiN, HiD, Shift As Short
		Dim T0(3 * MCOM), T1(3 * MCOM) As Double
		TREES(0, T0)
		TREES(1, T1)
		LoD = -1 : LoN = -1
		For I = 0 To 2 * MCOM
			If T0(I) <> 0 Then HiD = I : If LoD < 0 Then LoD = I
			If T1(I) <> 0 Then HiN = I + 1 : If LoN < 0 Then LoN = I + 1
		Next I
		If LoD < 0 Then
			Msg = "The components must join node 1 to node 0 (the load port)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		K = If(ICIR = 0, CirTotal + 1, ICIR)
		If K > CirTotal Then CirTotal = K
		NCOM(K) = List1.Items.Count
		For I = 1 To NCOM(K)
			ResType(K, I) = COLUMN(I - 1, 0)
			RVALUE(K, I) = COLUMN(I - 1, 1) / UNITS(ResType(K, I))
			PNODE(K, I) = COLUMN(I - 1, 2)
			NNODE(K, I) = COLUMN(I - 1, 3)
		Next I
		Shift = If(LoN < LoD, LoN, LoD)
		NLO(K) = If(HiN > HiD, HiN, HiD) - Shift
		For I = 0 To MCOM
			LAN(K, I) = If(I + Shift > 0, T1(I + Shift - 1), 0) / T0(LoD)
			LAD(K, I) = T0(I + Shift) / T0(LoD)
		Next I
		Close()
	End Sub

	Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Enter, _txtINPUT_1.Enter, _txtINPUT_2.Enter, _txtINPUT_3.Enter
		FirstKey = 0
		eventSender.BackColor = LightGray
	End Sub

	Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_0.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' The first key saves the old text and clears the box, so typing replaces the value.
		If FirstKey = 0 Then
			TEXTINITIAL = eventSender.Text
			eventSender.Text = ""
			FirstKey = 1
		End If
		' Only the value takes E, e, ., +, -; the others take digits. Backspace always.
		Select Case KeyAscii
			Case 48 To 57, 8
			Case 69, 101, 46, 43, 45
				If eventSender IsNot _txtINPUT_1 Then KeyAscii = 0
			Case Else
				KeyAscii = 0
		End Select
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Leave, _txtINPUT_1.Leave, _txtINPUT_2.Leave, _txtINPUT_3.Leave
		Dim M As Single
		If KeyDone = 1 Then
			If eventSender.Text = "" Then eventSender.Text = TEXTINITIAL
			M = EVAL(eventSender.Text)
			Msg = ""
			If eventSender Is _txtINPUT_0 And (M < 1 Or M > 3) Then Msg = "Component type must be 1, 2 or 3!"
			If eventSender Is _txtINPUT_1 And M <= 0 Then Msg = "Value must be greater than zero!"
			If M > MCIRN Then
				If eventSender Is _txtINPUT_2 Or eventSender Is _txtINPUT_3 Then Msg = "Node number cannot be greater than " & Str(MCIRN) & "!"
			End If
			If Msg <> "" Then
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				M = EVAL(TEXTINITIAL)
			End If
			eventSender.Text = NSTR(M, If(eventSender Is _txtINPUT_1, 1, 4))
		End If
		eventSender.ForeColor = fnFore
		eventSender.BackColor = fnBack
		KeyDone = 0
		FirstKey = 0
	End Sub
End Class
