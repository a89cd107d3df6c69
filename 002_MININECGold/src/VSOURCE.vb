' Lets the user build a list of voltage, current or enhanced sources, each a port, magnitude,
' phase and type, held as fixed-width 18-character columns in List1 and loaded from and written
' back to shared arrays. Load turns the VPORT, MAG, PHASE and stype entries into rows. The add,
' modify and delete actions edit rows from the text boxes and SOURCETYPE, and selecting a row
' copies its columns back into those boxes. The OK command runs Apply, which parses every row into
' the arrays, sets NSOURCE and SOURCEFLAG, sets VOLT3D to 1 and closes this form and currentNode;
' cancel or Escape closes both with VOLT3D at 0. Text box entry is filtered per key and checked on
' leaving, using FirstKey, KeyDone and TEXTINITIAL, which the Enter, KeyPress and Leave handlers
' share.
Option Strict Off
Option Explicit On
Friend Class VSOURCE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 0 in Load and never changed here, so the close branch in Command4_Click is always
    ''' taken.
    ''' </summary>
    Dim CURFLAG As Short
    Dim ICOMPUTE As Short
    ''' <summary>
    ''' 0 means the next key typed in a text box first saves its text to TEXTINITIAL and clears it,
    ''' so typing replaces the value rather than appending to it.
    ''' </summary>
    Dim FirstKey As Short
    ''' <summary>
    ''' Set to 1 by any key press, even a rejected one; the Leave handler validates and reformats
    ''' the box only when this is 1.
    ''' </summary>
    Dim KeyDone As Short
    ''' <summary>
    ''' Indexed by the stype code: 0 voltage, 1 current, 2 enhanced. These are the same strings
    ''' Apply matches when it turns a row back into a code.
    ''' </summary>
    Dim STYPES(2) As String
    Dim SLABEL(2) As String
    ''' <summary>
    ''' Rebuilt at the start of each handler; index 0 is port, 1 sector, 2 magnitude, 3 phase. Only
    ''' 0, 2 and 3 go into list rows.
    ''' </summary>
    Dim txtINPUT() As TextBox
    Dim Label1() As Label
    Dim Label() As Label

    ''' <summary>
    ''' KeyPreview, set in Load, lets the form see these keys before the focused control. Alt+A,
    ''' Alt+M and Alt+D add, modify and delete; Escape matches the cancel button.
    ''' </summary>
    Private Sub vsource_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Alt And e.KeyCode = System.Windows.Forms.Keys.A Then
            ApplyCommand1()
        ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.M Then
            ApplyCOMMAND2()
        ElseIf e.Alt And e.KeyCode = System.Windows.Forms.Keys.D Then
            ApplyCommand3()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then
            VOLT3D = 0
            Close()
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
        Dim I, J, K As Short
        Dim ArrNUMSOURCE As String
        Dim SAL, NSOU As String
        Dim SAL1 As String

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
        ' The new row would be number Count+1; with NP at 4 and four rows already present, 5 > 4
        ' and the add is refused.
        I = List1.Items.Count + 1
        If I > NP Then
            Msg = "Number of current port exceeds the maximum of " & Str(NP) & "!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Pad the string with spaces
        TempList = String.Format("{0,-18}{1,-18}{2,-18}{3,-18}", txtINPUT(0).Text, txtINPUT(2).Text, txtINPUT(3).Text, SOURCETYPE.Text)

        ' Only the first 8 characters of the port column are compared, each passed through EVAL,
        ' so "3" and "3.0" count as the same port.
        SAL1 = Mid$(TempList, 1, 8)
        K = List1.Items.Count - 1
        For I = 0 To K
            ' Setting SelectedIndex raises SelectedIndexChanged on each pass. It also leaves the
            ' last row selected, so J below works out to Count and the new row is appended: with 3
            ' rows, the selection ends at 2 and J = 3.
            List1.SelectedIndex = I
            SAL = List1.Items.Item(I)
            SAL = Mid$(SAL, 1, 8)
            If EVAL(SAL1) = EVAL(SAL) Then
                Msg = "The current port is duplicative to existing current port!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next I
        If List1.Items.Count = 0 Then
            J = 0
        Else
            J = List1.SelectedIndex + 1
        End If
        List1.Items.Insert(J, TempList)
        ' Str pads positive numbers with a leading space, so the label reads like "Source  4 of
        ' 4".
        NSOU = Str(J + 1)
        ArrNUMSOURCE = Str(List1.Items.Count)

        NUMINDEX.Text = "Source " & NSOU & " of " & ArrNUMSOURCE

        ' Unhighlight all records
        For I = 0 To List1.Items.Count - 1
            List1.SetSelected(I, False)
        Next I

        List1.SetSelected(J, True)

    End Sub
    Private Sub ApplyCOMMAND2()
        Static STN(3) As String
        Dim SAL, SAL1 As String
        Dim I, nsel, L, J As Short
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

        ' The selected index is saved before the duplicate loop, because that loop moves the
        ' selection to every other row in turn.
        nsel = List1.SelectedIndex

        nsel = List1.SelectedIndex
        If nsel < 0 Then Exit Sub
        ' Pad the string with blank spaces.
        TempList = String.Format("{0,-18}{1,-18}{2,-18}{3,-18}", txtINPUT(0).Text, txtINPUT(2).Text, txtINPUT(3).Text, SOURCETYPE.Text)
        SAL1 = Mid$(TempList, 1, 8)
        L = List1.Items.Count - 1
        ' The row being modified is skipped, so keeping its own port number is not reported as a
        ' duplicate.
        For J = 0 To L
            If J <> nsel Then
                ' Get the string from the List Item
                List1.SelectedIndex = J
                SAL = List1.Items.Item(J)
                SAL = Mid$(SAL, 1, 8)
                If EVAL(SAL1) = EVAL(SAL) Then
                    Msg = "The current port is duplicative to existing current port!"
                    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        Next J
        I = nsel
        ' Remove and insert at the same index replaces the row in place, so the order of the other
        ' rows stays the same.
        List1.Items.RemoveAt(I)
        List1.Items.Insert(I, TempList)

        List1.SetSelected(I, True)
    End Sub

    Private Sub ApplyCommand3()
        Dim NSOU, ArrNUMSOURCE As String
        Dim I, L, J As Short
        Dim LINES As String
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}

        ' Now delete the selected items from bottom up.
        L = List1.Items.Count - 1
        ' Deleting from the highest index down means removing a row never shifts the rows still to
        ' be checked.
        For I = L To 0 Step -1
            If List1.GetSelected(I) Then
                List1.Items.RemoveAt(I)
            End If
        Next I
        ' If there are more items in the list after deleting the selected ones then select the first one.
        ' Otherwise, clear out the current record.
        J = List1.Items.Count
        ' When rows remain, the first row is selected and copied into the boxes. When none remain,
        ' the boxes are reset to port 1, sector 1, magnitude 1, phase 0, voltage.
        If J > 0 Then
            List1.SelectedIndex = 0
            NSOU = Str(1)
            ArrNUMSOURCE = Str(J)

            NUMINDEX.Text = "Source " & NSOU & " of " & ArrNUMSOURCE

            LINES = List1.Items.Item(0)
            txtINPUT(0).Text = Mid(LINES, 1, 18)
            txtINPUT(2).Text = Mid(LINES, 19, 18)
            txtINPUT(3).Text = Mid(LINES, 37, 18)
            SOURCETYPE.Text = Mid(LINES, 55, 18)
        Else
            txtINPUT(0).Text = "1"
            txtINPUT(1).Text = "1"
            txtINPUT(2).Text = "1"
            txtINPUT(3).Text = "0"
            SOURCETYPE.Text = "voltage"
            NUMINDEX.Text = ""
        End If
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        Dim J, I, K As Short
        Dim SAL, NSOU, ArrNUMSOURCE As String

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
        J = List1.Items.Count
        ' With zero or one row the handler returns at once, so the boxes are left as they are.
        If J > 1 Then
            I = 0
            For K = 1 To J
                If List1.GetSelected(K - 1) Then
                    I = I + 1
                End If
            Next K

            If I > 1 Then
                ' Clear all the fields if multiple items are selected.
                If I > 1 Then
                    For J = 0 To 3
                        txtINPUT(J).Text = ""
                    Next J
                    SOURCETYPE.Text = ""
                    NUMINDEX.Text = ""
                End If
            Else
                I = List1.SelectedIndex
                NSOU = Str(I + 1)
                ArrNUMSOURCE = Str(List1.Items.Count)
                NUMINDEX.Text = "Source " & NSOU & " of " & ArrNUMSOURCE
                ' Single item - just fill the dialog
                If I > -1 Then
                    SAL = List1.Items.Item(I)
                    txtINPUT(0).Text = Mid(SAL, 1, 18)
                    txtINPUT(2).Text = Mid(SAL, 19, 18)
                    txtINPUT(3).Text = Mid(SAL, 37, 18)
                    SOURCETYPE.Text = Mid(SAL, 55, 18)
                End If
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Turns each row into 1-based entries of VPORT, VSECTOR, MAG, PHASE and stype, with row 0
    ''' becoming source 1. VSECTOR is always set to 1.
    ''' </summary>
    Private Sub Apply()
        Dim NSOU, J As Short
        Dim ARRDATA As String
        Dim ltemp As Short

        NSOURCE = List1.Items.Count


        For J = 0 To NSOURCE - 1
            ARRDATA = List1.Items.Item(J)
            NSOU = J + 1
            VPORT(NSOU) = EVAL(Mid(ARRDATA, 1, 18))
            VSECTOR(NSOU) = 1
            MAG(NSOU) = EVAL(Mid(ARRDATA, 19, 18))
            PHASE(NSOU) = EVAL(Mid(ARRDATA, 37, 18))
            ' SOURCETYPE is used as scratch here; after the loop it shows the last row's type. Any
            ' text other than voltage or current becomes code 2.
            SOURCETYPE.Text = Trim(Mid(ARRDATA, 55, 18))
            If SOURCETYPE.Text = "voltage" Then
                stype(NSOU) = 0
            ElseIf SOURCETYPE.Text = "current" Then
                stype(NSOU) = 1
            Else
                stype(NSOU) = 2
            End If
        Next J


        'SET ALL SOURCES TO THE VALUES DEFINED FOR SOURCE 1

        ltemp = stype(1)
        For J = 1 To NSOURCE
            stype(J) = ltemp
        Next J


        'ALL SOURCES HAVE TO BE VOLTAGE TYPE IF ARRAY SYNTHESIS IS DEFINED
        If (NTOWERS > 0) Then
            For J = 1 To NSOURCE
                stype(J) = 0
            Next J
        End If
        SOURCEFLAG = 0
        ' SOURCEFLAG becomes 1 only when at least one source exists and source 1, and so every
        ' source, is a current source.
        If NSOURCE > 0 And stype(1) = 1 Then SOURCEFLAG = 1 'as MINILOAD marks a current source
    End Sub
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        ' VOLT3D stays 0 on cancel; Command4_Click sets it to 1 after applying the list.
        VOLT3D = 0
        Me.Close()
        currentNode.Close()
    End Sub

    Private Sub VSOURCE_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
        ' A positive ChNode left by other code is copied into the port box once, then cleared so
        ' later activations do not copy it again.
        If ChNode > 0 Then
            txtINPUT(0).Text = NSTR(ChNode, 4)
            ChNode = 0
        End If

    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        ' Apply runs first, so the shared arrays hold the list before VOLT3D is set to 1 and the
        ' forms close.
        Apply()
        If CURFLAG = 0 Then
            VOLT3D = 1
            Me.Close()
            CURFLAG = 0
        End If
        PLMAG = 0
        currentNode.Close()
    End Sub

    Private Sub VSOURCE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim J As Short
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
        Label1 = New Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3}
        Label = New Label() {_LABEL_0}
        ControlBox = False
        Font = FS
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

        SOURCETYPE.BackColor = fnBack

        SOURCETYPE.Font = FS
        SOURCETYPE.BackColor = LightBlue
        SOURCETYPE.FlatStyle = System.Windows.Forms.FlatStyle.Flat

        Label(0).Font = FS
        Label(0).ForeColor = fnFore
        Label(0).BackColor = fnBack

        List1.Font = FS
        List1.ForeColor = fnFore
        List1.BackColor = fnBack

        NUMINDEX.Font = FS
        NUMINDEX.ForeColor = fnFore
        NUMINDEX.BackColor = fnBack

        TYPELabel.Font = FS
        TYPELabel.ForeColor = fnFore
        TYPELabel.BackColor = fnBack
        For J = 0 To 3
            Label1(J).Font = FS
            Label1(J).ForeColor = fnFore
            Label1(J).BackColor = fnBack
        Next J
        For J = 0 To 3


            txtINPUT(J).Font = FS
            txtINPUT(J).ForeColor = fnFore
            txtINPUT(J).BackColor = fnBack
            txtINPUT(J).BorderStyle = BorderStyle.FixedSingle
        Next J

        KeyPreview = True
        ' MERR is both the window caption and the title of every message box on this form.
        MERR = "VOLTAGE OR CURRENT SOURCES"
        Me.Text = MERR
        CURFLAG = 0
        ICOMPUTE = 1

        Label(0).Text = "Port             Magnitude   Phase         Source type"
        List1.BorderStyle = BorderStyle.FixedSingle
        ' Single selection means the multi-select branches in SelectedIndexChanged and
        ' ApplyCommand3 handle at most one selected row.
        List1.SelectionMode = System.Windows.Forms.SelectionMode.One
        STYPES(0) = "voltage"
        STYPES(1) = "current"
        STYPES(2) = "enhanced"
        SLABEL(0) = "Magnitude (volts)"
        SLABEL(1) = "Magnitude (amps/m)"
        SLABEL(2) = "Magnitude (volts)"
        If NSOURCE > 0 Then
            For J = 1 To NSOURCE
                ' Rows are rebuilt in the same four 18-wide columns that the add and modify
                ' actions write, using the STYPES text for each stored code.
                TempList = String.Format("{0,-18}{1,-18}{2,-18}{3,-18}", NSTR(VPORT(J), 4), NSTR(MAG(J), 1), NSTR(PHASE(J), 1), STYPES(stype(J)))
                List1.Items.Add(TempList)
            Next J
            List1.SetSelected(0, True)
        End If
        ' The boxes are filled from source 1 even when NSOURCE is 0, so the arrays must have an
        ' entry at index 1.
        txtINPUT(0).Text = NSTR(VPORT(1), 4)
        txtINPUT(1).Text = NSTR(VSECTOR(1), 4)
        txtINPUT(2).Text = NSTR(MAG(1), 1)
        txtINPUT(3).Text = NSTR(PHASE(1), 1)
        SOURCETYPE.Text = STYPES(stype(1))
        Label1(2).Text = SLABEL(stype(1))
        KeyDone = 0
        FirstKey = 0
        FORMFLAG = 4
        currentNode.Show()
        ' Places currentNode 100 twips to the right of this form's width, converting to twips and
        ' back to pixels; only the location is changed.
        currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), Nothing, Nothing, Nothing, BoundsSpecified.Location)
    End Sub

    Private Sub SOURCETYPE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SOURCETYPE.Click
        Dim J As Short
        ' The 1-based source index matches the numbering Apply uses; with no selection J is 0.
        J = List1.SelectedIndex + 1

        ' Cycles the code 0 → 1 → 2 → 0. The row text changes only when modify or add rebuilds it
        ' from SOURCETYPE.Text.
        stype(J) = stype(J) + 1
        If stype(J) > 2 Then
            stype(J) = 0
        End If
        ' When NTOWERS is positive, voltage steps to current and is reset to voltage, so from
        ' voltage the click never leaves it; from enhanced (2) it wraps to voltage.
        If (NTOWERS > 0) And (stype(J) = 1) Then
            Msg = "Current sources cannot be used with array synthesis!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            stype(J) = 0
        End If
        ' The magnitude label and the type box are both indexed by the new code, so the units
        ' follow the type.
        Label1(2).Text = SLABEL(stype(J))
        SOURCETYPE.Text = STYPES(stype(J))

    End Sub

    Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_3.Enter, _txtINPUT_2.Enter, _txtINPUT_1.Enter, _txtINPUT_0.Enter
        Dim Index As Short
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
        ' Maps the sender to its slot in txtINPUT; the four boxes share this handler.
        If eventSender Is _txtINPUT_0 Then
            Index = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            Index = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            Index = 2
        ElseIf eventSender Is _txtINPUT_3 Then
            Index = 3
        End If
        ' Re-arms the clear-on-first-key behaviour each time a box gains focus.
        FirstKey = 0
        txtINPUT(Index).BackColor = LightGray
    End Sub

    Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_3.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
        If eventSender Is _txtINPUT_0 Then
            Index = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            Index = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            Index = 2
        ElseIf eventSender Is _txtINPUT_3 Then
            Index = 3
        End If

        ' Only the first key after entering saves the old text and empties the box; later keys
        ' edit normally.
        If FirstKey = 0 Then
            TEXTINITIAL = txtINPUT(Index).Text
            txtINPUT(Index).Text = ""
            FirstKey = 1
        End If
        Select Case Index
            ' Port and sector boxes accept only digits and backspace (8). Magnitude and phase also
            ' accept E, e, '.', '+' and '-' so that numbers like 1.5e-3 can be typed.
            Case 0 To 1
                Select Case KeyAscii
                    Case 48 To 57
                    Case 8
                    Case Else : KeyAscii = 0
                End Select
            Case Else
                Select Case KeyAscii
                    Case 48 To 57
                    Case 69, 101, 46, 43, 45
                    Case 8
                    Case Else : KeyAscii = 0
                End Select
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A rejected key is set to 0 and marked handled, so nothing is inserted. The box stays
        ' cleared, and Leave then restores TEXTINITIAL.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_3.Leave, _txtINPUT_2.Leave, _txtINPUT_1.Leave, _txtINPUT_0.Leave
        ' With Resume Next, a failing EVAL does not throw; it sets Err.Number, which is checked
        ' after the call.
        On Error Resume Next
        Dim Index As Short
        Dim NEWTEXT As Single
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
        If eventSender Is _txtINPUT_0 Then
            Index = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            Index = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            Index = 2
        ElseIf eventSender Is _txtINPUT_3 Then
            Index = 3
        End If

        If KeyDone = 1 Then
            ' A box left empty, for example after only rejected keys, gets its text from before
            ' the edit back.
            If txtINPUT(Index).Text = "" Then
                txtINPUT(Index).Text = TEXTINITIAL
            End If
            NEWTEXT = EVAL(txtINPUT(Index).Text)
            ' When the input cannot be evaluated, the message is shown and the value from before
            ' the edit is used.
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Err.Clear()
                NEWTEXT = EVAL(TEXTINITIAL)
            End If
            Select Case Index
                Case 0 To 1
                    ' Port and sector must be nonzero and not above NP; for example, 7 with NP at
                    ' 4 is refused and the old value is kept.
                    If NEWTEXT = 0 Then
                        Msg = "Port values must be greater than zero"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        NEWTEXT = EVAL(TEXTINITIAL)
                    ElseIf NEWTEXT > NP Then
                        Msg = "Port cannot be greater than the number of current ports!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        NEWTEXT = EVAL(TEXTINITIAL)
                    End If
                    txtINPUT(Index).Text = NSTR(NEWTEXT, 4)

                Case 2
                    ' Magnitude must be strictly positive, so a value of 0 is refused and the old
                    ' value returns.
                    If NEWTEXT <= 0 Then
                        Msg = "Magnitude must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        NEWTEXT = EVAL(TEXTINITIAL)
                    End If
                    txtINPUT(Index).Text = NSTR(NEWTEXT, 1)

                Case 3
                    ' Phase may lie anywhere from -360 to 360 degrees; 400 or -400 is refused and
                    ' the old value returns.
                    If Math.Abs(NEWTEXT) > 360 Then
                        Msg = "Phase cannot be greater than 360!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        NEWTEXT = EVAL(TEXTINITIAL)
                    End If
                    txtINPUT(Index).Text = NSTR(NEWTEXT, 2)
            End Select
        End If

        ' Colours and both flags are reset on every leave, whether or not a key was typed.
        txtINPUT(Index).ForeColor = fnFore
        txtINPUT(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub

End Class
