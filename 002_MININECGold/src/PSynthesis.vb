Option Strict Off
Option Explicit On
Imports System.Numerics
Friend Class PSynthesis
    Inherits System.Windows.Forms.Form
    ' PATTERN SYNTHESIS: for each source a direction and the far field wanted there. One model per
    ' source with 1 V at that source alone (as MPORT does), current.exe and pattern.exe for each
    ' through one MINIRUN.BAT, then the source voltages that give the wanted fields.

    Dim FirstKey, KeyDone, ETYPE As Short
    ' per source: zenith, azimuth (whole degrees), wanted magnitude, phase
    Dim D(,) As Single
    Dim txtINPUT() As TextBox

    Private Sub PSynthesis_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim J As Short
        txtINPUT = New TextBox() {_txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3}
        Icon = New Icon(MINIICON)
        ControlBox = False
        KeyPreview = True
        MERR = "PATTERN SYNTHESIS"
        Text = MERR
        For Each Ctl As Control In Controls
            Ctl.Font = FS
            Ctl.ForeColor = fnFore
            Ctl.BackColor = fnBack
            If TypeOf Ctl Is Button Then CType(Ctl, Button).FlatStyle = FlatStyle.Flat : Ctl.BackColor = LightBlue
            If TypeOf Ctl Is TextBox Then CType(Ctl, TextBox).BorderStyle = BorderStyle.FixedSingle
        Next Ctl
        Command4.Font = FSLarge
        _LABEL_0.Font = FSC
        List1.Font = FSC
        List1.BorderStyle = BorderStyle.FixedSingle

        ' The directions start on the horizon, spread in azimuth, with a wanted field of 1 V.
        ReDim D(NSOURCE, 3)
        For J = 1 To NSOURCE
            D(J, 0) = 90
            D(J, 1) = (J - 1) * 360 \ NSOURCE
            D(J, 2) = 1
            List1.Items.Add("")
            ROW(J)
        Next J
        ETYPE = 0
        COMPONENT.Text = "E-theta"
        List1.SelectedIndex = 0
        KeyDone = 0
        FirstKey = 0
    End Sub

    Private Sub ROW(ByVal J As Short)
        List1.Items(J - 1) = String.Format("{0,-7}{1,-7}{2,-7}{3,-8}{4,-10}{5,-10}", J, VPORT(J), NSTR(D(J, 0), 4), NSTR(D(J, 1), 4), NSTR(D(J, 2), 1), NSTR(D(J, 3), 2))
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        Dim J As Short = List1.SelectedIndex + 1
        If J < 1 Then Exit Sub
        NUMINDEX.Text = "Source " & Str(J) & " of " & Str(NSOURCE)
        txtINPUT(0).Text = NSTR(D(J, 0), 4)
        txtINPUT(1).Text = NSTR(D(J, 1), 4)
        txtINPUT(2).Text = NSTR(D(J, 2), 1)
        txtINPUT(3).Text = NSTR(D(J, 3), 2)
    End Sub

    Private Sub COMPONENT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles COMPONENT.Click
        ETYPE = 1 - ETYPE
        COMPONENT.Text = If(ETYPE = 0, "E-theta", "E-phi")
    End Sub

    ''' <summary>
    ''' Saves and runs one model per source, reads each FILENAMEi.P at the given directions into
    ''' E(direction, source), solves E * V = wanted fields, writes and opens FILENAME.SYN and installs
    ''' V as the sources.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        On Error GoTo Fault
        Dim I, J, K, N, P As Short
        Dim OldFileName As String
        Dim F0, TH, PH, ETR, ETI, EPR, EPI, TR, TI As Single
        Dim G(1), LO(1), HI(1), CNT(1), A, B, R As Integer
        N = NSOURCE
        If FILENAME = "" Then
            SAVELOAD.SaveFileDialog()
            If ErrorFlag = 1 Then ErrorFlag = 0 : Exit Sub
        End If
        OldFileName = FILENAME
        Cursor.Current = Cursors.WaitCursor

        ' The pattern grid holds every direction: from the lowest angle in steps of the greatest
        ' common divisor of the angles' distances from it. 0 and 90 give 0, 90; 30, 90 and 120 give
        ' 30 to 120 in steps of 30.
        For K = 0 To 1
            LO(K) = 999 : HI(K) = -999 : G(K) = 0
            For J = 1 To N
                LO(K) = Math.Min(LO(K), CInt(D(J, K)))
                HI(K) = Math.Max(HI(K), CInt(D(J, K)))
            Next J
            For J = 1 To N
                A = CInt(D(J, K)) - LO(K) : B = G(K)
                Do While A <> 0 : R = B Mod A : B = A : A = R : Loop
                G(K) = B
            Next J
            If G(K) = 0 Then G(K) = 1
            CNT(K) = (HI(K) - LO(K)) \ G(K) + 1
        Next K

        ' One model per source, 1 V at that source alone, with that grid as its pattern.
        Dim VP As Short() = VPORT.Clone(), ST As Short() = stype.Clone()
        Dim MG As Single() = MAG.Clone(), PS As Single() = PHASE.Clone()
        For J = 1 To N
            FILENAME = OldFileName & J
            NSOURCE = 1 : VPORT(1) = VP(J) : VSECTOR(1) = 1 : MAG(1) = 1 : PHASE(1) = 0 : stype(1) = 0
            MINISAVE()
            FileOpen(11, FILENAME & ".DP", OpenMode.Output)
            WriteLine(11, PATTYPE)
            WriteLine(11, LO(0), G(0), CNT(0))
            WriteLine(11, LO(1), G(1), CNT(1))
            WriteLine(11, 1)
            FileClose(11)
        Next J
        ' The model itself is saved last, so the INI names it again.
        FILENAME = OldFileName : NSOURCE = N : VPORT = VP : stype = ST : MAG = MG : PHASE = PS
        MINISAVE()

        FileOpen(11, UserDir & "MINIRUN.BAT", OpenMode.Output)
        PrintLine(11, "CLS")
        For J = 1 To N
            PrintLine(11, """" & DIRNAME & PgmCurrent & """ """ & OldFileName & J & """")
            PrintLine(11, """" & DIRNAME & PgmPattern & """ """ & OldFileName & J & """")
        Next J
        FileClose(11)
        IdProg = Shell("""" & UserDir & "MINIRUN.BAT""", AppWinStyle.MaximizedFocus, True)

        ' E(I, J): the chosen component in direction I for 1 V at source J, first frequency.
        Dim E(N, N), M(N, N + 1), V(N), T As Complex
        For J = 1 To N
            FileOpen(11, OldFileName & J & ".P", OpenMode.Input)
            Input(11, F0)
            For K = 1 To CNT(0) * CNT(1)
                Input(11, TH) : Input(11, PH) : Input(11, ETR) : Input(11, ETI) : Input(11, EPR) : Input(11, EPI)
                For I = 1 To N
                    If CInt(TH) = D(I, 0) And CInt(PH) = D(I, 1) Then E(I, J) = If(ETYPE = 0, New Complex(ETR, ETI), New Complex(EPR, EPI))
                Next I
            Next K
            FileClose(11)
            Kill(OldFileName & J & ".*")
        Next J

        ' Gauss-Jordan elimination with row pivoting on [E | wanted fields].
        For I = 1 To N
            For J = 1 To N : M(I, J) = E(I, J) : Next J
            MagPhasetoRealImag(D(I, 2), D(I, 3), TR, TI)
            M(I, N + 1) = New Complex(TR, TI)
        Next I
        For K = 1 To N
            P = K
            For I = K + 1 To N
                If M(I, K).Magnitude > M(P, K).Magnitude Then P = I
            Next I
            ' Two directions that no source tells apart leave no solution.
            If M(P, K).Magnitude = 0 Then GoTo Fault
            For J = K To N + 1 : T = M(K, J) : M(K, J) = M(P, J) : M(P, J) = T : Next J
            For I = 1 To N
                If I <> K Then
                    T = M(I, K) / M(K, K)
                    For J = K To N + 1 : M(I, J) -= T * M(K, J) : Next J
                End If
            Next I
        Next K
        For I = 1 To N : V(I) = M(I, N + 1) / M(I, I) : Next I

        FileOpen(3, FILENAME & ".SYN", OpenMode.Output)
        PrintLine(3, FILENAME & vbCrLf & Date.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy"))
        PrintLine(3, "")
        PrintLine(3, "PATTERN SYNTHESIS")
        PrintLine(3, " ")
        PrintLine(3, "Frequency = " & Str(F0 * INVFREQCHANGE(FreqType)) & " " & Trim(FREQUNIT(FreqType)))
        PrintLine(3, COMPONENT.Text & " far field, r x E (volts) - peak")
        PrintLine(3, TAB(17), "wanted field", TAB(43), "obtained field")
        PrintLine(3, "zenith", TAB(9), "azimuth", TAB(17), "magnitude", TAB(30), "phase (deg)", TAB(43), "magnitude", TAB(56), "phase (deg)")
        For I = 1 To N
            T = 0
            For J = 1 To N : T += E(I, J) * V(J) : Next J
            RealImagtoMagPhase(T.Real, T.Imaginary, TR, TI)
            PrintLine(3, NSTR(D(I, 0), 4), TAB(9), NSTR(D(I, 1), 4), TAB(17), NSTR(D(I, 2), 1), TAB(30), NSTR(D(I, 3), 2), TAB(43), NSTR(TR, 1), TAB(56), NSTR(TI, 2))
        Next I
        PrintLine(3, "")

        ' The voltages become the sources.
        PrintLine(3, "SOURCE VOLTAGES - peak")
        PrintLine(3, "port", TAB(8), "magnitude", TAB(21), "phase (deg)")
        For J = 1 To N
            RealImagtoMagPhase(V(J).Real, V(J).Imaginary, MAG(J), PHASE(J))
            stype(J) = 0
            PrintLine(3, VPORT(J), TAB(8), NSTR(MAG(J), 1), TAB(21), NSTR(PHASE(J), 2))
        Next J
        FileClose(3)
        DIRTY = 1
        Cursor.Current = Cursors.Default
        IdProg = Shell(WWordPad & " """ & FILENAME & ".SYN""", AppWinStyle.MaximizedFocus)
        Me.Close()
        Exit Sub

Fault:
        FILENAME = OldFileName
        FileClose(3, 11)
        Msg = "Pattern synthesis was not able to calculate!"
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        Me.Close()
    End Sub

    Private Sub PSynthesis_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Enter, _txtINPUT_1.Enter, _txtINPUT_2.Enter, _txtINPUT_3.Enter
        ' The next keystroke replaces the old text instead of appending to it.
        FirstKey = 0
        CType(eventSender, TextBox).BackColor = LightGray
    End Sub

    Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_0.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_3.KeyPress
        ' The old text is kept in TEXTINITIAL, so Leave can restore it.
        If FirstKey = 0 Then
            TEXTINITIAL = CType(eventSender, TextBox).Text
            CType(eventSender, TextBox).Text = ""
            FirstKey = 1
        End If
        ' Directions take digits and backspace; fields also E, e, '.', '+' and '-'.
        Select Case Asc(eventArgs.KeyChar)
            Case 48 To 57, 8
            Case 69, 101, 46, 43, 45
                If eventSender Is _txtINPUT_0 Or eventSender Is _txtINPUT_1 Then eventArgs.Handled = True
            Case Else : eventArgs.Handled = True
        End Select
        KeyDone = 1
    End Sub

    Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Leave, _txtINPUT_1.Leave, _txtINPUT_2.Leave, _txtINPUT_3.Leave
        ' A failed EVAL sets Err instead of throwing.
        On Error Resume Next
        Dim Index As Short = Array.IndexOf(txtINPUT, eventSender)
        Dim J As Short = List1.SelectedIndex + 1
        Dim NEWTEXT As Single
        If KeyDone = 1 Then
            If txtINPUT(Index).Text = "" Then txtINPUT(Index).Text = TEXTINITIAL
            NEWTEXT = EVAL(txtINPUT(Index).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                NEWTEXT = EVAL(TEXTINITIAL)
            End If
            Select Case Index
                Case 0
                    If NEWTEXT > 180 Then
                        Msg = "Zenith cannot be greater than 180!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        NEWTEXT = EVAL(TEXTINITIAL)
                    End If
                Case 1
                    If NEWTEXT > 360 Then
                        Msg = "Azimuth cannot be greater than 360!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        NEWTEXT = EVAL(TEXTINITIAL)
                    End If
                Case 2
                    If NEWTEXT < 0 Then
                        Msg = "Magnitude cannot be negative!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        NEWTEXT = EVAL(TEXTINITIAL)
                    End If
                Case 3
                    If Math.Abs(NEWTEXT) > 360 Then
                        Msg = "Phase cannot be greater than 360!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        NEWTEXT = EVAL(TEXTINITIAL)
                    End If
            End Select
            If J > 0 Then D(J, Index) = NEWTEXT : ROW(J)
            txtINPUT(Index).Text = NSTR(NEWTEXT, If(Index < 2, 4, If(Index = 2, 1, 2)))
        End If
        txtINPUT(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
