' Edits the list of straight wires for the model. Each list row is a fixed-width text record
' holding the segments, the first and second geometry point, two end-cap flags and the radius, and
' the text boxes and yes/no buttons load from it and write back to it. Load fills the list from
' the shared wire arrays, or proposes a default wire whose segment count comes from its length and
' the highest sweep frequency, and it opens the two companion node forms beside this one. Add and
' Modify both run ApplyCheck, which validates the entered points and builds TempList before a row
' is inserted or replaced. Store (Command4) parses every row back into the shared arrays, clears
' end caps at junctions and closes all three forms.
Option Strict Off
Option Explicit On

Friend Class WIRE
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' ApplyCheck sets this to 1 when any check fails. Add presets it to 0 and Modify to -1, and -1
	''' makes ApplyCheck return before the duplicate-wire scan unless an earlier check changed it.
	''' </summary>
	Private ApplyCheckFlag As Short
	''' <summary>
	''' Stays 0 until the first key press in the focused box; that press saves the old text in
	''' TEXTINITIAL and clears the box.
	''' </summary>
	Private FirstKey As Short
	''' <summary>
	''' Set to 1 once any key is typed into a box, so Leave validates only boxes that received keys.
	''' </summary>
	Private KeyDone As Short
	''' <summary>
	''' Add sets this to -1, and ApplyCheck scans for duplicate wires only while it is nonzero.
	''' </summary>
	Private LITEM As Short
	''' <summary>
	''' Index of the text box entered last. Activated uses the value 2 to choose which
	''' geometry-point box receives a picked node.
	''' </summary>
	Private WhIndex As Short
	''' <summary>
	''' Holds the six columns of a row in Store, and the cap words at indices 4 and 5 in Load.
	''' </summary>
	Dim Temp(5) As String
    ''' <summary>
    ''' These control arrays wrap the designer controls. Each handler that indexes them rebuilds
    ''' them first, so indexing does not depend on Load having run.
    ''' </summary>
    Private LABEL() As System.Windows.Forms.Label
    Private cmdcap() As System.Windows.Forms.Button
    Private txtINPUT() As System.Windows.Forms.TextBox
	
	''' <summary>
	''' Toggles the clicked cap button between yes and no. Any other text, including the blank left
	''' by a multi-selection, becomes yes.
	''' </summary>
	Private Sub cmdcap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdcap_1.Click, _cmdcap_0.Click
		cmdcap = New System.Windows.Forms.Button() {_cmdcap_0, _cmdcap_1}
		Dim Cnum As Short
		If eventSender Is _cmdcap_0 Then
			Cnum = 0
		ElseIf eventSender Is _cmdcap_1 Then 
			Cnum = 1
		End If
		If Trim(cmdcap(Cnum).Text) = "yes" Then
			cmdcap(Cnum).Text = "no"
		Else
			cmdcap(Cnum).Text = "yes"
		End If
	End Sub
	Private Sub cmdCAP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _cmdcap_1.KeyPress, _cmdcap_0.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		cmdcap = New System.Windows.Forms.Button() {_cmdcap_0, _cmdcap_1}
		Dim Cnum As Short
		If eventSender Is _cmdcap_0 Then
			Cnum = 0
		ElseIf eventSender Is _cmdcap_1 Then 
			Cnum = 1
		End If
		' Space and Enter already raise the button's Click, which does the toggle.
		If KeyAscii <> 32 And KeyAscii <> 13 Then
			If Trim(cmdcap(Cnum).Text) = "yes" Then
				cmdcap(Cnum).Text = "no"
			Else
				cmdcap(Cnum).Text = "yes"
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Alt+A, Alt+M and Alt+D run Add, Modify and Delete, and the KeyPreview set in Load lets the
	''' form see these keys while a child control has focus. Escape closes this form and both
	''' companion forms.
	''' </summary>
	Private Sub WIRE_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		'ShortCuts
        If e.Alt And e.KeyCode = System.Windows.Forms.Keys.A Then
			ApplyCommand1()
        ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.M Then 
			ApplyCOMMAND2()
        ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.D Then 
			ApplyCommand3()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then 
            Me.Close()
            currentNode.Close()
            GeoNode.Close()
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
	''' Inserts the entered wire as a new row right after the current selection; with nothing
	''' selected, SelectedIndex is -1 and the row goes to the top. For example, with index 2
	''' selected the row lands at index 3 and the label reads Wire 4 of N.
	''' </summary>
	Private Sub ApplyCommand1()
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		cmdcap = New System.Windows.Forms.Button() {_cmdcap_0, _cmdcap_1}
		'-----make sure no more than 1 wire is selected
		Dim NS As Short = List1.SelectedItems.Count
		If NS > 1 Then
			Msg = "When multiple items are selected, ADD cannot be used!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If
		'-----check # wires: max 4000
		Dim II As Short = List1.Items.Count + 1
		If II > 4000 Then
			Msg = "Number of wires exceeds the maximum of " & Str(4000S) & "!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Exit Sub
		End If
		LITEM = - 1
		ApplyCheckFlag = 0
		ApplyCheck()
		If ApplyCheckFlag = 1 Then Exit Sub
		Dim Temp3 As Short = List1.SelectedIndex + 1
		List1.Items.Insert(Temp3, TempList)
		
		Dim S1 As String = Str(Temp3 + 1)
		Dim NC As Short = List1.Items.Count
		Dim S2 As String = Str(NC)
		NUMINDEX.Text = "Wire " & S1 & " of " & S2
		' Clears any multi-selection so that only the new row ends up selected.
		For II = 0 To List1.Items.Count - 1
			List1.SetSelected(II, False)
		Next II
		List1.SetSelected(Temp3, True)
	End Sub
	
	''' <summary>
	''' Checks the two geometry points against the node coordinates DN and the ground setting, then
	''' formats the entered values into TempList. Each failing check shows its own message and sets
	''' the flag to 1, and the checks do not stop at the first failure, so one bad wire can raise
	''' several messages.
	''' </summary>
	Private Sub ApplyCheck()
		Dim M1, M2, I As Short
		
		'First geometry point
		M1 = CInt(txtINPUT(2).Text)
		'Second geometry point
		M2 = CInt(txtINPUT(3).Text)
		
		'wire length
		Dim DX, DY, DZ, RL2 As Single
		DX = DN(1, M1) - DN(1, M2)
		DY = DN(2, M1) - DN(2, M2)
		DZ = DN(3, M1) - DN(3, M2)
		' The squared distance is compared, so no square root is needed. Below 1e-15 the points
		' share coordinates even when their numbers differ, which the M1 = M2 test would miss.
		RL2 = DX * DX + DY * DY + DZ * DZ
		If RL2 < 1.0E-15 Then
			Msg = "Two geometry points are equivalent!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			ApplyCheckFlag = 1
		End If
		'zero length wire
		If M1 = M2 Then
			Msg = "The same geometry points mean zero length wire!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			ApplyCheckFlag = 1
		End If
		'GROUND PLANE OPTION: CHECK GEOMETRY POINT HEIGHTS
		If EnvType > 0 Then
			If DN(3, M1) = 0.0! And DN(3, M2) = 0.0! Then
				Msg = "Wire in ground plane!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
				ApplyCheckFlag = 1
			End If
			If DN(3, M1) < 0.0! Then
				Msg = "1st geometry point below ground!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
				ApplyCheckFlag = 1
			End If
			If DN(3, M2) < 0.0! Then
				Msg = "2nd geometry point below ground!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
				ApplyCheckFlag = 1
			End If
		End If
		
		'define TempList
		TempList = String.Format("{0,-9}{1,-8}{2,-8}{3,-8}{4,-8}{5,-12}", txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text, cmdcap(0).Text, cmdcap(1).Text, txtINPUT(0).Text)
		
		'IS WIRE IN LIST ALREADY?
		If ApplyCheckFlag = - 1 Then Exit Sub
		
		' This scan is reached with the flag at 0 for Add, or at 1 after a failed check. Each
		' row's point columns are parsed and matched in either order, so a wire from 3 to 7
		' duplicates one from 7 to 3.
		If List1.Items.Count > 0 Then
			Dim I1, I2 As Short
			Dim LSTI As String
			For I = 0 To List1.Items.Count - 1
				If LITEM <> 0 Then
					LSTI = List1.Items.Item(I)
					' Positions 10 and 18, each 8 wide, are the first-point and second-point
					' columns of the row format.
					I1 = CInt(Mid(LSTI, 10, 8))
					I2 = CInt(Mid(LSTI, 18, 8))
					If (M1 = I1) And (M2 = I2) Then
						Msg = "Wire has the same geometry nodes with wire in list!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
						ApplyCheckFlag = 1
					End If
					If (M1 = I2) And (M2 = I1) Then
						Msg = "Wire has the same geometry nodes with wire in list!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
						ApplyCheckFlag = 1
					End If
				End If
			Next I
		End If
	End Sub
	
	''' <summary>
	''' Replaces the single selected row with the entered values once ApplyCheck passes. The row
	''' keeps its position and is selected again.
	''' </summary>
	Private Sub ApplyCOMMAND2()
		Dim Temp3 As Short
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		cmdcap = New System.Windows.Forms.Button() {_cmdcap_0, _cmdcap_1}
		If List1.Items.Count = 0 Then Exit Sub
		'-----make sure no more than 1 wire is selected
		Dim NS As Integer = List1.SelectedItems.Count
		If NS > 1 Then
			Msg = "When multiple items are selected, MODIFY cannot be used!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If
		Temp3 = List1.SelectedIndex
		If Temp3 < 0 Then Exit Sub
		' With -1 the duplicate scan is skipped when no other check fails; otherwise the row being
		' edited would match its own unchanged points.
		ApplyCheckFlag = - 1
		ApplyCheck()
		If ApplyCheckFlag = 1 Then Exit Sub
		Dim Temp1 As Short = Temp3
		List1.Items.RemoveAt(Temp1)
		List1.Items.Insert(Temp1, TempList)
		
		List1.SetSelected(Temp1, True)
	End Sub
	
	''' <summary>
	''' Deletes every selected row. It then loads the first remaining row into the fields, or resets
	''' the fields to the default wire when the list is empty.
	''' </summary>
	Private Sub ApplyCommand3()
		'Delete button code---------------------------------------------------
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		cmdcap = New System.Windows.Forms.Button() {_cmdcap_0, _cmdcap_1}
		If List1.Items.Count = 0 Then Exit Sub
		Dim NL As Short = List1.Items.Count - 1
		Dim LSTI As String
		Dim I As Short
		' Walking from the last index down keeps the indices still to be visited valid as rows are
		' removed.
		For I = NL To 0 Step - 1
			If List1.GetSelected(I) = True Then List1.Items.RemoveAt(I)
		Next I
		
		NL = List1.Items.Count
		If NL > 0 Then
			List1.SelectedIndex = 0
			Dim S1 As String = Str(1)
			Dim S2 As String = Str(NL)
			NUMINDEX.Text = "Wire " & S1 & " of " & S2
			LSTI = List1.Items.Item(0)
			' Unpacks the row at the same start positions that the row format defines.
			txtINPUT(1).Text = Mid(LSTI, 1, 9)
			txtINPUT(2).Text = Mid(LSTI, 10, 8)
			txtINPUT(3).Text = Mid(LSTI, 18, 8)
			cmdcap(0).Text = Mid(LSTI, 26, 8)
			cmdcap(1).Text = Mid(LSTI, 34, 8)
			txtINPUT(0).Text = Mid(LSTI, 42, 12)
		Else
			' These are the same defaults Load offers when no wires exist: radius .001, 20
			' segments, points 1 and 2, and no caps.
			txtINPUT(0).Text = ".001"
			txtINPUT(1).Text = "20"
			txtINPUT(2).Text = "1"
			txtINPUT(3).Text = "2"
			cmdcap(0).Text = "no"
			cmdcap(1).Text = "no"
		End If
	End Sub
	
	''' <summary>
	''' Shows the selected row in the edit fields and in the Wire n of m label. With more than one
	''' row selected, the fields and label are blanked instead.
	''' </summary>
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		Dim I, Index, N1 As Short
		Dim S1, S2 As String
		Dim LSTR As String
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		cmdcap = New System.Windows.Forms.Button() {_cmdcap_0, _cmdcap_1}
		If List1.Items.Count <= 0 Then Exit Sub
		N1 = 0
		For I = 1 To List1.Items.Count
			If List1.GetSelected(I - 1) = True Then
				N1 = N1 + 1
			End If
		Next I
		If N1 > 1 Then
			For Index = 0 To 3
				txtINPUT(Index).Text = ""
			Next Index
			cmdcap(0).Text = ""
			cmdcap(1).Text = ""
			NUMINDEX.Text = ""
			Exit Sub
		End If
		
		I = List1.SelectedIndex
		If I <= - 1 Then Exit Sub
		S1 = Str(I + 1)
		S2 = Str(List1.Items.Count)
		NUMINDEX.Text = "Wire " & S1 & " of " & S2
		LSTR = List1.Items.Item(I)
		txtINPUT(1).Text = Mid(LSTR, 1, 9)
		txtINPUT(2).Text = Mid(LSTR, 10, 8)
		txtINPUT(3).Text = Mid(LSTR, 18, 8)
		cmdcap(0).Text = Mid(LSTR, 26, 8)
		cmdcap(1).Text = Mid(LSTR, 34, 8)
		txtINPUT(0).Text = Mid(LSTR, 42, 12)
	End Sub
	
	''' <summary>
	''' Copies each row back into the shared arrays using 1-based wire numbers, so row 0 becomes
	''' wire 1. It sets NW to the row count and NP to 0, then sets DIRTY and closes the three forms.
	''' An empty list asks for confirmation before storing zero wires.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		'STORE WIRE PARAMETERS
		
		Dim I, M, II As Short
		Dim LSTR As String
		Dim CK As Short
		CK = 1
		
		If List1.Items.Count > 0 Then
			NP = 0
			NW = List1.Items.Count
			For I = 0 To NW - 1
				List1.SelectedIndex = I
				M = I + 1
				
				LSTR = List1.Items.Item(I)
				Temp(0) = Mid(LSTR, 1, 9)
				Temp(1) = Mid(LSTR, 10, 8)
				Temp(2) = Mid(LSTR, 18, 8)
				Temp(3) = Mid(LSTR, 26, 8)
				Temp(4) = Mid(LSTR, 34, 8)
				Temp(5) = Mid(LSTR, 42, 12)
				' EVAL parses each column. The radius text goes into A(M), the segments into NS(M)
				' and the two points into ND(1,M) and ND(2,M).
				A(M) = EVAL(Temp(5))
				NS(M) = EVAL(Temp(0))
				ND(1, M) = EVAL(Temp(1))
				ND(2, M) = EVAL(Temp(2))
				'CAP followup
				CAP(0, M) = 1S
				CAP(1, M) = 1S
				If Trim(Temp(3)) = "yes" Then
					CAP(0, M) = 0S
					CK = 0
				End If
				If Trim(Temp(4)) = "yes" Then
					CAP(1, M) = 0S
					CK = 0
				End If
			Next I
			'FOR MIN3B: CHECK FOR WIRE ENDCAP THAT ARE ACTUALLY AN INTERSECTION
			If CK = 0 Then
				For I = 1 To NW
					'first wire end
					If CAP(0, I) = 0S Then
						For II = 1 To NW
							If II <> I Then
								If ND(1, II) = ND(1, I) Or ND(2, II) = ND(1, I) Then
									CAP(0, I) = 1S
									Msg = "First end of wire " & Str(I) & " is a junction." & Chr(13) & Chr(10)
									Msg = Msg & "End cap is removed."
									MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
								End If
							End If
						Next II
					End If
					'second wire end
					If CAP(1, I) = 0S Then
						For II = 1 To NW
							If II <> I Then
								If ND(1, II) = ND(2, I) Or ND(2, II) = ND(2, I) Then
									CAP(1, I) = 1S
									Msg = "Second end of wire " & Str(I) & " is a junction." & Chr(13) & Chr(10)
									Msg = Msg & "End cap is removed."
									MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
								End If
							End If
						Next II
					End If
				Next I
			End If
			' Only this path sets DIRTY and writes the arrays; Command7 and Escape close without
			' touching them.
			DIRTY = 1
            Me.Close()
            currentNode.Close()
            GeoNode.Close()
        Else
            Msg = "No wires have been defined!" & Chr(13) & Chr(10) & "Proceed anyway?"
			Response = MessageBox.Show(Msg, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If Response = DialogResult.Yes Then
				' Confirming stores an empty model by zeroing both counts.
				NP = 0
				NW = 0
                Me.Close()
                currentNode.Close()
                GeoNode.Close()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Cancel closes all three forms without writing the list back to the shared arrays.
	''' </summary>
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        Me.Close()
        currentNode.Close()
        GeoNode.Close()
	End Sub
	
	''' <summary>
	''' Runs each time the form is activated. A ChNode above zero goes into the first-point box when
	''' that box was entered last (WhIndex 2), and into the second-point box otherwise. A positive
	''' GAUGE fills the radius and is reset to 0, so it is applied only once.
	''' </summary>
	Private Sub WIRE_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		If ChNode > 0 Then
			If WhIndex = 2 Then
				txtINPUT(2).Text = NSTR(ChNode, 4)
			Else
				txtINPUT(3).Text = NSTR(ChNode, 4)
			End If
		End If
		If GAUGE > 0.0! Then
			txtINPUT(0).Text = NSTR(GAUGE, 1)
			GAUGE = 0.0!
		End If
    End Sub

    ''' <summary>
    ''' Styles the controls, fills the list or proposes a default wire, selects the last row, and
    ''' opens the two companion node forms to the right of this form.
    ''' </summary>
    Private Sub WIRE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to L0, whose message treats it as an oversized segment estimate.
        On Error GoTo L0

        Me.ControlBox = False

        txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		cmdcap = New System.Windows.Forms.Button() {_cmdcap_0, _cmdcap_1}
		LABEL = New System.Windows.Forms.Label() {_LABEL_0, _LABEL_1, _LABEL_2, _LABEL_3, _LABEL_4, _LABEL_5, _LABEL_6}
		
		Me.Font = FS
		Command1.Font = FS
		Command2.Font = FS
		Command3.Font = FS
		Command4.Font = FSLarge
        Command7.Font = FS
        Command1.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command2.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command3.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command4.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command7.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command1.BackColor = LightBlue
		Command2.BackColor = LightBlue
		Command3.BackColor = LightBlue
		Command4.BackColor = LightBlue
		Command7.BackColor = LightBlue
		Dim I As Short
		For I = 0 To 1
			cmdcap(I).Font = FS
            cmdcap(I).BackColor = LightBlue
		Next I
		For I = 0 To 6
			LABEL(I).Font = FS
			LABEL(I).ForeColor = fnFore
			LABEL(I).BackColor = fnBack
		Next I
		For I = 0 To 3
			txtINPUT(I).Font = FS
            txtINPUT(I).ForeColor = fnFore
            txtINPUT(I).BackColor = fnBack
            txtINPUT(I).BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        Next I
        NUMINDEX.Font = FS
        NUMINDEX.ForeColor = fnFore
        NUMINDEX.BackColor = fnBack
        Me.KeyPreview = True
        MERR = "STRAIGHT WIRES"
        Me.Text = MERR
        LABEL(0).Text = "Segments  1st            2nd          #1 Cap      #2 Cap      Radius"
        List1.Font = FSC
        List1.ForeColor = fnFore
        List1.BackColor = fnBack
        List1.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        ' new version allows extended selection
        List1.SelectionMode = Windows.Forms.SelectionMode.MultiExtended

        ' Rebuilds the rows from the shared arrays: CAP 1 shows as no and 0 as yes, with Temp(4)
        ' and Temp(5) holding the words for the first and second end.
        If NW > 0 Then
            Dim M, N As Short
            For I = 1 To NW
                For M = 0 To 1
                    N = M + 4
                    If CAP(M, I) = 1 Then
                        Temp(N) = "no"
                    Else
                        Temp(N) = "yes"
                    End If
                Next M
                ' Column widths 9, 8, 8, 8, 8 and 12 give the start positions 1, 10, 18, 26, 34
                ' and 42 that every Mid call in this form reads. Changing a width means changing
                ' all of those offsets and ApplyCheck's identical format string.
                TempList = String.Format("{0,-9}{1,-8}{2,-8}{3,-8}{4,-8}{5,-12}", NSTR(NS(I), 4), NSTR(ND(1, I), 4), NSTR(ND(2, I), 4), Temp(4), Temp(5), NSTR(A(I), 1))
                List1.Items.Add(TempList)
            Next I
        Else
            'give suggested geom points and # segs
            txtINPUT(0).Text = ".001"
            txtINPUT(1).Text = "20"
            txtINPUT(2).Text = "1"
            txtINPUT(3).Text = "2"
            'default cap = no
            cmdcap(0).Text = "no"
            cmdcap(1).Text = "no"
            Dim M1, M2, NSEG As Short
            M1 = 1
            M2 = 2
            ' The highest frequency is computed only while MaxFreqSeg is still 0, so a value set
            ' elsewhere is reused.
            If MaxFreqSeg = 0.0! Then
                'Find Max Freq
                MaxFreqSeg = 0.0!
                ' The last point of each sweep is used. A linear sweep with start 10, step 5 and 3
                ' points gives 10 + 5*2 = 20; a logarithmic sweep with start 10, factor 2 and 3
                ' points gives 10*2^2 = 40.
                For I = 1 To NIFREQ
                    Dim FREQ As Single
                    If TFREQ(I) = 0 Then
                        'linear: f(n)=L+SxN
                        FREQ = LFREQ(I) + SFREQ(I) * (NSFREQ(I) - 1)
                    Else
                        'logarithmic: f(n)=Lx(S^(N-1))
                        FREQ = LFREQ(I) * (SFREQ(I) ^ (NSFREQ(I) - 1))
                    End If
                    If FREQ > MaxFreqSeg Then MaxFreqSeg = FREQ
                Next I
            End If

            Dim DX, DY, DZ As Single
            Dim L As Single
            DX = DN(1, M1) - DN(1, M2)
            DY = DN(2, M1) - DN(2, M2)
            DZ = DN(3, M1) - DN(3, M2)
            L = System.Math.Sqrt(DX * DX + DY * DY + DZ * DZ)
            ' The Single result is rounded when stored in the Short, and anything past 32767
            ' raises an error that lands in L0. Odd counts are then bumped to even: 20.4 becomes
            ' 20 and stays, while 20.6 becomes 21 and then 22.
            NSEG = L * DimChange(DimType) * MaxFreqSeg * FREQCHANGE(FreqType) / 299.8 / GEOWARN(1) + 1
            If NSEG > 2 * Int(NSEG / 2) Then NSEG = NSEG + 1
            txtINPUT(1).Text = NSTR(NSEG, 4)
        End If
' An error raised before this point resumes here after L0 has put 2 in the segments box.
L1:
        ' InTail is False until this line runs, so L0 resumes at L1 only for errors raised
        ' earlier. An error in the tail ends the handler after its message.
        Dim InTail As Boolean = True
        I = List1.Items.Count
        If I > 0 Then
            List1.SetSelected(I - 1, True)
        End If
        'dimtype vs fu...
        If DimType = 4 Then
            I = 0
        Else
            I = DimType
        End If
        LABEL(1).Text = "Radius (" & FU(I) & ")"
        KeyDone = 0
        FirstKey = 0
        FORMFLAG = 1
        currentNode.Show()
        ' Both companion forms sit along the top edge. The node form is placed at this form's
        ' width plus 100 twips, and the geometry form at the combined widths plus 200 twips.
        currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), 0, 0, 0, BoundsSpecified.Location)
        GeoFormFlag = 1
        GeoNode.Show()
        GeoNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.FindForm.Width + currentNode.Width) + 200), 0, 0, 0, BoundsSpecified.Location)
        Exit Sub
L0:
        KeyDone = 0
        Msg = "The number of recommended segments may" & Chr(13) & Chr(10)
        Msg = Msg & "exceed the definition of an integer."
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        txtINPUT(1).Text = NSTR(2.0!, 4)
        If Not InTail Then Resume L1

    End Sub
	
	''' <summary>
	''' Records which box has focus for Activated, resets the first-key clear and shades the box
	''' LightGray while it is edited; Leave restores the colors.
	''' </summary>
	Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_3.Enter, _txtINPUT_2.Enter, _txtINPUT_1.Enter, _txtINPUT_0.Enter
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		Dim I As Short
		If eventSender Is _txtINPUT_0 Then
			I = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			I = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			I = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			I = 3
		End If
		WhIndex = I
		FirstKey = 0
		txtINPUT(I).BackColor = LightGray
	End Sub
	
	''' <summary>
	''' The first key replaces the whole entry, and the old text is kept in TEXTINITIAL for Leave to
	''' fall back on. The radius box accepts digits, E or e, point, plus, minus and backspace, so
	''' 1.5e-3 can be typed; the other boxes accept only digits and backspace. A rejected key
	''' becomes character 0 and is marked handled, so the box never receives it.
	''' </summary>
	Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_3.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_0.KeyPress
		Dim I As Short
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		If eventSender Is _txtINPUT_0 Then
			I = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			I = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			I = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			I = 3
		End If
		If FirstKey = 0 Then
			TEXTINITIAL = txtINPUT(I).Text
			txtINPUT(I).Text = ""
			FirstKey = 1
		End If
		
		Select Case I
			Case 0 'radius
				Select Case KeyAscii
					Case 48 To 57, 69, 101, 46, 43, 45, 8
					Case Else
						KeyAscii = 0S
				End Select
			Case Else
				Select Case KeyAscii
					Case 48 To 57, 8
					Case Else
						KeyAscii = 0S
				End Select
		End Select
		' Set for accepted and rejected keys alike, so even a rejected first key leaves the box
		' cleared. Leave then restores the old text.
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Validates an edited box as focus leaves it. On Error Resume Next lets a failed EVAL fall
	''' through to the Err check instead of leaving the handler. An emptied box gets its old text
	''' back, and an out-of-range value is replaced by the old value: the radius must exceed 0,
	''' segments must be at least 1, and points must lie from 1 to NN, so 0 or NN + 1 reverts.
	''' </summary>
	Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_3.Leave, _txtINPUT_2.Leave, _txtINPUT_1.Leave, _txtINPUT_0.Leave
		On Error Resume Next
		txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
		Dim I As Short
		If eventSender Is _txtINPUT_0 Then
			I = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			I = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			I = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			I = 3
		End If
		If KeyDone = 1 Then
			If txtINPUT(I).Text = "" Then txtINPUT(I).Text = TEXTINITIAL
			Dim F As Single = EVAL(txtINPUT(I).Text)
			If Err.Number > 0 Then
				Msg = "There is an error in the input!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				F = EVAL(TEXTINITIAL)
			End If
			Select Case I
				Case 0 'radius
					If F <= 0.0! Then
						Msg = "Radius must be greater than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						F = EVAL(TEXTINITIAL)
					End If
					txtINPUT(0).Text = NSTR(F, 1)
				Case 1 'number of segments
					If F < 1.0! Then
						Msg = "Number of segments must be greater than one!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						F = EVAL(TEXTINITIAL)
					End If
					txtINPUT(1).Text = NSTR(F, 4)
				Case 2, 3 'geometry points
					If F < 1.0! Then
						Msg = "Geometry points must be greater than or equal to one!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						F = EVAL(TEXTINITIAL)
					ElseIf F > NN Then 
						Msg = "Geometry points cannot be greater than the number of geometry nodes!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						F = EVAL(TEXTINITIAL)
					End If
					txtINPUT(I).Text = NSTR(F, 4)
			End Select
		End If
		' Runs whether or not anything was typed, resetting the colors and both key flags for the
		' next box.
		txtINPUT(I).ForeColor = fnFore
        txtINPUT(I).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
