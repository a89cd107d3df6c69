Option Strict Off
Option Explicit On
Namespace My
    ' The start: the main window is the My.Forms default instance that every form refers to.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.PARENT_Renamed
        End Sub
    End Class
End Namespace
