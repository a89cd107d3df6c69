' Shows a confirmation dialog for deleting working files in the same directory as the current
' FILENAME. Load works out that directory and writes the prompt into TextBox1. Command1 then
' deletes files by extension pattern from that directory and closes. Command2 or Escape closes
' without deleting.
Option Strict Off
Option Explicit On
Friend Class Delete_Working
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Directory part of FILENAME including its trailing backslash, set in Load and read by
    ''' Command1.
    ''' </summary>
    Dim DirTemp As String

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        ' Kill raises an error when a pattern matches no file, so resuming lets each remaining
        ' pattern still run.
        On Error Resume Next
        Kill(DirTemp & "*.A*")
        Kill(DirTemp & "*.CM*")
        Kill(DirTemp & "*.CP*")
        Kill(DirTemp & "*.CR*")
        Kill(DirTemp & "*.DB*")
        Kill(DirTemp & "*.DE*")
        Kill(DirTemp & "*.DST")
        Kill(DirTemp & "*.EF*")
        Kill(DirTemp & "*.EVT")
        Kill(DirTemp & "*.GEV")
        Kill(DirTemp & "*.MP*")
        Kill(DirTemp & "*.MZ*")
        Kill(DirTemp & "*.NE*")
        Kill(DirTemp & "*.NDT")
        Kill(DirTemp & "*.NH*")
        Kill(DirTemp & "*.P*")
        Kill(DirTemp & "*.Q*")
        Kill(DirTemp & "*.SUM")
        Kill(DirTemp & "*.SYN")
        Kill(DirTemp & "*.T*")
        Kill(DirTemp & "*.VI*")
        Kill(DirTemp & "*.VSR")
        Kill(DirTemp & "*.Z*")
        Kill(DirTemp & "*.Y**")
        Me.Close()

	End Sub

	Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub

	Private Sub Delete_Working_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
		' Key presses reach the form ahead of its controls only because Load sets KeyPreview.
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			Me.Close()
		End If
	End Sub

	Private Sub Delete_Working_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Last As Short
		Dim Count As Short
        ' With no control box, the buttons and Escape are the only ways to close this form.
        Me.ControlBox = False
        Command1.Font = FSLarge
        Command2.Font = FS
        Command1.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command2.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command1.BackColor = LightBlue
        Command2.BackColor = LightBlue
        MERR = "DELETE WORKING FILES"
        Me.KeyPreview = True
        Me.Text = MERR
        TextBox1.Font = FS
        TextBox1.ForeColor = fnFore
        TextBox1.BackColor = fnBack
        TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        'DETERMINE DIRECTORY FOR THE WORKING FILES
        Count = 1
        ' Each pass moves Count just past the next backslash, so it ends one past the last one;
        ' for C:\WORK\ANT.NEC the backslashes at 3 and 8 leave Count at 9, Last at 8 and DirTemp
        ' as C:\WORK\.
        Do
            Last = InStr(Count, FILENAME, "\")
            If Last = 0 Then
                Exit Do
            Else
                Count = Last + 1
            End If
        Loop
        Last = Count - 1
        DirTemp = Microsoft.VisualBasic.Left(FILENAME, Last)
        'MESSAGE TO USER
        Msg = "This option will delete all of the working files in directory" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        Msg = Msg & "    " & DirTemp & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        Msg = Msg & "Working files include all files except for files with " & Chr(13) & Chr(10)
        Msg = Msg & "the follwing designations: *.DCO, *.DGE, *.DN, and *.DP." & Chr(13) & Chr(10)
        Msg = Msg & "These are problem description files." & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        Msg = Msg & "Delete from the designated directory?"
        TextBox1.Text = Msg
	End Sub
End Class
