Option Strict Off
Option Explicit On
Partial Friend Class NODE
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays 0 until the first keystroke after an editor box gets focus. KeyPress uses it to clear
    ''' the box only once and to save the old text in TEXTINITIAL. Enter and Leave set it back to 0.
    ''' </summary>
    Private FirstKey As Short
    ''' <summary>
    ''' Any keystroke sets this to 1. Leave re-evaluates and reformats a box only when it is 1, so
    ''' tabbing through an unchanged box leaves its text alone.
    ''' </summary>
    Private KeyDone As Short
    ''' <summary>
    ''' The three coordinate editors, indexed 0 to 2 in column order. Leave finds the box that lost
    ''' focus by its position in this array.
    ''' </summary>
    Private txtINPUT() As TextBox
    ' The wires' geometry points as this table numbers them; OK copies them to ND.
    Private W(,) As Short
    ' A row: the point number, then its three coordinates in the columns GeoNode shows.
    Private Function Row(ByVal P As Short, ByVal C1 As String, ByVal C2 As String, ByVal C3 As String) As String
        ' Every row has fixed widths: 8 characters for the point number, then three 15-character
        ' columns. The coordinates therefore start at 1-based positions 9, 24 and 39, and Shift,
        ' List1_SelectedIndexChanged and Command4_Click read them back by those offsets.
        Return String.Format("{0,-8}{1,-15}{2,-15}{3,-15}", Str(P), Trim(C1), Trim(C2), Trim(C3))
    End Function
    ' Points from P on move D places: their rows are renumbered and the wire ends on them follow.
    Private Sub Shift(ByVal P As Short, ByVal D As Short)
        Dim I, K As Short
        Dim S As String
        ' Every row from P to the end is rewritten with its list position as its point number.
        ' Rows before P keep their numbers. After an insert at P = 3 in a list that now holds 6
        ' rows, rows 3 to 6 become points 3 to 6.
        For I = P To List1.Items.Count
            S = List1.Items(I - 1)
            List1.Items(I - 1) = Row(I, Mid(S, 9, 15), Mid(S, 24, 15), Mid(S, 39, 15))
        Next I
        ' Each wire end at or above P moves by D, so it still names the same coordinates.
        ' Inserting at P = 3 with D = 1 turns a wire from 2 to 4 into one from 2 to 5.
        For I = 1 To NW
            For K = 1 To 2
                If W(K, I) >= P Then W(K, I) = W(K, I) + D
            Next K
        Next I
    End Sub
    ' --- Add: the point goes after the selected one ---
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' The insert position comes from SelectedIndex, which names only one row.
        If List1.SelectedItems.Count > 1 Then
            Msg = "When multiple items are selected, ADD cannot be used!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If List1.Items.Count >= 8000 Then
            Msg = "Number of geometry points exceeds the maximum of " & Str(8000) & "!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        ' SelectedIndex is 0-based and is -1 when nothing is selected. Adding 2 makes the new
        ' point follow the selected one: selecting list index 4 (point 5) gives P = 6. With
        ' nothing selected, P = 1 and the point goes first.
        Dim P As Short = List1.SelectedIndex + 2
        List1.Items.Insert(P - 1, Row(P, txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text))
        ' Shift runs after the insert, so it renumbers the new row and every row below it. A wire
        ' end that named the old point P now names P + 1, where that point has moved.
        Shift(P, 1)
        List1.ClearSelected()
        ' Selecting the new row fires List1_SelectedIndexChanged, which reloads the editors and
        ' the point counter from it.
        List1.SetSelected(P - 1, True)
    End Sub
    ' --- Modify ---
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' P is 0 when nothing is selected.
        Dim P As Short = List1.SelectedIndex + 1
        If P = 0 Then Exit Sub
        If List1.SelectedItems.Count > 1 Then
            Msg = "When multiple items are selected, MODIFY cannot be used!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Modify keeps the point number, so the wire ends in W need no change.
        List1.Items(P - 1) = Row(P, txtINPUT(0).Text, txtINPUT(1).Text, txtINPUT(2).Text)
        List1.SetSelected(P - 1, True)
    End Sub
    ' --- Delete: a point a wire ends on stays ---
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim P, M As Short
        ' Rows are scanned from last to first. Removing a row and shifting the later ones
        ' therefore never changes the number of a row still to be checked.
        For P = List1.Items.Count To 1 Step -1
            If List1.GetSelected(P - 1) Then
                For M = 1 To NW
                    If W(1, M) = P Or W(2, M) = P Then
                        Msg = "Geometry point " & Str(P) & " is used by wire " & Str(M) & "!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        ' Rows deleted before this point, which are all higher-numbered, stay
                        ' deleted.
                        Exit Sub
                    End If
                Next M
                List1.Items.RemoveAt(P - 1)
                ' The rows after P move up one place, and every wire end above P drops by 1. No
                ' wire end can equal P, because the loop above checked that.
                Shift(P, -1)
            End If
        Next P
        If List1.Items.Count > 0 Then List1.SetSelected(0, True)
    End Sub
    ' --- OK: the table becomes the geometry points. Structure_Scale calls it on a form never
    ' shown, whose empty list leaves the points as they are. ---
    Public Sub Command4_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command4.Click
        If List1.Items.Count <= 0 Then Exit Sub
        Dim I, K As Short
        NN = List1.Items.Count
        For I = 1 To NN
            For K = 1 To 3
                ' The offset 15*K-6 gives 9, 24 and 39 for K = 1, 2 and 3, which are the
                ' coordinate columns that Row writes.
                DN(K, I) = EVAL(Mid(List1.Items(I - 1), 15 * K - 6, 15))
            Next K
        Next I
        ' W has been renumbered by Add and Delete. Only here do those changes reach ND; Cancel and
        ' Escape discard them.
        For I = 1 To NW
            ND(1, I) = W(1, I)
            ND(2, I) = W(2, I)
        Next I
        DimType = cmdUNIT.SelectedIndex
        CoorType = cmdCOOR.SelectedIndex
        EnvType = cmdENV.SelectedIndex
        ' DIRTY marks the model as changed.
        DIRTY = 1
        Me.Close()
    End Sub
    ' --- Cancel ---
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        Me.Close()
    End Sub
    ' The column headers follow the coordinate type, as in GeoNode.
    Private Sub cmdCOOR_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCOOR.SelectedIndexChanged
        ' Choose is 1-based, so SelectedIndex + 1 picks the coordinate type. Split on spaces
        ' yields the three column names.
        Dim H() As String = Split(Choose(cmdCOOR.SelectedIndex + 1, "X Y Z", "Radius Angle Z", "Distance Angle Z"))
        ' The header uses the same widths as Row, so it lines up over the columns.
        _LABEL_0.Text = String.Format("{0,-8}{1,-15}{2,-15}{3,-15}", "Point", H(0), H(1), H(2))
        _LABEL_1.Text = H(0)
        _LABEL_2.Text = H(1)
        _LABEL_3.Text = H(2)
    End Sub
    Private Sub NODE_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub NODE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2}
        ControlBox = False
        ' KeyPreview sends Escape to NODE_KeyDown whichever control has focus. Because ControlBox
        ' is off, Escape and the buttons are the only ways to close the form.
        KeyPreview = True
        Icon = New Icon(MINIICON)
        ' MERR serves as the title of this form's message boxes.
        MERR = "GEOMETRY POINTS"
        Me.Text = MERR
        For Each C As Control In Controls
            C.Font = FS
            C.ForeColor = fnFore
            C.BackColor = fnBack
        Next C
        _LABEL_0.Font = FSC
        List1.Font = FSC
        List1.BorderStyle = BorderStyle.FixedSingle
        List1.SelectionMode = SelectionMode.MultiExtended
        For I = 0 To 2
            txtINPUT(I).BorderStyle = BorderStyle.FixedSingle
        Next I
        ' Done after the loop over Controls, so the button style overrides the shared colours.
        For Each B As Button In New Button() {Command1, Command2, Command3, Command4, Command7}
            B.FlatStyle = FlatStyle.Flat
            B.BackColor = LightBlue
        Next B
        Command4.Font = FSLarge
        cmdUNIT.BackColor = Aqua
        cmdCOOR.BackColor = Aqua
        cmdENV.BackColor = Aqua
        For I = 0 To 4
            cmdUNIT.Items.Add(FU(I))
        Next I
        cmdCOOR.Items.AddRange(New Object() {"rectangular", "cylindrical", "spherical"})
        cmdENV.Items.AddRange(New Object() {GroundType(0), GroundType(1)})
        cmdUNIT.SelectedIndex = DimType
        cmdCOOR.SelectedIndex = CoorType
        cmdENV.SelectedIndex = EnvType
        ' The table edits a copy of the wire ends. Shift changes W, and ND stays as it was until
        ' OK.
        W = ND.Clone()
        For I = 1 To NN
            ' One row per existing point, numbered 1 to NN.
            List1.Items.Add(Row(I, NSTR(DN(1, I), 1), NSTR(DN(2, I), 1), NSTR(DN(3, I), 1)))
        Next I
        ' The editors start on the last point, so Add goes on from it.
        If NN > 0 Then List1.SetSelected(NN - 1, True)
        KeyDone = 0
        FirstKey = 0
    End Sub
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        ' P is 0 when no row is selected.
        Dim P As Short = List1.SelectedIndex + 1
        If P = 0 Then Exit Sub
        NUMINDEX.Text = "Point " & Str(P) & " of " & Str(List1.Items.Count)
        ' The editors take the trimmed text of the row's three fixed columns.
        txtINPUT(0).Text = Trim(Mid(List1.Items(P - 1), 9, 15))
        txtINPUT(1).Text = Trim(Mid(List1.Items(P - 1), 24, 15))
        txtINPUT(2).Text = Trim(Mid(List1.Items(P - 1), 39, 15))
    End Sub
    ' --- Input enter procedure ---
    Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Enter, _txtINPUT_1.Enter, _txtINPUT_2.Enter
        FirstKey = 0
        ' The grey background marks the box being edited until Leave restores fnBack.
        eventSender.BackColor = LightGray
    End Sub
    Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_0.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The first keystroke clears the box; Leave restores TEXTINITIAL if it stays empty.
        If FirstKey = 0 Then
            TEXTINITIAL = eventSender.Text
            eventSender.Text = ""
            FirstKey = 1
        End If
        Select Case KeyAscii
            ' Accepted keys are digits, E, e, '.', '+', '-' and backspace.
            Case 48 To 57, 69, 101, 46, 43, 45, 8
            Case Else
                ' A rejected key becomes character 0 and is marked Handled, so nothing is
                ' inserted. A rejected first key has still cleared the box and set KeyDone, so
                ' Leave will restore TEXTINITIAL.
                KeyAscii = 0
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Leave, _txtINPUT_1.Leave, _txtINPUT_2.Leave
        ' A failing EVAL sets Err instead of throwing, and Err is checked right after the call.
        On Error Resume Next
        Dim Index As Short = Array.IndexOf(txtINPUT, eventSender)
        If KeyDone = 1 Then
            ' An emptied box takes back its text from before the first keystroke.
            If txtINPUT(Index).Text = "" Then txtINPUT(Index).Text = TEXTINITIAL
            Dim F As Single = EVAL(txtINPUT(Index).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' After bad input, the box falls back to the value of the old text.
                F = EVAL(TEXTINITIAL)
            End If
            ' Reformatted through NSTR, so Add and Modify copy consistent text into the row.
            txtINPUT(Index).Text = NSTR(F, 1)
        End If
        txtINPUT(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
