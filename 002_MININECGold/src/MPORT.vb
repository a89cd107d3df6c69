' Lets the user build a list of up to 25 port locations and then computes a multi-port admittance
' table from them. Command5 saves one single-source run per listed port, with the file name made
' from the base name plus the port's list position. It then runs every file through the external
' program using a generated batch file and waits for it to finish. Next it reads each run's .CR
' currents back into flattened matrices indexed by frequency and port pair, and TextResults writes
' them to FILENAME.MPT through MultiPort and opens that file. FILENAME is switched to the per-port
' names while runs are saved and is restored from OldFileName afterwards, and FileAdd must be
' filled before the close handlers delete the per-port files.
Option Strict Off
Option Explicit On
Friend Class MPORT
	Inherits System.Windows.Forms.Form
	' MULTIPORT CALCULATIONS
	
	' ********************ADD or Delete or Modify ********
	
	Private FirstKey, KeyDone, OutPutType As Short
	Private NumAPorts As Short
	''' <summary>
	''' Holds port locations at indices 1 to NumAPorts, leaving index 0 empty; the 25-item cap in
	''' Command1_Click keeps indices within the array.
	''' </summary>
	Private APortsArray(25) As Short
	''' <summary>
	''' Per-port run names, built as OldFileName followed by the list position, so the base name
	''' "ANT" gives ANT1, ANT2 and so on.
	''' </summary>
	Private FileAdd(25) As String
	Private OldFileName As String
	
	Private AFreq() As Single
	''' <summary>
	''' The second index flattens a port pair as column + (row - 1) * NumAPorts; with 3 ports,
	''' Y(2,3) is stored at 3 + 1 * 3 = 6.
	''' </summary>
	Private AdmReal(,) As Single
	Private AdmImag(,) As Single
	Private SAdmReal As String
	Private SAdmImag As String

	Private Label() As System.Windows.Forms.Label
	Private Label1() As System.Windows.Forms.Label
	Private txtINPUT() As System.Windows.Forms.TextBox

	''' <summary>
	''' Needs AFreq, AdmReal and AdmImag filled by Command5 for NFREQ frequencies and NumAPorts
	''' ports, and writes one block per driven port, giving for each frequency the full row of that
	''' port's entries.
	''' </summary>
	Public Sub MultiPort() ' PRINT TO FILE NAME.MPT
		On Error GoTo Fault
		
		OldFileName = FILENAME
		
		Msg = FILENAME & ".MPT" ' NAME FOR APPENDED MULT_PORT RUN FILE
		' Deletes any earlier .MPT so FileOpen in Output mode starts from an empty file.
		If SAVELOAD.FILEEXISTS(Msg) Then Kill(Msg)
		
		FileOpen(3, FILENAME & ".MPT", OpenMode.Output)
		
		Msg = FILENAME & vbCrLf & Format(Now, "HH:mm:ss dddd, dd MMMM yyyy" & vbCrLf)
		PrintLine(3, Msg)
		Msg = "MULTI-PORT ADMITTANCE"
		PrintLine(3, Msg)

		Dim xCurP, xFreq, i, xP, xSeg As Short
		Dim xFreqInc As Single
		For xCurP = 1 To NumAPorts
			Msg = "(CURRENT PORT " & Str(APortsArray(xCurP)) & ")"
			PrintLine(3, Msg)
			For xFreq = 1 To NFREQ
				' AFreq is kept in internal units, and INVFREQCHANGE(FreqType) scales it into the
				' unit whose name FREQUNIT supplies for the heading.
				xFreqInc = AFreq(xFreq) * INVFREQCHANGE(FreqType)
				Msg = "FREQUENCY = " & Trim(Str(xFreqInc)) & " " & Trim(FREQUNIT(FreqType))
				PrintLine(3, Msg)
				PrintLine(3, TAB(20), "conductance,mhos", TAB(40), "susceptance,mhos")
				For xP = 1 To NumAPorts
					xSeg = APortsArray(xP)
					' The Y labels use list positions, not port locations; the port location
					' appears only in the block heading.
					Msg = "Y(" & Str(xCurP) & "," & Str(xP) & ")"
					' The same offset formula Command5 uses when storing, so row xCurP and column
					' xP read back the entry written for that pair.
					i = xP + (xCurP - 1) * NumAPorts
					SAdmReal = NSTR(AdmReal(xFreq, i), 1)
					SAdmImag = NSTR(AdmImag(xFreq, i), 1)
					PrintLine(3, Msg, TAB(20), SAdmReal, TAB(40), SAdmImag)
				Next xP
			Next xFreq
			PrintLine(3, "")
		Next xCurP
		FileClose(3)
		Exit Sub
' On any error, file 3 is closed so a later call can reopen it, and the .MPT may stay only partly
' written.
Fault: 
		Msg = "Error has occurred in Multi-Port Admittance display!"
		MessageBox.Show(Msg, "Multi-port Admittance", MessageBoxButtons.OK, MessageBoxIcon.Error)
		FileClose(3)
	End Sub
	
	''' <summary>
	''' Runs in three phases: it saves one run file per port, runs them all in a batch and waits,
	''' then reads each .CR file into the admittance arrays and displays them.
	''' </summary>
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		' COMPUTES ADMITTANCE MATRIX Y
		' LOOP ON SINGLE PORT RUNS
		Dim SCP As Single
		Dim i, IROW, J, MEPOS, ROW, K As Short
		Dim TestString, TestString2 As String
		
		' Rebuilds the port and file-name arrays from the list as it stands now, so adds, edits
		' and deletes made since Load take effect.
		NumAPorts = (List1.Items.Count)
		For i = 1 To NumAPorts
			APortsArray(i) = List1.Items(i - 1)
			FileAdd(i) = OldFileName & Trim(Str(i))
		Next i
		For i = 1 To NumAPorts ' MAKES PORT LOOP
			FILENAME = FileAdd(i)
			' Output from an earlier run with the same name is found through its .DGE file, and
			' then every file with that base name is deleted.
			If FILEEXISTS(FileAdd(i) & ".DGE") Then Kill(FileAdd(i) & ".*")
			
			' Each per-port run gets exactly one source at that port, with magnitude 1 and phase
			' 0, so the currents it yields act as that port's row of the table; MINISAVE runs
			' while FILENAME still holds the per-port name.
			SOURCEFLAG = 0
			VPORT(1) = APortsArray(i) ' PORT LOC
			NSOURCE = 1 ' ONE SOURCE
			VSECTOR(1) = 1
			MAG(1) = 1
			PHASE(1) = 0
			stype(1) = 0
			MINISAVE()
		Next i
		
		' The batch file clears the screen and then has one line per port that invokes the program
		' with the run file name; both are quoted so paths with spaces still work.
		TestString2 = UserDir & "MINIRUN.BAT"
		
		FileClose(11)
		FileOpen(11, TestString2, OpenMode.Output)
		PrintLine(11, "CLS") ' clear screen
		
		For i = 1 To NumAPorts
			TestString = """" & DIRNAME & PgmCurrent & """" & " " & """" & FileAdd(i) & """"
			PrintLine(11, TestString)
		Next i
		FileClose(11)
		
		TestString = """" & UserDir & "MINIRUN.BAT" & """"
		' The third Shell argument is True, so this waits for the batch file to finish and the .CR
		' files exist before they are read below.
		IdProg = Shell(TestString, AppWinStyle.MaximizedFocus, True)
		
		' NOW TO DISPLAY ALL DATA
		FILENAME = OldFileName
		
		' FILENAME is restored first, so this loads the base file and not the last per-port file.
		MINILOAD()
		FileClose(1)
		
		Dim MatrixSize As Short
		Dim TempAP As Single
		MatrixSize = NumAPorts * NumAPorts
		ReDim AFreq(NFREQ)
		' Arrays are sized from 0 up to NFREQ and N*N so the 1-based frequency rows and flattened
		' indices fit.
		ReDim AdmReal(NFREQ,MatrixSize)
		ReDim AdmImag(NFREQ,MatrixSize)
		NumAPorts = (List1.Items.Count)
		' Port locations are parsed again from the list text with EVAL, because items added in
		' Load carry padding.
		For i = 0 To List1.Items.Count - 1
			TempAP = Trim(List1.Items(i))
			APortsArray(i + 1) = EVAL(TempAP)
		Next i
		
		
		
		For i = 1 To NumAPorts ' MAKES PORT LOOP
			IROW = 0
			Msg = FileAdd(i) & ".CR"
			FileClose(11)
			FileOpen(11, Msg, OpenMode.Input)
			' Each record is read as a frequency followed by NP real and imaginary current pairs,
			' and a frequency of 0 ends the file; IROW counts the records, and AFreq is
			' overwritten by each port's file.
			Do 
				Input(11, SCP)
				
				' At the end marker the current arrays are cleared and the file is closed before
				' the next port's file is opened on number 11.
				If SCP = 0 Then
					' CLEAR THE ARRAYS TO BE AVAILABLE
					Array.Clear(CR, 0, CR.Length)
					Array.Clear(CI, 0, CI.Length)
					FileClose(11)
					Exit Do
				End If
				IROW = IROW + 1
				AFreq(IROW) = SCP
				For ROW = 1 To NP
					Input(11, CR(ROW))
					Input(11, CI(ROW))
				Next ROW
				' Only the currents at listed port locations are kept; with ports 5 and 12,
				' driving port 2 gives column 1 at K = 1 + 1 * 2 = 3, taken from CR(5).
				For J = 1 To NumAPorts ' MAKES COLUMN FOR Y MATRIX
					MEPOS = APortsArray(J)
					K = J + (i - 1) * NumAPorts ' OFFSET
					AdmReal(IROW,K) = CR(MEPOS)
					AdmImag(IROW,K) = CI(MEPOS)
				Next J
			Loop Until SCP = 0
		Next i
		
		TextResults()
		
		FILENAME = OldFileName
		
		' After display the arrays shrink to minimum size, so they hold no data until the next
		' Command5.
		ReDim AFreq(1)
		ReDim AdmReal(1,1)
		ReDim AdmImag(1,1)
	End Sub
	''' <summary>
	''' Writes the .MPT report through MultiPort and, if the file exists, opens it with the program
	''' named by WWordPad; a failed Shell falls back to ApplicationChange(1), and otherwise the code
	''' waits one second.
	''' </summary>
	Private Sub TextResults()
		
		OutPutType = 1 ' TO SWITCH BETWEEN TEXTRESULTS()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Dim XFILE As String
		XFILE = FILENAME & ".MPT"
		If FILEEXISTS(XFILE) Then Kill(XFILE)
		MultiPort()
		
		If FILEEXISTS(XFILE) = True Then
			On Error Resume Next
			IdProg = Shell(WWordPad & " """ & XFILE & """", AppWinStyle.MaximizedFocus,  , )
			If Err.Number > 0 Then
				Err.Clear()
				ApplicationChange(1)
			Else
				Threading.Thread.Sleep(1000)
			End If
		Else
			Msg = "Multi-port Admittance was not correctly calculated!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	
	''' <summary>
	''' Inserts the text box value as a new port right after the selected item and makes it the only
	''' selection.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		'Add new port to list

		Dim i As Short
		Dim newIndex As Short
		Dim newIndexAsString, itemCountAsString As String
		
		TempList = txtINPUT(0).Text

        ' Capped at 25 because the port and file-name arrays only hold indices 1 to 25.
        If List1.Items.Count = 25 Then
            Msg = "Maximum number of ports is exceeded!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If List1.Items.Count > 0 Then

            For i = 0 To List1.Items.Count - 1
                Dim PortAsString As String
                PortAsString = List1.Items(i)
                ' Duplicates are found by exact string comparison against the stored item text.
                If TempList = PortAsString Then
                    Msg = "Port location already in list!"
                    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next i

        End If

        ' either add the new port to the top of the list
        ' or add it after the currently selected port
        If List1.Items.Count = 0 Then
            newIndex = 0 ' empty list - top
        Else
            ' With no selection SelectedIndex is -1, so the new item goes to the top.
            newIndex = List1.SelectedIndex + 1
        End If

        List1.Items.Insert(newIndex, TempList)
        List1.SelectedIndex = newIndex
        newIndexAsString = Str(newIndex + 1)
        itemCountAsString = Str(List1.Items.Count)

        NUMINDEX.Text = "Port " & newIndexAsString & " of " & itemCountAsString

        ' assure that only one got selected

        For i = 0 To List1.Items.Count - 1
            List1.SetSelected(i, False)
        Next i
        List1.SetSelected(newIndex, True)
	End Sub
	
	''' <summary>
	''' Replaces the selected item's text with the text box value, keeping its place in the list; it
	''' does nothing when nothing is selected and rejects text already present in the list.
	''' </summary>
	Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles COMMAND2.Click
		Static ar(4) As String
		Dim i, OldIndex As Short
		Dim NewIndex As Short
		Dim XStr1, XStr2 As String
		
		txtINPUT = New System.Windows.Forms.TextBox(){_txtINPUT_0}
		
		OldIndex = List1.SelectedIndex
		
		If OldIndex <= -1 Then
			Exit Sub
		End If
		TempList = txtINPUT(0).Text
        NewIndex = List1.SelectedIndex ' REMOVE RECORD PLING N
		If List1.Items.Count > 0 Then
			For i = 0 To List1.Items.Count - 1
				Dim xItem As String
				xItem = List1.Items(i)
				If TempList = xItem Then
					Msg = "Port location already in list!"
					MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
					Exit Sub
				End If
			Next i
		End If
		' Removing and inserting at the same index replaces the item without changing its
		' position.
		List1.Items.RemoveAt(NewIndex)
		List1.Items.Insert(NewIndex, TempList)
		List1.SelectedIndex = NewIndex
		NewIndex = OldIndex
		
		XStr1 = Str(NewIndex + 1)
		XStr2 = Str(List1.Items.Count)
		NUMINDEX.Text = "Port " & XStr1 & " of " & XStr2
		
		For i = 0 To List1.Items.Count - 1
			List1.SetSelected(i, False)
		Next i
		List1.SetSelected(NewIndex, True)
		
	End Sub
	
	''' <summary>
	''' Deletes the selected items and then selects the item just before the removed position, or
	''' the first item.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim i, Top, selected As Short
		
		txtINPUT = New System.Windows.Forms.TextBox(){_txtINPUT_0}
		
		' The loop walks backward so RemoveAt does not shift items not yet checked; selected ends
		' as the lowest removed index.
		For i = (List1.Items.Count - 1) To 0 Step -1
			If List1.GetSelected(i) Then
                selected = i
                List1.Items.RemoveAt(i)
            End If
		Next i
		
		Top = List1.Items.Count
		
		i = 0
		
		If Top > 0 Then
			' Removing index 3 of 5 leaves selected = 3 and selects index 2; removing index 0
			' clamps selected to 1 and selects index 0.
			If selected < 1 Then selected = 1
			
			NUMINDEX.Text = "Port " & Str(selected) & " of " & Str(Top)
			List1.SetSelected(selected - 1, True) ' moves up relative to current
			
		Else 'empty list, have to change text boxes
			' Once the list is empty, the text box shows the first stored source location as a
			' starting value.
			txtINPUT(0).Text = Trim(Str(VPORT(1)))
		End If
		
	End Sub
	
	''' <summary>
	''' Deletes the per-port run files for each list position whose .cr file exists, then closes
	''' this form and the companion window and restores FILENAME; Resume Next skips any deletions
	''' that fail.
	''' </summary>
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		Dim i As Short
		On Error Resume Next ' we dont care if files don't exist!

        For i = 1 To List1.Items.Count
            If FILEEXISTS(FileAdd(i) & ".cr") = True Then
                Kill(FileAdd(i) & ".dge")
                Kill(FileAdd(i) & ".dco")
                Kill(FileAdd(i) & ".p")
                Kill(FileAdd(i) & ".dn")
                Kill(FileAdd(i) & ".dp")
                Kill(FileAdd(i) & ".tim")
                Kill(FileAdd(i) & ".cr")
            End If
        Next i

        Me.Close()
		currentNode.Close()
		FILENAME = OldFileName
	End Sub
	
	Private Sub MPORT_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		txtINPUT = New System.Windows.Forms.TextBox(){_txtINPUT_0}
		' A nonzero ChNode is copied into the text box and reset to 0, so each value is used only
		' once.
		If ChNode > 0 Then
			txtINPUT(0).Text = NSTR(ChNode, 4)
			ChNode = 0
		End If
		
	End Sub
	
	Private Sub MPORT_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		
		Dim i As Short
		On Error Resume Next ' we dont care if files don't exist!
		
		' Escape does the same cleanup and close as Command7; keys reach this handler because Load
		' sets KeyPreview.
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			For i = 1 To List1.Items.Count
				If FILEEXISTS(FileAdd(i) & ".cr") = True Then
					Kill(FileAdd(i) & ".dge")
					Kill(FileAdd(i) & ".dco")
					Kill(FileAdd(i) & ".dn")
					Kill(FileAdd(i) & ".dp")
					Kill(FileAdd(i) & ".tim")
					Kill(FileAdd(i) & ".cr")
				End If
			Next i
            Me.Close()
            currentNode.Close()
			FILENAME = OldFileName
		End If
	End Sub
	
	Private Sub MPORT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i, Seg As Short
		Dim XSrc As String

		txtINPUT = New System.Windows.Forms.TextBox(){_txtINPUT_0}
		Label1 = New System.Windows.Forms.Label(){_Label1_0}
		Label = New System.Windows.Forms.Label(){_LABEL_0}
		txtINPUT = New System.Windows.Forms.TextBox(){_txtINPUT_0}

        ControlBox = False

		With Me
			.Font = FS
			Command1.Font = FS : Command2.Font = FS : Command3.Font = FS : Command5.Font = FSLarge : Command7.Font = FS

			Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
			Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
			Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
			Command5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
			Command7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
			Command1.BackColor = LightBlue : Command2.BackColor = LightBlue : Command3.BackColor = LightBlue : Command5.BackColor = LightBlue : Command7.BackColor = LightBlue

            Label(0).Font = FS
            Label(0).ForeColor = fnFore
            Label(0).BackColor = fnBack
            Label1(0).Font = FS
            Label1(0).ForeColor = fnFore
            Label1(0).BackColor = fnBack
            NUMINDEX.Font = FS
            NUMINDEX.ForeColor = fnFore
            NUMINDEX.BackColor = fnBack
            txtINPUT(0).Font = FS
            txtINPUT(0).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

            List1.Font = FSC
            List1.ForeColor = fnFore
            List1.BackColor = fnBack
            List1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            List1.SelectionMode = Windows.Forms.SelectionMode.One

            ' Each current i from 1 to NP is listed when Z at index 2*W(i)-1+i is 0; for example
            ' W(3) = 2 gives index 2*2-1+3 = 6.
            NumAPorts = 0
            For i = 1 To NP
                Seg = 2 * W(i) - 1 + i ' BY FORMULA

                If Z(Seg) = 0 Then ' ITS A PORT
                    NumAPorts = NumAPorts + 1 : APortsArray(NumAPorts) = i
                    TempList = (String.Format("{0,-7}", NSTR(i, 4)))
                    List1.Items.Add(TempList)
                End If
            Next i

            ' With no ports found this sets -1, meaning no selection, and the fallbacks below fill
            ' the list.
            List1.SelectedIndex = NumAPorts - 1

            txtINPUT(0).Text = NSTR(APortsArray(NumAPorts), 4)

            ' Falls back first to the existing source locations and otherwise to a single port at
            ' 1.
            If NumAPorts = 0 Then ' NO PORT DEFINED
                If NSOURCE > 0 Then
                    NumAPorts = NSOURCE
                    For i = 1 To NSOURCE ' LOAD OLD SOURCES
                        XSrc = Trim(Str(VPORT(i)))
                        txtINPUT(0).Text = XSrc
                        List1.Items.Add(XSrc)
                    Next i
                Else ' STARTING AFRESH SOURCE AT SEG 1
                    NumAPorts = 1 : APortsArray(1) = 1
                    TempList = (String.Format("{0,-7}", NSTR(1, 4)))
                    List1.Items.Add(TempList)
                    List1.SelectedIndex = 0
                    txtINPUT(0).Text = NSTR(APortsArray(1), 4)
                End If
            End If

            NUMINDEX.Text = "Port " & Str(List1.SelectedIndex + 1) & " of " & Str(NumAPorts)

            .KeyPreview = True

            FORMFLAG = 13 ' POSITION OF FORM THAT IS LARGER IS CURRENT NODE DISPLACEMENTS
        End With

        currentNode.Show()
        ' Places the companion window to the right of this form, with a gap of 100 twips.
        currentNode.SetBounds(CType(MINDISPL.TwipsToPixels(MINDISPL.PixelsToTwips(Me.Width) + 100), Integer), 0, 0, 0, BoundsSpecified.Location)

		MERR = "MULTI-PORT ADMITTANCE"
		Me.Text = MERR
		OutPutType = 0
		KeyDone = 0
		FirstKey = 0

		' FileAdd is filled here so the close handlers can delete per-port files even when
		' Command5 has not run.
		OldFileName = FILENAME
		For i = 1 To List1.Items.Count
			FileAdd(i) = OldFileName & Trim(Str(i))
		Next i

	End Sub
	
	''' <summary>
	''' Keeps the text box and the "Port n of m" label in step with the selected item.
	''' </summary>
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		dim XText as string = List1.Text
		txtINPUT(0).Text = Trim(XText)
		NUMINDEX.Text = "Port " & Str(List1.SelectedIndex + 1) & " of " & Str(List1.Items.Count)
		
	End Sub
	
	
	''' <summary>
	''' Resets FirstKey so the next keystroke clears the box, and shades the box while it has focus.
	''' </summary>
	Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Enter
        txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0}
        Dim Index As Short
        If eventSender Is _txtINPUT_0 Then Index = 0

        FirstKey = 0
        txtINPUT(Index).BackColor = LightGray
	End Sub
	
	Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_0.KeyPress
        Dim Index As Short
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0}
        If eventSender Is _txtINPUT_0 Then Index = 0

        ' The first keystroke saves the old text in TEXTINITIAL, so Leave can restore it, and then
        ' empties the box.
        If FirstKey = 0 Then 'ERASE 0 FROM STRT
            TEXTINITIAL = txtINPUT(Index).Text
            txtINPUT(Index).Text = ""
            FirstKey = 1
        End If

        Select Case (Index)

            Case 0
                Select Case (KeyAscii)


                    ' Only digits and Backspace pass; Keys.Back equals ASCII 8, and any other key
                    ' becomes 0 and is marked handled so it is dropped.
                    Case 48 To 57, System.Windows.Forms.Keys.Back

                    Case Else
                        KeyAscii = 0 ' NOT NUMERIC

                End Select

        End Select

        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = Keys.None Then
            eventArgs.Handled = True
        End If
	End Sub
	
	Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Leave
        On Error Resume Next

        txtINPUT = New System.Windows.Forms.TextBox() {_txtINPUT_0}
        Dim Index As Short
        If eventSender Is _txtINPUT_0 Then
            Index = 0
        End If

        ' Edited text is checked only when a key was typed: empty text goes back to TEXTINITIAL,
        ' and an EVAL error or a value outside 1 to NP reverts to TEXTINITIAL before NSTR
        ' reformats it.
        If KeyDone = 1 Then
            With txtINPUT(Index)
                If .Text = "" Then .Text = TEXTINITIAL
                Dim XP As Single = EVAL((.Text))
                If Err.Number > 0 Then
                    Msg = "There is an error in the input!"
                    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    XP = EVAL(TEXTINITIAL)
                End If
                Select Case Index

                    Case 0
                        If XP <= 0 Then
                            Msg = "Current Port must be greater than zero!"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            XP = EVAL(TEXTINITIAL)
                        Else
                            If XP > NP Then
                                Msg = "Current Port must be less than the number of current ports!"
                                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                XP = EVAL(TEXTINITIAL)
                            End If
                        End If
                End Select
                txtINPUT(0).Text = NSTR(XP, 4)
            End With
        End If
        CType(eventSender, System.Windows.Forms.TextBoxBase).ForeColor = fnFore
        CType(eventSender, System.Windows.Forms.TextBoxBase).BackColor = fnBack

        ' Both flags are cleared so the next visit to the box starts fresh.
        KeyDone = 0
        FirstKey = 0
    End Sub

End Class 
