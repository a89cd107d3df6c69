' Lets the user enter the pair of port numbers held in the shared CPORT1 and CPORT2 for two-port
' coupling, and shows currentNode beside it. Load copies the current values into two text boxes,
' and Activated can overwrite the last-entered box with NSTR(ChNode, 4). Typing replaces a box's
' text and accepts only digits. Leaving a box validates it against NP. OK applies both values and
' closes both forms, while Cancel clears both ports.
Option Strict Off
Option Explicit On
Friend Class COUPLE
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Is 0 until the first keystroke after a box is entered; KeyPress then saves and clears the
	''' text and sets it to 1, and Leave resets it.
	''' </summary>
	Dim FirstKey As Short
	Dim KeyDone As Short
	Dim TextIndex As Short
	''' <summary>
	''' Index of the box last entered; Activated writes ChNode's text into that box.
	''' </summary>
	Dim WhIndex As Short
	
	''' <summary>
	''' Rebuilt in each handler from the two designer boxes so they can be addressed as index 0 and
	''' 1.
	''' </summary>
	Dim txtFIELD() As System.Windows.Forms.TextBox
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Apply()
		Me.Close()
		currentNode.Close()
	End Sub
	
	Private Sub Apply()
		ReDim txtFIELD(1)
		
		txtFIELD(0) = _txtFIELD_0
		txtFIELD(1) = _txtFIELD_1
		
		CPORT1 = EVAL(txtFIELD(0).Text)
		CPORT2 = EVAL(txtFIELD(1).Text)
		' Equal ports, or either one 0, leave both at 0. For example, "3" and "3" first set CPORT1
		' to 0, and the next check then clears CPORT2 too.
		If CPORT1 = CPORT2 Then CPORT1 = 0
		If CPORT1 = 0 Or CPORT2 = 0 Then
			CPORT1 = 0
			CPORT2 = 0
		End If
		' When SOURCEFLAG is 1, coupling is refused even for valid values; Load clears the ports
		' in the same case.
		If SOURCEFLAG = 1 Then
			Msg = "No TWO-PORT COUPLING with current sources."
			System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop)
			CPORT1 = 0
			CPORT2 = 0
		End If
		PARENT_Renamed.Text = MINITITLE & " [FILE NEEDS TO BE SAVED!]"
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		' Cancel clears any coupling rather than keeping the earlier values, whereas Escape closes
		' without touching them.
		CPORT1 = 0
		CPORT2 = 0
		Me.Close()
		currentNode.Close()
	End Sub
	
	'UPGRADE_WARNING: Event COUPLE.Activate may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub COUPLE_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		ReDim txtFIELD(1)
		txtFIELD(0) = _txtFIELD_0
		txtFIELD(1) = _txtFIELD_1
		' Only a positive ChNode fills a box, so reactivation with ChNode at 0 keeps the typed
		' text.
		If ChNode > 0 Then
			If WhIndex = 0 Then
				txtFIELD(0).Text = NSTR(ChNode, 4)
			Else
				txtFIELD(1).Text = NSTR(ChNode, 4)
			End If
		End If
	End Sub
	
	Private Sub COUPLE_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Select Case KeyCode
			' KeyPreview, set in Load, lets the form see Escape even while a text box has focus.
			Case System.Windows.Forms.Keys.Escape
				Me.Close()
				currentNode.Close()
		End Select
	End Sub
	
	Private Sub COUPLE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim n As Short
		
		ReDim txtFIELD(1)
		
		txtFIELD(0) = _txtFIELD_0
		txtFIELD(1) = _txtFIELD_1
		
		Me.ControlBox = False
		
		'SET DIALOG FONT PROPERTIES
		Label1.Font = FS
		Label1.ForeColor = fnFore
		Label1.BackColor = fnBack
		
		Label2.Font = FS
		Label2.ForeColor = fnFore
		Label2.BackColor = fnBack
		
		For n = 0 To 1
			txtFIELD(n).Font = FS
			txtFIELD(n).ForeColor = fnFore
			txtFIELD(n).BackColor = fnBack
			txtFIELD(n).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Next n
		
		Command1.Font = FSLarge
		Command4.Font = FS
		
		Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		
		Command1.BackColor = LightBlue
		Command4.BackColor = LightBlue
		
		Me.KeyPreview = True
		
		MERR = "TWO-PORT COUPLING"
		Me.Text = MERR
		
		If SOURCEFLAG = 1 Then
			CPORT1 = 0
			CPORT2 = 0
		End If
		txtFIELD(0).Text = Trim(Str(CPORT1))
		txtFIELD(1).Text = Trim(Str(CPORT2))
		
		FORMFLAG = 5
		
		currentNode.Show()
		' Places currentNode 100 twips to the right of this form's width, at y 0; only the
		' location is changed.
		currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter
		Dim Index As Short
		ReDim txtFIELD(1)
		txtFIELD(0) = _txtFIELD_0
		txtFIELD(1) = _txtFIELD_1
		If eventSender Is _txtFIELD_0 Then
			Index = 0
		ElseIf eventSender Is _txtFIELD_1 Then
			Index = 1
		End If
		WhIndex = Index
		FirstKey = 0
		txtFIELD(Index).BackColor = LightGray
	End Sub
	
	Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress
		Dim Index As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		ReDim txtFIELD(1)
		txtFIELD(0) = _txtFIELD_0
		txtFIELD(1) = _txtFIELD_1
		If eventSender Is _txtFIELD_0 Then
			Index = 0
		ElseIf eventSender Is _txtFIELD_1 Then
			Index = 1
		End If
		
		' Saving TEXTINITIAL before clearing lets Leave restore the old text if the box is left
		' empty.
		If FirstKey = 0 Then
			TEXTINITIAL = txtFIELD(Index).Text
			txtFIELD(Index).Text = ""
			FirstKey = 1
		End If
		
		' Only codes 48 to 57 (digits) and 8 (backspace) pass; any other key is turned into 0 and
		' marked handled, so signs and decimal points can't be typed.
		Select Case KeyAscii
			Case 48 To 57, 8
			Case Else
				KeyAscii = 0
		End Select
		
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave
		Dim Index As Short
		Dim PortValue As Short
		' Resume Next lets an EVAL failure fall through to the Err check instead of raising.
		On Error Resume Next
		ReDim txtFIELD(1)
		txtFIELD(0) = _txtFIELD_0
		txtFIELD(1) = _txtFIELD_1
		If eventSender Is _txtFIELD_0 Then
			Index = 0
		ElseIf eventSender Is _txtFIELD_1 Then
			Index = 1
		End If
		
		If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
		
		PortValue = EVAL(txtFIELD(Index).Text)
		If Err.Number > 0 Then
			Msg = "There is an error in the input!"
			System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
			PortValue = EVAL(TEXTINITIAL)
		End If
		
		' range check
		If PortValue > NP Then
			Msg = "The port number cannot exceed the maximum number of current ports!"
			System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
			PortValue = 0
		End If
		
		' Writes back the normalized number, so "007" is shown as "7".
		txtFIELD(Index).Text = Trim(Str(PortValue))
		txtFIELD(Index).ForeColor = fnFore
		txtFIELD(Index).BackColor = fnBack
		KeyDone = 0
		FirstKey = 0
	End Sub
End Class
