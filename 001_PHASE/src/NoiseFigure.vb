Option Strict Off
Option Explicit On
''' <summary>
''' Form that cascades a receive chain of up to MAXNF + 1 stages (NFElementType, NFGain,
''' NFNoiseFigure) by Friis and reports each stage's noise temperature NFTemp and the totals.
''' </summary>
Friend Class NoiseFigure
    Inherits System.Windows.Forms.Form
    Dim FIRSTKEY As Short
    Dim KeyDone As Short
    ''' <summary>
    ''' Stages in the chain; like the NF tables it lasts the session, and it is 0 until the form
    ''' first opens and supplies its starting chain.
    ''' </summary>
    Shared NFStages As Short

    ''' <summary>Shows the rows of as many stages as Text1(0) holds and fits the form to them.</summary>
    Private Sub ShowStages()
        Dim z As Short, N As Short
        N = EVAL(Text1(0).Text)
        For z = 0 To MAXNF
            Text2(z).Visible = z < N
            Text1(2 * z + 1).Visible = z < N
            Text1(2 * z + 2).Visible = z < N
        Next
        Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, 72 + 28 * N)
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim TEMP3 As String, z As Short, G As Double, T As Double
        On Error GoTo Command1_Click_Error
        TEMP3 = FILENAME & ".TXT"
        NFStages = EVAL(Text1(0).Text)
        FileOpen(3, TEMP3, OpenMode.Output)
        PrintLine(3, FILENAME & " " & DateString & " " & TimeString)
        PrintLine(3, MERR)
        PrintLine(3, " ")
        PrintLine(3, "Stage", TAB(8), "Element", TAB(22), "Gain (dB)", TAB(34), "NF (dB)", TAB(46), "Noise temperature (K)")
        ' Friis: each stage's noise temperature counts divided by the gain ahead of it.
        G = 1
        For z = 0 To NFStages - 1
            NFElementType(z) = Text2(z).Text
            NFGain(z) = EVAL(Text1(2 * z + 1).Text)
            NFNoiseFigure(z) = EVAL(Text1(2 * z + 2).Text)
            ' 290 * (F - 1): 1 dB gives 75.1 K and 10 dB gives 2610 K.
            NFTemp(z) = 290 * (10 ^ (NFNoiseFigure(z) / 10) - 1)
            T = T + NFTemp(z) / G
            G = G * 10 ^ (NFGain(z) / 10)
            PrintLine(3, Str(z + 1), TAB(8), NFElementType(z), TAB(22), NSTR(NFGain(z), 1), TAB(34), NSTR(NFNoiseFigure(z), 1), TAB(46), NSTR(NFTemp(z), 1))
        Next
        PrintLine(3, " ")
        PrintLine(3, "Total noise figure (dB)", TAB(30), NSTR(10 * Math.Log10(1 + T / 290), 1))
        PrintLine(3, "Total noise temperature (K)", TAB(30), NSTR(T, 1))
        PrintLine(3, "Total gain (dB)", TAB(30), NSTR(10 * Math.Log10(G), 1))
        FileClose(3)
        idProg = Shell(WWordPad & " """ & TEMP3 & """", AppWinStyle.MaximizedFocus, True)
        Exit Sub
Command1_Click_Error:
        If Err.Number = 53 Then
            Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number) & vbCr & TEMP3
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        Else
            Msg = "Error in " & MERR & vbCr & ErrorToString(Err.Number)
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            FileClose(3)
        End If
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        'CANCEL BUTTON
        Me.Close()
    End Sub
    Private Sub NoiseFigure_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'PRESSING ESC CLOSES THE FORM
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub NoiseFigure_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim z As Short
        If NFStages = 0 Then
            ' The form's own starting chain, as INITIALIZE sets none.
            NFStages = 4
            NFElementType(0) = "Limiter" : NFGain(0) = -0.5 : NFNoiseFigure(0) = 0.5
            NFElementType(1) = "LNA" : NFGain(1) = 25 : NFNoiseFigure(1) = 1.5
            NFElementType(2) = "Mixer" : NFGain(2) = -7 : NFNoiseFigure(2) = 10
            NFElementType(3) = "IF amp" : NFGain(3) = 30 : NFNoiseFigure(3) = 5
        End If
        Me.Font = FS
        For z = 0 To 3
            Label1(z).Font = FS
        Next
        For z = 0 To 2 * MAXNF + 2
            Text1(z).Font = FS
            Text1(z).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Next
        Text1(0).Text = NSTR(NFStages, 4)
        For z = 0 To MAXNF
            Text2(z).Font = FS
            Text2(z).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Text2(z).Text = NFElementType(z)
            Text1(2 * z + 1).Text = NSTR(NFGain(z), 1)
            Text1(2 * z + 2).Text = NSTR(NFNoiseFigure(z), 1)
        Next
        ShowStages()
        Command1.Font = FSLarge
        Command4.Font = FS
        Command1.BackColor = LightBlue
        Command4.BackColor = LightBlue
        MERR = "Receive system Noise Figure"
        Me.Text = MERR
        ' Lets the form see Esc before the focused control does.
        Me.KeyPreview = True
        Me.Icon = New System.Drawing.Icon(MINIICON)
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        Dim Index As Integer = Text1.GetIndex(eventSender)
        FIRSTKEY = 0
        'CHANGE BACKGROUND COLOR OF ACTIVE TEXT BOX
        Text1(Index).BackColor = LightGray
    End Sub
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Dim Index As Integer = Text1.GetIndex(eventSender)
        ' The first key replaces the text; the old text stays in TextInitial for Leave.
        If FIRSTKEY = 0 Then
            TextInitial = Text1(Index).Text
            Text1(Index).Text = ""
            FIRSTKEY = 1
        End If
        Select Case KeyAscii
            Case Keys.D0 To Keys.D9, Keys.Back
            Case 46, 69, 101 ' Accept ".", E & e, except in the number of stages
                If Index = 0 Then KeyAscii = 0 : Beep()
            Case 43, 45 ' Accept "+" and "-" in the gains, the odd boxes: a noise figure is not negative
                If Index Mod 2 = 0 Then KeyAscii = 0 : Beep()
            Case Else : KeyAscii = 0 : Beep() 'INVALID KEY CHARACTERS REJECTED
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Dim Index As Integer = Text1.GetIndex(eventSender)
        Dim VARX As Single
        On Error Resume Next
        If KeyDone = 1 Then
            If Text1(Index).Text = "" Then Text1(Index).Text = TextInitial
            VARX = EVAL(Text1(Index).Text)
            If Err.Number > 0 Then Beep() : VARX = EVAL(TextInitial)
            If Index = 0 Then
                ' The number of stages is held to 1 to MAXNF + 1.
                If VARX < 1 Then VARX = 1
                If VARX > MAXNF + 1 Then VARX = MAXNF + 1
                Text1(Index).Text = NSTR(VARX, 4)
                ShowStages()
            Else
                Text1(Index).Text = NSTR(VARX, 1)
            End If
        End If
        Text1(Index).BackColor = TEXTBack
        KeyDone = 0
    End Sub
End Class
