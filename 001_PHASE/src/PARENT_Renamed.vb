Friend Class PARENT_Renamed
	
	Private Sub PARENT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        STARTUP()
	End Sub
	
	''' <summary>
	''' Reads PHASE GOLD.ini beside the program to restore the last project and the text
	''' application. On a first run it writes a default ini instead.
	''' </summary>
	Private Sub STARTUP()
        ' Every failure below (missing icon, unreadable ini) is skipped, so startup always reaches
        ' the form. Check Err or the resulting globals rather than expecting an exception.
        On Error Resume Next
        ' Closes all FileOpen handles first so file number 1 is free for the ini.
        FileClose()

		Dim DM As String
        DIRNAME = System.Windows.Forms.Application.StartupPath & "\"
        DM = DIRNAME & "Phase GOLD.exe"
        ' If the executable is not in the startup folder, all support files (icon, ini, pdf) are
        ' looked up in the fixed setup folder instead.
        If FILEEXISTS(DM) = 0 Then
            DIRNAME = "C:\PHASE\Phase Setup Files\"
        End If
        MINITITLE = "PHASE GOLD"
		MINIICON = DIRNAME & "PHASE GOLD.ICO"
		Me.Icon = New System.Drawing.Icon(MINIICON)
        Dim Minifile As String
        Minifile = DIRNAME & "PHASE GOLD.ini"

		FDESIG = ".dpa"
        If FILEEXISTS(Minifile) Then
			' The ini holds two lines: the last project path, then the text application. The read
			' order must match the write order below.
			DM = ""
			FileOpen(1, Minifile, OpenMode.Input)
			Input(1, DM)
            Input(1, WWordPad)
            FileClose(1)
            FILENAME = DM
            ' A remembered project that has since been deleted leaves FILENAME set but loads
            ' nothing.
            If FILEEXISTS(FILENAME & FDESIG) Then
                MINILOAD()
            Else
                FindForm.Text = MINITITLE & " [NO FILE LOADED]"
                INITIALIZE()
            End If
		Else
            WWordPad = "notepad.exe"
			FILENAME = ""
            FindForm.Text = MINITITLE & " [NO FILE LOADED]"

			' The first line is written blank so the next start finds no project to load.
			Err.Clear()
			FileOpen(1, DIRNAME & "PHASE GOLD.ini", OpenMode.Output)
			PrintLine(1, FILENAME)
			PrintLine(1, WWordPad)
			FileClose(1)
            If Err.Number = 0 Then
                Msg = WWordPad & " is the default text application!" & vbNewLine
                Msg = Msg & "Text application can be changed buy editing the last line of" & vbNewLine
                Msg = Msg & "     " & Minifile
                MessageBox.Show(Msg, "TEXT APPLICATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            INITIALIZE()
		End If
        ' Closes file 1 again in case an error skipped the FileClose(1) above.
        FileClose()
    End Sub
	Private Sub NewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())
        FILENAME = ""
		INITIALIZE()
		FindForm.Text = MINITITLE & " [NO FILE LOADED]"
	End Sub
	
	Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If FILENAME = "" Then
			SaveFileDialog()
        Else
            MINISAVE()
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' The dialog runs before the child windows are closed.
        OpenFileDialog()
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())
    End Sub

	Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
		SaveFileDialog()
	End Sub
	
	
	Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
		FileClose()
		
		' Only asks to save when DIRTY is positive. Declining or cancelling still reaches End
		' below.
		If DIRTY > 0 Then
			SaveFileDialog()
            ' Any other error from the save dialog is shown and the form is closed before End.
            If Err.Number <> 0 And Err.Number <> 32755 Then 'Cancel
                Msg = ErrorToString(Err.Number)
                If Msg > "" Then
                    MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Close()
            End If
        End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' I put the reset of the car here bc the click on a disabled menu item should not change the car to default value that this resets the car to
		End
	End Sub
    Private Sub ArrayGTToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrayGTToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        RxGT.Show()
        ' Only X and Y are specified, so the zero width and height are ignored and the window
        ' keeps its size at the top-left corner.
        RxGT.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub RxArrayToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RxArrayToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        RxPhasedArray.Show()
        RxPhasedArray.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub RxArrayParametricAnalysisToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RxArrayParametricAnalysisToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        PRxParametric.Show()
        PRxParametric.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub SystemNoiseFigureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SystemNoiseFigureToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        NoiseFigure.Show()
        NoiseFigure.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub ScanCoverageMapToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScanCoverageMapToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        MODELIT.Show()
        MODELIT.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub
    Public Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        Dim i As Integer

        ' Walks downward because Close removes the form from OpenForms. Index 0, the first form
        ' opened, is never closed here.
        For i = System.Windows.Forms.Application.OpenForms.Count - 1 To 1 Step -1
            Dim frmMain As System.Windows.Forms.Form = System.Windows.Forms.Application.OpenForms.Item(i)
            frmMain.Close()
        Next

    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        FrmAbout.Show()
        FrmAbout.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
    End Sub

    Public Sub MNUNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())
        FILENAME = ""
        INITIALIZE()
        FindForm.Text = MINITITLE & " [NO FILE LOADED]"

    End Sub
    Private Sub DocumentationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DocumentationToolStripMenuItem.Click
        ' Any error from here on, including ShowHelp failing to open the pdf, lands at L0 with the
        ' Adobe Reader message.
        On Error GoTo L0
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())
        Dim Pdf As String
        Pdf = DIRNAME & "PHASE GOLD.pdf"
        If FILEEXISTS(Pdf) Then
            Help.ShowHelp(Me, Pdf)
        Else
            Msg = Pdf & " does not exist."
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Exit Sub
L0:
        Msg = "In order to access " & Pdf & ", Adobe Reader is required on the compter."
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub PhasedArrayToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PhasedArrayToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        TxPhasedArray.Show()
        TxPhasedArray.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub PhasedArrayParametricAnalysisToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PhasedArrayParametricAnalysisToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        PTxParametric.Show()
        PTxParametric.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub ArrayEIRPToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles ArrayEIRPToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        TxEIRP.Show()
        TxEIRP.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub VSWRCalculationsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VSWRCalculationsToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        VSWRCalc.Show()
        VSWRCalc.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub MultipleFrequencyBandsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MultipleFrequencyBandsToolStripMenuItem.Click
        ClearAllToolStripMenuItem_Click(mnuClear, New System.EventArgs())

        MultiRxArray.Show()
        MultiRxArray.SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)

    End Sub

    Private Sub UninstallInstructionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UninstallInstructionsToolStripMenuItem.Click
        Msg = "File unins000.exe uninstalls " & MINITITLE & "!"
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
