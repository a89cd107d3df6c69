' A dialog edits four values: conductivity, dielectric constant, tower side length and leg
' concrete radius. It writes them, with the shared frequency settings, to ZFOOT.IN and runs
' ZFOOT.EXE through a generated MINIRUN.BAT, waiting for it to finish. It then opens ZFOOT.OUT in
' a viewer and deletes both files. Load seeds the boxes from an existing ZFOOT.IN or from
' defaults. The four text boxes share FirstKey, KeyDone and the global TEXTINITIAL: Enter arms
' FirstKey, the first KeyPress saves and clears the text, and Leave validates and stores the
' value.
Option Strict Off
Option Explicit On
Friend Class FOOTING
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Zero until the first key is pressed in the focused box. Reset by Enter and Leave so each
    ''' visit saves TEXTINITIAL afresh.
    ''' </summary>
    Dim FirstKey As Short
    ''' <summary>
    ''' Set by any KeyPress, even a rejected one. Leave validates only when it is 1, so tabbing
    ''' through an untouched box changes nothing.
    ''' </summary>
    Dim KeyDone As Short
    ''' <summary>
    ''' Written to ZFOOT.IN in the order SIGMA, EPSILON, SIDE, AFOOT, which Load reads back in the
    ''' same order; SIDE and AFOOT are in DimType units.
    ''' </summary>
    Dim AFOOT, EPSILON, SIGMA, SIDE As Single
    Dim Label1() As System.Windows.Forms.Label
    Dim txtFIELD() As System.Windows.Forms.TextBox

    Private Sub Await()
        '----- CREATE THE BATCH FILE FOR FOOTING IMPEDANCE PROGRAM ---- 

        On Error Resume Next

        ' The batch file clears the screen and runs ZFOOT.EXE from DIRNAME, passing UserDir as its
        ' argument.
        FileOpen(2, UserDir & "MINIRUN.BAT", OpenMode.Output)
        PrintLine(2, "CLS")

        PrintLine(2, Chr(34) & DIRNAME & "ZFOOT.EXE" & Chr(34) & " " & Chr(34) & UserDir)
        FileClose(2)

        ' Channel 11 is closed first in case it was left open. Under On Error Resume Next, a
        ' failing file step here is skipped silently.
        FileClose(11)
        FileOpen(11, UserDir & "ZFOOT.IN", OpenMode.Output) ' new input

        ' File layout: conductivity and dielectric constant, then side and radius, then DimType,
        ' then NIFREQ, then one line per frequency set.
        PrintLine(11, SIGMA, EPSILON)
        PrintLine(11, SIDE, AFOOT)
        PrintLine(11, DimType)

        Dim Nres As Single
        Dim Nimp As Single
        'nifreq = receive strucure props.
        PrintLine(11, NIFREQ)

        For nf As Short = 1 To NIFREQ
            ' The start frequency is always multiplied by FREQCHANGE(FreqType). For example,
            ' LFREQ(nf)=5 with factor f writes 5·f.
            Nres = LFREQ(nf) * FREQCHANGE(FreqType)
            ' When TFREQ is nonzero, the step is a ratio and is written without the unit factor.
            If TFREQ(nf) = 0 Then Nimp = SFREQ(nf) * FREQCHANGE(FreqType) Else Nimp = SFREQ(nf)

            PrintLine(11, Nres, Nimp, NSFREQ(nf), TFREQ(nf))
        Next nf
        FileClose(11) '-- close ZFOOT.in

        Dim TF As String ' now run the tower footing program
        TF = "ZFOOT.OUT" ' need to first erase "ZFOOT.OUT" !
        ' Old output is deleted so the existence check in COMMAND2_Click reflects only this run.
        If FILEEXISTS(UserDir & TF) Then Kill(UserDir & TF)
        TF = Chr(34) & UserDir & "MINIRUN.BAT" & Chr(34) ' launch minirun.bat
        ' Passing True for Wait blocks until the batch exits, so ZFOOT.OUT is complete before the
        ' caller looks at it.
        IdProg = Shell(TF, AppWinStyle.MaximizedFocus, True) ' wait until terminated
    End Sub
    Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Dim TF As String ' tower footing
        ' Await runs synchronously, so ZFOOT.OUT either exists from this run or is absent by the
        ' next line.
        Await()

        TF = UserDir & "ZFOOT.OUT" ' output file
        If FILEEXISTS(TF) = True Then ' display the output file
            On Error Resume Next
            Err.Clear()
            ' If the viewer fails to launch, ApplicationChange(1) is called. Otherwise a
            ' one-second pause lets the viewer open the file before it is deleted below.
            IdProg = Shell(WWordPad & " " & Chr(34) & TF & Chr(34), AppWinStyle.MaximizedFocus)
            If Err.Number > 0 Then ' try again to launch wordpad
                Err.Clear()
                ApplicationChange(1) ' linux
            Else
                System.Threading.Thread.Sleep(1000)
            End If
            On Error GoTo 0
        End If
        ' Both files are removed after display, so the next Load finds no ZFOOT.IN and shows the
        ' defaults. Without output, ZFOOT.IN is kept and an error is shown.
        If FILEEXISTS(TF) = True Then
            Kill(TF)
            TF = UserDir & "ZFOOT.IN"
            Kill(TF)
        Else
            Msg = "Footing impedance is not correctly calculated."
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub
    Private Sub FOOTING_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub FOOTING_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' this subroutine displays the existing dielectric structure 
        ' it allows the footing impedance program to be executed.
        '---------------------------------------------------------------
        '              display the control box for ZFOOT.EXE
        '--------------------------------------------------------------                                           
        Label1 = New System.Windows.Forms.Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3}
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3}
        Dim I As Short
        ' With the control box hidden, only Command4 or the Escape key closes the form.
        ControlBox = False
        For I = 0 To 3 'initialize data entry boxes
            txtFIELD(I).Font = FS
            txtFIELD(I).ForeColor = fnFore
            txtFIELD(I).BackColor = fnBack
            txtFIELD(I).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Label1(I).Font = FS
            Label1(I).ForeColor = fnFore
            Label1(I).BackColor = fnBack
        Next I

        'Font changes

        Command2.Font = FSLarge
        Command4.Font = FS

        Command2.BackColor = LightBlue
        Command4.BackColor = LightBlue

        ' Lets the form's KeyDown see Escape even while a text box has focus.
        KeyPreview = True

        MERR = "TOWER FOOTING IMPEDANCE"
        Me.Text = MERR
        ' Only the first four values are read; the DimType and frequency lines are ignored.
        If FILEEXISTS(UserDir & "ZFOOT.IN") Then ' Read in values
            FileClose(11)
            FileOpen(11, UserDir & "ZFOOT.IN", OpenMode.Input)
            Input(11, SIGMA)
            Input(11, EPSILON) : Input(11, SIDE) : Input(11, AFOOT)
            FileClose(11)
        Else
            SIGMA = 20 : EPSILON = 15 : SIDE = 10 : AFOOT = 1
        End If
        Label1(2).Text = "side length (" & FU(DimType) & ")"
        Label1(3).Text = "leg concrete radius (" & FU(DimType) & ")"
        txtFIELD(0).Text = NSTR(SIGMA, 1)
        txtFIELD(1).Text = NSTR(EPSILON, 1)
        txtFIELD(2).Text = NSTR(SIDE, 1)
        txtFIELD(3).Text = NSTR(AFOOT, 1)
        KeyDone = 0
        FirstKey = 0
    End Sub
    Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter, _txtFIELD_2.Enter, _txtFIELD_3.Enter
        ' Index is found by comparing the sender with each box. An unmatched sender leaves Index
        ' at 0.
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3}
        Dim Index As Short
        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        End If
        FirstKey = 0
        txtFIELD(Index).BackColor = LightGray ' changing the color of data entry box if it has
        ' the focus
    End Sub

    Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_3.KeyPress
        ' Allow only numbers, +, -, E, ., backspace, escape, and delete keys.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3}

        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        End If
        ' On the first key after Enter, the old text is kept in TEXTINITIAL and the box cleared,
        ' so typing replaces the value. Leave restores from TEXTINITIAL when needed.
        If FirstKey = 0 Then
            TEXTINITIAL = txtFIELD(Index).Text ' Assign incoming data
            txtFIELD(Index).Text = "" ' Erase data when first key is pressed in data box
            FirstKey = 1
        End If

        ' Allowed keys are digits, E, e, '.', '+', '-' and backspace. Any other key becomes Chr(0)
        ' and is marked Handled, so it is dropped.
        Select Case KeyAscii
            Case 48 To 57 ' numbers
                ' do nothing
            Case 69 ' 'E' exponential
                ' do nothing
            Case 46
                ' do nothing
            Case 101
                ' 'e' exponential
            Case 45, 43 'plus - minus
                ' do nothing
            Case 8 ' backspace
                ' do nothing
            Case Else
                KeyAscii = 0
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub


    Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave, _txtFIELD_2.Leave, _txtFIELD_3.Leave
        On Error Resume Next
        txtFIELD = New System.Windows.Forms.TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3}
        Dim Index As Short
        Dim XNDEC As Single

        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        End If
        If KeyDone = 1 Then
            ' An emptied box falls back to TEXTINITIAL. An EVAL error shows a message and
            ' re-evaluates TEXTINITIAL. The Err value persists, so that message fires again on
            ' later leaves until Err is cleared.
            If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
            XNDEC = EVAL(txtFIELD(Index).Text)
            If Err.Number > 0 Then ' Data input error! Restore most recently entered data.
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                XNDEC = EVAL(TEXTINITIAL)
            End If
            ' Each field has its own range: conductivity > 0, dielectric ≥ 1, side ≥ 0, radius >
            ' 0. For example, entering 0.5 as the dielectric fails 0.5 < 1, so EPSILON takes the
            ' value in TEXTINITIAL, such as 15. The reverted value is not rechecked.
            Select Case Index
                Case 0 ' sigma
                    If XNDEC <= 0 Then
                        Msg = "Conductivity must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        XNDEC = EVAL(TEXTINITIAL)
                    End If
                    SIGMA = XNDEC
                    ' Conductivity and dielectric constant are shown with two decimals; side and
                    ' radius with one.
                    txtFIELD(Index).Text = NSTR(XNDEC, 2)
                Case 1 ' epsilon
                    If XNDEC < 1 Then
                        Msg = "Dielectric constant cannot be less than one!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        XNDEC = EVAL(TEXTINITIAL)
                    End If
                    EPSILON = XNDEC
                    txtFIELD(Index).Text = NSTR(XNDEC, 2)
                Case 2 '  tower length
                    If XNDEC < 0 Then
                        Msg = "Side length of tower cannot be less than or equal to zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        XNDEC = EVAL(TEXTINITIAL)
                    End If
                    SIDE = XNDEC
                    txtFIELD(Index).Text = NSTR(XNDEC, 1)
                Case 3 '  tower leg radius
                    If XNDEC <= 0 Then
                        Msg = "Radius of concrete tower footing cannot be less than or equal to zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        XNDEC = EVAL(TEXTINITIAL)
                    End If
                    AFOOT = XNDEC
                    txtFIELD(Index).Text = NSTR(XNDEC, 1)
            End Select
        End If
        ' Colours and flags are reset on every leave, whether or not validation ran.
        txtFIELD(Index).ForeColor = fnFore
        txtFIELD(Index).BackColor = fnBack 'make text box background white when not in focus
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
