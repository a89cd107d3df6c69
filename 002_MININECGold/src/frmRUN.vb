' Lets the user pick which computations to run, writes a batch file MINIRUN.BAT in UserDir with
' one quoted command per chosen program, then closes itself, shows frmTABDISPLAY and runs the
' batch. Load sets the default choices from whether a current file exists and from DIRTY and
' PLMAG. Command1_Click needs a file name, saving first if there is none, and checks that the
' near-field and pattern location files exist before adding those steps. The form and the other
' modules share global state: FILENAME, DIRNAME, UserDir, DIRTY, ErrorFlag, MatrixFlag and
' PowerInput.
Option Strict Off
Option Explicit On
Friend Class frmRUN
    Inherits System.Windows.Forms.Form
    ' BuildAllRunOptions.frm
    Public Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Any runtime error from here on stops the run and is reported, so later steps do not
        ' happen when an earlier one fails.
        On Error GoTo RunError
        Dim PDECL As String
        Dim DirPrompt As String
        ' All four boxes are tested, so the warning shows only when every option is cleared, and
        ' nothing is written.
        If ELECTRIC.CheckState = System.Windows.Forms.CheckState.Unchecked And RADIATION.CheckState = System.Windows.Forms.CheckState.Unchecked And CURRENTS.CheckState = System.Windows.Forms.CheckState.Unchecked And matrix.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Msg = "No Run optons have been selected!"
            MessageBox.Show(Msg, "Run Options", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' This runs only when the model has unsaved changes.
            If DIRTY = 1 Then
                MINDISPL.DIAGNOSTIC()
            End If
            If FILENAME = "" Then
                Call SAVELOAD.SaveFileDialog()
                ' An ErrorFlag of 1 after the save dialog means no file name was set. The flag is
                ' cleared and the click ends before MINIRUN.BAT is opened.
                If ErrorFlag = 1 Then
                    ErrorFlag = 0
                    Exit Sub
                End If
            End If
            FileOpen(9, UserDir & "MINIRUN.BAT", OpenMode.Output)
            ' Choosing matrix also means computing currents. Both paths set PowerInput(1) to zero
            ' and write the current program as the batch's first command.
            If matrix.CheckState = System.Windows.Forms.CheckState.Checked Or CURRENTS.CheckState = System.Windows.Forms.CheckState.Checked Then
                PowerInput(1) = 0#
                If matrix.CheckState = System.Windows.Forms.CheckState.Checked Then
                    ' With matrix chosen, MatrixFlag 2 is always saved. A currents-only run sets
                    ' it to 0 and saves only when DIRTY is nonzero.
                    MatrixFlag = 2
                    CURRENTS.CheckState = System.Windows.Forms.CheckState.Checked
                    SAVELOAD.MINISAVE()
                Else
                    MatrixFlag = 0
                    If DIRTY Then
                        SAVELOAD.MINISAVE()
                    End If
                End If
                PrintLine(9, "CLS")
                ' Builds a line like "<DIRNAME><PgmCurrent>" "<FILENAME>", quoting the program and
                ' the model name separately so spaces in either path survive the batch.
                DirPrompt = "" & Chr(34) & "" & DIRNAME & "" & PgmCurrent & "" & Chr(34) & " " & Chr(34) & "" & FILENAME & "" & Chr(34) & ""
                PrintLine(9, DirPrompt)
            End If
            If ELECTRIC.CheckState = System.Windows.Forms.CheckState.Checked Then
                ' The near-field step is added only when FILENAME.DNE exists. Otherwise the box is
                ' cleared and the other chosen steps still run.
                If SAVELOAD.FILEEXISTS(FILENAME & ".DNE") Then
                    PrintLine(9, "CLS")
                    DirPrompt = "" & Chr(34) & "" & DIRNAME & "" & PgmNearfld & "" & Chr(34) & " " & Chr(34) & "" & FILENAME & "" & Chr(34) & ""
                    PrintLine(9, DirPrompt)
                Else
                    Msg = "No near electric field locations have been specified!"
                    MessageBox.Show(Msg, "Run Options", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ELECTRIC.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            End If
            If RADIATION.CheckState = System.Windows.Forms.CheckState.Checked Then
                ' The pattern step depends on FILENAME.DP in the same way.
                If SAVELOAD.FILEEXISTS(FILENAME & ".DP") Then
                    PrintLine(9, "CLS")
                    DirPrompt = "" & Chr(34) & "" & DIRNAME & "" & PgmPattern & "" & Chr(34) & " " & Chr(34) & "" & FILENAME & "" & Chr(34) & ""
                    PrintLine(9, DirPrompt)
                Else
                    Msg = "No radiation pattern locations have been specified!"
                    MessageBox.Show(Msg, "Run Options", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    RADIATION.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            End If
            ' The batch must be closed before it is run by Shell below.
            FileClose(9)
            Call SAVELOAD.DeleteFiles()
            ' The form is closed through the Cancel handler before the batch starts.
            Me.COMMAND2_Click(Command2, New System.EventArgs())
            frmTABDISPLAY.Show()
            frmTABDISPLAY.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.Location)
            ' Clearing DIRTY makes a later open of this form offer to skip recomputing when the
            ' .CR file exists.
            DIRTY = 0
            PDECL = UserDir & "MINIRUN.OUT"
            ' Any MINIRUN.OUT left from an earlier run is deleted before the batch starts.
            If SAVELOAD.FILEEXISTS(PDECL) Then Kill(PDECL)
            PDECL = Chr(34) & UserDir & "MINIRUN.BAT" & Chr(34)
            ' Passing True as the last argument makes Shell wait until the batch finishes, in a
            ' maximized focused window.
            IdProg = Shell(PDECL, AppWinStyle.MaximizedFocus, True)
        End If
        Exit Sub
RunError:
        ' File 9 is closed here too, so an error partway through writing does not leave the batch
        ' open.
        FileClose(9)
        MessageBox.Show(Err.Description, "Run Options", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
    End Sub
    Private Sub frmRUN_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Escape acts as Cancel. This works because KeyPreview is set on load, so the form sees
        ' the key before its controls.
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            COMMAND2_Click(Command2, New System.EventArgs())
            Exit Sub
        End If
    End Sub
    Private Sub frmRUN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        ' Rebuilds the Label1 control array from the four designer labels so they can be indexed 0
        ' to 3.
        Label1 = New System.Windows.Forms.Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3}
        Me.ControlBox = False
        Label1(0).Font = FS
        Label1(0).ForeColor = fnFore
        Label1(0).BackColor = fnBack
        Label1(1).Font = FS
        Label1(1).ForeColor = fnFore
        Label1(1).BackColor = fnBack
        Label1(2).Font = FS
        Label1(2).ForeColor = fnFore
        Label1(2).BackColor = fnBack
        Label1(3).Font = FS
        Label1(3).ForeColor = fnFore
        Label1(3).BackColor = fnBack
        RADIATION.Font = FS
        RADIATION.ForeColor = fnFore
        RADIATION.BackColor = fnBack
        ELECTRIC.Font = FS
        ELECTRIC.ForeColor = fnFore
        ELECTRIC.BackColor = fnBack
        matrix.Font = FS
        matrix.ForeColor = fnFore
        matrix.BackColor = fnBack
        CURRENTS.Font = FS
        CURRENTS.ForeColor = fnFore
        CURRENTS.BackColor = fnBack
        Command1.Font = FSLarge
        Command2.Font = FS
        Command1.FlatStyle = FlatStyle.Flat
        Command2.FlatStyle = FlatStyle.Flat
        Command1.BackColor = LightBlue
        Command2.BackColor = LightBlue
        Me.KeyPreview = True
        matrix.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Get Data...
        MERR = "COMPUTATION OPTIONS"
        ' The user is asked about recomputing only when FILENAME.CR exists and DIRTY is 0. In
        ' every other case currents are checked.
        If SAVELOAD.FILEEXISTS(FILENAME & ".CR") And DIRTY = 0 Then
            Msg = "The current file exists for this loaded file." & vbCrLf
            Msg = Msg & "No changes have been made to the loaded file." & vbCrLf
            Msg = Msg & "Do you want to recompute current?"
            Response = MessageBox.Show(Msg, "Compute current? ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Response = System.Windows.Forms.DialogResult.Yes Then
                CURRENTS.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                CURRENTS.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Else
            CURRENTS.CheckState = System.Windows.Forms.CheckState.Checked
        End If
        ' When PLMAG is nonzero, the near electric field option is cleared and hidden, together
        ' with its four labels.
        If Not PLMAG = 0 Then
            ELECTRIC.CheckState = System.Windows.Forms.CheckState.Unchecked
            ELECTRIC.Visible = False
            For i = 0 To 3
                Label1(i).Visible = False
            Next i
        End If
        Me.Text = MERR
    End Sub
End Class
