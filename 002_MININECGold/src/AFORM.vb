' Dialog that appends a circular arc of straight wires to the shared global wire model. The user
' enters start and end angles, arc radius, wire radius, wire count and segments per wire. KeyPress
' clears a field on its first keystroke and filters characters, and each field's Leave handler
' evaluates, validates and stores its entry in a form field. The build button writes new nodes
' into DN and new wires into A, NS, CAP and ND after the current NN and NW, optionally converts
' the new node coordinates, then advances NN and NW. Every exit path closes the companion
' currentNode window along with the form.
Imports System.Math
Imports MININEC_Gold.MINDISPL
Imports MININEC_Gold.GLOBAL_Renamed

Partial Friend Class AFORM
Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Segments per wire and wire count for the arc, set to defaults in Load and afterwards only by
    ''' Leave validation.
    ''' </summary>
    Private NSEG As Integer, NWIRE As Integer
    ''' <summary>
    ''' Angles are held in degrees, as the validation messages state; ARADIUS is the arc radius and
    ''' WRADIUS the radius given to each wire.
    ''' </summary>
    Private ARADIUS As Single, FANGLE As Single, SANGLE As Single, WRADIUS As Single
    ''' <summary>
    ''' While 0, the next keystroke in the focused field saves its text to TEXTINITIAL and clears
    ''' it; Enter and Leave reset it to 0.
    ''' </summary>
    Private FirstKey As Short
    ''' <summary>
    ''' Set by any keystroke, rejected ones included; Leave evaluates a field only when this is 1.
    ''' </summary>
    Private KeyDone As Short
    ''' <summary>
    ''' Control arrays are rebuilt from the designer controls in several handlers so that code can
    ''' address fields by index.
    ''' </summary>
    Private Label1() As System.Windows.Forms.Label
    Private txtField() As System.Windows.Forms.TextBox
    ' --- Make entire block of wires in an arc ---
    Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles COMMAND2.Click
        Dim n As Short
        Dim nnn As Short
        Dim nww As Short
        Dim INC As Single
        Dim TH As Single
        ' Spans up to exactly 360 pass; Leave limits each angle separately, but only this check
        ' catches a pair such as 10 to 400.
        If SANGLE - FANGLE > 360 Then
            Msg = "Second end angle minus first end angle exceeds 360 degrees!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Local copies are used so that NN and NW change only after the whole arc is written.
        nnn = NN
        nww = NW
        ' Example: 0 to 360 with 12 wires gives 30 degrees per wire.
        INC = (SANGLE - FANGLE) / NWIRE
        TH = 0
        ' Runs NWIRE+1 times, making one node per angle step including both ends; every step after
        ' the first adds a wire from the previous node to this one, so the example yields nodes at
        ' 0, 30, ..., 360 and 12 wires.
        For n = 0 To NWIRE
            nnn = nnn + 1
            TH = n * INC + FANGLE
            ' The arc lies in the plane of the first and third coordinates, with the second held
            ' at zero.
            DN(1, nnn) = ARADIUS * COSR(TH)
            DN(3, nnn) = ARADIUS * SINR(TH)
            DN(2, nnn) = 0
            If n > 0 Then
                nww = nww + 1
                A(nww) = WRADIUS
                NS(nww) = NSEG
                ' Both CAP entries are set to 1 for every new wire.
                CAP(0, nww) = 1
                CAP(1, nww) = 1
                ND(1, nww) = nnn - 1
                ND(2, nww) = nnn
            End If
        Next n
        ' For a full circle (span within 0.1 of 360) the last node repeats the first, so the last
        ' wire is rejoined to the first new node NN+1 and the node count drops by one; the example
        ' then ends with 12 nodes and 12 wires.
        If Abs(SANGLE - FANGLE - 360) < 0.1 Then
            ND(2, nww) = NN + 1
            nnn = nnn - 1
        End If
        ' Runs only when nodes existed before this arc and CoorType is 1 or 2, and touches only
        ' the new nodes NN+1 to nnn, so a dropped duplicate node is skipped.
        If NN > 0 And CoorType > 0 Then
            Dim XX As Single
            Dim ZZ As Single
            If CoorType = 1 Then ' convert from cartesian coordinates to cylindrical coordinates
                For n = NN + 1 To nnn
                    XX = DN(1, n)
                    ZZ = DN(2, n)
                    ' The first component becomes the magnitude of the first two components and
                    ' the second becomes their ATAN2; the third keeps its computed value.
                    DN(1, n) = Sqrt(XX * XX + ZZ * ZZ)
                    DN(2, n) = ATAN2(XX, ZZ)
                Next n
            ElseIf CoorType = 2 Then ' convert from cartesian coordinates to spherical coordinates
                For n = NN + 1 To nnn
                    XX = DN(1, n)
                    ZZ = DN(2, n)
                    DN(1, n) = Sqrt(XX * XX + ZZ * ZZ)
                    ' Same as the cylindrical case except that the angle's sign is reversed.
                    DN(2, n) = -ATAN2(XX, ZZ)
                Next n
            End If
        End If
        ' The new counts are committed and DIRTY marks the model as changed.
        NN = nnn
        NW = nww
        DIRTY = 1
        ' currentNode is shown by Load alongside this form, so each close path closes it too.
        currentNode.Close()
        Me.Close()
    End Sub
    ' --- Cancel ---
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        currentNode.Close()
        Me.Close()
    End Sub
    Private Sub AFORM_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ReDim txtField(5)
        txtField(0) = _txtFIELD_0
        txtField(1) = _txtFIELD_1
        txtField(2) = _txtFIELD_2
        txtField(3) = _txtFIELD_3
        txtField(4) = _txtFIELD_4
        txtField(5) = _txtFIELD_5
        ' GAUGE, set elsewhere, is taken once as the wire radius and then cleared so later
        ' activations keep the user's value.
        If GAUGE > 0 Then
            txtField(3).Text = Nstr(GAUGE, 1)
            WRADIUS = GAUGE
            GAUGE = 0
        End If
    End Sub
    Private Sub AFORM_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyPreview, set in Load, lets the form see Escape even while a text box has focus;
        ' Escape acts like Cancel.
        If KeyCode = System.Windows.Forms.Keys.Escape Then '---escape
            currentNode.Close()
            Me.Close()
        End If
    End Sub
    Private Sub AFORM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim N As Short
        ReDim Label1(5)
        Label1(0) = _Label1_0
        Label1(1) = _Label1_1
        Label1(2) = _Label1_2
        Label1(3) = _Label1_3
        Label1(4) = _Label1_4
        Label1(5) = _Label1_5
        ReDim txtField(5)
        txtField(0) = _txtFIELD_0
        txtField(1) = _txtFIELD_1
        txtField(2) = _txtFIELD_2
        txtField(3) = _txtFIELD_3
        txtField(4) = _txtFIELD_4
        txtField(5) = _txtFIELD_5
        ControlBox = False
        KeyPreview = True
        MERR = "WIRE ARC"
        Me.Text = MERR
        Label2.Font = FS
        Label2.ForeColor = fnFore
        Label2.BackColor = fnBack
        For N = 0 To 5
            Label1(N).Font = FS
            Label1(N).ForeColor = fnFore
            Label1(N).BackColor = fnBack
        Next N
        For N = 0 To 5
            txtField(N).Font = FS
            txtField(N).ForeColor = fnFore
            txtField(N).BackColor = fnBack
            txtField(N).BorderStyle = BorderStyle.FixedSingle
        Next N
        Command2.Font = FSLarge
        Command4.Font = FS
        Command2.BackColor = LightBlue
        Command4.BackColor = LightBlue
        Label2.Text = "Dimensions are in " & FU(DimType) & "."
        FANGLE = 0
        SANGLE = 360
        ARADIUS = 1
        ' The default wire radius is one thousandth of the unit named by FU(DimType).
        WRADIUS = 1# / 1000.0#
        NWIRE = 12
        NSEG = 1
        txtField(0).Text = Nstr(FANGLE, 2)
        txtField(1).Text = Nstr(SANGLE, 2)
        txtField(2).Text = Nstr(ARADIUS, 1)
        txtField(3).Text = Nstr(WRADIUS, 1)
        txtField(4).Text = CStr(NWIRE)
        txtField(5).Text = CStr(NSEG)
        KeyDone = 0
        FirstKey = 0
        ' FORMFLAG is set to 6 while this form is open.
        FORMFLAG = 6 'FORMFLAG is a global variable.
        currentNode.Show()
        ' Places currentNode to the right of this form: the width is converted to twips, 100 is
        ' added, and the sum is converted back to pixels; only the location changes.
        currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), 0, 0, 0, System.Windows.Forms.BoundsSpecified.Location)
    End Sub
    ' --- Input enter procedure ---
    Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter, _txtFIELD_2.Enter, _txtFIELD_3.Enter, _txtFIELD_4.Enter, _txtFIELD_5.Enter
        Dim Index As Short
        ReDim txtField(5)
        txtField(0) = _txtFIELD_0
        txtField(1) = _txtFIELD_1
        txtField(2) = _txtFIELD_2
        txtField(3) = _txtFIELD_3
        txtField(4) = _txtFIELD_4
        txtField(5) = _txtFIELD_5
        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        ElseIf eventSender Is _txtFIELD_4 Then
            Index = 4
        ElseIf eventSender Is _txtFIELD_5 Then
            Index = 5
        End If
        ' Clearing FirstKey makes the next keystroke replace the field's contents, and the gray
        ' background marks the active field.
        FirstKey = 0
        txtField(Index).BackColor = LightGray
    End Sub
    Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_5.KeyPress
        Dim Index As Short
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ReDim txtField(5)
        txtField(0) = _txtFIELD_0
        txtField(1) = _txtFIELD_1
        txtField(2) = _txtFIELD_2
        txtField(3) = _txtFIELD_3
        txtField(4) = _txtFIELD_4
        txtField(5) = _txtFIELD_5
        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        ElseIf eventSender Is _txtFIELD_4 Then
            Index = 4
        ElseIf eventSender Is _txtFIELD_5 Then
            Index = 5
        End If
        ' The first keystroke saves the current text to TEXTINITIAL, which Leave restores on empty
        ' or bad input, then clears the field so typing replaces it.
        If FirstKey = 0 Then
            TEXTINITIAL = txtField(Index).Text
            txtField(Index).Text = ""
            FirstKey = 1
        End If
        Select Case Index
            ' Real-valued fields 0 to 3 accept digits, E or e for an exponent, point, plus, minus
            ' and backspace; count fields 4 and 5 accept only digits, signs and backspace.
            Case 0 To 3
                Select Case KeyAscii
                    Case 48 To 57, 69, 101, 46, 43, 45, 8
                    Case Else
                        KeyAscii = 0
                End Select
            Case 4 To 5
                Select Case KeyAscii
                    Case 48 To 57, 43, 45, 8
                    Case Else
                        KeyAscii = 0
                End Select
        End Select
        ' Set even when the key is rejected, so Leave still re-evaluates the field.
        KeyDone = 1
        ' A rejected key is replaced with Chr(0) and marked Handled so nothing is inserted.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave, _txtFIELD_2.Leave, _txtFIELD_3.Leave, _txtFIELD_4.Leave, _txtFIELD_5.Leave
        ' An EVAL failure sets Err.Number instead of throwing, which the check after evaluation
        ' relies on.
        On Error Resume Next
        Dim Index As Short
        Dim RESPONSE As Single
        ReDim txtField(5)
        txtField(0) = _txtFIELD_0
        txtField(1) = _txtFIELD_1
        txtField(2) = _txtFIELD_2
        txtField(3) = _txtFIELD_3
        txtField(4) = _txtFIELD_4
        txtField(5) = _txtFIELD_5
        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        ElseIf eventSender Is _txtFIELD_4 Then
            Index = 4
        ElseIf eventSender Is _txtFIELD_5 Then
            Index = 5
        End If
        If KeyDone = 1 Then
            ' A field left empty after its first keystroke cleared it gets its saved text back.
            If txtField(Index).Text = "" Then txtField(Index).Text = TEXTINITIAL
            RESPONSE = EVAL(txtField(Index).Text)
            ' A failed evaluation falls back to the saved text, which then goes through the same
            ' field checks below.
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                RESPONSE = EVAL(TEXTINITIAL)
            End If
            Select Case Index
                Case 0 ' first angle
                    ' The first angle must stay below the current second angle and be at most 360;
                    ' with the second angle at 360, entering 400 fails the first test and reverts.
                    If RESPONSE >= SANGLE Then
                        Msg = "First end angle must be less than second end angle!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    Else
                        If RESPONSE > 360 Then
                            Msg = "First end angle must be less than or equal to 360 degrees!"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            RESPONSE = EVAL(TEXTINITIAL)
                        End If
                    End If
                    FANGLE = RESPONSE
                    txtField(Index).Text = Nstr(RESPONSE, 2)
                Case 1 ' second angle
                    ' The second angle must exceed the first and be at most 720, so a start past 0
                    ' can run beyond 360; the build button then limits the span.
                    If RESPONSE <= FANGLE Then
                        Msg = "Second end angle must be greater or equal to first degree angle!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    Else
                        If RESPONSE > 720 Then
                            Msg = "Second end angle must be less than or equal to 720 degrees!"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            RESPONSE = EVAL(TEXTINITIAL)
                        End If
                    End If
                    SANGLE = RESPONSE
                    txtField(Index).Text = Nstr(RESPONSE, 2)
                Case 2 ' arc radius
                    If RESPONSE <= 0 Then
                        Msg = "Arc radius must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    End If
                    ARADIUS = RESPONSE
                    txtField(Index).Text = Nstr(RESPONSE, 1)
                Case 3 ' wire radius
                    If RESPONSE <= 0 Then
                        Msg = "Wire radius must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    End If
                    WRADIUS = RESPONSE
                    txtField(Index).Text = Nstr(RESPONSE, 1)
                Case 4 ' number of wires
                    ' Counts below 3 are raised to 3 rather than reverted.
                    If RESPONSE < 3 Then
                        Msg = "Number of wires must be greater than three!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = 3
                    ElseIf 4000 < RESPONSE + NW + 1 Then
                        Msg = "Number of wires are greater than the maximum number of wires," & Str(4000) & "!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    End If
                    ' Assigning the Single to an Integer rounds to nearest, so 12.6 becomes 13.
                    NWIRE = RESPONSE
                    txtField(Index).Text = Nstr(RESPONSE, 4)
                Case 5 ' number of segments per wire
                    If RESPONSE < 1 Then
                        Msg = "Number of segments per wire must be greater than or equal to one!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = 1
                    End If
                    NSEG = RESPONSE
                    txtField(Index).Text = Nstr(RESPONSE, 4)
            End Select
        End If
        ' The normal background is restored and both flags are reset so the next field starts
        ' fresh.
        txtField(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
