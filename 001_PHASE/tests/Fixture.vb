Option Strict Off
Imports System.Reflection
Imports PHASE

''' <summary>
''' Starts the tests as the program starts: PHASE GOLD.ini is written beside the program first (so
''' no first-run message box waits), then the main window is shown and runs its own STARTUP.
''' </summary>
Module Fixture
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub Start(Optional ByVal lastProject As String = "")
        IO.File.WriteAllLines(IO.Path.Combine(Folder, "PHASE GOLD.ini"), {lastProject, "notepad.exe"})
        Global.PHASE.My.MyProject.Forms.PARENT_Renamed.Show()
        INITIALIZE()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "phase_test")
    End Sub

    ''' <summary>Raises a control's event as a user's action would (OnEnter, OnKeyPress, OnLeave ...).</summary>
    Public Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>Types text into a box: Enter, one KeyPress a character (rejected keys dropped), Leave.</summary>
    Public Function Type(ByVal box As TextBox, ByVal text As String) As TextBox
        Raise(box, "OnEnter", EventArgs.Empty)
        For Each c As Char In text
            Dim e As New KeyPressEventArgs(c)
            Raise(box, "OnKeyPress", e)
            If Not e.Handled Then box.Text &= e.KeyChar
        Next
        Raise(box, "OnLeave", EventArgs.Empty)
        Return box
    End Function
End Module
