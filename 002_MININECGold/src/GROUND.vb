' Edits a list of ground media, each row holding four values in fixed-width columns, plus a radial
' count, a radial radius and a boundary style, and copies them back into shared program state. On
' load, rows are built from the shared arrays T, v, U, H for entries 1 to NM; after that, the add,
' modify and default actions change only the list box. Apply checks the rows' order, writes them
' back to the shared arrays and sets BoundaryType; only the OK path calls it. The six text boxes
' share FirstKey, KeyDone and TEXTINITIAL across their Enter, KeyPress and Leave handlers, so the
' first key clears a box and a bad or empty entry falls back to the earlier text. Every close path
' also closes currentNode, which Load shows beside this form.
Option Strict Off
Option Explicit On


Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Friend Class GROUND
    Inherits System.Windows.Forms.Form
    ' GROUND

    Dim txtINPUT() As TextBox
    Dim LABEL() As Label

    ''' <summary>
    ''' FirstKey becomes 1 once the first key press in a box has cleared it; KeyDone becomes 1 on
    ''' any key press and tells the Leave handler to check and reformat the box.
    ''' </summary>
    Dim FirstKey, KeyDone, NUMTEMP As Short
    Dim Temp(5) As String
    ''' <summary>
    ''' Set by Apply when the order check fails, so that the OK button leaves the form open.
    ''' </summary>
    Dim ApplyFailed As Boolean

    ''' <summary>
    ''' Moves through four labels in a fixed cycle: linear, relative linear, circular, relative
    ''' circular, then back to linear. Apply reads the label back into BoundaryType, and any other
    ''' text is left unchanged.
    ''' </summary>
    Private Sub cmdBOUNDARY_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDBoundary.Click
        If (CMDBoundary.Text = "linear") Then
            CMDBoundary.Text = "relative linear"
        ElseIf (CMDBoundary.Text = "circular") Then
            CMDBoundary.Text = "relative circular"
        ElseIf (CMDBoundary.Text = "relative linear") Then
            CMDBoundary.Text = "circular"
        ElseIf (CMDBoundary.Text = "relative circular") Then
            CMDBoundary.Text = "linear"
        End If
    End Sub

    ''' <summary>
    ''' Load turns on KeyPreview, so these shortcuts work while a text box has focus. Alt+M does
    ''' nothing on an empty list, but Alt+D calls the default action even when the list is empty.
    ''' </summary>
    Private Sub ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.Alt And e.KeyCode = Keys.A) Then
            ApplyCommand1()
        ElseIf (e.Alt And e.KeyCode = Keys.M) Then
            If List1.Items.Count > 0 Then ApplyCOMMAND2()
        ElseIf (e.Alt And e.KeyCode = Keys.D) Then
            ApplyCommand3()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
            currentNode.Close()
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
        If (List1.Items.Count = 0) Then Exit Sub
        ApplyCommand3()
    End Sub

    ''' <summary>
    ''' Builds a row from the first four boxes and inserts it just below the current selection; with
    ''' nothing selected, SelectedIndex is -1, so the row goes to the top.
    ''' </summary>
    Private Sub ApplyCommand1()
        Dim I2 As Short
        Dim Y As Single
        Dim A, Ä, B As String
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}
        I2 = List1.Items.Count + 1
        ' I2 is the count after adding, so a list that already has 20 rows is refused.
        If I2 > 20 Then
            Msg = "The number of media exceeds the maximum of " & Str(8000) & " !"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Each value is left-aligned and padded to 15 characters, and the other handlers read it
        ' back by position at 1, 16, 31 and 46, so a value longer than 15 characters shifts every
        ' later column.
        TempList = String.Format("{0,-15}{1,-15}{2,-15}{3,-15}", txtINPUT(0).Text, txtINPUT(1).Text, _
        txtINPUT(2).Text, txtINPUT(3).Text)

        For I2 = 0 To List1.Items.Count - 1
            B = List1.Items(I2)
            ' Text comparison ignores case, and it compares the whole padded row, so rows match
            ' only when all four columns agree.
            Y = StrComp(B, TempList, CompareMethod.Text)
            If Y = 0 Then
                Msg = "The proposed entry is duplicative to an existing list item!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        ' Example: with 3 rows and row 1 selected, the new row goes to index 2, and the label
        ' reads "Ground media 3 of 4" because Str puts a leading space before each number.
        I2 = List1.SelectedIndex + 1
        List1.Items.Insert(I2, TempList)
        Ä = VB.Str(I2 + 1)
        A = VB.Str(List1.Items.Count)
        NUMINDEX.Text = "Ground media" & Ä & " of " & A

        ' All rows are cleared first, so only the new row is left selected.
        For i As Short = 0 To List1.Items.Count - 1
            List1.SetSelected(i, False)
        Next
        List1.SetSelected(I2, True)
    End Sub

    ''' <summary>
    ''' Replaces the selected row with the contents of the four boxes. The duplicate scan includes
    ''' the selected row itself, so saving a row with no change is reported as a duplicate.
    ''' </summary>
    Private Sub ApplyCOMMAND2()
        Dim I2, NewIndex As Short
        Dim Temp2 As String
        Dim Y As Single
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}

        NewIndex = List1.SelectedIndex
        TempList = String.Format("{0,-15}{1,-15}{2,-15}{3,-15}", txtINPUT(0).Text, txtINPUT(1).Text, _
        txtINPUT(2).Text, txtINPUT(3).Text)

        For I2 = 0 To List1.Items.Count - 1
            Temp2 = List1.Items(I2)
            Y = StrComp(Temp2, TempList, CompareMethod.Text)
            If Y = 0 Then
                Msg = "The proposed entry is duplicative to an existing list item!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        List1.Items.RemoveAt(NewIndex)
        List1.Items.Insert(NewIndex, TempList)
        List1.SetSelected(NewIndex, True)
    End Sub

    ''' <summary>
    ''' With rows present, selects and shows the first row. With none, loads default column values
    ''' and shows the current NR and RR in the last two boxes.
    ''' </summary>
    Private Sub ApplyCommand3()
        Dim I As Short
        Dim Ä As String
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}
        I = List1.Items.Count
        If I > 0 Then
            ' Setting SelectedIndex raises SelectedIndexChanged, which also fills the boxes; the
            ' lines below then set the same values.
            List1.SelectedIndex = 0
            NUMINDEX.Text = "Ground media" & Str(1) & " of " & Str(I)
            Ä = List1.Items.Item(0)
            txtINPUT(0).Text = Mid(Ä, 1, 15)
            txtINPUT(1).Text = Mid(Ä, 16, 15)
            txtINPUT(2).Text = Mid(Ä, 31, 15)
            txtINPUT(3).Text = Mid(Ä, 46, 15)
        Else
            txtINPUT(0).Text = "1"
            txtINPUT(1).Text = "0"
            txtINPUT(2).Text = "1.E38"
            txtINPUT(3).Text = "0"

            txtINPUT(4).Text = NSTR(NR, 4)
            txtINPUT(5).Text = NSTR(RR, 1)

            CMDBoundary.Text = "linear"

            NUMINDEX.Text = ""
            LABEL(5).Text = "Number of radials"
            ' Labels for dimension types of 4 or more are always in meters, and lower types take
            ' their unit text from FU.
            If DimType < 4 Then LABEL(6).Text = "Radius of radials" & " (" & FU(DimType) & ")" Else LABEL(6).Text = "Radius of radials (meters)"

        End If
    End Sub

    ''' <summary>
    ''' Shows the selected row's position and splits its columns into the first four boxes. Nothing
    ''' happens when the list has one row or none.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        Dim J, I, K As Short
        Dim A, Ä, B As String
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}

        If List1.Items.Count > 1 Then
            ' Load sets SelectionMode to One, so K is at most 1 in normal use; the branch for
            ' several selected rows clears only the first three boxes.
            K = 0
            For J = 1 To List1.Items.Count
                If List1.GetSelected(J - 1) = True Then K = K + 1
            Next J

            If K > 1 Then
                If K > 1 Then
                    For J = 0 To 2
                        txtINPUT(J).Text = ""
                    Next J
                    NUMINDEX.Text = ""
                Else
                End If
            Else
                I = List1.SelectedIndex
                A = VB.Str(I + 1)
                Ä = VB.Str(List1.Items.Count)
                NUMINDEX.Text = "Ground media" & A & " of " & Ä
                If I > -1 Then
                    B = List1.Items(I)
                    txtINPUT(0).Text = Mid(B, 1, 15)
                    txtINPUT(1).Text = Mid(B, 16, 15)
                    txtINPUT(2).Text = Mid(B, 31, 15)
                    txtINPUT(3).Text = Mid(B, 46, 15)
                End If
            End If
        Else
        End If
    End Sub

    Private Sub GROUND_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}

        ' A pick from the ground list is copied in once, so a later activation keeps what the user typed.
        If GDiel > 0 Then
            txtINPUT(0).Text = NSTR(GDiel, 1)
            txtINPUT(1).Text = NSTR(GCon, 1)
            GDiel = 0
        End If

    End Sub

    ''' <summary>
    ''' Closes without calling Apply, so changes made in the list are not written back.
    ''' </summary>
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        Me.Close()
        currentNode.Close()
    End Sub

    ''' <summary>
    ''' The form stays open when Apply rejects the row order, so the user can correct it.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Apply()
        If ApplyFailed Then Exit Sub
        Me.Close()
        currentNode.Close()
    End Sub

    ''' <summary>
    ''' Works in three steps: remove exact duplicate rows, check the order while writing each row
    ''' into T, v, U and H, then set NR, RR and BoundaryType. The shared arrays are indexed from 1.
    ''' </summary>
    Private Sub Apply()
        Dim NMNEW, I, J As Short
        Dim HP, K As Single
        Dim A, Ä As String
        ApplyFailed = False
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}

' After each removal the scan starts again from the top and NM is recounted, because RemoveAt
' shifts the later indexes. StrComp with no compare argument follows the file's Option Compare,
' which is Binary by default, so here case matters.
Restart:
        NM = List1.Items.Count
        If List1.Items.Count > 1 Then
            For I = 0 To NM - 2
                A = List1.Items(I)
                For J = I + 1 To NM - 1
                    If I <> J Then
                        Ä = List1.Items(J)
                        If StrComp(A, Ä) = 0 Then
                            List1.Items.RemoveAt(J)
                            GoTo Restart
                        End If
                    End If
                Next J
            Next I
        End If

        If NM > 0 Then
            NMNEW = 0
            For I = 0 To NM - 1
                ' Selecting each row in turn raises SelectedIndexChanged, and the row is then read
                ' through List1.Text.
                List1.SelectedIndex = I
                A = List1.Text
                txtINPUT(0).Text = Mid(A, 1, 15)
                txtINPUT(1).Text = Mid(A, 16, 15)
                txtINPUT(2).Text = Mid(A, 31, 15)
                txtINPUT(3).Text = Mid(A, 46, 15)
                If NMNEW = 0 Then
                    NMNEW = NMNEW + 1
                    T(NMNEW) = EVAL(txtINPUT(0).Text)
                    v(NMNEW) = EVAL(txtINPUT(1).Text)
                    U(NMNEW) = EVAL(txtINPUT(2).Text)
                    H(NMNEW) = EVAL(txtINPUT(3).Text)
                Else
                    HP = EVAL(txtINPUT(2).Text)
                    K = EVAL(txtINPUT(3).Text)
                    ' Distances must rise strictly and heights must not fall. Example: distances 5
                    ' then 5 are rejected, while heights 2 then 2 are accepted. When a later row
                    ' fails, the earlier rows are already in the arrays.
                    If HP <= U(NMNEW) Then
                        Msg = "The media distances must be in ascending order " & vbCrLf
                        Msg = Msg & "with the last boundary extending to infinity!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ApplyFailed = True
                        Exit Sub
                    ElseIf K < H(NMNEW) Then
                        Msg = "The media height must be in ascending order!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ApplyFailed = True
                        Exit Sub
                    End If
                    NMNEW = NMNEW + 1
                    T(NMNEW) = EVAL(txtINPUT(0).Text)
                    v(NMNEW) = EVAL(txtINPUT(1).Text)
                    U(NMNEW) = EVAL(txtINPUT(2).Text)
                    H(NMNEW) = EVAL(txtINPUT(3).Text)
                End If
            Next I
            ' Whatever distance the last row gave is replaced with 10^30, so the outermost medium
            ' always extends outward without limit.
            U(NMNEW) = 10 ^ 30
            NM = NMNEW
            ' NR and RR are read from boxes 4 and 5 only when at least one row exists.
            NR = CShort(EVAL(Trim(txtINPUT(4).Text)))
            RR = EVAL(Trim(txtINPUT(5).Text))
        End If

        ' Maps the labels to codes: linear 1, circular 0, relative linear 3, anything else 2; Load
        ' uses the same mapping in reverse.
        If CMDBoundary.Text = "linear" Then
            BoundaryType = 1
        ElseIf CMDBoundary.Text = "circular" Then
            BoundaryType = 0
        ElseIf CMDBoundary.Text = "relative linear" Then
            BoundaryType = 3
        Else
            BoundaryType = 2
        End If

        ' Marks the main window title to show that there are unsaved changes.
        PARENT_Renamed.Text = (MINITITLE & " [FILE NEEDS TO BE SAVED!]")
    End Sub

    ''' <summary>
    ''' Applies fonts and colors, fills the list from entries 1 to NM, and places currentNode to the
    ''' right of this form.
    ''' </summary>
    Private Sub GROUND_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Short

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}
        LABEL = New Label() {_LABEL_0, _LABEL_1, _LABEL_2, _LABEL_3, _LABEL_4, _LABEL_5, _LABEL_6, _LABEL_7}

        ' ADDED ON 9/18/2015

        Me.ControlBox = False

        Me.Font = FS
        Command1.Font = FS
        Command2.Font = FS
        Command3.Font = FS
        Command4.Font = FSLarge
        Command7.Font = FS
        CMDBoundary.Font = FS

        ' ADDED ON 5/26/2016

        Command1.FlatStyle = FlatStyle.Flat
        Command2.FlatStyle = FlatStyle.Flat
        Command3.FlatStyle = FlatStyle.Flat
        Command4.FlatStyle = FlatStyle.Flat
        Command7.FlatStyle = FlatStyle.Flat
        CMDBoundary.FlatStyle = FlatStyle.Flat

        ' ADDED ON 5/30/2016

        Command1.BackColor = LightBlue
        Command2.BackColor = LightBlue
        Command3.BackColor = LightBlue
        Command4.BackColor = LightBlue
        Command7.BackColor = LightBlue
        CMDBoundary.BackColor = fnBack

        ' ADDED ON 9/17/2017

        List1.Font = FSC
        List1.ForeColor = fnFore
        List1.BackColor = fnBack

        NUMINDEX.Font = FS
        NUMINDEX.ForeColor = fnFore
        NUMINDEX.BackColor = fnBack

        For I = 0 To 7
            LABEL(I).Font = FS
            LABEL(I).ForeColor = fnFore
            LABEL(I).BackColor = fnBack
        Next I

        LABEL(3).Text = "Distance" & " (" & FU(DimType) & ")"
        LABEL(4).Text = "Height" & " (" & FU(DimType) & ")"
        If DimType < 4 Then LABEL(6).Text = "Radius of radials" & " (" & FU(DimType) & ")" Else LABEL(6).Text = "Radius of radials (meters)"

        For I = 0 To 5
            txtINPUT(I).Font = FS
            txtINPUT(I).ForeColor = fnFore
            txtINPUT(I).BackColor = fnBack
            txtINPUT(I).BorderStyle = BorderStyle.FixedSingle
        Next I

        ' ADDED ON 10/20/2017

        Me.KeyPreview = True
        MERR = "GROUND"
        Me.Text = MERR

        List1.BorderStyle = BorderStyle.FixedSingle
        List1.SelectionMode = SelectionMode.One

        LABEL(0).Text = "Dielectric                Conductivity          Distance                 Height"

        ' The boxes end up holding the last row, and that same row is selected, so the boxes and
        ' the selection agree.
        If NM > 0 Then
            For I = 1 To NM
                TempList = String.Format("{0,-15}{1,-15}{2,-15}{3,-15}", NSTR(T(I), 1), NSTR(v(I), 1), _
                NSTR(U(I), 1), NSTR(H(I), 1))
                List1.Items.Add(TempList)
                txtINPUT(0).Text = NSTR(T(I), 1)
                txtINPUT(1).Text = NSTR(v(I), 1)
                txtINPUT(2).Text = NSTR(U(I), 1)
                txtINPUT(3).Text = NSTR(H(I), 1)
            Next I
            txtINPUT(4).Text = NSTR(NR, 4)
            txtINPUT(5).Text = NSTR(RR, 1)

            List1.SelectedIndex = NM - 1
        Else
            txtINPUT(0).Text = "1."
            txtINPUT(1).Text = "0.0"
            txtINPUT(2).Text = "1.E38"
            txtINPUT(3).Text = "0.0"
            ' With no media stored, NR and RR are reset here to 0 and 0.001 before they are shown.
            NR = 0
            RR = 0.001
        End If

        ' Precision changed on 1/28/2018

        txtINPUT(4).Text = NSTR(NR, 4)
        txtINPUT(5).Text = NSTR(RR, 1)

        ' Any other BoundaryType value keeps the button's designer text, which Apply would then
        ' read as code 2 unless it is one of the other three labels.
        Select Case BoundaryType
            Case 0
                CMDBoundary.Text = "circular"
            Case 1
                CMDBoundary.Text = "linear"
            Case 2
                CMDBoundary.Text = "relative circular"
            Case 3
                CMDBoundary.Text = "relative linear"
        End Select

        KeyDone = 0
        FirstKey = 0

        ' 1/24/2023

        FORMFLAG = 2

        currentNode.Show()

        ' The x position is the form width plus 100 twips, converted back to pixels; the zero
        ' width and height are ignored because only Location is specified.
        currentNode.SetBounds(CInt(TwipsToPixels(PixelsToTwips(Me.Width) + 100)), 0, 0, 0, BoundsSpecified.Location)

    End Sub


    ''' <summary>
    ''' Resets FirstKey so that the next key typed replaces the whole box, and shades the box while
    ''' it has focus.
    ''' </summary>
    Private Sub txtINPUT_enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_5.Enter, _txtINPUT_4.Enter, _txtINPUT_3.Enter, _txtINPUT_2.Enter, _txtINPUT_1.Enter, _txtINPUT_0.Enter
        Dim loc As Short

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}

        If eventSender Is _txtINPUT_0 Then
            loc = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            loc = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            loc = 2
        ElseIf eventSender Is _txtINPUT_3 Then
            loc = 3
        ElseIf eventSender Is _txtINPUT_4 Then
            loc = 4
        ElseIf eventSender Is _txtINPUT_5 Then
            loc = 5
        End If

        FirstKey = 0

        txtINPUT(loc).BackColor = LightGray

    End Sub


    Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_5.KeyPress, _txtINPUT_4.KeyPress, _txtINPUT_3.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_0.KeyPress
        Dim loc, KeyAscii As Short

        ' The Keys values used below match character codes here: D0 to D9 are 48 to 57, E is 69
        ' and Back is 8.
        KeyAscii = Asc(eventArgs.KeyChar)

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}

        If eventSender Is _txtINPUT_0 Then
            loc = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            loc = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            loc = 2
        ElseIf eventSender Is _txtINPUT_3 Then
            loc = 3
        ElseIf eventSender Is _txtINPUT_4 Then
            loc = 4
        ElseIf eventSender Is _txtINPUT_5 Then
            loc = 5
        End If

        ' The old text is saved in TEXTINITIAL before the box is cleared; this happens even when
        ' the first key is rejected, and Leave then restores the saved text.
        If FirstKey = 0 Then
            TEXTINITIAL = txtINPUT(loc).Text
            txtINPUT(loc).Text = ""
            FirstKey = 1
        End If

        ' Box 4 accepts only digits and Backspace. The other boxes also accept E, e, the decimal
        ' point, plus and minus.
        If loc = 4 Then ' NR is integer only
            Select Case KeyAscii
                Case Keys.D0 To Keys.D9
                Case Keys.Back
                Case Else
                    KeyAscii = 0
            End Select
        Else
            Select Case KeyAscii
                Case Keys.D0 To Keys.D9
                Case Keys.E
                Case 101 ' e
                Case 46 ' .
                Case 43 ' +
                Case 45 ' -
                Case Keys.Back
                Case Else
                    KeyAscii = 0
            End Select
        End If

        KeyDone = 1


        eventArgs.KeyChar = Chr(KeyAscii)

        ' A rejected key becomes character 0 and is marked handled, so it never reaches the box.
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    ''' <summary>
    ''' Runs only when a key was pressed since the box got focus. It restores empty input, checks
    ''' the range for the box, rewrites the value through NSTR and then clears the focus shading.
    ''' </summary>
    Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_5.Leave, _txtINPUT_4.Leave, _txtINPUT_3.Leave, _txtINPUT_2.Leave, _txtINPUT_1.Leave, _txtINPUT_0.Leave
        Dim loc As Short
        Dim A As Single
        ' On Error Resume Next lets a failing EVAL set Err.Number, which the check below uses to
        ' fall back to the saved text.
        On Error Resume Next

        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, _txtINPUT_4, _txtINPUT_5}

        If eventSender Is _txtINPUT_0 Then
            loc = 0
        ElseIf eventSender Is _txtINPUT_1 Then
            loc = 1
        ElseIf eventSender Is _txtINPUT_2 Then
            loc = 2
        ElseIf eventSender Is _txtINPUT_3 Then
            loc = 3
        ElseIf eventSender Is _txtINPUT_4 Then
            loc = 4
        ElseIf eventSender Is _txtINPUT_5 Then
            loc = 5
        End If

        If KeyDone = 1 Then
            If txtINPUT(loc).Text = "" Then txtINPUT(loc).Text = TEXTINITIAL

            A = EVAL(txtINPUT(loc).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                A = EVAL(TEXTINITIAL)
            End If

            If loc = 4 Then ' NR is integer
                ' 32767 is the largest Short, the type NR is converted to in Apply.
                If A > 32767 Then
                    Msg = "There is an error in the input!"
                    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    A = EVAL(TEXTINITIAL)
                End If

                If A = 0.0 Then
                    txtINPUT(loc).Text = "0"
                Else
                    txtINPUT(loc).Text = NSTR(A, 4)
                End If
            Else
                ' Boxes 0 and 2 must be above zero. Box 3 must not be negative and is capped at
                ' 1.0E+10. Boxes 1 and 5 must not be negative. Example: typing -3 in box 2 shows a
                ' warning and restores the value saved in TEXTINITIAL.
                Select Case loc
                    Case 0, 2
                        If A <= 0 Then
                            Msg = "This value must be greater than zero!"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            A = EVAL(TEXTINITIAL)
                        End If
                    Case 3
                        If A < 0 Then
                            Msg = "This value must be greater than or equal to zero!"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            A = EVAL(TEXTINITIAL)
                        ElseIf A > 1.0E+10 Then
                            A = 1.0E+10
                        End If
                    Case Else
                        If A < 0 Then
                            Msg = "This value must be greater than or equal to zero!"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            A = EVAL(TEXTINITIAL)
                        End If
                End Select
                txtINPUT(loc).Text = NSTR(A, 1)
            End If
        End If

        txtINPUT(loc).ForeColor = fnFore
        txtINPUT(loc).BackColor = fnBack

        ' Both flags are cleared, so the next box starts fresh.
        KeyDone = 0
        FirstKey = 0

    End Sub
End Class
