Option Strict Off
Option Explicit On
''' <summary>
''' Lets the user pick a computed result and the options used to show it, then either tabulates it
''' (DISPLAYTYPE 0 through MINDISPL.VIEW) or opens the plot description (DISPLAYTYPE 2); the options
''' are read from and written back to shared globals.
''' </summary>
Friend Class frmTABDISPLAY
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' 0 until the first key in a field: that key saves the field's text to TEXTINITIAL and empties
	''' it, so typing replaces the value rather than appending to it.
	''' </summary>
	Dim FirstKey As Short
	''' <summary>
	''' Set by any key typed in a field, even a rejected one; Leave reformats the field only when it
	''' is 1.
	''' </summary>
	Dim KeyDone As Short
	' Result names by DISTYPE, with the file each display routine reads ("" = no such display).
	Dim RNAME() As String = {"admittance", "impedance", "solution matrix", "coupling", "current", "charge", "", "near electric field", "near magnetic field", "pattern fields", "pattern gain", "", "power"}
	Dim RFILE() As String = {".CR", ".CR", ".ZM", ".CP", ".CR", ".CR", "", ".NE", ".NH", ".P", ".P", "", ".CR"}

	' Lists the results whose files exist.
	Public Sub ListResults()
		Dim I As Short
		Dim S As String = List1.Text
		List1.Items.Clear()
		For I = 0 To 12
			' Index 2 needs MatrixFlag = 2 and index 3 needs CPORT1 > 0; the empty names at 6 and
			' 11 are never listed.
			If RNAME(I) <> "" And (I <> 2 Or MatrixFlag = 2) And (I <> 3 Or CPORT1 > 0) Then
				If FILEEXISTS(FILENAME & RFILE(I)) Then List1.Items.Add(RNAME(I))
			End If
		Next I
		' The selection is kept; a result gone since is not replaced by another.
		If S = "" And List1.Items.Count > 0 Then S = List1.Items(0)
		' IndexOf returns -1 for a name no longer listed, which clears the selection, so Table and
		' Plot then do nothing.
		List1.SelectedIndex = List1.Items.IndexOf(S)
	End Sub

	' The display options read by the display routines.
	Private Sub Apply()
		POWERLEVEL = EVAL(_txtFIELD_0.Text)
		PATTERNRADIAL = EVAL(_txtFIELD_1.Text)
		If RMS.Checked Then RMSPEAK = 1 / Math.Sqrt(2) Else RMSPEAK = 1
		' With Option Strict Off a checked box converts to -1, so negating it stores 1 when
		' checked and 0 when not; Load reverses this with EFFSCALE = 1.
		EFFSCALE = -DIRECTIVE.Checked
		If MILLIVOLT.Checked Then VSCALE = 1000 Else VSCALE = 1
		MPField = -NEARPHASE.Checked
		' Inverted: SumFlag is 1 when HEADERS is unchecked.
		SumFlag = -(Not HEADERS.Checked)
		TABULARTYPE = 0
		' The list item maps back to its RNAME index, for example "pattern gain" gives DISTYPE 10.
		DISTYPE = Array.IndexOf(RNAME, List1.Text)
	End Sub

	Public Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' The list is rebuilt before acting, so a result whose file is gone since the window
		' opened is not displayed.
		ListResults()
		If List1.SelectedIndex < 0 Then Exit Sub
		Apply()
		DISPLAYTYPE = 0
		MINDISPL.VIEW()
	End Sub

	Public Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		ListResults()
		If List1.SelectedIndex < 0 Then Exit Sub
		Apply()
		DISPLAYTYPE = 2
		PTITLE = UCase(List1.Text)
		' Closing the default instance before showing it makes a new window, so its setup runs
		' again on the options just applied.
		Newplotdesc.Close()
		Newplotdesc.Show()
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub

	Private Sub frmTABDISPLAY_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
	End Sub

	' Listed once the event that activated the form is done: frmRUN shows it and then runs its batch.
	Private Sub frmTABDISPLAY_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		Me.BeginInvoke(New MethodInvoker(AddressOf ListResults))
	End Sub

	' The solution matrix and power have tables only.
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		Command3.Enabled = List1.Text <> "solution matrix" And List1.Text <> "power"
	End Sub

	Private Sub frmTABDISPLAY_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim C As System.Windows.Forms.Control
		Me.Icon = New System.Drawing.Icon(MINIICON)
		' Without a control box, Escape (seen through KeyPreview) and Command2 are the ways to
		' close.
		Me.ControlBox = False
		Me.KeyPreview = True
		For Each C In Me.Controls
			C.Font = FS
			C.ForeColor = fnFore
			C.BackColor = fnBack
			If TypeOf C Is System.Windows.Forms.Button Then
				CType(C, System.Windows.Forms.Button).FlatStyle = System.Windows.Forms.FlatStyle.Flat
				' Buttons get LightBlue after the loop's fnBack, overriding it.
				C.BackColor = LightBlue
			End If
		Next C
		Command1.Font = FSLarge
		_txtFIELD_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		_txtFIELD_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		MERR = "DISPLAY OPTIONS"
		Me.Text = MERR
		_txtFIELD_0.Text = NSTR(POWERLEVEL, 1)
		_txtFIELD_1.Text = NSTR(PATTERNRADIAL, 1)
		' Each option is set from its global in the reverse of Apply's mapping.
		RMS.Checked = RMSPEAK <> 1
		DIRECTIVE.Checked = EFFSCALE = 1
		MILLIVOLT.Checked = VSCALE <> 1
		NEARPHASE.Checked = MPField = 1
		HEADERS.Checked = SumFlag = 0
		KeyDone = 0
		FirstKey = 0
	End Sub

	Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter
		FirstKey = 0
		' FirstKey is reset so the first key in this field replaces its text.
		eventSender.BackColor = LightGray
	End Sub

	' Only digits, the decimal point, E and backspace pass: both values are 0 or more.
	Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If FirstKey = 0 Then
			TEXTINITIAL = eventSender.Text
			eventSender.Text = ""
			FirstKey = 1
		End If
		Select Case KeyAscii
			Case 48 To 57, 46, 69, 101, 8
			Case Else
				KeyAscii = 0
		End Select
		KeyDone = 1
		' A rejected key becomes Chr(0) and is marked handled, so it never reaches the box; its
		' first-key clearing still happens.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave
		If KeyDone = 1 Then
			' A field emptied and left gets back its value from before the first key.
			If eventSender.Text = "" Then eventSender.Text = TEXTINITIAL
			eventSender.Text = NSTR(EVAL(eventSender.Text), 1)
		End If
		eventSender.ForeColor = fnFore
		eventSender.BackColor = fnBack
		' Both flags are reset, so the next field entered starts fresh.
		KeyDone = 0
		FirstKey = 0
	End Sub
End Class
