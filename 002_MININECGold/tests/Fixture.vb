Option Strict Off
Imports System.Reflection
Imports MININEC_Gold

''' <summary>
''' Starts the tests as the program starts: MININEC GOLD.INI is written beside the program first (so
''' no first-run message box waits), then the main window is shown and runs its own STARTUP.
''' </summary>
Module Fixture
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub Start()
        IO.File.WriteAllText(IO.Path.Combine(Folder, "MININEC GOLD.INI"),
            vbCrLf & "0.05,0.2" & vbCrLf & "8,2" & vbCrLf & "0.01,0.03" & vbCrLf & "2,5" & vbCrLf & "10,100" & vbCrLf & "1" & vbCrLf & "notepad.exe" & vbCrLf)
        Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed.Show()
        INITIALIZE()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "mininec_test")
        DIRTY = 0
    End Sub

    ''' <summary>A half-wave dipole along z (0.5 m, radius 1 mm, 20 segments) fed at its centre pulse 10 with 1 V, at 285 MHz.</summary>
    Public Sub Dipole()
        NN = 2 : NW = 1 : Array.Clear(DN, 0, DN.Length)
        DN(3, 1) = -0.25 : DN(3, 2) = 0.25
        ND(1, 1) = 1 : ND(2, 1) = 2 : NS(1) = 20 : A(1) = 0.001 : CAP(0, 1) = 1 : CAP(1, 1) = 1
        NIFREQ = 1 : NFREQ = 1 : LFREQ(1) = 285 : NSFREQ(1) = 1
        NSOURCE = 1 : VPORT(1) = 10 : MAG(1) = 1
        PINIT(1) = 0 : PINCR(1) = 15 : NPAT(1) = 13 : PINIT(2) = 0 : PINCR(2) = 90 : NPAT(2) = 2
        NINIT(1) = 0.1 : NINCR(1) = 0.1 : NNEAR(1) = 2 : NNEAR(2) = 1 : NINCR(3) = 0.05 : NNEAR(3) = 3
        SEGMENTATION()
    End Sub

    ''' <summary>Saves the model and runs Computation options > OK with every job checked, as a user would (Solution matrix files if <paramref name="matrixFiles"/>).</summary>
    Public Sub Solve(Optional matrixFiles As Boolean = False)
        MINISAVE()
        For Each old In IO.Directory.GetFiles(IO.Path.GetDirectoryName(FILENAME), IO.Path.GetFileName(FILENAME) & ".CR*")
            IO.File.Delete(old)
        Next
        Dim run As New frmRUN()
        run.Show()
        run.ELECTRIC.Checked = True : run.RADIATION.Checked = True
        run.matrix.Checked = matrixFiles
        run.Command1_Click(run.Command1, EventArgs.Empty)
        run.Close()
    End Sub
End Module
