' Lets the user edit the program's passive loads as rows of a list box, and copies them between
' that list and the shared arrays LPORT, RLOAD, XLOAD, DLOAD, CLOAD and LCIRCUIT. LOADS_Load fills
' the list from those arrays. The add, modify and delete commands change only list rows built from
' the six text boxes, and Apply writes the rows back, scaling inductance and capacitance. Each row
' is a fixed-width string whose columns are cut apart again with Mid, so the widths in the format
' string and the Mid offsets must agree. Closing this form also closes currentNode, which Load
' shows beside it.
Option Strict Off
Option Explicit On
Partial Friend Class LOADS
	Inherits System.Windows.Forms.Form
	
	Dim Label1() As System.Windows.Forms.Label
	''' <summary>
	''' Rebuilt from the six designer text boxes at the start of most handlers, with index 0 to 5
	''' standing for port, resistance, reactance, inductance, capacitance and circuit.
	''' </summary>
	Dim txtINPUT() As System.Windows.Forms.TextBox
	''' <summary>
	''' Stays 0 until the first keystroke after a box gains focus; that keystroke empties the box,
	''' so typing replaces the old value instead of appending to it.
	''' </summary>
	Dim FirstKey As Short
	''' <summary>
	''' Set to 1 by any keystroke in a box; txtINPUT_Leave validates only when it is 1, so tabbing
	''' through a box without typing leaves it untouched.
	''' </summary>
	Dim KeyDone As Short
	
    ''' <summary>
    ''' KeyPreview, set in Load, lets the form see these keys before the focused control. Alt+A,
    ''' Alt+M and Alt+D match the three command buttons, and Escape closes both windows without
    ''' calling Apply, so list edits are dropped.
    ''' </summary>
    Private Sub loads_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Alt And e.KeyCode = Windows.Forms.Keys.A Then
            ApplyCommand1()
        ElseIf e.Alt And e.KeyCode = Windows.Forms.Keys.M Then
            ApplyCOMMAND2()
        ElseIf e.Alt And e.KeyCode = Windows.Forms.Keys.D Then
            ApplyCommand3()
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then 'Close
            Me.Close()
            currentNode.Close()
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
		' Rebuilt here so this method does not depend on any earlier handler having filled the
		' array.
		txtINPUT = New System.Windows.Forms.TextBox(){Me._txtINPUT_0, Me._txtINPUT_1, Me._txtINPUT_2, Me._txtINPUT_3, Me._txtINPUT_4, Me._txtINPUT_5}
		
		' The 10000-row limit also keeps every index within the Short counters used below.
		If List1.Items.Count + 1 > 10000 Then
			Msg = "Number of Passive Loads cannot exceed maximum number " & Str(CShort(10000)) & " !"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		Dim CurrentIndex As Short = List1.SelectedIndex
		' The row is built before the duplicate scan because setting SelectedIndex inside the scan
		' raises List1_SelectedIndexChanged, which can overwrite the text boxes with the scanned
		' row.
		TempList = String.Format("{0,-8}{1,-15}{2,-15}{3,-15}{4,-15}{5,-8}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text, txtINPUT(4).Text, txtINPUT(5).Text)

		Dim N1, N4 As Short 'OK
		Dim NewIndex As Short
		Dim ListNumber, TotalEntries As String
		
		Dim Ident As String
		Dim TempIdent As String 'OK
		
		' Only the first 8 characters, the port column, identify a load, and ports are compared as
		' values returned by EVAL rather than as raw text.
		Ident = Mid(TempList, 1, 8)
		
		For N1 = 0 To List1.Items.Count - 1
			List1.SelectedIndex = N1
			TempIdent = List1.Items(N1)
			TempIdent = Mid(TempIdent, 1, 8)
			If EVAL(Ident) = EVAL(TempIdent) Then
				Msg = "The " & "current port is duplicative to existing " & "current port!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End If
		Next N1
		
		' The new row goes just below the current selection. With nothing selected, SelectedIndex
		' is -1, so the row goes to the top. Example: a selection at 2 inserts at 3, and the label
		' reads Load 4 of the new count.
		NewIndex = CurrentIndex + 1
		List1.Items.Insert(NewIndex, TempList)
		ListNumber = Str(NewIndex + 1)
		TotalEntries = Str(List1.Items.Count)
		
        NUMINDEX.Text = "Load" & " " & ListNumber & " " & "of" & " " & TotalEntries
		
		' Clears every selection before marking the new row, which raises SelectedIndexChanged and
		' loads the boxes from that row.
		For N4 = 0 To List1.Items.Count - 1
			List1.SetSelected(N4, False)
		Next N4
		List1.SetSelected(NewIndex, True)
		
	End Sub
	
	''' <summary>
	''' Replaces the selected row with the text boxes' values, and does nothing when no row is
	''' selected.
	''' </summary>
	Private Sub ApplyCOMMAND2()
		
		Static TempLine(5) As String
		txtINPUT = New System.Windows.Forms.TextBox(){Me._txtINPUT_0, Me._txtINPUT_1, Me._txtINPUT_2, Me._txtINPUT_3, Me._txtINPUT_4, Me._txtINPUT_5}
		TempList = String.Format("{0,-8}{1,-15}{2,-15}{3,-15}{4,-15}{5,-8}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text, txtINPUT(4).Text, txtINPUT(5).Text)
        Dim N1, CurrentIndex As Short 'OK
		Dim ChIndex As Short
		Dim Ident As String
		Dim TempIdent As String

		ChIndex = List1.SelectedIndex
		CurrentIndex = List1.SelectedIndex
		If ChIndex < 0 Then Exit Sub
		
		With List1
			TempList = String.Format("{0,-8}{1,-15}{2,-15}{3,-15}{4,-15}{5,-8}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, txtINPUT(3).Text, txtINPUT(4).Text, txtINPUT(5).Text)
			Ident = Mid(TempList, 1, 8)
			
			For N1 = 0 To List1.Items.Count - 1
				' The row being edited is skipped, so a load may keep its own port, while any
				' other row with the same port blocks the change.
				If N1 <> CurrentIndex Then
					List1.SelectedIndex = N1
					TempIdent = List1.Items(N1)
					TempIdent = Mid(TempIdent, 1, 8)
					If EVAL(Ident) = EVAL(TempIdent) Then
						Msg = "The " & "current port is duplicative to existing " & "current port!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
						Exit Sub
					End If
				End If
			Next N1
			
			' Removing and then inserting at the same index keeps the row's position, and
			' SetSelected brings back the selection that the scan moved away.
			.Items.RemoveAt(ChIndex)
			.Items.Insert(ChIndex, TempList)
			.SetSelected(ChIndex, True)
		End With
		
	End Sub
	
	''' <summary>
	''' Deletes the selected rows, then shows the first remaining row or, when no rows remain,
	''' default values.
	''' </summary>
	Private Sub ApplyCommand3()
        txtINPUT = New System.Windows.Forms.TextBox() {Me._txtINPUT_0, Me._txtINPUT_1, Me._txtINPUT_2, Me._txtINPUT_3, Me._txtINPUT_4, Me._txtINPUT_5}
		
		Dim N3 As Short
		Dim SmallString As String
		'OK
		For N3 = List1.Items.Count - 1 To 0 Step -1
			If List1.GetSelected(N3) Then List1.Items.RemoveAt(N3)
		Next N3
		
		Dim RemainingItems As Short
		RemainingItems = List1.Items.Count
		
		If RemainingItems > 0 Then
			'OK
			List1.SelectedIndex = 0
            NUMINDEX.Text = "Load" & " " & Str(1) & " " & "of" & " " & Str(RemainingItems)
			
			SmallString = List1.Items(0)
			' Column starts follow the format widths 8, 15, 15, 15, 15 and 8: characters 1, 9, 24,
			' 39, 54 and 69.
			txtINPUT(0).Text = Mid(SmallString, 1, 8)
			txtINPUT(1).Text = Mid(SmallString, 9, 15)
			txtINPUT(2).Text = Mid(SmallString, 24, 15)
			txtINPUT(3).Text = Mid(SmallString, 39, 15)
			txtINPUT(4).Text = Mid(SmallString, 54, 15)
			txtINPUT(5).Text = Mid(SmallString, 69, 8)
        Else
            'Reset values to defaults

            txtINPUT(0).Text = "1" 'Port
            txtINPUT(1).Text = "50" 'Resistance
            txtINPUT(2).Text = "0" 'Reactance
            txtINPUT(3).Text = "0" 'Inductance
            txtINPUT(4).Text = "0" 'Capacitance
            txtINPUT(5).Text = "0" 'Circuit

            NUMINDEX.Text = "" 'Current entry #
        End If
	End Sub
	
	''' <summary>
	''' Copies the newly selected row into the text boxes and updates the Load n of m label. Nothing
	''' happens when there is one row or none, or while more than one row is selected.
	''' </summary>
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		
		'   List 1
		txtINPUT = New System.Windows.Forms.TextBox(){Me._txtINPUT_0, Me._txtINPUT_1, Me._txtINPUT_2, Me._txtINPUT_3, Me._txtINPUT_4, Me._txtINPUT_5}
		
		If List1.Items.Count > 1 Then
			Dim N3, TotalItemsSelected As Short
			'All
			TotalItemsSelected = 0
			'All
			For N3 = 1 To List1.Items.Count
				' Counts selected rows; GetSelected is 0-based, so the 1-based counter is shifted
				' by one.
				If List1.GetSelected(N3 - 1) Then TotalItemsSelected = TotalItemsSelected + 1
			Next N3
			
			If TotalItemsSelected > 1 Then
				Exit Sub
			End If
			
			Dim CurrentIndex As Short
			
			CurrentIndex = List1.SelectedIndex
			If CurrentIndex > -1 Then
				Dim NEntry, TotalEntries As String
				Dim SmallString As String
				
				NEntry = Str(CurrentIndex + 1)
				TotalEntries = Str(List1.Items.Count)
                NUMINDEX.Text = "Load" & " " & NEntry & " " & "of" & " " & TotalEntries
				
				SmallString = List1.Items(CurrentIndex)
				txtINPUT(0).Text = Mid(SmallString, 1, 8)
				txtINPUT(1).Text = Mid(SmallString, 9, 15)
				txtINPUT(2).Text = Mid(SmallString, 24, 15)
				txtINPUT(3).Text = Mid(SmallString, 39, 15)
				txtINPUT(4).Text = Mid(SmallString, 54, 15)
				txtINPUT(5).Text = Mid(SmallString, 69, 8)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Apply writes the list into the shared arrays before both windows close, whereas Command7 and
	''' Escape close without it.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Apply()
		Me.Close()
		currentNode.Close()
	End Sub
	
	''' <summary>
	''' Rebuilds the shared load arrays from the list rows. ReDim to NLOADS leaves index 0 unused,
	''' and loads occupy 1 to NLOADS. With an empty list, NLOADS is 0 and the loop does not run.
	''' </summary>
	Private Sub Apply()
		'OK
		Dim TempLine(5) As String 'OK
		Dim SmallString As String
		
		NLOADS = List1.Items.Count
		ReDim LPORT(NLOADS)
		ReDim RLOAD(NLOADS)
		ReDim XLOAD(NLOADS)
		ReDim DLOAD(NLOADS)
		ReDim CLOAD(NLOADS)
		ReDim LCIRCUIT(NLOADS)
		
		Dim N1, N4 As Short
		For N1 = 0 To NLOADS - 1
			' Setting SelectedIndex raises SelectedIndexChanged, so the text boxes end up showing
			' the last row.
			List1.SelectedIndex = N1
			SmallString = List1.Items(N1)
			TempLine(0) = Mid(SmallString, 1, 8)
			TempLine(1) = Mid(SmallString, 9, 15)
			TempLine(2) = Mid(SmallString, 24, 15)
			TempLine(3) = Mid(SmallString, 39, 15)
			TempLine(4) = Mid(SmallString, 54, 15)
			TempLine(5) = Mid(SmallString, 69, 8)
			' N4 shifts the 0-based list index to the 1-based array index.
			N4 = N1 + 1
			LPORT(N4) = EVAL(TempLine(0))
			RLOAD(N4) = EVAL(TempLine(1))
			XLOAD(N4) = EVAL(TempLine(2))
			' Inductance and capacitance are shown scaled, and dividing here reverses the
			' multiplication in LOADS_Load. Example: 2.5 in the inductance column stores 0.0025,
			' and 10 in the capacitance column stores 0.00001.
			DLOAD(N4) = EVAL(TempLine(3)) / 1000
			CLOAD(N4) = EVAL(TempLine(4)) / 1000000.0
			LCIRCUIT(N4) = EVAL(TempLine(5))
		Next N1
	End Sub
	
	''' <summary>
	''' Closes without Apply, discarding list edits.
	''' </summary>
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		Me.Close()
		currentNode.Close()
	End Sub
	
	''' <summary>
	''' A positive ChNode from shared state is copied into the port box once, then reset to 0 so
	''' later activations do not repeat it.
	''' </summary>
	Private Sub LOADS_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		If ChNode > 0 Then
			txtINPUT(0).Text = NSTR(ChNode, 4)
			ChNode = 0
		End If
	End Sub
	
	''' <summary>
	''' Styles the form, loads the list from the shared arrays and opens currentNode beside this
	''' form. MERR set here serves as the caption of every message box on the form.
	''' </summary>
	Private Sub LOADS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.ControlBox = False
        With Me
            .Font = FS
            txtINPUT = New System.Windows.Forms.TextBox() {Me._txtINPUT_0, Me._txtINPUT_1, Me._txtINPUT_2, Me._txtINPUT_3, Me._txtINPUT_4, Me._txtINPUT_5}
            Label1 = New System.Windows.Forms.Label() {Me._Label1_0, Me._Label1_1, Me._Label1_2, Me._Label1_3, Me._Label1_4, Me._Label1_5}
            .Command1.Font = FS
            .Command2.Font = FS
            .Command3.Font = FS
            .Command4.Font = FSLarge
            .Command7.Font = FS
            .Command1.FlatStyle = Windows.Forms.FlatStyle.Flat
            .Command2.FlatStyle = Windows.Forms.FlatStyle.Flat
            .Command3.FlatStyle = Windows.Forms.FlatStyle.Flat
            .Command4.FlatStyle = Windows.Forms.FlatStyle.Flat
            .Command7.FlatStyle = Windows.Forms.FlatStyle.Flat
            .Command1.BackColor = LightBlue
            .Command2.BackColor = LightBlue
            .Command3.BackColor = LightBlue
            .Command4.BackColor = LightBlue
            .Command7.BackColor = LightBlue
            .KeyPreview = True
            MERR = "PASSIVE LOADS"
            .Text = MERR
            .LabelList.Font = FSC
            .LabelList.ForeColor = fnFore
            .LabelList.BackColor = fnBack
            .NUMINDEX.Font = FS
            .NUMINDEX.ForeColor = fnFore
            .NUMINDEX.BackColor = fnBack
            'OK
            Dim N1 As Short
            For N1 = 0 To 5
                txtINPUT(N1).Font = FS
                txtINPUT(N1).ForeColor = fnFore
                txtINPUT(N1).BackColor = fnBack
                txtINPUT(N1).BorderStyle = BorderStyle.FixedSingle
            Next N1
            ' Value fields allow 11 characters, while port and circuit allow 5.
            For N1 = 1 To 4
                txtINPUT(N1).MaxLength = 11
            Next N1
            txtINPUT(0).MaxLength = 5
            txtINPUT(5).MaxLength = 5
            For N1 = 0 To 5
                Label1(N1).Font = FS
                Label1(N1).ForeColor = fnFore
                Label1(N1).BackColor = fnBack

                txtINPUT(N1).Font = FS
                txtINPUT(N1).ForeColor = fnFore
                txtINPUT(N1).BackColor = fnBack
                txtINPUT(N1).BorderStyle = BorderStyle.FixedSingle
            Next N1
            'OK
            With List1
                .Font = FSC
                .ForeColor = fnFore
                .BackColor = fnBack
                .BorderStyle = BorderStyle.FixedSingle
                .SelectionMode = SelectionMode.One
                .Font = FSC
            End With
            LabelList.Text = "Port    Resistance     Reactance     Inductance     Capacitance   Circuit #"
            ' Rows are rebuilt from the arrays with inductance times 1000 and capacitance times
            ' 1000000, the inverse of Apply. The boxes and the selection are then set to the last
            ' load.
            If NLOADS > 0 Then
                For N1 = 1 To NLOADS
                    TempList = String.Format("{0,-8}{1,-15}{2,-15}{3,-15}{4,-15}{5,-8}", NSTR(LPORT(N1), 4), NSTR(RLOAD(N1), 1), NSTR(XLOAD(N1), 1), NSTR(DLOAD(N1) * 1000, 1), NSTR(CLOAD(N1) * 1000000.0, 1), NSTR(LCIRCUIT(N1), 4))

                    List1.Items.Add((TempList))
                Next N1
                txtINPUT(0).Text = NSTR(LPORT(NLOADS), 4)
                txtINPUT(1).Text = NSTR(RLOAD(NLOADS), 1)
                txtINPUT(2).Text = NSTR(XLOAD(NLOADS), 1)
                txtINPUT(3).Text = NSTR(DLOAD(NLOADS) * 1000, 1)
                txtINPUT(4).Text = NSTR(CLOAD(NLOADS) * 1000000.0, 1)
                txtINPUT(5).Text = NSTR(LCIRCUIT(NLOADS), 4)
                List1.SelectedIndex = NLOADS - 1
            Else
                ' With no loads yet, the boxes get the same defaults that ApplyCommand3 uses after
                ' deleting the last row.
                txtINPUT(0).Text = "1"
                txtINPUT(1).Text = "50"
                txtINPUT(2).Text = "0"
                txtINPUT(3).Text = "0"
                txtINPUT(4).Text = "0"
                txtINPUT(5).Text = "0"
            End If
            FORMFLAG = 7
            currentNode.Show()
            ' Moves only the location of currentNode: y = 0, and x = this form's width plus 100
            ' twips, converted back to pixels.
            currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Width) + 100), 0, 0, 0, BoundsSpecified.Location)
            ' Clears the typing flags so the first box entered starts fresh.
            KeyDone = 0
            FirstKey = 0
        End With
	End Sub
	
	''' <summary>
	''' Finds which box gained focus by comparing the sender with each field, resets FirstKey so the
	''' next keystroke empties that box, and shades the box while it has focus.
	''' </summary>
	Private Sub txtINPUT_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_3.Enter, _txtINPUT_2.Enter, _txtINPUT_5.Enter, _txtINPUT_4.Enter, _txtINPUT_1.Enter, _txtINPUT_0.Enter
		txtINPUT = New System.Windows.Forms.TextBox(){Me._txtINPUT_0, Me._txtINPUT_1, Me._txtINPUT_2, Me._txtINPUT_3, Me._txtINPUT_4, Me._txtINPUT_5}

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
        End If
		
		FirstKey = 0
		
        'OK
        txtINPUT(Index).BackColor = LightGray
	End Sub
	
	''' <summary>
	''' Filters keystrokes per field and records the box's text before the first keystroke.
	''' </summary>
	Private Sub txtINPUT_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_3.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_5.KeyPress, _txtINPUT_4.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_0.KeyPress
        Dim Index As Short
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		txtINPUT = New System.Windows.Forms.TextBox(){Me._txtINPUT_0, Me._txtINPUT_1, Me._txtINPUT_2, Me._txtINPUT_3, Me._txtINPUT_4, Me._txtINPUT_5}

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
        End If
		
		' The first keystroke saves the old text in TEXTINITIAL and empties the box, even if that
		' key is then rejected; txtINPUT_Leave puts TEXTINITIAL back if the box is left empty.
		If FirstKey = 0 Then
			TEXTINITIAL = txtINPUT(Index).Text
			txtINPUT(Index).Text = ""
			FirstKey = 1
		End If
		
		' The circuit box accepts only digits and Backspace. The other boxes also accept E, e,
		' '.', '+' and '-', which allow signed and exponent forms such as 1.5E-3.
		Select Case Index
			Case 5 'Passive circuit #
				Select Case KeyAscii
					Case 48 To 57 'The characters 0 - 9
						' do nothing
					Case 8 'The BackSpace character
						' do nothing
					Case Else 'Otherwise, erase character
						KeyAscii = 0
				End Select
			Case Else
				Select Case KeyAscii
					Case 48 To 57 'The characters 0 - 9
						' do nothing
					Case 69, 101, 46, 43, 45 ' The characters E, e, ., +, -
						' do nothing
					Case 8 'The BackSpace character
						' do nothing
					Case Else 'Otherwise, erase character
						KeyAscii = 0
				End Select
		End Select
		' Any keystroke, allowed or not, marks the box for validation on Leave.
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		' A rejected key becomes character 0 and is marked handled, so the box never receives it.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Validates the edited value against its field's range, falling back to the value held before
	''' typing.
	''' </summary>
	Private Sub txtINPUT_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_3.Leave, _txtINPUT_2.Leave, _txtINPUT_5.Leave, _txtINPUT_4.Leave, _txtINPUT_1.Leave, _txtINPUT_0.Leave
        ' On Error Resume Next lets a failed EVAL fall through to the Err.Number test instead of
        ' raising.
        On Error Resume Next

        txtINPUT = New System.Windows.Forms.TextBox() {Me._txtINPUT_0, Me._txtINPUT_1, Me._txtINPUT_2, Me._txtINPUT_3, Me._txtINPUT_4, Me._txtINPUT_5}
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
        End If
        If KeyDone = 1 Then
            ' An emptied box gets its old text back before being evaluated.
            If txtINPUT(Index).Text = "" Then txtINPUT(Index).Text = TEXTINITIAL
            Dim TempValue As Single
            TempValue = EVAL(txtINPUT(Index).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input value!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TempValue = EVAL(TEXTINITIAL)
            End If
            ' Each field has its own range, and a value out of range is replaced by
            ' EVAL(TEXTINITIAL). Example: port 7 with NP = 4 passes the first test, fails the
            ' second and reverts. Reactance, index 2, has no case, so it may be negative and keeps
            ' its typed text.
            Select Case Index
                Case 0 'Current Port
                    If TempValue <= 0 Then
                        'Repair #1
                        Msg = "Load current port must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        TempValue = EVAL(TEXTINITIAL)
                    End If
                    If TempValue > NP Then
                        'Repair #2
                        Msg = "Load current port must be less than or equal " & "to the number of current ports!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        TempValue = EVAL(TEXTINITIAL)
                    End If
                    txtINPUT(Index).Text = NSTR(TempValue, 4)
                Case 5 'Circuit #
                    ' Circuit 0 is accepted, and the upper bound is CirTotal.
                    If TempValue < 0 Then
                        'Repair #1
                        Msg = "Passive circuit # must be greater than or equal " & "to zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        TempValue = EVAL(TEXTINITIAL)
                    End If
                    If TempValue > CirTotal Then
                        'Repair #2
                        Msg = "Passive circuit # must be less than or equal to the " & "number of defined passive circuits: " & Str(CirTotal)
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        TempValue = EVAL(TEXTINITIAL)
                    End If
                    txtINPUT(Index).Text = NSTR(TempValue, 4)
                Case 1, 3, 4 ' Resistance, Inductance, Capacitance
                    If TempValue < 0 Then
                        Msg = "Value must greater than or equal to zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        TempValue = EVAL(TEXTINITIAL)
                    End If
                    txtINPUT(Index).Text = NSTR(TempValue, 1)
            End Select
        End If

        'OK
        txtINPUT(Index).ForeColor = fnFore
        txtINPUT(Index).BackColor = fnBack

        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
