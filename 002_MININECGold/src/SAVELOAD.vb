Module SAVELOAD

  ''' <summary>
  ''' Work arrays for array synthesis, indexed from 1 with index 0 unused, so NTOWERS must not
  ''' exceed 15.
  ''' </summary>
  Private P(15) As Short
  Private CI(15) As Single
  Private CR(15) As Single
  Private VI(15) As Single
  Private VR(15) As Single
  ''' <summary>
  ''' CMR + j CMI is read from the .AS file and overwritten in place by FACTOR. YR + j YI stays as
  ''' read and is multiplied by the solved voltages.
  ''' </summary>
  Private CMI(15, 15) As Single
  Private CMR(15, 15) As Single
  Private YI(15, 15) As Single
  Private YR(15, 15) As Single

  ''' <summary>
  ''' Removes the result files derived from FILENAME. None of the patterns match .DGE, .DCO, .DNE or
  ''' .DP, so the problem definition itself survives.
  ''' </summary>
  Sub DeleteFiles()
    'delete unwanted files
    If FILEEXISTS(FILENAME & ".ADM") Then Kill(FILENAME & ".ADM")
    ' Only the exact name is tested, but when it exists the wildcard also removes other extensions
    ' that share the prefix, such as .AST. Kill raises an error when nothing matches, hence the
    ' guard.
    If FILEEXISTS(FILENAME & ".AS") Then Kill(FILENAME & ".AS*")
    If FILEEXISTS(FILENAME & ".AA*") Then Kill(FILENAME & ".AA*")
    If FILEEXISTS(FILENAME & ".CMT") Then Kill(FILENAME & ".CM*")
    If FILEEXISTS(FILENAME & ".CP") Then Kill(FILENAME & ".CP*")
    If FILEEXISTS(FILENAME & ".DBT") Then Kill(FILENAME & ".DB*")
    If FILEEXISTS(FILENAME & ".DET") Then Kill(FILENAME & ".DE*")
    If FILEEXISTS(FILENAME & ".DST") Then Kill(FILENAME & ".DST")
    If FILEEXISTS(FILENAME & ".EFT") Then Kill(FILENAME & ".EF*")
    If FILEEXISTS(FILENAME & ".GEV") Then Kill(FILENAME & ".GEV")
    If FILEEXISTS(FILENAME & ".IN") Then Kill(FILENAME & ".IN")
    If FILEEXISTS(FILENAME & ".MPT") Then Kill(FILENAME & ".MPT")
    If FILEEXISTS(FILENAME & ".NDT") Then Kill(FILENAME & ".NDT")
    If FILEEXISTS(FILENAME & ".NE") Then Kill(FILENAME & ".NE*")
    If FILEEXISTS(FILENAME & ".NH") Then Kill(FILENAME & ".NH*")
    If FILEEXISTS(FILENAME & ".P") Then Kill(FILENAME & ".P*")
    If FILEEXISTS(FILENAME & ".OUT") Then Kill(FILENAME & ".OUT")
    If FILEEXISTS(FILENAME & ".QT") Then Kill(FILENAME & ".Q*")
    If FILEEXISTS(FILENAME & ".SYN") Then Kill(FILENAME & ".SYN")
    If FILEEXISTS(FILENAME & ".TIM") Then Kill(FILENAME & ".TIM")
    If FILEEXISTS(FILENAME & ".VI") Then Kill(FILENAME & ".VI*")
    If FILEEXISTS(FILENAME & ".ZMP") Then Kill(FILENAME & ".ZMP")
    If FILEEXISTS(FILENAME & ".ZM") Then Kill(FILENAME & ".ZM*")
    If FILEEXISTS(FILENAME & ".ZZ") Then Kill(FILENAME & ".Z*")
  End Sub

  ''' <summary>
  ''' Solves CM * V = F for the field ratios F, then takes the source currents I = Y * V. Writes the
  ''' report to FILENAME.AST and installs the voltages as the problem's sources.
  ''' </summary>
  Sub SYNTHESIS()

    ' synthesizes desired fields of an array from field ratios read in the files
    ' FILENAME.AS.

    Static SourceVoltReal(15) As Single, SourceVoltImg(15) As Single
    Dim i6 As Short, i7 As Short
    Dim max As Single, CNORM As Single, FRQ As Single
    Dim dummy As Single
    Dim II As Short, JJ As Short
    Dim PORTPOWER, SQCURR As Single
    Dim dmag As Single, dphase As Single
    Dim MagCin As String, PhaseCin As String, RSNAME As String, MoVolt As String, MoCurr As String
    Dim ANAME As String

    On Error GoTo Path
    Cursor.Current = Cursors.WaitCursor

    'create name for array synthesis data file
    ANAME = FILENAME & ".AST"
    If FILEEXISTS(ANAME) Then Kill(ANAME)

    ' open file for array synthesis data
    FileOpen(3, FILENAME & ".AST", OpenMode.Output)

    ' write header and optional comment to output file
    PrintLine(3, FILENAME & vbCrLf & Date.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy"))
    PrintLine(3, "")

    ' write type of power input to output file
    If RMSPEAK = 1.0 Then
      RSNAME = "- peak"
    Else
      RSNAME = "- rms"
    End If

    ' write title and header to output file
    ANAME = "MEDIUM WAVE ARRAY SYNTHESIS FROM FIELD RATIOS"
    PrintLine(3, ANAME)

    ' read array synthesis results from file FILENAME.AS
    FileOpen(11, FILENAME & ".AS", OpenMode.Input)
    ' The first value in the .AS file is a frequency in MHz, and INVFREQCHANGE converts it to the
    ' display unit. For example, 1.2 with FreqType 0 is shown as 1200 KHz.
    Input(11, max)
    Cursor.Current = Cursors.Default

    'redefine frequency element
    FRQ = max * INVFREQCHANGE(FreqType)

    ' write frequency and frequency type to output file
    PrintLine(3, " ")
    RSNAME = "Frequency = " & Str(FRQ) & " " & Trim(FREQUNIT(FreqType))
    PrintLine(3, RSNAME)

    ' read source admittance matrix
    For i6 = 1 To NTOWERS
      For i7 = 1 To NTOWERS
        Input(11, CMR(i7, i6))
        Input(11, CMI(i7, i6))
      Next i7
      For i7 = 1 To NTOWERS
        Input(11, YR(i7, i6))
        Input(11, YI(i7, i6))
      Next i7
    Next i6

    ' write tower field ratios to output file
    PrintLine(3, TAB(8), "field ratio")
    PrintLine(3, "tower", TAB(8), "magnitude", TAB(21), "phase (deg)")
    For i7 = 1 To NTOWERS
      MagCin = MINDISPL.NSTR(FLDMAG(i7), 1)
      PhaseCin = MINDISPL.NSTR(FLDPHAS(i7), 2)
      PrintLine(3, i7, TAB(8), MagCin, TAB(21), PhaseCin)
    Next i7
    PrintLine(3, "")


    ' compute source currents and voltages
    FACTOR()
    For i7 = 1 To NTOWERS
      VR(i7) = FLDMAG(i7) * COSR(FLDPHAS(i7))
      VI(i7) = FLDMAG(i7) * SINR(FLDPHAS(i7))
    Next i7
    ' Applies FACTOR's row swaps to the right-hand side in the same order before SOLVE; the last
    ' step never swaps.
    For i6 = 1 To NTOWERS - 1
      II = P(i6)
      If II <> i6 Then
        dummy = VR(i6)
        VR(i6) = VR(II)
        VR(II) = dummy
        dummy = VI(i6)
        VI(i6) = VI(II)
        VI(II) = dummy
      End If
    Next i6
    SOLVE()
    For i7 = 1 To NTOWERS
      CR(i7) = 0.0#
      CI(i7) = 0.0#
      For JJ = 1 To NTOWERS
        CR(i7) = CR(i7) + YR(i7, JJ) * VR(JJ) - YI(i7, JJ) * VI(JJ)
        CI(i7) = CI(i7) + YI(i7, JJ) * VR(JJ) + YR(i7, JJ) * VI(JJ)
      Next JJ
    Next i7
    ' Port power is the sum of Re(V * conj(I)) / 2 over all towers.
    PORTPOWER = 0.0#
    For i7 = 1 To NTOWERS
      PORTPOWER = PORTPOWER + (VR(i7) * CR(i7) + VI(i7) * CI(i7)) / 2.0!
    Next i7

    ' compute multiplier CNORM for rms/peak voltages
    CNORM = RMSPEAK
    ' Scaling to a requested power multiplies voltages and currents by sqrt(POWERLEVEL /
    ' PORTPOWER). For example, 2 W computed and 50 W requested gives a factor of 5. With
    ' POWERLEVEL at zero, the unscaled solution is reported.
    If POWERLEVEL > 0.0# Then
      CNORM = CNORM * Math.Sqrt(POWERLEVEL / PORTPOWER)
    End If

    ' compute currents for rms/peak power
    SQCURR = 0.0#
    For i7 = 1 To NTOWERS
      SQCURR = SQCURR + (CR(i7) * CR(i7) + CI(i7) * CI(i7))
    Next i7
    ' Squared currents scale with the power ratio itself, not its square root, and carry no
    ' RMSPEAK factor.
    If POWERLEVEL > 0.0# Then
      SQCURR = SQCURR * POWERLEVEL / PORTPOWER
    End If

    ' write source currents and voltages to output file
    If RMSPEAK = 1.0 Then
      RSNAME = "peak"
    Else
      RSNAME = "rms"
    End If
    PrintLine(3, "VOLTAGES AND CURRENTS - " & RSNAME)
    PrintLine(3, TAB(8), "source voltage", TAB(34), "source current")
    PrintLine(3, "port", TAB(8), "magnitude", TAB(21), "phase (deg)", TAB(34), "magnitude", TAB(47), "phase (deg)")
    For i7 = 1 To NTOWERS
      RealImagtoMagPhase(VR(i7), VI(i7), dmag, dphase)
      ' SourceVoltReal holds the magnitude and SourceVoltImg the phase. Dividing by RMSPEAK
      ' cancels it out of CNORM, so the voltage printed and stored depends only on the power
      ' scaling, while the current magnitude keeps the RMSPEAK factor.
      SourceVoltReal(i7) = dmag * CNORM / RMSPEAK
      SourceVoltImg(i7) = dphase
      MagCin = MINDISPL.NSTR(SourceVoltReal(i7), 1)
      PhaseCin = MINDISPL.NSTR(SourceVoltImg(i7), 2)
      RealImagtoMagPhase(CR(i7), CI(i7), dmag, dphase)
      ' In this loop MoVolt and MoCurr carry the current's magnitude and phase.
      MoVolt = MINDISPL.NSTR(dmag * CNORM, 1)
      MoCurr = MINDISPL.NSTR(dphase, 2)
      PrintLine(3, FPORT(i7), TAB(8), MagCin, TAB(21), PhaseCin, TAB(34), MoVolt, TAB(47), MoCurr)
    Next i7

    ' write power to output file
    RSNAME = MINDISPL.NSTR(SQCURR, 1)
    PrintLine(3, "Sum of square of source currents = " & RSNAME)
    If POWERLEVEL > 0.0# Then
      RSNAME = MINDISPL.NSTR(POWERLEVEL, 1)
    Else
      RSNAME = MINDISPL.NSTR(PORTPOWER, 1)
    End If
    PrintLine(3, "Total power = " & RSNAME & " watts")
    PrintLine(3, "")

    'write tower admittance matrix to output file
    PrintLine(3, "TOWER ADMITTANCE MATRIX")
    PrintLine(3, "admittance", TAB(14), "real (mhos)", TAB(31), "imaginary (mhos)")
    For i6 = 1 To NTOWERS
      For i7 = 1 To NTOWERS
        MagCin = "Y(" & Trim(Str(i6)) & ", " & Trim(Str(i7)) & ")"
        MoVolt = MINDISPL.NSTR(YR(i6, i7), 1)
        MoCurr = MINDISPL.NSTR(YI(i6, i7), 1)
        PrintLine(3, MagCin, TAB(14), MoVolt, TAB(31), MoCurr)
      Next i7
    Next i6
    PrintLine(3, "")

    ' Both files are closed before the editor starts, so the report is complete on disk.
    FileClose(11)
    FileClose(3)

    ' display dynamically the file results
    If FILEEXISTS(FILENAME & ".AST") Then
      ' From here on errors no longer reach Path. If the editor cannot be started,
      ' ApplicationChange(1) runs instead.
      On Error Resume Next
      IdProg = Shell(WWordPad & " " & ChrW(34) & FILENAME & ".AST" & ChrW(34), AppWinStyle.MaximizedFocus)
      If Err.Number > 0 Then
        Err.Clear()
        ApplicationChange(1)
      Else
        System.Threading.Thread.Sleep(1000)
      End If

    Else
      Msg = FILENAME & ".AST text file cannot be found!"
      MessageBox.Show(Msg, ANAME, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End If

    'set voltage source parameters
    NSOURCE = NTOWERS
    DIRTY = 1
    For i7 = 1 To NTOWERS
      VPORT(i7) = FPORT(i7)
      VSECTOR(i7) = 1
      MAG(i7) = SourceVoltReal(i7)
      PHASE(i7) = SourceVoltImg(i7)
      stype(i7) = 0
    Next i7
    ' An open source form is closed so that it does not keep showing the old sources; otherwise
    ' VOLT3D is only flagged.
    If VOLT3D = 1 Then
      VSOURCE.Close()
    Else
      VOLT3D = 1
    End If
    Exit Sub


Path:

    ' NTOWERS is zero when no tower data was loaded, which MINILOAD also sets when all field
    ' magnitudes are zero.
    If NTOWERS = 0 Then
      Msg = "Array synthesis was not defined."
    Else
      Msg = "Array synthesis was not able to calulate!"
    End If
    MessageBox.Show(Msg, "ARRAY SYNTHESIS", MessageBoxButtons.OK, MessageBoxIcon.Error)

    ' clean up and close files
    FileClose(11)
    FileClose(3)
  End Sub

  Public Sub OpenFileDialog()
    Dim IPOS As Short, NameLen As Short

    ' Creates an open file dialog box and returns the property values
    Dim FileOpen As New System.Windows.Forms.OpenFileDialog
    Dim DefaultExt As String
    Dim Title As String
    Dim CheckFileExists As Boolean?
    Dim InitDir As String
    Dim FName As String
    Dim NAME As String

    ' Initializes the DefaultExt property.
    DefaultExt = ".DGE"
    FileOpen.DefaultExt = DefaultExt

    'Initializes the Filter property
    FileOpen.Filter = "Problem files|*.DGE"

    ' Initializes the Title property
    Title = "LOAD PROBLEM FILE"
    FileOpen.Title = Title

    ' Initializes the Initial directory
    If FILENAME = "" Then
      InitDir = DIRNAME
      FileOpen.InitialDirectory = InitDir
    Else
      IPOS = InStrRev(FILENAME, "\")
      ' Keeps the path up to and including the last backslash. For example, C:\work\dipole gives
      ' C:\work\.
      NAME = LSet(FILENAME, IPOS)
      FileOpen.InitialDirectory = NAME
    End If

    ' Shows the file dialog and grabs if OKED and the path selected.
    CheckFileExists = FileOpen.ShowDialog()
    FName = FileOpen.FileName

    ' Tests for the result of OKing the dialog.
    IFileOpen = 1
    If CheckFileExists And Len(FName) > 0 Then
      FILENAME = FName
      ' FILENAME is held without its extension. FDESIG is appended if missing, then four
      ' characters are cut off, which assumes FDESIG is four characters long.
      If Right(FILENAME, 4) <> FDESIG Then FILENAME = FILENAME & FDESIG
      FILENAME = Left(FILENAME, Len(FILENAME) - 4)
      INITIALIZE()
      MINILOAD()

      ' search to see if problem file was loaded from another directory
      NameLen = Len(DIRNAME)
      NAME = Left(FILENAME, NameLen)
      ' Marks the problem dirty when the chosen file lies under DIRNAME while the user directory
      ' is elsewhere.
      If NAME = DIRNAME And UserDir <> DIRNAME Then DIRTY = 1
    Else
      IFileOpen = 0
      Msg = "No file was identified!"
      MessageBox.Show(Msg, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End If
  End Sub

  Public Sub SaveFileDialog()
    Dim FileSave As New System.Windows.Forms.SaveFileDialog
    Dim DefaultExt As String
    Dim Title As String
    Dim CheckFileExists As Boolean?
    Dim InitDir As String
    Dim OverwritePrompt As Boolean
    Dim FName As String

    ' Initializes the DefaultExt property.
    DefaultExt = ".DGE"
    FileSave.DefaultExt = DefaultExt

    'Initializes the Filter property
    FileSave.Filter = "Problem files |*.DGE"

    ' Initializes the Title property
    Title = "SAVE PROBLEM FILE"
    FileSave.Title = Title

    ' Initializes the Initial directory
    InitDir = DIRNAME
    FileSave.InitialDirectory = InitDir

    ' Initializes the question to overwrite an existing file.
    OverwritePrompt = True
    FileSave.OverwritePrompt = OverwritePrompt

    ' Shows the file dialog and grabs if OKed and the file path selected.
    CheckFileExists = FileSave.ShowDialog()
    FName = FileSave.FileName

    ' Tests for the result of OKing the dialog.
    If CheckFileExists And Len(FName) > 0 Then
      FILENAME = FName

      ' append .DGE extension to FILENAME if necessary
      If Right(FILENAME, 4) <> FDESIG Then FILENAME = FILENAME & FDESIG
      FILENAME = Left(FILENAME, Len(FILENAME) - 4)
      MINISAVE()
      ' ErrorFlag reports only the dialog outcome; a save refused by MINISAVE's own checks still
      ' leaves it at 0.
      ErrorFlag = 0
    Else
      Msg = "File was not saved!"
      MessageBox.Show(Msg, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
      ErrorFlag = 1
    End If
  End Sub

  Public Sub MultiFileSelectDialog()
    Dim MINIMULTIFILE As String
    Dim CheckFileExists As Boolean?
    Dim MyFile As New System.Windows.Forms.OpenFileDialog
    Dim FName As String

    MyFile.DefaultExt = ".DGE"
    MyFile.Filter = "Problem files |*.DGE"
    MyFile.Title = "DELETE All FILES OF SELECTED GEOMETRIES"
    MyFile.InitialDirectory = DIRNAME
    MyFile.Multiselect = True

    CheckFileExists = MyFile.ShowDialog()
    FName = MyFile.FileName
    IFileOpen = 1
    If CheckFileExists And Len(FName) > 0 Then
      For Each MINIMULTIFILE In MyFile.FileNames
        If FILEEXISTS(MINIMULTIFILE) Then
          ' The extension is replaced by a wildcard, so every file sharing the base name is
          ' deleted, the .DGE included. For example, dipole.DGE becomes dipole.*.
          MINIMULTIFILE = Left(MINIMULTIFILE, Len(MINIMULTIFILE) - 4) & ".*"
          Kill(MINIMULTIFILE)
        End If
      Next
    Else
      IFileOpen = 0
      Msg = "Problem files were not identified!"
      MessageBox.Show(Msg, MyFile.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If
  End Sub

  Public Sub BatchRunDialog()
    Dim CheckFileExists As Boolean?, MINIMULTIFILE As String, RunString As String
    Dim OPTData As New System.Windows.Forms.OpenFileDialog
    Dim FName As String

    OPTData.DefaultExt = ".DGE"
    OPTData.Filter = "Problem files |*.DGE"
    OPTData.Title = "FILES FOR BATCH RUN"
    OPTData.InitialDirectory = DIRNAME
    OPTData.Multiselect = True

    CheckFileExists = OPTData.ShowDialog()
    FName = OPTData.FileName
    IFileOpen = 1
    If CheckFileExists And Len(FName) > 0 Then
      For Each MINIMULTIFILE In OPTData.FileNames
        ' The batch file is rewritten for each selected problem and run with Wait set to True, so
        ' one problem finishes before the next is prepared.
        FileOpen(2, UserDir & "MINIRUN.BAT", OpenMode.Output)
        If FILEEXISTS(MINIMULTIFILE) Then
          MINIMULTIFILE = Left(MINIMULTIFILE, Len(MINIMULTIFILE) - 4)
          ' DeleteFiles clears the results of FILENAME, so it names this problem for the call.
          FName = FILENAME : FILENAME = MINIMULTIFILE
          DeleteFiles()
          FILENAME = FName
          ' Paths are quoted so that names with spaces survive; the argument is the base name
          ' without extension.
          RunString = ChrW(34) & DIRNAME & PgmCurrent & ChrW(34) & " " & ChrW(34) & MINIMULTIFILE & ChrW(34)
          PrintLine(2, "CLS")
          PrintLine(2, RunString)
          ' The near-field and pattern programs run only when the problem has a .DNE or .DP file.
          If FILEEXISTS(MINIMULTIFILE & ".DNE") Then
            RunString = ChrW(34) & DIRNAME & PgmNearfld & ChrW(34) & " " & ChrW(34) & MINIMULTIFILE & ChrW(34)
            PrintLine(2, "CLS")
            PrintLine(2, RunString)
          End If
          If FILEEXISTS(MINIMULTIFILE & ".DP") Then
            RunString = ChrW(34) & DIRNAME & PgmPattern & ChrW(34) & " " & ChrW(34) & MINIMULTIFILE & ChrW(34)
            PrintLine(2, "CLS")
            PrintLine(2, RunString)
          End If
        End If

        FileClose(2)
        If FILEEXISTS("MINIRUN.OUT") Then Kill("MINIRUN.OUT")
        RunString = ChrW(34) & UserDir & "MINIRUN.BAT" & ChrW(34)
        IdProg = Shell(RunString, AppWinStyle.MaximizedFocus, True)
      Next
    Else
      IFileOpen = 0
      Msg = "Files for batch run were not identified!"
      MessageBox.Show(Msg, OPTData.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If
  End Sub

  Public Sub OpenImpedanceFileDialog()
    Dim FileOpen As New System.Windows.Forms.OpenFileDialog
    Dim DefaultExt As String
    Dim Filter As String
    Dim Title As String
    Dim CheckFileExists As Boolean?
    Dim InitDir As String
    Dim FName As String

    ' Initializes the DefaultExt property.
    DefaultExt = ".ZZ"
    FileOpen.DefaultExt = DefaultExt

    'Initializes the Filter property
    Filter = "Impedance file (*.ZZ)|*.zz|All files (*.*)|*.*"
    FileOpen.Filter = Filter

    ' Initializes the Title property
    Title = "OPEN IMPEDANCE FILE"
    FileOpen.Title = Title

    ' Initializes the Initial directory
    InitDir = DIRNAME
    FileOpen.InitialDirectory = InitDir

    ' Shows the file dialog and grabs if OKED and the path selected.
    CheckFileExists = FileOpen.ShowDialog()
    FName = FileOpen.FileName

    ' Tests for the result of OKing the dialog.
    IFileOpen = 1
    If CheckFileExists And Len(FName) > 0 Then
      ' Zname keeps the full path with its extension, unlike FILENAME.
      Zname = FName
    Else
      IFileOpen = 0
      Msg = "Impedance file was not identified!"
      MessageBox.Show(Msg, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If
  End Sub

  ''' <summary>
  ''' Fills IConnect1 and IConnect2 for ends 1 and 2 of wire I. A value of 0 is a free end, -I means
  ''' the end lies on the ground plane, and +K or -K names wire K. The sign is positive when unlike
  ''' ends meet (end 1 to end 2) and negative when like ends meet.
  ''' </summary>
  Public Sub CONNECTION(I As Short, ByRef IConnect1 As Short, ByRef IConnect2 As Short)
    ' determines the wires, I1 and I2, that wire I connects with

    Dim K As Short

    IConnect1 = 0
    IConnect2 = 0
    J1(I) = 0
    ' With ground present, an end at height zero is first marked as a ground contact. J1(I) is -1
    ' for end 1 and 1 for end 2, and it ends as 1 when both ends touch.
    If EnvType > 0 Then

      ' search for connection to real-image ground at this end of wire
      If DN(3, ND(1, I)) = 0.0# Then
        IConnect1 = -I
        J1(I) = -1
      End If
      If DN(3, ND(2, I)) = 0.0# Then
        IConnect2 = -I
        J1(I) = 1
      End If
    End If

    ' search for connection to real wires at this end of wire
    If I = 1 Then Exit Sub
    For K = 1 To (I - 1)
      ' A ground mark (-I) can still be replaced by a wire joint. The first matching wire wins,
      ' and the search stops once both ends are set.
      If IConnect1 = 0 OrElse IConnect1 = -I Then
        If ND(1, I) = ND(1, K) Then
          IConnect1 = -K
          If (IConnect1 <> 0 And IConnect2 <> 0) Then Exit Sub
        End If
      End If
      If IConnect2 = 0 OrElse IConnect2 = -I Then
        If ND(2, I) = ND(1, K) Then
          IConnect2 = K
          If (IConnect1 <> 0 And IConnect2 <> 0) Then Exit Sub
        End If
      End If
      If IConnect1 = 0 OrElse IConnect1 = -I Then
        If ND(1, I) = ND(2, K) Then
          IConnect1 = K
          If (IConnect1 <> 0 And IConnect2 <> 0) Then Exit Sub
        End If
      End If
      If IConnect2 = 0 OrElse IConnect2 = -I Then
        If ND(2, I) = ND(2, K) Then
          IConnect2 = -K
          If (IConnect1 <> 0 And IConnect2 <> 0) Then Exit Sub
        End If
      End If
    Next K
  End Sub

  ''' <summary>
  ''' Crout LU factorisation in place with scaled partial pivoting. On return, the strict lower part
  ''' of CMR + j CMI holds the multipliers of a unit lower factor and the rest holds the upper
  ''' factor. P(K) is the row swapped into position K. Only rows and columns 1 to NTOWERS are used.
  ''' </summary>
  Public Sub FACTOR()
    ' factor the row-pivoted complex matrix CMR + j CMI

    Static ROWMAX(15) As Single
    Dim I, K, KMAX, L, M, J As Short
    Dim SRMAX, RATIO, Im, Rn, RATI, RATIOR, RATIOSQ As Single

    ' The pivots are reset so that no entry is left over from an earlier call with more towers.
    System.Array.Clear(P, 0, P.Length)

    'scale each row by its largest element
    For L = 1 To NTOWERS
      SRMAX = 0.0#
      For K = 1 To NTOWERS
        RATIO = CMR(L, K) * CMR(L, K) + CMI(L, K) * CMI(L, K)
        If RATIO > SRMAX Then SRMAX = RATIO
      Next K
      ROWMAX(L) = 1.0# / SRMAX
    Next L
    For K = 1 To NTOWERS
      I = K - 1

      ' calculate upper part of matrix column
      If K > 1 Then
        For L = 1 To I
          RATIOR = CMR(L, K)
          RATI = CMI(L, K)
          If L > 1 Then
            M = L - 1
            For J = 1 To M
              RATIOR = RATIOR - (CMR(L, J) * CMR(J, K) - CMI(L, J) * CMI(J, K))
              RATI = RATI - (CMR(L, J) * CMI(J, K) + CMI(L, J) * CMR(J, K))
            Next J
            CMR(L, K) = RATIOR
            CMI(L, K) = RATI
          End If
        Next L
      End If

      ' find pivots
      SRMAX = 0.0#
      For L = K To NTOWERS
        RATIOR = CMR(L, K)
        RATI = CMI(L, K)
        If K > 1 Then
          I = K - 1
          For J = 1 To I
            RATIOR = RATIOR - (CMR(L, J) * CMR(J, K) - CMI(L, J) * CMI(J, K))
            RATI = RATI - (CMR(L, J) * CMI(J, K) + CMI(L, J) * CMR(J, K))
          Next J
          CMR(L, K) = RATIOR
          CMI(L, K) = RATI
        End If
        RATIOSQ = RATIOR * RATIOR + RATI * RATI
        RATIO = ROWMAX(L) * RATIOSQ
        ' Using >= makes ties pick the later row. At the last step only row NTOWERS remains, so
        ' P(NTOWERS) always equals NTOWERS.
        If RATIO >= SRMAX Then
          KMAX = L
          SRMAX = RATIO
        End If
      Next L

      ' switch rows for pivot
      If K <> KMAX Then
        ' The whole row is swapped, including the multipliers already stored left of column K, so
        ' the stored factors match the permuted order applied to the right-hand side.
        For J = 1 To NTOWERS
          RATIO = CMR(K, J)
          CMR(K, J) = CMR(KMAX, J)
          CMR(KMAX, J) = RATIO
          RATIO = CMI(K, J)
          CMI(K, J) = CMI(KMAX, J)
          CMI(KMAX, J) = RATIO
        Next J
      End If
      ' The row that was at K now sits at KMAX, so its scale moves with it; ROWMAX(K) is not read
      ' again.
      ROWMAX(KMAX) = ROWMAX(K)
      P(K) = KMAX

      ' scale the kth column of the matrix below the diagonal
      If K < NTOWERS Then
        ' Multiplies by the reciprocal of the pivot, 1/(a + jb) = (a - jb)/(a^2 + b^2). For
        ' example, a pivot of 3 + 4j gives 0.12 - 0.16j.
        RATIOSQ = CMR(K, K) * CMR(K, K) + CMI(K, K) * CMI(K, K)
        RATIOR = CMR(K, K) / RATIOSQ
        RATI = -CMI(K, K) / RATIOSQ
        For L = (K + 1) To NTOWERS
          Rn = CMR(L, K) * RATIOR - CMI(L, K) * RATI
          Im = CMR(L, K) * RATI + CMI(L, K) * RATIOR
          CMR(L, K) = Rn
          CMI(L, K) = Im
        Next L
      End If
    Next K
  End Sub


  ''' <summary>
  ''' Returns a Short: -1 (True) when the file opens for input, otherwise 0. As a side effect, a
  ''' file whose only attribute is ReadOnly is made writable. Err is cleared before returning, so a
  ''' caller's Err.Number reads zero afterwards.
  ''' </summary>
  Public Function FILEEXISTS(Path As String) As Short

    'determines if files exists or not

    On Error Resume Next

    ' set the return to "False" initially
    FILEEXISTS = False

    ' get an open file F-handler
    Dim F As Short
    F = FreeFile()

    ' see if the file is read only - if so, make it read/write
    If GetAttr(Path) = FileAttribute.ReadOnly Then SetAttr(Path, FileAttribute.Normal)

    ' open the file for input
    FileOpen(F, Path, OpenMode.Input)

    ' after opening, Error 0 means success therefore,
    ' if there is no error then the file exists
    If Err.Number = 0 Then
      FILEEXISTS = True
    End If

    ' close the file if it got opened.
    FileClose(F)

    'clear error code
    Err.Clear()
  End Function

  ''' <summary>
  ''' Writes the hand-off file UserDir &amp; MININEW: FILENAME, five GEOWARN/GEOERROR pairs,
  ''' GEOERROR(6) and the editor name. MINILOAD and MINISAVE write the same layout and must stay in
  ''' step with it.
  ''' </summary>
  Sub ApplicationChange(ByVal AppType As Short)
    'ready for a change of applications
    'either edit or plot output or 2D-patterns

    Dim I1 As Short
    Dim EditDir As String

    On Error Resume Next

    ' make sure that MINIEDIT.TXT does not exist for a fresh start
    TEMPNAME = UserDir & MININEW
    If FILEEXISTS(TEMPNAME) Then Kill(TEMPNAME)

    ' create name of file for Word new file
    FileClose(11)
    ' Channel 11 is closed first because FileOpen fails on a channel that is already open.
    FileOpen(11, TEMPNAME, OpenMode.Output)
    PrintLine(11, FILENAME)
    For I1 = 1 To 5
      WriteLine(11, GEOWARN(I1), GEOERROR(I1))
    Next I1
    WriteLine(11, GEOERROR(6))

    ' name of editor
    PrintLine(11, WWordPad)

    ' done with file
    FileClose(11)

    ' clear the directory name
    DIRNAME = EditDir

  End Sub

  ''' <summary>
  ''' Resets every problem global to its default. MINILOAD calls this before reading, so fields a
  ''' file does not carry keep these values.
  ''' </summary>
  Sub INITIALIZE()
    'default values

    Dim I1 As Short

    ' Initializes global variables.
    INGF = 0          'defaults to NEC GF data
    MFLAG = 0         'start with solve done flag off
    LOADTD = 0        'start without any Tapped delay lines
    VOLT3D = 0        'start without any voltage sources
    IFlag = 0         'start with no regularization of excitation voltage
    MatrixFlag = 0    'start MININEC with half segment current product function
    FORMFLAG = 1      'start with linear geometry parameters
    ChNode = 0        'start with no forced node description
    PROBLEMDESC = ""  'initialize problem description
    DimType = 0       'start out with geometry in meters as default
    EnvType = 0       'start in free space condition
    CoorType = 0      'starts in rectangular coordinates
    NSECTOR = 1       'start with a round wire
    RSECWIRE = 1      'start with first wire as main wire
    NRSEG = 0         'manual segmentation parameter does not apply
    NN = 0            'start with no geometry points
    NW = 0            'start with no wires
    NP = 0            'start with no current ports
    VSWRNorm = 50.0#  'start bandwidth VSWR with 50-Ohm reference
    NORMVSWR = 50.0#  'width of bandwidth in reference to input port Z0
    NSOURCE = 0       'no voltage sources
    SOURCEFLAG = 0    'no excitation OFF and entered yet
    BandwidthVSWR = 3.0#     'name for output bandwidth VSWR
    BandwidthS11 = -10.0#    'name for output bandwidth S11
    VPORT(1) = 1      'first voltage source
    VSECTOR(1) = 1    'first voltage source sector
    MAG(1) = 1.0#     'voltage source magnitude
    PHASE(1) = 0.0#   'voltage source phase
    stype(1) = 0      'voltage source type is hard excitation

    PZENITH = 0.0#    'zenith angle of the incoming plane wave
    PZINCR = 0.0#     'zenith angle increment
    PZNUM = 1   'number of zenith angles for 3-D radiation pattern
    PAZIMUTH = 0.0#   'azimuthal angle of the incoming plane wave
    PAINCR = 0.0#     'azimuthal angle increment for 3-D radiation pattern
    PANUM = 1   'number of azimuthal angles for 3-D radiation pattern
    PWMAG = 1.0#      'field magnitude of the incoming plane wave (one volt per meter) default
    PETA = 0.0#       'field phase of the incoming plane wave (zero degree) default
    PLMAG = 0.0#      'no incoming plane wave sources at this time

    NLOADS = 0        'no passive loads defined
    ICIR = 0          'start with no circuit definitions
    For I1 = 1 To CirTotal
      NCOM(I1) = 0
      NLO(I1) = 0
    Next I1
    CirTotal = 0
    Resistivity = 0.0# 'ground material has infinite conductivity as default
    Inductance = 0.0# 'start with no wire inductance between segments
    WLoad = 0         'no wire losses
    NNetwork = 0      'no two-port networks
    NTxLines = 0      '...or Transmission Line Bridles
    NTRAN = 0         'no transformations in start
    NIFREQ = 1        'start with one input frequency
    FreqType = 1      'start in MHz
    LFREQ(1) = 299.8  'initialize lowest frequency
    SFREQ(1) = 0.0#   'initialize frequency step size
    NSFREQ(1) = 1        'initialize the number of frequency steps
    TFREQ(1) = 0         'initialize frequency sequence type
    MaxFreqSeg = 0    'start with no pre-set max wire segment length
    NDIMTYPE = 0      'start with default dimension type of meters for geometry entry
    NEARINCR = 0      'start with no near-E increment
    NEARTYPE = 0      'start with no case of near field option
    Nspheric = 0      'start with no near field spherical points
    VDL = 0.0#        'start with no volt/div entry
    For I1 = 1 To 3
      NINIT(I1) = 0.0#
      NINCR(I1) = 0.0#
      NNEAR(I1) = 1
    Next I1
    VSCALE = 1.0#     'start with auto-scale of antenna patterns
    PATTYPE = 0       'start with default pattern step type by frequency
    PATTERNRADIAL = 0.0#     'radial coordinate of the incoming plane wave
    For I1 = 1 To 2
      PINIT(I1) = 0.0#
      PINCR(I1) = 0.0#
      NPAT(I1) = 1
    Next I1
    NTOWERS = 0       'start with no array synthesis
    BoundaryType = 1  'start with first quandrant
    NR = 0            'start with no conductivity OR permittiviby of the ground
    RR = 1.0E-03      'start with maximum error for conductivity defined at 1.0E-03
    NM = 0            'start with no lossy regions assigned
    CPORT1 = 0
    CPORT2 = 0
    REALLOAD = 0.0#
    IMAGLOAD = 0.0#
    ZO1 = 50.0#       'start with the first port Z0
    ZO2 = 50.0#       'start with the second port Z0
    TxZo = 50.0#      'start with the Zo of the bridle line
    TxLineLength = 0  'lenght of the transmission line bridle

    ' geometry units
    FU(0) = "meters"
    ' FU and DimChange share the DimType indices 0 to 4 and must stay aligned.
    FU(1) = "centimeters"
    FU(2) = "feet"
    FU(3) = "inches"
    FU(4) = "degrees"

    ' ground conditions
    GroundType(0) = "free space"
    GroundType(1) = "perfect ground"

    ' define units relationship to meters
    DimChange(0) = 1.0#
    DimChange(1) = 0.01
    DimChange(2) = 0.3048006096
    DimChange(3) = 0.0254000508
    ' This default equals the formula used in MINILOAD and MINISAVE at 299.8 MHz: 299.8 / 299.8 /
    ' 360 = 1/360.
    DimChange(4) = 0.002777777777777778

    'define frequency symulation
    FREQCHANGE(0) = 0.001
    ' FREQCHANGE converts the unit selected by FreqType to MHz and INVFREQCHANGE converts back.
    ' For example, 1200 KHz times 0.001 gives 1.2 MHz, the value stored in the problem file.
    FREQCHANGE(1) = 1.0
    FREQCHANGE(2) = 1000.0
    INVFREQCHANGE(0) = 1000.0
    INVFREQCHANGE(1) = 1.0
    INVFREQCHANGE(2) = 0.001
    FREQUNIT(0) = " KHz"
    FREQUNIT(1) = " MHz"
    FREQUNIT(2) = " GHz"

    'not dirty
    DIRTY = 0

    ' no effective scale for a given frequency
    EFFSCALE = 0

    ' dBd default plot display
    DISTYPE = 1

    ' no input power yet declared
    POWERLEVEL = 0.0

    ' peak is the default incident input field
    RMSPEAK = 1.0

    'compute PI
    PI = 4.0# * Math.Atan(1.0#)

    ' define degree/radians
    CDR = PI / 180.0!

    ' default result type as a new MININEC run
    DISPLAYTYPE = 0

    ' initialize power and impedances
    PowerInput(1) = 0.0#

    ' define palette color #1
    ColorPalette = 1

    ' pre-defined colors for maximum 10 color groups
    PIColor(0) = Color.Red
    PIColor(1) = Color.Orange
    PIColor(2) = Color.Goldenrod
    PIColor(3) = Color.LightGreen
    PIColor(4) = Color.DarkGreen
    PIColor(5) = Color.DodgerBlue
    PIColor(6) = Color.Blue
    PIColor(7) = Color.Violet
    PIColor(8) = Color.MediumPurple
    PIColor(9) = Color.Maroon

  End Sub

  ''' <summary>
  ''' Reads FILENAME &amp; FDESIG sequentially. The order and widths (Int16 for counts and flags,
  ''' Single for values) must match MINISAVE field for field, because any mismatch shifts every
  ''' later field.
  ''' </summary>
  Sub MINILOAD()

    ' load cascaded files for a given geometry file, FILENAME could be
    ' FILENAME, FILENAME.DNE, FILENAME.DP

    Dim NCODE As Short

    On Error GoTo Path

    Cursor.Current = Cursors.WaitCursor

    ' if there is no file name then initialize and return
    If Len(FILENAME) = 0 Then
      My.Forms.PARENT_Renamed.Text = MINITITLE & " [NO FILE LOADED]"
      INITIALIZE()
      DIRTY = 1
      Exit Sub
    End If

    ' read geometry data file
    MERR = "LOADING PROBLEM DESCRIPTION"
    My.Forms.PARENT_Renamed.Text = MINITITLE & " - Loading file"

    ' initialize parameters to the defaults
    INITIALIZE()

    Dim JR, I1, I11, L1, IP, ICR, loadcode, ntemp As Short
    Dim SortTemp, dummy As Single
    Dim NTemp3 As Integer
    Dim DimFactor As Double
    Dim DataName As String
    Dim AuxName, lineread As String
    Dim Done As Boolean

    ' check if the FILENAME was an MININEC file
    DataName = FILENAME & FDESIG
    Using KK As New System.IO.BinaryReader(System.IO.File.Open(DataName, System.IO.FileMode.Open))

      ' read the problem for the stream data
      NW = KK.ReadInt16()
      NP = KK.ReadInt16()
      I11 = KK.ReadInt16()
      ' Environment coding: 1 stands for free space and anything else for -EnvType. For example, a
      ' stored -1 gives EnvType 1.
      If I11 = 1 Then
        EnvType = 0
      Else
        EnvType = -I11
      End If
      NSECTOR = KK.ReadInt16()
      RSECWIRE = KK.ReadInt16()
      ' Negative values here are flags. INGF takes the magnitude of a negative NRSEG, and the
      ' signs of NSECTOR and RSECWIRE are dropped.
      NRSEG = KK.ReadInt16()

      ' resolve these following flags
      If NRSEG < 0 Then INGF = -NRSEG
      If NSECTOR < 0 Then NSECTOR = -NSECTOR
      If RSECWIRE < 0 Then RSECWIRE = -RSECWIRE

      ' read the data structures
      For I1 = 1 To (NP + 2 * NW)
        X(I1) = KK.ReadSingle()
        Y(I1) = KK.ReadSingle()
        Z(I1) = KK.ReadSingle()
      Next I1
      For I1 = 1 To NW
        A(I1) = KK.ReadSingle()
        CA(I1) = KK.ReadSingle()
        CB(I1) = KK.ReadSingle()
        CG(I1) = KK.ReadSingle()
        S(I1) = KK.ReadSingle()
      Next I1
      For I1 = 1 To NP
        C(I1, 1) = KK.ReadInt16()
        C(I1, 2) = KK.ReadInt16()
        W(I1) = KK.ReadInt16()
      Next I1

      'read ground data
      BoundaryType = KK.ReadInt16()
      NM = KK.ReadInt16()
      NR = KK.ReadInt16()
      RR = KK.ReadSingle()
      If NM > 0 Then
        For I1 = 1 To NM
          T(I1) = KK.ReadSingle()
          V(I1) = KK.ReadSingle()
          U(I1) = KK.ReadSingle()
          If U(I1) > 1.0E+30 Then U(I1) = 1.0E+30
          H(I1) = KK.ReadSingle()
        Next I1
      End If

      'read frequency data
      NIFREQ = KK.ReadInt16()
      For I1 = 1 To NIFREQ
        LFREQ(I1) = KK.ReadSingle()
        SFREQ(I1) = KK.ReadSingle()
        NSFREQ(I1) = KK.ReadInt16()
        TFREQ(I1) = KK.ReadInt16()
      Next I1
      ' At this point LFREQ(1) still holds the file's MHz value and FreqType holds its default of
      ' 1, so this gives meters per degree of wavelength. For example, at 1 MHz it is 299.8 / 360,
      ' about 0.8328 m.
      DimChange(4) = 299.8 / (LFREQ(1) * FREQCHANGE(FreqType)) / 360.0

      'calculate the total number of frequencies
      NFREQ = 0
      For I1 = 1 To NIFREQ
        NFREQ = NFREQ + NSFREQ(I1)
      Next I1

      NTRAN = KK.ReadInt16()
      If NTRAN > 0 Then
        NTRAN = 0
        Msg = "The Transmission Line Bridle option has been removed from this version of MININEC Gold!" & vbCrLf
        Msg = Msg + "This file has a Transmission Line Bridle and has been terminated!" & vbCrLf
        Msg = Msg + "Some of the file may have been loaded. Check the Problem Description." & vbCrLf
        Msg = Msg + "The user may have to use a previous version of MIJNINEC to remove the Transmission Line Bridle."
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' Leaving here closes the reader but skips segmentation and the rest of the load, so the
        ' globals hold only what was read so far.
        Exit Sub
      End If

      'check for the need for exciting sources
      NSOURCE = KK.ReadInt16()
      ' A zero source count means a plane-wave record follows instead of sources. Its increments
      ' and counts are present only when PLMAG is nonzero. The GoTo skips the source and tower
      ' data.
      If NSOURCE = 0 Then

        ' read plane wave data
        PZENITH = KK.ReadSingle()
        PAZIMUTH = KK.ReadSingle()
        PETA = KK.ReadSingle()
        PLMAG = KK.ReadSingle()
        If PLMAG <> 0.0# Then
          PZINCR = KK.ReadSingle()
          PZNUM = KK.ReadInt16()
          PAINCR = KK.ReadSingle()
          PANUM = KK.ReadInt16()
          PWMAG = KK.ReadSingle()
        Else

          'default values
          PZINCR = 0.0#
          PZNUM = 1
          PAINCR = 0.0#
          PANUM = 1
          PWMAG = 1.0#
        End If
        GoTo LoadPort
      End If

      ' A negative count flags tower synthesis data after the sources.
      If NSOURCE < 0 Then
        NSOURCE = -NSOURCE

        'indicates there are towers in the geometry
        ntemp = 1
      Else
        ntemp = 0
      End If

      ' read the current or voltage source data
      For I1 = 1 To NSOURCE
        VPORT(I1) = KK.ReadInt16()
        VSECTOR(I1) = KK.ReadInt16()
        MAG(I1) = KK.ReadSingle()
        PHASE(I1) = KK.ReadSingle()
        stype(I1) = KK.ReadInt16()
        If stype(I1) = 1 Then SOURCEFLAG = 1
      Next I1

      ' read array synthesis data, if required
      If ntemp > 0 Then
        NTOWERS = KK.ReadInt16()

        ' check for legal array synthesis values
        For I1 = 1 To NTOWERS
          MAG(I1) = 1.0#
          PHASE(I1) = 0.0#
          stype(I1) = 0
          SOURCEFLAG = 0
        Next I1
        For I1 = 1 To NTOWERS
          FPORT(I1) = KK.ReadInt16()
          FLDMAG(I1) = KK.ReadSingle()
          FLDPHAS(I1) = KK.ReadSingle()
        Next I1
        dummy = 0.0#
        For I1 = 1 To NTOWERS
          dummy = dummy + FLDMAG(I1)
        Next I1
        ' Field magnitudes that sum to zero disable synthesis.
        If dummy = 0.0# Then
          NTOWERS = 0
        End If
      End If

LoadPort: 'read ports for current or voltage
      CPORT1 = KK.ReadInt16()
      CPORT2 = KK.ReadInt16()

      ' read loads
      NLOADS = KK.ReadInt16()
      ' A load count of -1 marks the extended record: the real count follows, then the networks
      ' and transmission-line bridles.
      If NLOADS = -1 Then
        NLOADS = KK.ReadInt16()
        If NLOADS > 0 Then
          ReDim LPORT(NLOADS), RLOAD(NLOADS), XLOAD(NLOADS), DLOAD(NLOADS), CLOAD(NLOADS), LCIRCUIT(NLOADS)
          For I1 = 1 To NLOADS
            LPORT(I1) = KK.ReadInt16()
            RLOAD(I1) = KK.ReadSingle()
            XLOAD(I1) = KK.ReadSingle()
            DLOAD(I1) = KK.ReadSingle()
            CLOAD(I1) = KK.ReadSingle()
            ' A negative port marks a load with circuit data. Its circuit number, its order NLO
            ' and NLO + 1 coefficient pairs follow. The sign is removed, so LPORT is always
            ' positive in memory.
            If LPORT(I1) < 0 Then
              LCIRCUIT(I1) = KK.ReadInt16()
              ICR = LCIRCUIT(I1)
              NLO(ICR) = KK.ReadInt16()
              JR = NLO(ICR)
              For IP = 0 To JR
                LAN(ICR, IP) = KK.ReadSingle()
                LAD(ICR, IP) = KK.ReadSingle()
              Next IP
              LPORT(I1) = -LPORT(I1)
            End If
          Next I1
        End If
        NNetwork = KK.ReadInt16()
        If NNetwork > 0 Then
          For I1 = 1 To NNetwork
            NetPort1(I1) = KK.ReadInt16()
            NetPort2(I1) = KK.ReadInt16()
            Y11R(I1) = KK.ReadSingle()
            Y11I(I1) = KK.ReadSingle()
            Y12R(I1) = KK.ReadSingle()
            Y12I(I1) = KK.ReadSingle()
            Y22R(I1) = KK.ReadSingle()
            Y22I(I1) = KK.ReadSingle()
          Next I1
        End If
        NTxLines = KK.ReadInt16()
        If NTxLines > 0 Then
          For I1 = 1 To NTxLines
            TxPort1(I1) = KK.ReadInt16()
            TxPort2(I1) = KK.ReadInt16()
            TxLenZo(I1) = KK.ReadSingle()
            TxLength(I1) = KK.ReadSingle()
          Next I1
        End If
      Else
        If NLOADS > 0 Then
          ReDim LPORT(NLOADS), RLOAD(NLOADS), XLOAD(NLOADS), DLOAD(NLOADS), CLOAD(NLOADS), LCIRCUIT(NLOADS)
          For I1 = 1 To NLOADS
            LPORT(I1) = KK.ReadInt16()
            RLOAD(I1) = KK.ReadSingle()
            XLOAD(I1) = KK.ReadSingle()
            DLOAD(I1) = KK.ReadSingle()
            CLOAD(I1) = KK.ReadSingle()
            If LPORT(I1) < 0 Then
              LCIRCUIT(I1) = KK.ReadInt16()
              ICR = LCIRCUIT(I1)
              NLO(ICR) = KK.ReadInt16()
              JR = NLO(ICR)
              For IP = 0 To JR
                LAN(ICR, IP) = KK.ReadSingle()
                LAD(ICR, IP) = KK.ReadSingle()
              Next IP
              LPORT(I1) = -LPORT(I1)
            End If
          Next I1
        End If
      End If
      Resistivity = KK.ReadSingle()
      L1 = KK.ReadInt16()
      ' Loss code: -4 or -8 is followed by one inductance, and -3 or -6 by a record per wire.
      ' Codes below -4, and code 2, select MatrixFlag 2. MINISAVE writes -3 or -4, doubled when
      ' MatrixFlag is 2, and otherwise writes MatrixFlag itself.
      If L1 = -4 Or L1 = -8 Then
        Inductance = KK.ReadSingle()
      Else
        If L1 = -3 Or L1 = -6 Then
          WLoad = 1
          For I1 = 1 To NW
            WLoaded(I1) = KK.ReadInt16()
            WResist(I1) = KK.ReadSingle()
            WInductance(I1) = KK.ReadSingle()
          Next I1
        Else
          Inductance = 0.0#
        End If
      End If
      If L1 < -4 Then
        MatrixFlag = 2
      Else
        MatrixFlag = 0
      End If
      If L1 = 2 Then MatrixFlag = 2
      L1 = 0

      ' Up to two zero words are skipped before the point count.
      NN = KK.ReadInt16()
      If NN = 0 Then NN = KK.ReadInt16()
      If NN = 0 Then NN = KK.ReadInt16()
      DimType = KK.ReadInt16()
      CoorType = KK.ReadInt16()
      FreqType = KK.ReadInt16()
      For I1 = 1 To NN
        DN(1, I1) = KK.ReadSingle()
        DN(2, I1) = KK.ReadSingle()
        DN(3, I1) = KK.ReadSingle()
      Next I1
      For I1 = 1 To NW
        ND(1, I1) = KK.ReadInt16()
        ND(2, I1) = KK.ReadInt16()
        NS(I1) = KK.ReadInt16()
        CAP(0, I1) = KK.ReadInt16()
        CAP(1, I1) = KK.ReadInt16()
      Next I1
      ' Circuit definitions are stored only when loads exist; NCOM components are read for each
      ' listed circuit.
      If NLOADS > 0 Then
        CirTotal = KK.ReadInt16()
        If CirTotal > 0 Then
          For I1 = 1 To CirTotal
            ICR = KK.ReadInt16()
            NCOM(ICR) = KK.ReadInt16()
            If NCOM(ICR) > 0 Then
              For IP = 1 To NCOM(ICR)
                ResType(ICR, IP) = KK.ReadInt16()
                RVALUE(ICR, IP) = KK.ReadSingle()
                NNODE(ICR, IP) = KK.ReadInt16()
                PNODE(ICR, IP) = KK.ReadInt16()
              Next IP
            End If
            INODE(ICR) = 1
          Next I1
        End If
      End If
      NORMVSWR = KK.ReadSingle()
      If NORMVSWR < 0.0# Then NORMVSWR = -NORMVSWR
      ' A zero reference falls back to 50 ohms.
      If NORMVSWR < Math.Abs(1.0E-10) Then NORMVSWR = 50.0#

      ' close the file
      loadcode = 0
    End Using

    ' Here NUMNODES counts only the segments of wires before the main wire RSECWIRE; MINISAVE also
    ' adds the sector points of the later wires.
    NUMNODES = 0
    If RSECWIRE > 1 Then
      For I1 = 1 To RSECWIRE - 1
        NUMNODES = NUMNODES + NS(I1)
      Next I1
    End If

    ' convert to meters
    If DimType > 0 Then
      ' The file holds lengths in meters, and dividing by DimChange gives the entry unit. For
      ' example, 0.25 with DimType 1 (0.01) becomes 25 centimeters. DN(2) is divided only in
      ' rectangular coordinates, where it is a length rather than an angle. A and RR are divided
      ' only for DimType below 4.
      DimFactor = DimChange(DimType)
      For I1 = 1 To NP + 2 * NW
        X(I1) = X(I1) / DimFactor
        Y(I1) = Y(I1) / DimFactor
        Z(I1) = Z(I1) / DimFactor
      Next I1
      For I1 = 1 To NW
        If DimType < 4 Then A(I1) = A(I1) / DimFactor
        S(I1) = S(I1) / DimFactor
      Next I1
      For I1 = 1 To NN
        DN(1, I1) = DN(1, I1) / DimFactor
        DN(3, I1) = DN(3, I1) / DimFactor
        If CoorType = 0 Then DN(2, I1) = DN(2, I1) / DimFactor
      Next I1
      If DimType < 4 Then RR = RR / DimFactor
      If NM > 0 Then
        For I1 = 1 To NM
          U(I1) = U(I1) / DimFactor
          H(I1) = H(I1) / DimFactor
        Next I1
      End If
      If NTxLines > 0 Then
        For I1 = 1 To NTxLines
          TxLength(I1) = TxLength(I1) / DimFactor
        Next I1
      End If
    End If

    ' convert the frequencies
    If FreqType <> 1 Then
      For I1 = 1 To NIFREQ
        LFREQ(I1) = LFREQ(I1) * INVFREQCHANGE(FreqType)
        ' Only linear steps (TFREQ = 0) are frequencies; otherwise SFREQ is a ratio and stays
        ' unscaled.
        If TFREQ(I1) = 0 Then SFREQ(I1) = SFREQ(I1) * INVFREQCHANGE(FreqType)
      Next I1
    End If

    ' check for comment file
    AuxName = FILENAME & ".DCO"
    If FILEEXISTS(AuxName) Then

      ' close the file
      FileClose(11)

      ' open file
      FileOpen(11, AuxName, OpenMode.Input)
      PROBLEMDESC = ""


      I1 = 1 'flag for multiline

      Do
        ' read line by line
        lineread = LineInput(11)
        If I1 = 1 Then
          PROBLEMDESC = lineread
          I1 = I1 + 1
        Else
          ' Lines after the first are joined with vbCrLf, as the text box gives them.
          PROBLEMDESC = PROBLEMDESC & vbCrLf & lineread
        End If
      Loop Until EOF(11)

      ' close file
      FileClose(11)
    End If

    ' read incremental field output option file
    AuxName = FILENAME & ".DNE"
    If FILEEXISTS(AuxName) Then

      ' close the file
      FileClose(11)

      ' define a new file
      FileOpen(11, AuxName, OpenMode.Input)
      ' MINISAVE writes 0 into this first field.
      Input(11, NCODE)       'near possible K bytes code
      Input(11, NEARINCR)    'near-E field increment (set to zero for no output)
      Input(11, NEARTYPE)    'near-E field output type (0 for magnitude, 1 for phase in degrees, 2 for real and imaginary
      Input(11, NDIMTYPE)    'length unitstype of data by dimension type (0 for meters, 1 for centimeters, etc.)

      ' scale factor for the near-field dimension type
      DimFactor = DimChange(NDIMTYPE)

      ' initial near-field locations, increments and counts
      Input(11, NINIT(1))
      Input(11, NINCR(1))
      Input(11, NNEAR(1))
      ' Near-field lengths follow the same meters-to-entry-unit rule, using their own unit
      ' NDIMTYPE.
      NINIT(1) = NINIT(1) / DimFactor
      NINCR(1) = NINCR(1) / DimFactor
      Input(11, NINIT(2))
      Input(11, NINCR(2))
      Input(11, NNEAR(2))
      NINIT(2) = NINIT(2) / DimFactor
      NINCR(2) = NINCR(2) / DimFactor
      Input(11, NINIT(3))
      Input(11, NINCR(3))
      Input(11, NNEAR(3))
      NINIT(3) = NINIT(3) / DimFactor
      NINCR(3) = NINCR(3) / DimFactor
      Input(11, VDL)      'volts/division

      ' close the file
      FileClose(11)
    End If

    ' check for Radiation Pattern Definition File
    AuxName = FILENAME & ".DP"
    If FILEEXISTS(AuxName) Then

      ' close the file
      FileClose(11)

      ' open file
      FileOpen(11, AuxName, OpenMode.Input)
      Input(11, PATTYPE)
      Input(11, PINIT(1))
      Input(11, PINCR(1))
      Input(11, NPAT(1))
      Input(11, PINIT(2))
      Input(11, PINCR(2))
      Input(11, NPAT(2))
      ' The last value is read into I1 only; PZNUM and PANUM come from the problem file.
      I1 = PZNUM * PANUM
      Input(11, I1)

      ' close the file
      FileClose(11)
    End If

    ' segment the wires
    SEGMENTATION()

    ' update the heading of MININEC
    If Len(FILENAME) > 0 Then
      My.Forms.PARENT_Renamed.Text = MINITITLE & " [" & FILENAME & "]"
    Else
      My.Forms.PARENT_Renamed.Text = MINITITLE & " [NO FILE LOADED]"
    End If
    Cursor.Current = Cursors.Default

    ' define the name of the loaded file in MINIEDIT.TXT
    DataName = UserDir & MININEW
    ' Same MININEW layout as in ApplicationChange and MINISAVE.
    If FILEEXISTS(DataName) Then Kill(DataName)

    ' delete existing file & initialize a new file
    FileClose(11)

    FileOpen(11, DataName, OpenMode.Output)

    ' enter the FILENAME into the file
    PrintLine(11, FILENAME)

    ' now enter the error code into the file
    For I1 = 1 To 5
      WriteLine(11, GEOWARN(I1), GEOERROR(I1))
    Next I1
    WriteLine(11, GEOERROR(6))

    ' document name of editor
    PrintLine(11, WWordPad)

    ' done with file
    FileClose(11)

    ' determine if this filename has extended numbering frequency file
    L1 = 0
    ' Any entry with steps triggers the expansion, so a loaded file is normally rewritten as a
    ' plain sorted list.
    For I1 = 1 To NIFREQ
      If NSFREQ(I1) > 0 Then L1 = 1
    Next I1

    'sort new frequencies from low to high and save it
    If L1 = 1 Then
      NFREQ = 0
      For I1 = 1 To NIFREQ
        For IP = 1 To NSFREQ(I1)
          ' At most 30 frequencies are kept and further steps are dropped. Linear entries add
          ' SFREQ per step and the others multiply by it. For example, 1 with ratio 2 over 3 steps
          ' gives 1, 2, 4.
          If NFREQ < 30 Then
            NFREQ = NFREQ + 1
            If TFREQ(I1) = 0 Then
              FreqCalc(NFREQ) = LFREQ(I1) + SFREQ(I1) * (IP - 1)
            Else
              FreqCalc(NFREQ) = LFREQ(I1) * Math.Pow(SFREQ(I1), (IP - 1))
            End If
          End If
        Next IP
      Next I1
      Do
        Done = True
        For I1 = 1 To NFREQ - 1
          ' An equal neighbour is set to 1E+30 so that it sorts to the end and is dropped below.
          ' For example, 1, 1.5, 2, 2 ends as 1, 1.5, 2.
          If FreqCalc(I1) = FreqCalc(I1 + 1) Then FreqCalc(I1) = 1.0E+30
          If FreqCalc(I1) > FreqCalc(I1 + 1) Then
            SortTemp = FreqCalc(I1 + 1)
            FreqCalc(I1 + 1) = FreqCalc(I1)
            FreqCalc(I1) = SortTemp
            Done = False
          End If
        Next I1
      Loop Until Done
      NTemp3 = NFREQ
      ' Because the flagged entries sit at the end, the kept ones fill LFREQ from index 1 without
      ' gaps.
      For I1 = 1 To NTemp3
        If FreqCalc(I1) > 1.0E+29 Then
          NFREQ = NFREQ - 1
        Else
          LFREQ(I1) = FreqCalc(I1)
          SFREQ(I1) = 0.0#
          NSFREQ(I1) = 1
          TFREQ(I1) = 0
        End If
      Next I1
      NIFREQ = NFREQ
      ' Loading therefore rewrites the problem file and its companion files on disk.
      MINISAVE()
    End If
    Exit Sub

' Any read error clears FILENAME and restores the defaults.
Path:
    FileClose(11)
    Msg = "File cannot be loaded!"
    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
    FILENAME = ""
    My.Forms.PARENT_Renamed.Text = MINITITLE & " [NO FILE LOADED]"
    INITIALIZE()
  End Sub

  ''' <summary>
  ''' Writes FILENAME &amp; FDESIG in the exact field order MINILOAD reads, then the .DCO, .DNE and
  ''' .DP companions and the MININEW hand-off file. NM, NTRAN, CPORT1/2, NTOWERS and stype may be
  ''' changed in memory on the way.
  ''' </summary>
  Sub MINISAVE()

    ' save problem description for a given FILENAME cascaded file

    Dim I1, I11, K, IP, ICR, iem As Short
    Dim dummy As Double
    Dim dummy2 As Single

    On Error GoTo Path

    Cursor.Current = Cursors.WaitCursor
    MERR = "SAVING PROBLEM DESCRIPTION"

    ' less than 2 current ports will cause an error in MININEC
    If NP < 2 Then
      Msg = "There are less than 2 current ports!" & vbCrLf
      Msg = Msg + "Problem description file is NOT saved."
      MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' check for errors in wire geometry
    For I1 = 1 To NW
      If ND(1, I1) > NN Then
        Msg = "Illegal wire geometry point location, " & vbCrLf
        Msg = Msg + "                 wire = " & Str(I1) & vbCrLf
        Msg = Msg + " first geometry point = " & Str(ND(1, I1)) & vbCrLf
        Msg = Msg + "Problem description file Is Not saved!"
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If
      If ND(2, I1) > NN Then
        Msg = "Illegal wire geometry point location, " & vbCrLf
        Msg = Msg + "                wire = " & Str(I1) & vbCrLf
        Msg = Msg + "second geometry point = " & Str(ND(2, I1)) & vbCrLf
        Msg = Msg + "Problem description file Is Not saved!"
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If
    Next I1

    ' at least one frequency must be added
    If NIFREQ = 0 Then
      Msg = "Frequencies have not been defined!" & vbCrLf
      Msg = Msg + "Problem description file Is Not saved!"
      MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' at least one source must be defined in a Radiation Pattern
    If PLMAG = 0.0# And NSOURCE = 0 Then
      Msg = "No plane wave, current, voltage sourrce has been defined!! " & vbCrLf
      Msg = Msg + "Problem description file Is Not saved!"
      MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' ... at least not an invalid source location
    If PLMAG = 0.0# Then
      For I1 = 1 To NSOURCE
        If VPORT(I1) > NP Then
          Msg = "Illegal voltage or current source location, " & vbCrLf
          Msg = Msg + " source = " & Str(I1) & vbCrLf
          Msg = Msg + "   port = " & Str(VPORT(I1)) & vbCrLf
          Msg = Msg + "Problem description file Is Not saved!"
          MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
      Next I1
    End If

    ' check for illegal passive load locations
    If NLOADS > 0 Then
      For I1 = 1 To NLOADS
        If LPORT(I1) > NP Then
          Msg = "Illegal Passive load location, " & vbCrLf
          Msg = Msg + "  load = " & Str(I1) & vbCrLf
          Msg = Msg + "  port = " & Str(LPORT(I1)) & vbCrLf
          Msg = Msg + "Problem description file Is not saved!"
          MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Cursor.Current = Cursors.Default
          Exit Sub
        End If
      Next I1
    End If

    ' check for ilegal locations for two-port devices and network definitions
    If NNetwork > 0 Then
      For I1 = 1 To NNetwork
        If NetPort1(I1) > NP Then
          Msg = "Illegal network point location. " & vbCrLf
          Msg = Msg + "    network = " & Str(I1) & vbCrLf
          Msg = Msg + " first port = " & Str(NetPort1(I1)) & vbCrLf
          Msg = Msg + "Problem description file Is Not saved!"
          MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
        If NetPort2(I1) > NP Then
          Msg = "Illegal network point location. " & vbCrLf
          Msg = Msg + "     network = " & Str(I1) & vbCrLf
          Msg = Msg + " second port = " & Str(NetPort2(I1)) & vbCrLf
          Msg = Msg + "Problem description file Is Not saved!"
          MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
      Next I1
    End If

    ' check for ilegal locations of Transmission Line Bridle
    If NTxLines > 0 Then
      For I1 = 1 To NTxLines
        If TxPort1(I1) > NP Then
          Msg = "Illegal transmisison line port location. " & vbCrLf
          Msg = Msg + " transmission line = " & Str(I1) & vbCrLf
          Msg = Msg + "        first port = " & Str(TxPort1(I1)) & vbCrLf
          Msg = Msg + "Problem description file Is Not saved!"
          MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
        If TxPort2(I1) > NP Then
          Msg = "Illegal transmisison line port location. " & vbCrLf
          Msg = Msg + " transmission line = " & Str(I1) & vbCrLf
          Msg = Msg + "        second port = " & Str(TxPort2(I1)) & vbCrLf
          Msg = Msg + "Problem description file Is Not saved!"
          MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
      Next I1
    End If

    ' check for legal excitations for 2-port nodes
    If NNetwork > 0 Or NTxLines > 0 Then
      If NSOURCE > 0 Then
        For I1 = 1 To NSOURCE
          If stype(I1) <> 0 Then
            Msg = "Only voltage sources can be used with 2-port devices." & vbCrLf
            Msg = Msg + " source = " & Str(I1) & vbCrLf
            Msg = Msg + "   port = " & Str(VPORT(I1)) & vbCrLf
            Msg = Msg + "Problem description file Is not saved!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          End If
        Next I1
      End If
    End If

    My.Forms.PARENT_Renamed.Text = MINITITLE & " - Saving file"

    ' set frequency change, factors
    DimChange(4) = 299.8 / (LFREQ(1) * FREQCHANGE(FreqType)) / 360.0

    ' set length for scaling geometry file data
    dummy = DimChange(DimType)

    ' encode the environment type
    If EnvType = 0 Then
      ' Inverse of the coding in MINILOAD: free space is stored as 1, otherwise -EnvType.
      I11 = 1
    Else
      I11 = -EnvType
    End If

    ' define the name of the problem file and delete existing
    TEMPNAME = FILENAME & FDESIG
    If FILEEXISTS(TEMPNAME) Then Kill(TEMPNAME)

    'save problem configuration for FILENAME
    Using MININECWT As New System.IO.BinaryWriter(System.IO.File.Open(TEMPNAME, System.IO.FileMode.Create))

      ' write the problem code for the stream
      MININECWT.Write(NW)
      MININECWT.Write(NP)
      MININECWT.Write(I11)
      MININECWT.Write(NSECTOR)
      MININECWT.Write(RSECWIRE)
      MININECWT.Write(NRSEG)
      For I1 = 1 To (NP + 2 * NW)
        ' Lengths are multiplied by DimChange(DimType), the inverse of the division on load, so
        ' the file holds meters.
        dummy2 = CType(X(I1) * dummy, Single)
        MININECWT.Write(dummy2)
        dummy2 = CType(Y(I1) * dummy, Single)
        MININECWT.Write(dummy2)
        dummy2 = CType(Z(I1) * dummy, Single)
        MININECWT.Write(dummy2)
      Next I1
      For I1 = 1 To NW
        ' A radius in degrees is held in meters, as MINILOAD leaves it.
        If DimType < 4 Then dummy2 = CType(A(I1) * dummy, Single) Else dummy2 = A(I1)
        MININECWT.Write(dummy2)
        MININECWT.Write(CA(I1))
        MININECWT.Write(CB(I1))
        MININECWT.Write(CG(I1))
        dummy2 = CType(S(I1) * dummy, Single)
        MININECWT.Write(dummy2)
      Next I1
      For I1 = 1 To NP
        MININECWT.Write(C(I1, 1))
        MININECWT.Write(C(I1, 2))
        MININECWT.Write(W(I1))
      Next I1
      ' Free space stores no lossy ground regions.
      If EnvType = 0 Then
        NM = 0
      End If
      MININECWT.Write(BoundaryType)
      MININECWT.Write(NM)
      MININECWT.Write(NR)
      If DimType < 4 Then dummy2 = CType(RR * dummy, Single) Else dummy2 = RR
      MININECWT.Write(dummy2)
      If NM > 0 Then
        For I1 = 1 To NM
          MININECWT.Write(T(I1))
          MININECWT.Write(V(I1))
          dummy2 = CType(U(I1) * dummy, Single)
          MININECWT.Write(dummy2)
          dummy2 = CType(H(I1) * dummy, Single)
          MININECWT.Write(dummy2)
        Next I1
      End If
      MININECWT.Write(NIFREQ)
      For I1 = 1 To NIFREQ
        ' Frequencies go to the file in MHz; a ratio step (TFREQ not 0) is written unscaled.
        dummy2 = CType(LFREQ(I1) * FREQCHANGE(FreqType), Single)
        MININECWT.Write(dummy2)
        dummy2 = SFREQ(I1)
        If TFREQ(I1) = 0 Then dummy2 = dummy2 * FREQCHANGE(FreqType)
        MININECWT.Write(dummy2)
        MININECWT.Write(NSFREQ(I1))
        MININECWT.Write(TFREQ(I1))
      Next I1


      NTRAN = 0
      MININECWT.Write(NTRAN)
      If PLMAG = 0.0# Then
        If NTOWERS > 0 Then
          ' A negative count tells MINILOAD that tower data follows the sources.
          iem = -NSOURCE
        Else
          iem = NSOURCE
        End If
        MININECWT.Write(iem)
        If NTOWERS > 0 Then
          For IP = 1 To NSOURCE
            stype(IP) = 0
          Next IP
        End If
        For I1 = 1 To NSOURCE
          MININECWT.Write(VPORT(I1))
          MININECWT.Write(VSECTOR(I1))
          MININECWT.Write(MAG(I1))
          MININECWT.Write(PHASE(I1))
          MININECWT.Write(stype(I1))
        Next I1
        If NTOWERS > 0 Then
          MININECWT.Write(NTOWERS)
          For I1 = 1 To NTOWERS
            MININECWT.Write(FPORT(I1))
            MININECWT.Write(FLDMAG(I1))
            MININECWT.Write(FLDPHAS(I1))
          Next I1
        End If

        ' current sources clear the current ports
        If SOURCEFLAG = 1 Then
          CPORT1 = 0
          CPORT2 = 0
        End If

        ' prevent crashes due to invalid Current Port port references
        If CPORT1 = CPORT2 Or CPORT1 > NP Or CPORT2 > NP Then
          CPORT1 = 0
          CPORT2 = 0
        End If
      Else
        iem = 0
        MININECWT.Write(iem)
        MININECWT.Write(PZENITH)
        MININECWT.Write(PAZIMUTH)
        MININECWT.Write(PETA)
        MININECWT.Write(PLMAG)
        MININECWT.Write(PZINCR)
        MININECWT.Write(PZNUM)
        MININECWT.Write(PAINCR)
        MININECWT.Write(PANUM)
        MININECWT.Write(PWMAG)
        ' With a plane wave, no sources, towers or current ports are stored, and the in-memory
        ' values are cleared to match.
        NTOWERS = 0
        CPORT1 = 0
        CPORT2 = 0
      End If
      MININECWT.Write(CPORT1)
      MININECWT.Write(CPORT2)

      K = NLOADS
      ' -1 selects the extended load record that MINILOAD expects whenever networks or bridles
      ' follow.
      If NNetwork > 0 Or NTxLines > 0 Then K = -1
      MININECWT.Write(K)
      If K = -1 Then
        MININECWT.Write(NLOADS)
        If NLOADS > 0 Then
          For I1 = 1 To NLOADS
            ' The port is negated only while being written, to flag the trailing circuit data, and
            ' is restored afterwards.
            If LCIRCUIT(I1) > 0 Then LPORT(I1) = -LPORT(I1)
            MININECWT.Write(LPORT(I1))
            MININECWT.Write(RLOAD(I1))
            MININECWT.Write(XLOAD(I1))
            MININECWT.Write(DLOAD(I1))
            MININECWT.Write(CLOAD(I1))
            If LCIRCUIT(I1) > 0 Then
              MININECWT.Write(LCIRCUIT(I1))
              ICR = LCIRCUIT(I1)
              MININECWT.Write(NLO(ICR))
              For IP = 0 To NLO(ICR)
                MININECWT.Write(LAN(ICR, IP))
                MININECWT.Write(LAD(ICR, IP))
              Next IP
              LPORT(I1) = -LPORT(I1)
            End If
          Next I1
        End If
        MININECWT.Write(NNetwork)
        If NNetwork > 0 Then
          For I1 = 1 To NNetwork
            MININECWT.Write(NetPort1(I1))
            MININECWT.Write(NetPort2(I1))
            MININECWT.Write(Y11R(I1))
            MININECWT.Write(Y11I(I1))
            MININECWT.Write(Y12R(I1))
            MININECWT.Write(Y12I(I1))
            MININECWT.Write(Y22R(I1))
            MININECWT.Write(Y22I(I1))
          Next I1
        End If
        MININECWT.Write(NTxLines)
        If NTxLines > 0 Then
          For I1 = 1 To NTxLines
            MININECWT.Write(TxPort1(I1))
            MININECWT.Write(TxPort2(I1))
            MININECWT.Write(TxLenZo(I1))
            dummy2 = dummy * TxLength(I1)
            MININECWT.Write(dummy2)
          Next I1
        End If
      Else
        NLOADS = K
        If NLOADS > 0 Then
          For I1 = 1 To NLOADS
            If LCIRCUIT(I1) > 0 Then LPORT(I1) = -LPORT(I1)
            MININECWT.Write(LPORT(I1))
            MININECWT.Write(RLOAD(I1))
            MININECWT.Write(XLOAD(I1))
            MININECWT.Write(DLOAD(I1))
            MININECWT.Write(CLOAD(I1))
            If LCIRCUIT(I1) > 0 Then
              MININECWT.Write(LCIRCUIT(I1))
              ICR = LCIRCUIT(I1)
              MININECWT.Write(NLO(ICR))
              For IP = 0 To NLO(ICR)
                MININECWT.Write(LAN(ICR, IP))
                MININECWT.Write(LAD(ICR, IP))
              Next IP
              LPORT(I1) = -LPORT(I1)
            End If
          Next I1
        End If
      End If

      MININECWT.Write(Resistivity)
      If WLoad = 1 Then
        K = -3
        ' The wire-loss and inductance codes are doubled when MatrixFlag is 2: -3 becomes -6 and
        ' -4 becomes -8.
        If MatrixFlag = 2 Then K = K * MatrixFlag
        MININECWT.Write(K)
        For I1 = 1 To NW
          MININECWT.Write(WLoaded(I1))
          MININECWT.Write(WResist(I1))
          MININECWT.Write(WInductance(I1))
        Next I1
      Else
        If Inductance > 0.0# Then
          K = -4
          If MatrixFlag = 2 Then K = K * MatrixFlag
          MININECWT.Write(K)
          MININECWT.Write(Inductance)
        Else
          MININECWT.Write(MatrixFlag)
        End If
      End If

      MININECWT.Write(NN)
      MININECWT.Write(DimType)
      MININECWT.Write(CoorType)
      MININECWT.Write(FreqType)

      For I1 = 1 To NN
        dummy2 = CType(DN(1, I1) * dummy, Single)
        MININECWT.Write(dummy2)
        If CoorType = 0 Then
          dummy2 = CType(DN(2, I1) * dummy, Single)
        Else
          dummy2 = DN(2, I1)
        End If
        MININECWT.Write(dummy2)
        dummy2 = CType(DN(3, I1) * dummy, Single)
        MININECWT.Write(dummy2)
      Next I1
      For I1 = 1 To NW
        MININECWT.Write(ND(1, I1))
        MININECWT.Write(ND(2, I1))
        MININECWT.Write(NS(I1))
        MININECWT.Write(CAP(0, I1))
        MININECWT.Write(CAP(1, I1))
      Next I1

      ' Counts the segments of wires before RSECWIRE, plus NSECTOR * (NS + 1) for each later wire.
      ' For example, NS of 10 on three wires with RSECWIRE 2 and NSECTOR 4 gives 10 + 2 * 44 = 98.
      NUMNODES = 0
      If RSECWIRE > 1 Then
        For I1 = 1 To RSECWIRE - 1
          NUMNODES = NUMNODES + NS(I1)
        Next I1
      End If
      For I1 = RSECWIRE To NW
        NUMNODES = NUMNODES + (NSECTOR * (NS(I1) + 1))
      Next I1

      If NLOADS > 0 Then
        MININECWT.Write(CirTotal)
        If CirTotal > 0 Then
          For ICR = 1 To CirTotal
            MININECWT.Write(ICR)
            MININECWT.Write(NCOM(ICR))
            If NCOM(ICR) > 0 Then
              For IP = 1 To NCOM(ICR)
                MININECWT.Write(ResType(ICR, IP))
                MININECWT.Write(RVALUE(ICR, IP))
                MININECWT.Write(NNODE(ICR, IP))
                MININECWT.Write(PNODE(ICR, IP))
              Next IP
            End If
          Next ICR
        End If
      End If

      If NORMVSWR < 1.0E-30 Then NORMVSWR = 50
      MININECWT.Write(NORMVSWR)
    End Using

    ' delete unneeded files
    If FILEEXISTS(FILENAME & ".DST") = -1 Then Kill(FILENAME & ".DST")
    ' FILEEXISTS returns -1 for True.
    If FILEEXISTS(FILENAME & ".NDT") = -1 Then Kill(FILENAME & ".NDT")
    If FILEEXISTS(FILENAME & ".EVT") = -1 Then Kill(FILENAME & ".EVT")

    ' write the comment file
    TEMPNAME = FILENAME & ".DCO"
    If FILEEXISTS(TEMPNAME) Then Kill(TEMPNAME)
    FileClose(11)

    FileOpen(11, TEMPNAME, OpenMode.Output)
    PrintLine(11, PROBLEMDESC)
    FileClose(11)

    ' write incremental near fields, if required
    dummy = DimChange(NDIMTYPE)
    TEMPNAME = FILENAME & ".DNE"
    If FILEEXISTS(TEMPNAME) Then Kill(TEMPNAME)
    FileClose(1)

    ' define a new near FILENAME.DNE
    FileOpen(11, TEMPNAME, OpenMode.Output)
    ' Near-field lengths are multiplied back to meters, and the leading 0 fills the code field.
    WriteLine(11, 0, NEARINCR, NEARTYPE, NDIMTYPE)
    WriteLine(11, NINIT(1) * dummy, NINCR(1) * dummy, NNEAR(1))
    WriteLine(11, NINIT(2) * dummy, NINCR(2) * dummy, NNEAR(2))
    ' With ground present, a negative starting height is raised to zero, in memory as well.
    If EnvType > 0 And NINIT(3) < 0.0# Then NINIT(3) = 0.0#
    WriteLine(11, NINIT(3) * dummy, NINCR(3) * dummy, NNEAR(3))
    WriteLine(11, VDL)

    FileClose(11)

    ' write radiation pattern definitions, if required
    TEMPNAME = FILENAME & ".DP"
    If FILEEXISTS(TEMPNAME) Then Kill(TEMPNAME)
    FileClose(11)

    FileOpen(11, TEMPNAME, OpenMode.Output)
    WriteLine(11, PATTYPE)
    WriteLine(11, PINIT(1), PINCR(1), NPAT(1))
    WriteLine(11, PINIT(2), PINCR(2), NPAT(2))
    I1 = PZNUM * PANUM
    WriteLine(11, I1)

    ' close the file
    FileClose(11)

    ' update title
    If Len(FILENAME) > 0 Then
      My.Forms.PARENT_Renamed.Text = MINITITLE & " [" & FILENAME & "]"
    Else
      My.Forms.PARENT_Renamed.Text = MINITITLE & " [NO FILE LOADED]"
    End If
    Cursor.Current = Cursors.Default

    ' now open file for data editing
    TEMPNAME = UserDir & MININEW
    If FILEEXISTS(TEMPNAME) Then Kill(TEMPNAME)

    ' delete existing file & initialize a new file
    FileClose(11)

    FileOpen(11, TEMPNAME, OpenMode.Output)

    ' enter the FILENAME into the file
    PrintLine(11, FILENAME)

    ' now enter the error code into the file
    For I1 = 1 To 5
      WriteLine(11, GEOWARN(I1), GEOERROR(I1))
    Next I1
    WriteLine(11, GEOERROR(6))

    ' document name of editor
    PrintLine(11, WWordPad)

    ' done with file
    FileClose(11)

    ' define file as being dirty
    DIRTY = 3
    Exit Sub

Path:
    FileClose(11)
    Msg = " File cannot be saved! "
    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
    ' Any error while saving ends the application after the message.
    Application.Exit()

  End Sub

  Sub SEGMENTATION()
    ' segmentation of the wires into current ports

    Dim PX1 As Single, PY1 As Single, PZ1 As Single
    Dim PX2 As Single, PY2 As Single, PZ2 As Single
    Dim DIST As Single    ' DISTANCE between 2 ends of a wire
    Dim dx, dy, dz As Single
    Dim NOEXT1 As Short   ' 0 if an end of the wire is extended
    Dim I As Short
    Dim CONE1 As Short, CONE2 As Short
    Dim nstart As Short   ' first current port of the wire
    Dim NSIGN, NCONE, FOR1 As Short


    NP = 0
    For I = 1 To NW

      ' check for error in geometry point location
      If ND(1, I) > NN Or ND(2, I) > NN Then
        Msg = "Geometry point describing a wire end exceeds number of geometry points!" & vbCrLf
        Msg = Msg & "Problem description file Is Not loaded!"
        MessageBox.Show(Msg, "WIRE  SEGMENTATION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        FILENAME = ""
        Exit Sub
      End If

      ' calculate coordinates of wire ends
      Select Case CoorType
        Case 0

          ' wire assumes that given coordintes are in rectangular coordinates
          PX1 = DN(1, ND(1, I))
          PY1 = DN(2, ND(1, I))
          PX2 = DN(1, ND(2, I))
          PY2 = DN(2, ND(2, I))

        Case 1

          'wire assumes that given coordinates are in cylindrical coordinates
          PX1 = DN(1, ND(1, I)) * COSR(DN(2, ND(1, I)))
          PY1 = DN(1, ND(1, I)) * SINR(DN(2, ND(1, I)))
          PX2 = DN(1, ND(2, I)) * COSR(DN(2, ND(2, I)))
          PY2 = DN(1, ND(2, I)) * SINR(DN(2, ND(2, I)))

        Case 2

          'wire assumes that given coordinates are in spherical coordinates
          PX1 = DN(1, ND(1, I)) * COSR(DN(2, ND(1, I)))
          PY1 = DN(1, ND(1, I)) * SINR(-DN(2, ND(1, I)))
          PX2 = DN(1, ND(2, I)) * COSR(DN(2, ND(2, I)))
          PY2 = DN(1, ND(2, I)) * SINR(-DN(2, ND(2, I)))
      End Select

      ' the third coordinate is the height in all coordinate systems
      PZ1 = DN(3, ND(1, I))
      PZ2 = DN(3, ND(2, I))
      dx = PX2 - PX1
      ' Components shorter than a tenth of the radius are snapped to zero, so a nearly axial wire
      ' is treated as exactly axial. For example, with A = 0.01 a dx of 0.0005 becomes 0.
      If Math.Abs(dx) < A(I) / 10.0! Then dx = 0.0#
      dy = PY2 - PY1
      If Math.Abs(dy) < A(I) / 10.0! Then dy = 0.0#
      dz = PZ2 - PZ1
      If Math.Abs(dz) < A(I) / 10.0! Then dz = 0.0#

      ' set default segment length
      S(I) = 0.0#

      'compute distance between segment ends
      DIST = Math.Sqrt(dx * dx + dy * dy + dz * dz)

      ' check if wire has zero length
      If DIST > 0.0# Then

        ' compute segment length
        S(I) = DIST / NS(I)

        'check to see if dx = 0
        If dx = 0.0# Then
          CA(I) = 0.0#
        Else
          CA(I) = dx / DIST
        End If

        'check to see if dy = 0
        If dy = 0.0# Then
          CB(I) = 0.0#
        Else
          CB(I) = dy / DIST
        End If

        'check to see if dz = 0
        If dz = 0.0# Then
          CG(I) = 0.0#
        Else
          CG(I) = dz / DIST
        End If
      Else
        Msg = "Wire " & Str(I) & " has zero length and cannot be segmented! " & vbCrLf
        Msg = Msg & "Problem description file Is Not loaded!"
        MessageBox.Show(Msg, "WIRE  SEGMENTATION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        FILENAME = ""
        Exit Sub
      End If

      ' Add extension if required
      NOEXT1 = 1
      ' An end with CAP = 0 is extended outward by one radius along the wire before segmenting. A
      ' 1 m wire with A = 0.01 extended at both ends is split as 1.02 m, so with NS = 10 the
      ' segment S is 0.102.
      If CAP(0, I) = 0 Then
        PX1 = PX1 - A(I) * CA(I)
        PY1 = PY1 - A(I) * CB(I)
        PZ1 = PZ1 - A(I) * CG(I)
        NOEXT1 = 0
      End If
      If CAP(1, I) = 0 Then
        PX2 = PX2 + A(I) * CA(I)
        PY2 = PY2 + A(I) * CB(I)
        PZ2 = PZ2 + A(I) * CG(I)
        NOEXT1 = 0
      End If

      ' recompute total length and segment length if needed
      If NOEXT1 = 0 Then
        dx = PX2 - PX1
        If Math.Abs(dx) < A(I) / 10.0! Then dx = 0.0#
        dy = PY2 - PY1
        If Math.Abs(dy) < A(I) / 10.0! Then dy = 0.0#
        dz = PZ2 - PZ1
        If Math.Abs(dz) < A(I) / 10.0! Then dz = 0.0#
        DIST = Math.Sqrt(dx * dx + dy * dy + dz * dz)
        S(I) = DIST / NS(I)
      End If
      ' Each wire gets NS - 1 interior ports plus one per connected end. With NS = 10 that is 9
      ' ports for a free wire and 11 when both ends are joined. A single-segment free wire gets
      ' none, which leaves NP below NSTART.
      CONNECTION(I, CONE1, CONE2)
      NSTART = NP + 1
      N(I, 1) = NSTART
      NP = NSTART + NS(I)
      If CONE1 = 0 Then NP = NP - 1
      If CONE2 = 0 Then NP = NP - 1
      ' Going past 10000 ports resets NP to 0 and clears FILENAME, like the other abort paths in
      ' this routine.
      If NP > 10000 Then
        NP = 0
        Msg = "The number of current ports exceeds the maximum of " & Str(10000) & " !" & vbCrLf
        Msg = Msg & "Problem description file Is Not loaded!"
        MessageBox.Show(Msg, "Wire segmentation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        FILENAME = ""
        Exit Sub
      End If
      N(I, 2) = NP

      ' set current segment
      If NP < NSTART Then

        ' wire without current ports: store the end points
        CONE1 = NSTART + 2 * (I - 1)
        X(CONE1) = PX1
        Y(CONE1) = PY1
        Z(CONE1) = PZ1
        CONE1 = CONE1 + 1
        X(CONE1) = PX2
        Y(CONE1) = PY2
        Z(CONE1) = PZ2
      Else

        ' assign the current ports to the wire
        For FOR1 = NSTART To NP
          C(FOR1, 1) = I
          C(FOR1, 2) = I
          W(FOR1) = I
        Next FOR1
        C(NSTART, 1) = CONE1
        NSIGN = CONE1
        C(NP, 2) = CONE2
        CONE1 = NSTART + 2 * (I - 1)

        ' link the first end of the wire
        If NSIGN = 0 Then
          NSIGN = CONE1
          X(CONE1) = PX1
          Y(CONE1) = PY1
          Z(CONE1) = PZ1
        Else
          ' With ground present, a joint at height zero to another wire reuses that wire's stored
          ' end point: the first point of K for -K, the last point of K for +K. The negated C
          ' entry marks this case.
          If EnvType > 0 And (PZ1 = 0.0# And NSIGN <> -I) Then

            ' Connected to an image
            If NSIGN < 0 Then
              NSIGN = Math.Abs(NSIGN)
              NSIGN = N(NSIGN, 1) + ((NSIGN - 1) * 2)
            Else
              NSIGN = N(NSIGN, 2) + (NSIGN * 2)
            End If
            X(CONE1) = X(NSIGN)
            Y(CONE1) = Y(NSIGN)
            Z(CONE1) = Z(NSIGN)
            NSIGN = CONE1 + 1
            C(NSTART, 1) = -C(NSTART, 1)
          Else

            ' Connected to a wire
            CONE2 = Math.Abs(NSIGN)
            ' The extra point lies one segment of the neighbouring wire back from the joint. For
            ' the wire's own ground mark (-I), x and y step forward along the wire while z steps
            ' back, giving the mirror image across z = 0 of the next point.
            DIST = Math.Sign(NSIGN) * S(CONE2)
            X(CONE1) = PX1 - (DIST * CA(CONE2))
            Y(CONE1) = PY1 - (DIST * CB(CONE2))
            If NSIGN = -I Then DIST = -DIST
            Z(CONE1) = PZ1 - (DIST * CG(CONE2))
            NSIGN = CONE1 + 1

          End If
        End If
        ' Set all the other segments
        NCONE = NP + (2 * I)
        ' The remaining points are spaced DIST/NS apart, counted from NSIGN, the index of the
        ' point sitting at PX1. NCONE is the last point of this wire.
        For FOR1 = CONE1 + 1 To NCONE
          If dx = 0.0# Then
            X(FOR1) = PX1
          Else
            X(FOR1) = PX1 + ((FOR1 - NSIGN) * dx / NS(I))
          End If
          If dy = 0.0# Then
            Y(FOR1) = PY1
          Else
            Y(FOR1) = PY1 + ((FOR1 - NSIGN) * dy / NS(I))
          End If
          If dz = 0.0# Then
            Z(FOR1) = PZ1
          Else
            Z(FOR1) = PZ1 + ((FOR1 - NSIGN) * dz / NS(I))
          End If
        Next FOR1

        ' Then link the last segment with other wires
        NSIGN = C(NP, 2)
        If NSIGN <> 0 Then
          ' The far end follows the first-end rules, with the neighbour's first and last points
          ' swapped.
          If EnvType > 0 And (PZ2 = 0.0# And NSIGN <> -I) Then
            If NSIGN < 0 Then
              NSIGN = Math.Abs(NSIGN)
              NSIGN = N(NSIGN, 2) + (NSIGN * 2)
            Else
              NSIGN = N(NSIGN, 1) + ((NSIGN - 1) * 2)
            End If
            X(NCONE) = X(NSIGN)
            Y(NCONE) = Y(NSIGN)
            Z(NCONE) = Z(NSIGN)
            NSIGN = NCONE - 1
            C(NP, 2) = -C(NP, 2)
          Else
            CONE2 = Math.Abs(NSIGN)
            DIST = Math.Sign(NSIGN) * S(CONE2)
            NSIGN = NCONE - 1
            X(NCONE) = X(NSIGN) + (DIST * CA(CONE2))
            Y(NCONE) = Y(NSIGN) + (DIST * CB(CONE2))
            If C(NP, 2) = -I Then DIST = -DIST
            Z(NCONE) = Z(NSIGN) + (DIST * CG(CONE2))
          End If
        End If
      End If
    Next I

    ' Sets NRSEG at the good value if entered in automatic mode
    If RSECWIRE = 1 Then NRSEG = NP

  End Sub

  ''' <summary>
  ''' Solves the factored system in place. VR + j VI must come in already permuted by P and leaves
  ''' holding the solution. Forward substitution needs no division because the lower factor has a
  ''' unit diagonal.
  ''' </summary>
  Sub SOLVE()
    ' Multiplies the excitation matrix by the admittance matrix to find
    ' the source voltage

    Dim I, J As Short
    Dim DUMR, DUMI, VD As Single

    For I = 2 To NTOWERS
      DUMR = 0.0#
      DUMI = 0.0#
      For J = 1 To (I - 1)
        DUMR = DUMR + CMR(I, J) * VR(J) - CMI(I, J) * VI(J)
        DUMI = DUMI + CMR(I, J) * VI(J) + CMI(I, J) * VR(J)
      Next J
      VR(I) = VR(I) - DUMR
      VI(I) = VI(I) - DUMI
    Next I
    For I = NTOWERS To 1 Step -1
      DUMR = 0.0#
      DUMI = 0.0#
      If I < NTOWERS Then
        For J = (I + 1) To NTOWERS
          DUMR = DUMR + CMR(I, J) * VR(J) - CMI(I, J) * VI(J)
          DUMI = DUMI + CMR(I, J) * VI(J) + CMI(I, J) * VR(J)
        Next J
      End If
      VD = CMR(I, I) * CMR(I, I) + CMI(I, I) * CMI(I, I)
      DUMR = VR(I) - DUMR
      DUMI = VI(I) - DUMI
      ' Complex division by the diagonal through its conjugate. For example, 1 divided by j gives
      ' VR = 0 and VI = -1.
      VR(I) = ((DUMR * CMR(I, I)) + (DUMI * CMI(I, I))) / VD
      VI(I) = ((DUMI * CMR(I, I)) - (DUMR * CMI(I, I))) / VD
    Next I

  End Sub

  Public Sub ClearAllToolStripMenuItem()
    ' Close all MININEC Children

    Dim i As Short

    ' Runs backwards because closing a form removes it from OpenForms; stopping at 1 leaves form 0
    ' open.
    For i = Application.OpenForms.Count - 1 To 1 Step -1
      Dim newform As Form = Application.OpenForms(i)
      newform.Close()
    Next i
  End Sub
End Module
