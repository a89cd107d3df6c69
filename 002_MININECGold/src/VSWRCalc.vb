' Shows a form that reads a starting VSWR, a step and a number of steps, and writes a table of
' reflection coefficient, return loss and mismatch loss for each VSWR to a text report, which it
' then opens in an external editor. The three input boxes share two flags. FirstKey makes the
' first keypress after entering a box save and clear its old text. KeyDone tells the leave handler
' that the text was edited and must be checked. Load sets styles and defaults, Command1 builds the
' report, and Escape or Command3 closes the form.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Threading

Friend Class VSWRCalc
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Zero until the first keypress in the focused box; the Enter and Leave handlers reset it so
    ''' each visit starts by replacing the old text.
    ''' </summary>
    Dim FirstKey As Short
    ''' <summary>
    ''' Set to 1 by any keypress, so the Leave handler only checks and reformats a box that was
    ''' actually typed in.
    ''' </summary>
    Dim KeyDone As Short
    ''' <summary>
    ''' Each handler rebuilds this array from the designer controls, so it does not depend on Load
    ''' having run first.
    ''' </summary>
    Private txtSYMMETRY() As Windows.Forms.TextBox
    Private Label1() As Windows.Forms.Label

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The form opens as an MDI child of the main window, and that parent is shown as well.
        MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Errors are resumed here. A failure while writing the report shows a message and stops
        ' before the editor is started.
        On Error Resume Next

        Dim I As Short
        Dim VREF As Single
        Dim RL As Single
        Dim LMDB As Single
        Dim RLAF As Single
        Dim PF As String
        Dim V1 As Single
        Dim V3 As Single
        Dim V4 As Single
        Dim V5 As Single
        Dim VSFILE As String

        'UPGRADE_WARNING: Array has a new behavior. Click for more: 'ms-help://MS.VSCC.12.0/global/redirect.htm?keyword="92AFD5B7-FD32-478D-A503-187444E6DB10"'

        txtSYMMETRY = New Windows.Forms.TextBox() {_txtSYMMETRY_0, _txtSYMMETRY_1, _txtSYMMETRY_2}

        ' The report goes next to the shared FILENAME with a .VSR extension and replaces any
        ' earlier report.
        VSFILE = FILENAME & ".VSR"
        FileOpen(11, VSFILE, OpenMode.Output)
        PrintLine(11, "VSWR ANALYSIS" & Chr(13) & Chr(10) & DateTime.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy"))
        PrintLine(11, "")

        PrintLine(11, "VSWR", TAB(12), "Reflection", TAB(24), "Return", TAB(36), "Mismatch", TAB(48), "Mismatch")
        PrintLine(11, TAB(12), "Coefficient", TAB(24), "Loss, dB", TAB(36), "Loss, %", TAB(48), "Losss, dB")

        ' Box 0 is the first VSWR, box 1 the step and box 2 the row count.
        V4 = CSng(Val(txtSYMMETRY(0).Text))
        V5 = CSng(Val(txtSYMMETRY(1).Text))
        V3 = CSng(Val(txtSYMMETRY(2).Text))
        V1 = V4
        ' V3 is a Single, so a fractional count is rounded when converted to the Short loop bound.
        For I = 1 To V3
            V1 = V4 + V5 * (I - 1)
            ' Reflection coefficient from VSWR. For V1 = 2, VREF = 1/3 ≈ 0.3333.
            VREF = (V1 - 1) / (V1 + 1)
            ' Percent of power reflected. For VREF = 1/3 this is 11.11, and it is printed in the
            ' "Mismatch Loss, %" column.
            RLAF = VREF * VREF * 100
            ' Format "###.##" would give a bare "." for zero, so a matched line (V1 = 1) is
            ' written as ".00".
            If RLAF = 0 Then
                PF = ".00"
            Else
                PF = Trim(Format(RLAF, "###.##"))
            End If
            ' Mismatch loss in dB as -10·log10(1 − Γ²). For V1 = 2: -10·log10(0.8889) ≈ 0.51 dB,
            ' printed in the last column.
            RL = -10 * Math.Log(1 - VREF * VREF) / Math.Log(10)
            ' The log of zero is undefined, so the return loss is computed only for a positive
            ' coefficient. For V1 = 2 it is -20·log10(1/3) ≈ 9.54 dB, and the other branch writes
            ' "infinite" instead.
            If VREF > 0 Then
                LMDB = -20 * Math.Log(VREF) / Math.Log(10)
                PrintLine(11, NSTR(V1, 5), TAB(12), NSTR(VREF, 5), TAB(24), NSTR(LMDB, 5), TAB(36), PF, TAB(48), NSTR(RL, 5))
            Else
                PrintLine(11, NSTR(V1, 5), TAB(12), NSTR(VREF, 5), TAB(24), "infinite", TAB(36), PF, TAB(48), NSTR(RL, 5))
            End If
        Next I
        FileClose(11)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Because of Resume Next, any failure while opening, writing or closing the file only
        ' shows up here, and it stops the handler before the editor is launched.
        If Err.Number > 0 Then
            Msg = "The report file " & VSFILE & " could not be written!" & Chr(13) & Chr(10) & Err.Description
            Err.Clear()
            System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If FILEEXISTS(VSFILE) = True Then
            ' The report is opened in the program named by WWordPad. If the launch fails, the
            ' error is cleared and ApplicationChange(1) is called.
            IdProg = Shell(WWordPad & " " & Chr(34) & VSFILE & Chr(34), AppWinStyle.MaximizedFocus)
            If Err.Number > 0 Then
                Err.Clear()
                ApplicationChange(1)
            Else
                Thread.Sleep(1000)
            End If
        End If
    End Sub


    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Me.Close()
    End Sub


    Private Sub VSWRCalc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim Shift As Integer = eventArgs.KeyData \ &H10000

        ' Key code 27 is Escape. KeyPreview, set in Load, lets the form see it even while a text
        ' box has focus.
        If KeyCode = 27 Then Me.Close()

    End Sub


    Private Sub VSWRCalc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'UPGRADE_WARNING: Array has a new behavior. Click for more: 'ms-help://MS.VSCC.12.0/global/redirect.htm?keyword="92AFD5B7-FD32-478D-A503-187444E6DB10"'
        txtSYMMETRY = New Windows.Forms.TextBox() {_txtSYMMETRY_0, _txtSYMMETRY_1, _txtSYMMETRY_2}
        'UPGRADE_WARNING: Array has a new behavior. Click for more: 'ms-help://MS.VSCC.12.0/global/redirect.htm?keyword="92AFD5B7-FD32-478D-A503-187444E6DB10"'
        Label1 = New Windows.Forms.Label() {_Label1_0, _Label1_1, _Label1_2}

        ' With no control box, the form is closed only through Command3 or Escape.
        ControlBox = False

        For IDX As Short = 0 To 2
            Label1(IDX).Font = FS
            Label1(IDX).ForeColor = fnFore
            Label1(IDX).BackColor = fnBack

            txtSYMMETRY(IDX).Font = FS
            txtSYMMETRY(IDX).ForeColor = fnFore
            txtSYMMETRY(IDX).BackColor = fnBack
            txtSYMMETRY(IDX).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Next

        Command1.Font = FSLarge
        Command3.Font = FS

        Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat

        Command1.BackColor = LightBlue
        Command3.BackColor = LightBlue

        KeyPreview = True

        ' MERR is reused as the caption and as the title of every message box on this form.
        MERR = "VSWR ANALYSIS"
        Me.Text = MERR
        ' The defaults give 30 rows from VSWR 1.0 up to 1.0 + 0.1·29 = 3.9.
        txtSYMMETRY(0).Text = "1.0"
        txtSYMMETRY(1).Text = ".1"
        txtSYMMETRY(2).Text = "30"

        KeyDone = 0
        FirstKey = 0

    End Sub

    Private Sub txtSYMMETRY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSYMMETRY_0.Enter, _txtSYMMETRY_1.Enter, _txtSYMMETRY_2.Enter
        Dim IDX As Short
        txtSYMMETRY = New Windows.Forms.TextBox() {_txtSYMMETRY_0, _txtSYMMETRY_1, _txtSYMMETRY_2}

        If eventSender Is _txtSYMMETRY_0 Then
            IDX = 0
        ElseIf eventSender Is _txtSYMMETRY_1 Then
            IDX = 1
        ElseIf eventSender Is _txtSYMMETRY_2 Then
            IDX = 2
        End If

        FirstKey = 0
        ' The focused box is highlighted in gray until Leave restores the normal colors.
        txtSYMMETRY(IDX).BackColor = LightGray
    End Sub

    Private Sub txtSYMMETRY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtSYMMETRY_0.KeyPress, _txtSYMMETRY_1.KeyPress, _txtSYMMETRY_2.KeyPress
        'UPGRADE_WARNING: Event argument KeyAscii was upgraded to KeyAscii_Renamed which has a new behavior. Click for more: 'ms-help://MS.VSCC.12.0/global/redirect.htm?keyword="FAE78A8D-8978-4FD4-8208-5B7324A8F795"'
        Dim KeyAscii_Renamed As Integer = Asc(eventArgs.KeyChar)
        Dim IDX As Short

        txtSYMMETRY = New Windows.Forms.TextBox() {_txtSYMMETRY_0, _txtSYMMETRY_1, _txtSYMMETRY_2}

        If eventSender Is _txtSYMMETRY_0 Then
            IDX = 0
        ElseIf eventSender Is _txtSYMMETRY_1 Then
            IDX = 1
        ElseIf eventSender Is _txtSYMMETRY_2 Then
            IDX = 2
        End If

        ' The first keypress saves the current text in TEXTINITIAL and empties the box, so typing
        ' replaces the value. Leave falls back to TEXTINITIAL if the box is left empty or invalid.
        If FirstKey = 0 Then
            TEXTINITIAL = txtSYMMETRY(IDX).Text
            txtSYMMETRY(IDX).Text = ""
            FirstKey = 1
        End If

        Select Case IDX
            Case 0, 1
                Select Case KeyAscii_Renamed
                    ' The VSWR and step boxes accept digits, '.', '+', '-', 'E' or 'e' for
                    ' exponents, and backspace.
                    Case 46, 43, 45, 48 To 57, 69, 101, 8
                    Case Else
                        KeyAscii_Renamed = 0
                End Select
            Case 2
                Select Case KeyAscii_Renamed
                    ' The step-count box accepts only digits and backspace.
                    Case 48 To 57, 8
                    Case Else
                        KeyAscii_Renamed = 0
                End Select
        End Select

        KeyDone = 1
        'UPGRADE_WARNING: Couldn't resolve default property of object eventArgs.KeyChar. Click for more: 'ms-help://MS.VSCC.12.0/global/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        eventArgs.KeyChar = Chr(KeyAscii_Renamed)
        ' A rejected character is replaced by zero and marked handled, so it never reaches the
        ' box.
        If KeyAscii_Renamed = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSYMMETRY_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSYMMETRY_0.Leave, _txtSYMMETRY_1.Leave, _txtSYMMETRY_2.Leave
        On Error Resume Next

        Dim V1 As Single
        Dim IDX As Short

        txtSYMMETRY = New Windows.Forms.TextBox() {_txtSYMMETRY_0, _txtSYMMETRY_1, _txtSYMMETRY_2}

        If eventSender Is _txtSYMMETRY_0 Then
            IDX = 0
        Else
            If eventSender Is _txtSYMMETRY_1 Then
                IDX = 1
            Else
                If eventSender Is _txtSYMMETRY_2 Then
                    IDX = 2
                End If
            End If
        End If

        If KeyDone = 1 Then
            If txtSYMMETRY(IDX).Text = "" Then
                txtSYMMETRY(IDX).Text = TEXTINITIAL
            End If

            ' EVAL runs under Resume Next, so a parse failure is seen through Err and the saved
            ' text is evaluated instead.
            V1 = EVAL(txtSYMMETRY(IDX).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                V1 = EVAL(TEXTINITIAL)
            End If

            Select Case IDX
                Case 2
                    ' Zero or negative values are refused with a message and replaced by the value
                    ' from before editing.
                    If V1 <= 0 Then
                        Msg = "Number of steps must be greater than zero!"
                        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        V1 = EVAL(TEXTINITIAL)
                    End If
                    txtSYMMETRY(IDX).Text = NSTR(V1, 4)
                Case Else
                    If V1 <= 0 Then
                        Msg = "Value must be greater than zero!"
                        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                        V1 = EVAL(TEXTINITIAL)
                    End If
            End Select

            ' Both branches end by rewriting the box through NSTR(V1, 1), which also sets the
            ' count box.
            txtSYMMETRY(IDX).Text = NSTR(V1, 1)
        End If

        txtSYMMETRY(IDX).ForeColor = fnFore
        txtSYMMETRY(IDX).BackColor = fnBack

        ' Both flags are cleared so the next box visited starts fresh.
        KeyDone = 0
        FirstKey = 0

    End Sub
End Class
