' Saves and restores the program's problem parameters, which are shared fields, as a text file of
' 54 values, and records the last file used in PHASE GOLD.ini. The open and save dialogs turn the
' chosen path into FILENAME without its extension, then call MINILOAD or MINISAVE, which add
' FDESIG back. MINILOAD calls INITIALIZE before reading, so defaults stand in for any value the
' file does not supply. The read order in MINILOAD and the write order in MINISAVE must stay
' identical.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility.VB6

Module SAVELOAD

    ''' <summary>
    ''' Returns -1, the VB True value, if Path opens for input and 0 otherwise, by trying the open
    ''' under Resume Next and checking Err. As a side effect, a file whose only attribute is
    ''' ReadOnly is reset to Normal; the equality test does not match when other attribute bits are
    ''' also set.
    ''' </summary>
    Public Function FILEEXISTS(ByVal Path As String) As Integer
        Dim FileNum As Integer
        FileNum = FreeFile()
        On Error Resume Next
        ' For a missing path, GetAttr raises an error that Resume Next skips, and the open below
        ' then sets Err.
        If GetAttr(Path) = FileAttribute.ReadOnly Then SetAttr(Path, FileAttribute.Normal)
        FileOpen(FileNum, Path, OpenMode.Input)
        If Err.Number = 0 Then
            FILEEXISTS = -1
        Else
            FILEEXISTS = 0
        End If
        FileClose(FileNum)
        ' Clearing Err means the caller sees no error number left over from the probe.
        Err.Clear()
    End Function

	Public Sub OpenFileDialog()
		
		Dim Result As Boolean?
		Dim DirPart As String
		Dim i As Integer
        Dim OpenFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        With OpenFileDialog1
            .DefaultExt = ".dpa"
            .Filter = "Problem files (.dpa)|*.dpa"
            .Title = "LOAD PROBLEM DESCRIPTION FILE"
            .InitialDirectory = DIRNAME
        End With
        ' Any result other than OK, including a cancel, goes to the error-message branch.
        Result = (OpenFileDialog1.ShowDialog() = DialogResult.OK)

        If Result = True Then
            Dim StrReturn As String
            StrReturn = OpenFileDialog1.FileName
            FILENAME = StrReturn
            ' The name is made to end in FDESIG and then has four characters cut off, so
            ' "C:\w\job" and the same name with FDESIG already added both leave "C:\w\job",
            ' provided FDESIG is four characters long.
            If Right(FILENAME, 4) <> FDESIG Then FILENAME = StrReturn & FDESIG
            FILENAME = Left(FILENAME, Len(FILENAME) - 4)
            Call MINILOAD()
            i = Len(DIRNAME)
            DirPart = Left(FILENAME, i)
            ' Compares the first Len(DIRNAME) characters of the path with DIRNAME. DIRTY becomes 1
            ' only when the file lies under DIRNAME and UserDir differs from it; otherwise DIRTY
            ' keeps its earlier value.
            If DirPart = DIRNAME And UserDir <> DIRNAME Then DIRTY = 1
        Else
            Msg = "Error occurred in Loading file!"
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub

    Public Sub SaveFileDialog()

        Dim Result As Boolean?
        Dim StrReturn As String
        Dim SaveFileDialog1 As New System.Windows.Forms.SaveFileDialog()
        With SaveFileDialog1
            .DefaultExt = ".dpa"
            .Filter = "Problem files (.dpa)|*.dpa"
            .Title = "SAVE PROBLEM DEXCRIPTION FILE"
            .InitialDirectory = DIRNAME
            .OverwritePrompt = True
        End With
        Result = (SaveFileDialog1.ShowDialog() = DialogResult.OK)
        If Result = True Then
            StrReturn = SaveFileDialog1.FileName
            FILENAME = StrReturn
            ' Same normalization as in OpenFileDialog: FILENAME ends up without the four-character
            ' FDESIG, which MINISAVE appends again.
            If Right(FILENAME, 4) <> FDESIG Then
                StrReturn = FILENAME & FDESIG
                FILENAME = StrReturn
                Msg = FILENAME
            End If
            FILENAME = Left(FILENAME, Len(FILENAME) - 4)
            Call MINISAVE()
        Else
            Msg = "Error occurred in Saving file!"
            MessageBox.Show(Msg, SaveFileDialog1.Title, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub

    ''' <summary>
    ''' Sets every problem field to its default. MINILOAD calls this first, so a field the file
    ''' fails to supply keeps the value set here.
    ''' </summary>
    Public Sub INITIALIZE()

        EIRPFreq = 2.0#
        EIRPNumElements = 64
        EIRPDirectivity = 5.0#
        EIRPEfficiency = 95.0#
        EIRPMismatch = 1.25
        EIRPPowerElement = 5.0#
        EIRPScanAngle = 50.0#
        EIRPLattice = 1
        PEIRP = 35.0#
        PTxFreqLow = 2.0#
        PTxFreqHigh = 18.0#
        PTxElementEIRP = 10.5169
        PTxCost = 100
        PTxScanAngle = 50.0#
        PRxTemp = 1.0#
        TxLattice = 1
        ParTxCombo1 = 0
        ParTxCombo2 = 0
        ParTxCombo3 = 5
        ParTx0 = 35.0#
        ParTx1 = 1.0#
        ParTx2 = 10.0#
        ParTx3 = 0.0#
        ParTx4 = 10.0#
        ParTx5 = 6.0#
        GTFreq = 2.0#
        GTNumElements = 64
        GTDirectivity = 5.0#
        GTEfficiency = 95.0#
        GTMismatch = 1.25
        GTSkyTemp = 290
        GTRxNF = 5.4
        GTAntennaTemp = 290.0#
        GTScanAngle = 50.0#
        GTLattice = 1
        PRxGT = 4.0#
        PRxFreqLow = 2.0#
        PRxFreqHigh = 18.0#
        PRxElementGain = 3.52724
        PRxCostElement = 100
        PRxScanAngle = 50.0#
        ' PRxTemp was already set to 1.0 above, so this later assignment is the value that
        ' remains.
        PRxTemp = 933.006
        PRxLattice = 1
        LatticeType(0) = "square"
        LatticeType(1) = "triangle"
        ParRxCombo1 = 0
        ParRxCombo2 = 0
        ParRxCombo3 = 6
        ParRx0 = 4.0#
        ParRx1 = 1.0#
        ParRx2 = 10.0#
        ParRx3 = 0.0#
        ParRx4 = 10.0#
        ParRx5 = 6.0#
        LowFreq = 2.0#
        HighFreq = 18.0#
        NumArray = 4.0#

    End Sub

    ''' <summary>
    ''' Reads FILENAME &amp; FDESIG into the shared fields and shows the file name in the parent
    ''' window's title. Resume Next is active throughout, and Err is checked only after the open. A
    ''' short or malformed file therefore leaves later fields at their INITIALIZE defaults without
    ''' any message.
    ''' </summary>
    Public Sub MINILOAD()
        Dim FileInput As String
        On Error Resume Next

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        PARENT_Renamed.Text = MINITITLE & " - Loading file"
        Call INITIALIZE()
        FileOpen(1, FILENAME & FDESIG, OpenMode.Input)
        ' A file that cannot be opened is not loaded: the settings file keeps the last project.
        If Err.Number <> 0 Then GoTo L2

        ' Input reads the next delimited value by position. Adding, removing or reordering a field
        ' here without the same change in MINISAVE shifts every later value into the wrong field.
        Input(1, EIRPFreq)
        Input(1, EIRPNumElements)
        Input(1, EIRPDirectivity)
        Input(1, EIRPEfficiency)
        Input(1, EIRPMismatch)
        Input(1, EIRPPowerElement)
        Input(1, EIRPScanAngle)
        Input(1, EIRPLattice)
        Input(1, PEIRP)
        Input(1, PTxFreqLow)
        Input(1, PTxFreqHigh)
        Input(1, PTxElementEIRP)
        Input(1, PTxCost)
        Input(1, PTxScanAngle)
        Input(1, TxLattice)
        Input(1, ParTxCombo1)
        Input(1, ParTxCombo2)
        Input(1, ParTxCombo3)
        Input(1, ParTx0)
        Input(1, ParTx1)
        Input(1, ParTx2)
        Input(1, ParTx3)
        Input(1, ParTx4)
        Input(1, ParTx5)

        Input(1, GTFreq)
        Input(1, GTNumElements)
        Input(1, GTDirectivity)
        Input(1, GTEfficiency)
        Input(1, GTMismatch)
        Input(1, GTSkyTemp)
        Input(1, GTRxNF)
        Input(1, GTAntennaTemp)
        Input(1, GTScanAngle)
        Input(1, GTLattice)

        Input(1, PRxGT)
        Input(1, PRxFreqLow)
        Input(1, PRxFreqHigh)
        Input(1, PRxElementGain)
        Input(1, PRxCostElement)
        Input(1, PRxScanAngle)
        Input(1, PRxTemp)
        Input(1, PRxLattice)
        Input(1, ParRxCombo1)
        Input(1, ParRxCombo2)
        Input(1, ParRxCombo3)
        Input(1, ParRx0)
        Input(1, ParRx1)
        Input(1, ParRx2)
        Input(1, ParRx3)
        Input(1, ParRx4)
        Input(1, ParRx5)

        Input(1, LowFreq)
        Input(1, HighFreq)
        Input(1, NumArray)
        FileClose(1)

        ' After a successful read, PHASE GOLD.ini in DIRNAME is overwritten with the extensionless
        ' FILENAME and WWordPad.
        FileInput = DIRNAME & "PHASE GOLD.ini"
        FileOpen(1, FileInput, OpenMode.Output)
        PrintLine(1, FILENAME)
        PrintLine(1, WWordPad)
        FileClose(1)

        Windows.Forms.Cursor.Current = Cursors.Default
        PARENT_Renamed.Text = MINITITLE & " " & FILENAME & FDESIG

        Exit Sub

L1:
        FileClose()
L2:
        Msg = "File cannot be loaded." & Chr(13) & ErrorToString(Err.Number)
        ' When Err.Number is 32755, the message box is skipped, but files, cursor and title are
        ' still reset below.
        If Err.Number = 32755 Then
        Else
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        FileClose()
        Windows.Forms.Cursor.Current = Cursors.Default
        PARENT_Renamed.Text = MINITITLE & " " & "[NO FILE LOADED]"
        Err.Clear()

    End Sub

    ''' <summary>
    ''' After a failed editor launch: rewrites PHASE GOLD.ini (FILENAME, WWordPad) as MINILOAD does.
    ''' </summary>
    Public Sub ApplicationChange(ByVal AppType As Short)
        ' Closing number 1 first lets the reopen succeed even if a file is still open on it. All
        ' errors are ignored, so a failed write here goes unreported.
        On Error Resume Next
        FileClose(1)
        FileOpen(1, DIRNAME & "PHASE GOLD.ini", OpenMode.Output)
        PrintLine(1, FILENAME)
        PrintLine(1, WWordPad)
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Writes the shared fields to FILENAME &amp; FDESIG, replacing any existing file. Errors
    ''' during the data write go to L1, while errors in the later ini update are ignored.
    ''' </summary>
    Public Sub MINISAVE()
        Dim FileInput As String
        On Error GoTo L1

        PARENT_Renamed.Text = MINITITLE & " - Saving file"
        ' FileClose with no argument closes every open file, so number 1 is free for the open
        ' below.
        FileClose()

        FileInput = FILENAME & FDESIG
        FileOpen(1, FileInput, OpenMode.Output)

        ' Values are written in exactly the order MINILOAD reads them. WriteLine writes a
        ' delimited format that Input parses back.
        WriteLine(1, EIRPFreq)
        WriteLine(1, EIRPNumElements)
        WriteLine(1, EIRPDirectivity)
        WriteLine(1, EIRPEfficiency)
        WriteLine(1, EIRPMismatch)
        WriteLine(1, EIRPPowerElement)
        WriteLine(1, EIRPScanAngle)
        WriteLine(1, EIRPLattice)
        WriteLine(1, PEIRP)
        WriteLine(1, PTxFreqLow)
        WriteLine(1, PTxFreqHigh)
        WriteLine(1, PTxElementEIRP)
        WriteLine(1, PTxCost)
        WriteLine(1, PTxScanAngle)
        WriteLine(1, TxLattice)
        WriteLine(1, ParTxCombo1)
        WriteLine(1, ParTxCombo2)
        WriteLine(1, ParTxCombo3)
        WriteLine(1, ParTx0)
        WriteLine(1, ParTx1)
        WriteLine(1, ParTx2)
        WriteLine(1, ParTx3)
        WriteLine(1, ParTx4)
        WriteLine(1, ParTx5)

        WriteLine(1, GTFreq)
        WriteLine(1, GTNumElements)
        WriteLine(1, GTDirectivity)
        WriteLine(1, GTEfficiency)
        WriteLine(1, GTMismatch)
        WriteLine(1, GTSkyTemp)
        WriteLine(1, GTRxNF)
        WriteLine(1, GTAntennaTemp)
        WriteLine(1, GTScanAngle)
        WriteLine(1, GTLattice)

        WriteLine(1, PRxGT)
        WriteLine(1, PRxFreqLow)
        WriteLine(1, PRxFreqHigh)
        WriteLine(1, PRxElementGain)
        WriteLine(1, PRxCostElement)
        WriteLine(1, PRxScanAngle)
        WriteLine(1, PRxTemp)
        WriteLine(1, PRxLattice)
        WriteLine(1, ParRxCombo1)
        WriteLine(1, ParRxCombo2)
        WriteLine(1, ParRxCombo3)
        WriteLine(1, ParRx0)
        WriteLine(1, ParRx1)
        WriteLine(1, ParRx2)
        WriteLine(1, ParRx3)
        WriteLine(1, ParRx4)
        WriteLine(1, ParRx5)

        WriteLine(1, LowFreq)
        WriteLine(1, HighFreq)
        WriteLine(1, NumArray)

        FileClose(1)

        ' The data file is already complete and closed at this point, so a failure to update PHASE
        ' GOLD.ini does not report the save as failed.
        On Error Resume Next

        'remember file name
        FileInput = DIRNAME & "PHASE GOLD.ini"
        FileOpen(2, FileInput, OpenMode.Output)
        PrintLine(2, FILENAME)
        PrintLine(2, WWordPad)
        FileClose(2)

        Windows.Forms.Cursor.Current = Cursors.Default
        PARENT_Renamed.Text = MINITITLE & " " & FILENAME & FDESIG

        Exit Sub

' Reached from any error while opening or writing the data file, which may then be left partly
' written.
L1:
        FileClose()
        PARENT_Renamed.Text = MINITITLE & " " & "[NO FILE SAVED]"
        Windows.Forms.Cursor.Current = Cursors.Default
        Msg = "File cannot be saved!" & Chr(13) & ErrorToString(Err.Number)
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Err.Clear()

    End Sub

End Module
