' Lets the user edit the program-wide list of frequency entries held in the 1-based arrays LFREQ,
' SFREQ, NSFREQ and TFREQ (NIFREQ entries), and writes the edited list back to them. Load turns
' each entry into one fixed-width list row with fields of 14, 14, 8 and 16 characters, and every
' later step reads fields back by those character positions with Mid. Add, Modify and Delete
' change rows using the three text boxes and the step-type label, and selecting a row copies its
' fields into those controls. Apply runs only from Command4; it parses the rows back into the
' arrays and, when any entry has a count above zero, expands them into a sorted list of distinct
' single frequencies. The text-box handlers share FirstKey, KeyDone and TEXTINITIAL, so typing
' replaces a value and leaving a box validates it.
Imports VB = Microsoft.VisualBasic
Friend Class FREQUENCY

	''' <summary>
	''' FirstKey stays 0 until the first key is typed after a box gains focus. KeyDone is 1 once any
	''' key was typed in the box, which tells Leave to validate it.
	''' </summary>
	Dim FirstKey As Short, KeyDone As Short
	''' <summary>
	''' Rebuilt from the three designer text boxes at the start of each handler that uses it: index
	''' 0 is the initial value, 1 the increment and 2 the count.
	''' </summary>
	Dim txtINPUT() As TextBox
	Dim Label() As Label
	Dim Label1() As Label

    ''' <summary>
    ''' Load sets KeyPreview, so these keys reach the form even while a text box has focus. Alt-A,
    ''' Alt-M and Alt-D mirror the Add, Modify and Delete buttons, and Escape closes without
    ''' applying anything.
    ''' </summary>
    Private Sub frequency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If (e.Alt And e.KeyCode = Keys.A) Then 'Alt-A
            ApplyCommand1()
        ElseIf (e.Alt And e.KeyCode = Keys.M) Then 'Alt-M
            ApplyCOMMAND2()
        ElseIf (e.Alt And e.KeyCode = Keys.D) Then 'Alt-D
            ApplyCommand3()
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ApplyCommand1()
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        If List1.Items.Count = 0 Then Exit Sub
        ApplyCOMMAND2()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ApplyCommand3()
        If List1.Items.Count = 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Adds the edited values as a new row. The row text is built before the loops because
    ''' selecting each row fires List1_SelectedIndexChanged, which overwrites the text boxes. The
    ''' first loop ends with the last row selected, so Index becomes the item count and the new row
    ''' goes at the end, or at 0 on an empty list.
    ''' </summary>
    Private Sub ApplyCommand1()

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        ' Fields start at characters 1, 15, 29 and 37, matching the Mid calls elsewhere. For
        ' example, a count of "3" sits at position 29, padded to 8 characters.
        TempList = String.Format("{0,-14}{1,-14}{2,-8}{3,-16}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, STEPTYPE.Text)
        'Ensure that only one item is selected for this option
        With List1
            Dim indexes As Short = .SelectedItems.Count
            If indexes > 1 Then
                Msg = "When multiple items are selected, ADD cannot be used!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            'Add the entry
            Dim Ilast, NumItems, Index As Short
            Dim listtext, item, v As String
            Dim i As Short
            NumItems = (.Items.Count)
            Dim total As Short = 0
            For i = 0 To NumItems - 1
                ' ClearSelected before each selection leaves exactly one row selected in this
                ' extended multi-select list.
                .ClearSelected() : .SelectedIndex = i
                listtext = .Items(i)
                v = Mid(listtext, 29, 8)
                ' Sums the count field of every row and then adds the new row's count. With counts
                ' 3 and 5 and a new row of 4, the total of 12 is checked against MNFREQ.
                total += MINDISPL.EVAL(v)
            Next
            total += MINDISPL.EVAL(Mid(TempList, 29, 8))
            If total > MNFREQ Then
                Msg = "The number of frequencies exceeds the maximum of " & Str(MNFREQ) & " !"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            Index = .SelectedIndex + 1
            Ilast = .Items.Count - 1
            'Prevent a duplicate list entry
            For i = 0 To Ilast
                .ClearSelected() : .SelectedIndex = i
                item = .Items(i)
                ' Exact, case-sensitive comparison of the whole padded row text.
                If item = TempList Then
                    Msg = "The proposed added entry is duplicative of existing list items!"
                    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            Next
            ' Selecting the new row makes the change handler reload its fields into the boxes and
            ' counter.
            .Items.Insert(Index, TempList) : .ClearSelected() : .SelectedIndex = Index
            Dim first As String = Str(Index + 1) ' + 1 = to make it 1-relative
            Dim total_items As String = Str(.Items.Count)
            NUMINDEX.Text = "Frequency " & first & " of " & total_items
        End With
    End Sub

    ''' <summary>
    ''' Replaces the selected row with the edited values in the same position. Index is one past the
    ''' selection, so 0 means nothing is selected and the method does nothing.
    ''' </summary>
    Private Sub ApplyCOMMAND2()
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        TempList = String.Format("{0,-14}{1,-14}{2,-8}{3,-16}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, STEPTYPE.Text)
        'Ensure that only one item is selected for this option
        With List1
            Dim indexes As Integer = .SelectedItems.Count
            If indexes > 1 Then
                Msg = "When multiple items are selected, MODIFY cannot be used!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            'Modify the entry
            Dim Index, Ilast, LastNum, NumItems As Short
            Dim listtext As String
            NumItems = (.Items.Count)
            Index = .SelectedIndex + 1
            If Index = 0 Then Exit Sub
            Dim total As Short = 0, x As Short
            Dim i As Integer
            Dim item As String
            ' Sums the counts of all rows except the one being replaced, then adds the new count.
            ' With rows of 3 and 5, and the 5 selected and changed to 8, the total is 3 + 8 = 11.
            For i = 0 To NumItems - 1
                If Index - 1 <> i Then
                    item = .Items(i)
                    x = Mid(item, 29, 8)
                    total += x
                End If
            Next
            total += MINDISPL.EVAL(Mid(TempList, 29, 8))
            If total > MNFREQ Then
                Msg = "The number of frequencies exceeds the maximum of " & Str(MNFREQ) & " !"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            'Prevent duplicate list entry
            If NumItems > 1 Then
                Ilast = NumItems - 1
                For i = 0 To Ilast
                    listtext = .Items(i)
                    ' CompareMethod.Text ignores case, and the selected row itself is among the
                    ' rows compared. The check runs only when there is more than one row.
                    LastNum = StrComp(listtext, TempList, CompareMethod.Text)
                    If LastNum = 0 Then
                        Msg = "The proposed modified entry is duplicative of existing list items!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                Next
            End If
            ' Insert, then remove: with row 2 selected, Index is 3, so the new row goes in at 3,
            ' the old row at 2 is removed, and the new row ends up at 2.
            .Items.Insert(Index, TempList)
            .Items.RemoveAt(Index - 1)
            .SelectedIndex = Index - 1

        End With
    End Sub

    ''' <summary>
    ''' Deletes every selected row. Scanning from the last index down keeps the indices of rows not
    ''' yet visited valid after each RemoveAt. Because the scan descends, LastItem ends as the
    ''' lowest removed index, or stays 0 when nothing was selected.
    ''' </summary>
    Private Sub ApplyCommand3()

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        Dim Index As Integer, NumItems As Short
        Dim LastItem As Short

        With List1
            NumItems = .Items.Count
            If .Items.Count = 0 Then Exit Sub
            NumItems = .Items.Count - 1
            For Index = NumItems To 0 Step -1
                If .GetSelected(Index) Then
                    .Items.RemoveAt(Index) : LastItem = Index 'remove only the selected entry
                End If
            Next
            NumItems = .Items.Count
            If NumItems > 0 Then
                ' Selects the row just before the lowest deleted one. For example, rows 0 to 4
                ' with 2 and 3 deleted leaves 3 rows, selects index 1 and shows position 2 of 3.
                If LastItem > 0 Then LastItem = LastItem - 1
                List1.SelectedIndex = LastItem
                NUMINDEX.Text = "Frequencies " & Str(LastItem + 1) & " Of " & Str(NumItems)
            Else
                'The list is now empty. Provide default values.
                txtINPUT(0).Text = "299.8" : txtINPUT(1).Text = "0" : txtINPUT(2).Text = "1" : STEPTYPE.Text = "Linear"
                NUMINDEX.Text = "Frequency " & Str(1) & " Of " & Str(1)
                ' An emptied list is refilled with one default row built from the reset controls,
                ' so the list is not left empty.
                TempList = String.Format("{0,-14}{1,-14}{2,-8}{3,-16}", txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text, STEPTYPE.Text)
                .Items.Insert(0, TempList)
                List1.SelectedIndex = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Splits the selected row back into the controls by the same character positions used to build
    ''' rows. With no selection, Index is -1 and the counter reads 0 of the item count.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        Dim Index As Short = List1.SelectedIndex
        If Index > -1 Then 'An Item has actually been selected
            Dim s As String = List1.Items(Index)
            txtINPUT(0).Text = Mid(s, 1, 14)
            txtINPUT(1).Text = Mid(s, 15, 14)
            txtINPUT(2).Text = Mid(s, 29, 8)
            STEPTYPE.Text = Mid(s, 37, 16)
        End If
        Dim first As String = Str(Index + 1) ' + 1 = to make it 1-relative
        Dim total_items As String = Str(List1.Items.Count)
        NUMINDEX.Text = "Frequency " & first & " of " & total_items
    End Sub

    ''' <summary>
    ''' The only path that writes the list back to the arrays; Command7 and Escape close without
    ''' doing so.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Apply()
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the frequency arrays from the list rows, with row i going to array slot i + 1.
    ''' Selecting each row fires the change handler, but the values are read from the row text
    ''' itself.
    ''' </summary>
    Private Sub Apply()
        Dim I, J As Short
        Dim A As Single
        Dim listtext As String
        Dim B(3) As String
        NIFREQ = List1.Items.Count
        For index As Short = 0 To NIFREQ - 1
            List1.SelectedIndex = index
            listtext = List1.Items(index)
            B(0) = Mid(listtext, 1, 14) : B(1) = Mid(listtext, 15, 14) : B(2) = Mid(listtext, 29, 8)
            B(3) = Trim(Mid(listtext, 37, 16))
            J = index + 1
            LFREQ(J) = MINDISPL.EVAL(B(0))
            SFREQ(J) = MINDISPL.EVAL(B(1))
            NSFREQ(J) = MINDISPL.EVAL(B(2))
            ' The step type is trimmed and compared with "Linear"; any other text is stored as
            ' multiplicative (TFREQ 1).
            If B(3) = "Linear" Then
                TFREQ(J) = 0
            Else
                TFREQ(J) = 1
            End If
            ' A zero step forces a count of one, and a count of one forces a zero step, the same
            ' pairing the Leave handler applies to the boxes.
            If SFREQ(J) = 0.0# Then NSFREQ(J) = 1
            If NSFREQ(J) = 1 Then SFREQ(J) = 0.0#
        Next

        ' cmdUNIT was filled in FREQUNIT order in Load, so its index is stored directly as
        ' FreqType.
        FreqType = cmdUNIT.SelectedIndex

        'A file needs to be saved because Of the frequency list change
        PARENT_Renamed.Text = MINITITLE & " [FILE NEEDS TO BE SAVED!]"
        'Guess at a conversion between frequency types
        DimChange(4) = 299.8 / (LFREQ(1) * (FREQCHANGE(FreqType))) / 360
        'Test for frequency steps
        IFlag = 0
        ' IFlag becomes 1 if any entry has a count above zero; otherwise the arrays are left as
        ' parsed and the expansion below is skipped.
        For I = 1 To NIFREQ
            If NSFREQ(I) > 0 Then IFlag = 1
        Next I

        ' Preserve the number of Frequencies, else rebuild it.
        If Not IFlag = 1 Then Exit Sub

        ' Expands each entry into its individual frequencies in FreqCalc: linear entries add the
        ' step J-1 times, and multiplicative ones multiply by it J-1 times. For example, 100 with
        ' step 10 and count 3 gives 100, 110, 120, and 100 with factor 2 and count 3 gives 100,
        ' 200, 400. Once NFREQ reaches 30, further values are skipped.
        NFREQ = 0
        For I = 1 To NIFREQ
            For J = 1 To NSFREQ(I)
                If NFREQ >= 30 Then Continue For
                NFREQ = NFREQ + 1
                If TFREQ(I) = 0 Then
                    FreqCalc(NFREQ) = LFREQ(I) + SFREQ(I) * (J - 1)
                Else
                    FreqCalc(NFREQ) = LFREQ(I) * SFREQ(I) ^ (J - 1)
                End If
            Next J
        Next I

        Dim IChange As Boolean
' Bubble sort that also drops duplicates: of two equal neighbours, the first is set to 1.0E+30 so
' it sorts to the end. Passes repeat until one makes no swap, leaving IChange True. Tracing 100,
' 110, 120, 110: pass one gives 100, 110, 110, 120; pass two marks the first 110 and moves the
' marker to the end, giving 100, 110, 120, 1E30; pass three makes no swap.
Begin: IChange = True
        For I = 1 To NFREQ - 1
            If FreqCalc(I) = FreqCalc(I + 1) Then FreqCalc(I) = 1.0E+30
            If FreqCalc(I) > FreqCalc(I + 1) Then
                A = FreqCalc(I + 1)
                FreqCalc(I + 1) = FreqCalc(I)
                FreqCalc(I) = A
                IChange = False
            End If
        Next I
        If Not IChange Then GoTo Begin

        ' Marked values sit at the end after sorting, so dropping them only shortens NFREQ. Each
        ' kept value becomes its own linear entry with zero step and count one; in the trace
        ' above, NFREQ goes from 4 to 3 and NIFREQ becomes 3.
        Dim x As Integer = NFREQ
        For I = 1 To x
            If FreqCalc(I) > 1.0E+29 Then
                NFREQ = NFREQ - 1
            Else
                LFREQ(I) = FreqCalc(I)
                SFREQ(I) = 0.0#
                NSFREQ(I) = 1
                TFREQ(I) = 0
            End If
        Next I
        NIFREQ = NFREQ
    End Sub

    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the control arrays, styles the controls and fills the list with one fixed-width row
    ''' per entry 1 to NIFREQ. STEPTYPE's text is reused while formatting each row, then the boxes
    ''' and STEPTYPE are set from entry NIFREQ, matching the last row that gets selected.
    ''' </summary>
    Private Sub FREQUENCY_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Label1 = New Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4}
        Label = New Label() {_LABEL_0}
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        Dim i As Short
        ControlBox = False
        Font = FS
        MERR = "FREQUENCY"
        Text = MERR
        Command1.Font = FS : Command2.Font = FS : Command3.Font = FS : Command4.Font = FSLarge : Command7.Font = FS
        Command1.FlatStyle = FlatStyle.Flat
        Command2.FlatStyle = FlatStyle.Flat
        Command3.FlatStyle = FlatStyle.Flat
        Command4.FlatStyle = FlatStyle.Flat
        Command7.FlatStyle = FlatStyle.Flat
        Command1.BackColor = LightBlue : Command2.BackColor = LightBlue : Command3.BackColor = LightBlue
        Command4.BackColor = LightBlue : Command7.BackColor = LightBlue
        cmdUNIT.Font = FS : cmdUNIT.ForeColor = fnFore : cmdUNIT.BackColor = Aqua
        Label(0).Font = FS : Label(0).ForeColor = fnFore : Label(0).BackColor = fnBack
        List1.Font = FS : List1.ForeColor = fnFore : List1.BackColor = fnBack
        NUMINDEX.Font = FS : NUMINDEX.ForeColor = fnFore : NUMINDEX.BackColor = fnBack
        STEPTYPE.Font = FS : STEPTYPE.ForeColor = fnFore : STEPTYPE.BackColor = LightBlue
        For i = 0 To 4
            Label1(i).Font = FS : Label1(i).ForeColor = fnFore : Label1(i).BackColor = fnBack
        Next i
        For i = 0 To 2
            txtINPUT(i).Font = FS : txtINPUT(i).BorderStyle = BorderStyle.FixedSingle
        Next i
        ' These lengths keep typed values within the 14, 14 and 8 character fields, so the Mid
        ' positions still line up.
        txtINPUT(0).MaxLength = 11 : txtINPUT(1).MaxLength = 11 : txtINPUT(2).MaxLength = 5 'To avoid the line wraping
        KeyPreview = True
        ' Extended multi-select lets Delete remove several rows at once, and it is why Add and
        ' Modify check for multiple selections.
        List1.SelectionMode = SelectionMode.MultiExtended
        List1.BorderStyle = BorderStyle.FixedSingle
        List1.Font = FSC
        For i = 1 To NIFREQ ' Fill list with frequencies
            If TFREQ(i) = 0 Then
                STEPTYPE.Text = "Linear"
            Else
                STEPTYPE.Text = "Multiplicative"
            End If
            TempList = String.Format("{0,-14}{1,-14}{2,-8}{3,-16}", NSTR(LFREQ(i), 1), NSTR(SFREQ(i), 1), NSTR(NSFREQ(i), 4), STEPTYPE.Text)
            List1.Items.Add(TempList)
        Next i
        txtINPUT(0).Text = Trim(NSTR(LFREQ(NIFREQ), 1))
        txtINPUT(1).Text = Trim(NSTR(SFREQ(NIFREQ), 1))
        txtINPUT(2).Text = Trim(NSTR(NSFREQ(NIFREQ), 4))
        If TFREQ(NIFREQ) = 0 Then
            STEPTYPE.Text = "Linear"
        Else
            STEPTYPE.Text = "Multiplicative"
        End If
        Label(0).Text = "Initial                    Increment            Number    Step type"
        ' Selecting the last row fires the change handler, which copies that row into the boxes
        ' and sets the counter.
        List1.SelectedIndex = NIFREQ - 1
        For i = 0 To 2
            cmdUNIT.Items.Add(FREQUNIT(i))
        Next i
        cmdUNIT.SelectedIndex = FreqType
        KeyDone = 0
        FirstKey = 0
    End Sub

    ''' <summary>
    ''' Toggles the step type and switches Label1(2) between Increment and Factor.
    ''' </summary>
    Private Sub STEPTYPE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles STEPTYPE.Click
        If Trim(STEPTYPE.Text) = "Multiplicative" Then 'Toggle between Linear And Multiplicative.
            STEPTYPE.Text = "Linear"
            Label1(2).Text = "Increment"
        Else
            STEPTYPE.Text = "Multiplicative"
            Label1(2).Text = "Factor"
        End If
    End Sub

    ''' <summary>
    ''' Resetting FirstKey makes the next key typed in this box clear it. The gray background marks
    ''' the box being edited until Leave restores the colours.
    ''' </summary>
    Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_2.Enter, _txtINPUT_1.Enter, _txtINPUT_0.Enter
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        Dim Index As Short
        If eventSender Is _txtINPUT_0 Then
            Index = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            Index = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            Index = 2
        End If
        FirstKey = 0
        txtINPUT(Index).BackColor = LightGray
    End Sub

    ''' <summary>
    ''' On the first key after focus, the current text is saved to TEXTINITIAL and the box is
    ''' cleared, so typing replaces the value and Leave can restore it. Boxes 0 and 1 accept digits,
    ''' E, e, ., + and -, box 2 accepts only digits, and all three allow backspace (8). Rejected
    ''' keys become character 0 and are marked handled, so they never reach the box.
    ''' </summary>
    Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_2.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        Dim Index As Short
        If eventSender Is _txtINPUT_0 Then
            Index = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            Index = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            Index = 2
        End If
        If FirstKey = 0 Then
            TEXTINITIAL = txtINPUT(Index).Text
            txtINPUT(Index).Text = ""
            FirstKey = 1
        End If

        Select Case Index
            Case 0, 1 'Test For Legal Floating Number Input
                Select Case KeyAscii
                    Case Asc("0") To Asc("9"), Asc("E"), Asc("e"), Asc("."), Asc("+"), Asc("-"), 8 'BACKSPACE
                    Case Else : KeyAscii = 0
                End Select
            Case 2 'Test For Legal Integer input
                Select Case KeyAscii
                    Case Asc("0") To Asc("9"), 8 'BACKSPACE
                    Case Else : KeyAscii = 0
                End Select
        End Select
        ' Set even for a rejected key, so Leave validates the box after any key press.
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_2.Leave, _txtINPUT_1.Leave, _txtINPUT_0.Leave

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        Dim Index As Short
        If eventSender Is _txtINPUT_0 Then
            Index = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            Index = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            Index = 2
        End If
        'Validate
        On Error Resume Next
        ' Validation runs only after typing, and an emptied box gets TEXTINITIAL back. On Error
        ' Resume Next lets a failed EVAL fall through to the Err.Number test, which warns the user
        ' and falls back to the saved value.
        If KeyDone = 1 Then
            If txtINPUT(Index).Text = "" Then txtINPUT(Index).Text = TEXTINITIAL 'if an entry was cancelled 
            Dim A As Single, I As Short
            A = MINDISPL.EVAL(txtINPUT(Index).Text)
            If Err.Number > 0 Then 'Error Input = bad 
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                A = MINDISPL.EVAL(TEXTINITIAL)
            End If
            Select Case Index
                ' Each case rewrites the box in NSTR format. An initial frequency that is not
                ' above zero, or a negative increment, is replaced by the evaluated TEXTINITIAL.
                Case 0 'LFREQ test
                    A = MINDISPL.EVAL(txtINPUT(Index).Text)
                    If A <= 0.0# Then
                        A = MINDISPL.EVAL(TEXTINITIAL)
                        Msg = "The initial frequency must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    txtINPUT(Index).Text = NSTR(A, 1)
                Case 1 'SFREQ test
                    A = MINDISPL.EVAL(txtINPUT(Index).Text)
                    If A < 0.0# Then
                        Msg = "The increment must be greater than or equal to zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        A = MINDISPL.EVAL(TEXTINITIAL)
                    End If
                    txtINPUT(Index).Text = NSTR(A, 1)
                    ' A zero increment sets the count box to 1, and a count of 1 sets the
                    ' increment to 0, matching the pairing Apply enforces.
                    If A = 0.0# Then txtINPUT(2).Text = NSTR(1.0!, 4)
                Case 2 'NSFREQ test
                    I = MINDISPL.EVAL(txtINPUT(Index).Text)
                    If A < 1.0# Then
                        Msg = "The number of frequencies must be one or greater!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        A = MINDISPL.EVAL(TEXTINITIAL)
                    End If
                    txtINPUT(Index).Text = NSTR(A, 4)
                    If A = 1.0# Then txtINPUT(1).Text = NSTR(0.0!, 1)
            End Select
        End If
        ' Restores the colours and clears both flags whether or not validation ran, so the next
        ' box starts fresh.
        txtINPUT(Index).ForeColor = fnFore
        txtINPUT(Index).BackColor = fnBack
        KeyDone = 0 : FirstKey = 0
    End Sub

End Class
