' Builds a rational-function model of an impedance sweep and reports the VSWR bandwidth, using an
' external solver run through a batch file. Load deletes leftover work files and counts the
' (frequency, resistance, reactance) triplets in the Zname file to size the model. Command1_Click
' writes imped.in and runs the solver, then merges measured and interpolated points into PDATA. It
' also writes the resonance, the bandwidth and the model coefficients to ZZ.OUT. The text boxes,
' option buttons and Command2/Command5 then edit the inputs, choose the plotted column, show the
' report or open the chart, all through shared globals.
#Region "Imports"
Imports System.Math
Imports System.Threading
#End Region

Partial Friend Class mbpe
	
	''' <summary>
	''' 0 until the first keystroke after a text box gains focus; KeyPress uses it to save and clear
	''' the old text once per visit.
	''' </summary>
	Private FirstKey As Short
	''' <summary>
	''' Number of data rows in PDATA: the measured samples plus the NumInterpolate + 1 interpolated
	''' points.
	''' </summary>
	Private ITotal As Short
	''' <summary>
	''' Set to 1 by any keystroke in a text box; Leave validates the field only when it is 1, then
	''' resets it.
	''' </summary>
	Private KeyDone As Short
	Private PNumb6 As Short
	
	''' <summary>
	''' Path of the text report written by Command1_Click and opened by Command2_Click.
	''' </summary>
	Private Zout As String
	
	''' <summary>
	''' Control arrays over the designer controls; each method rebuilds the ones it uses rather than
	''' relying on another method having filled them.
	''' </summary>
	Private Label1() As Label
	Private txtFIELD() As TextBox
    Private Option1() As RadioButton

	''' <summary>
	''' Makes the form an MDI child of the parent's form and shows that parent so the child has a
	''' visible container.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = PARENT_Renamed.FindForm
        PARENT_Renamed.FindForm.Show()
	End Sub
	
	''' <summary>
	''' Hides the plot-type buttons, the caption and range labels 4 to 12 and the report and chart
	''' buttons until Command1_Click produces fresh results.
	''' </summary>
	Public Sub CLEAR_PLOT()
		
		Dim i As Short
		
        Label1 = New Label() {Me._label1_0, Me._label1_1, Me._label1_2, Me._label1_3, Me._label1_4, Me._label1_5, Me._label1_6, Me._label1_7, Me._label1_8, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_14, Me._label1_15, Me._label1_16, Me._label1_17, Me._label1_18}
        Option1 = New RadioButton() {Me._Option1_0, Me._Option1_1, Me._Option1_2}
		For i = 0 To 2
			Option1(i).Visible = False
		Next i
		
		For i = 4 To 12
            Label1(i).Visible = False
		Next i
		
		Command5.Visible = False
		Command5.Enabled = False
		Command2.Visible = False
		Command2.Enabled = False
		
	End Sub
	
	
	''' <summary>
	''' Counts the samples in Zname, derives the numerator and denominator coefficient counts from
	''' that count and shows them with the current input values.
	''' </summary>
	Public Sub Intitiate_Interpolate()

		Dim i As Short
		Dim NV As Single
		Dim RV As Single
		Dim MV As Single

        txtFIELD = New TextBox() {Me._TXTfield_0, Me._TXTfield_1, Me._TXTfield_2}
        Label1 = New Label() {Me._label1_0, Me._label1_1, Me._label1_2, Me._label1_3, Me._label1_4, Me._label1_5, Me._label1_6, Me._label1_7, Me._label1_8, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_14, Me._label1_15, Me._label1_16, Me._label1_17, Me._label1_18}

		' Channel 11 is reused throughout the form, so it is closed first; FileOpen fails on a
		' file number that is still open.
		FileClose(11)
		FileOpen(11, Zname, OpenMode.Input)

		i = 0
		' Each pass reads one triplet and bumps i, so i ends as the number of triplets; the test
		' is after the reads, so at least one triplet is read.
		Do 
			i = i + 1
			Input(11, NV)
			Input(11, RV)
			Input(11, MV)
		Loop While EOF(11) = False

		FileClose(11)

		' Fewer than three samples cannot give at least one denominator coefficient; the form is
		' shut down after the message.
		If i < 3 Then
			Msg = "There are insufficient samples!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close)) ' closed once Load and Show are done: Mono fails on a Close inside Load
		End If

		CLEAR_PLOT()

		NumInterpolate = 10
		NumSamples = i
        ' Numerator count is about half the samples, rounded: 5 samples give Int(3.0) = 3, while 4
        ' give Int(2.5) = 2.
        NumCoeff = CShort(Int(NumSamples / 2 + 0.5))
		' The remaining samples go to the denominator, minus one: 5 samples give 5 - 3 - 1 = 1,
		' and 3 samples give 0, which Command1_Click rejects.
		DenCoeff = NumSamples - NumCoeff - 1
		
		Label1(2).Text = "Number of sampling points = "

        Label1(13).Text = Str(NumSamples)
        Label1(14).Text = Str(NumCoeff)
        Label1(15).Text = Str(DenCoeff)
		
		txtFIELD(0).Text = Trim(Str(NumInterpolate))

		Label2.Text = Zname

		txtFIELD(1).Text = Trim(Str(NORMVSWR))
		txtFIELD(2).Text = Trim(Str(BandwidthVSWR))

    End Sub
	
	''' <summary>
	''' Writes the solver input from the current text boxes and Zname, then runs the solver and
	''' waits for it, so IMPED.OUT is ready when this returns.
	''' </summary>
	Public Sub Interpolate()

		Dim i As Short
		Dim NR As Single
		Dim MR As Single
		Dim XR As Single

        txtFIELD = New TextBox() {Me._TXTfield_0, Me._TXTfield_1, Me._TXTfield_2}

		' The text boxes are read here, so the values that Leave validated take effect only when
		' results are next computed.
		NumInterpolate = CShort(EVAL(txtFIELD(0).Text))
		NORMVSWR = EVAL(txtFIELD(1).Text)
		BandwidthVSWR = EVAL(txtFIELD(2).Text)

		' imped.in holds one line with the coefficient and sample counts, one line with the
		' interpolation count, then each sample triplet copied unchanged.
		FileOpen(2, UserDir & "imped.in", OpenMode.Output)
		WriteLine(2, NumCoeff, DenCoeff, NumSamples)
		WriteLine(2, NumInterpolate)

		FileClose(11)
		FileOpen(11, Zname, OpenMode.Input)

		Do 
			
			Input(11, NR)
			Input(11, XR)
			Input(11, MR)
			WriteLine(2, NR, XR, MR)
			
		Loop While EOF(11) = False

		FileClose(11)
		FileClose(2)

		Dim zfilename As String
        Dim temp As String = UserDir

        FileClose(11)
        ' The batch file clears the console, then starts the solver with the quoted work directory
        ' as its argument.
        FileOpen(11, UserDir & "MINIRUN.BAT", OpenMode.Output)

        'must add this command to clear the screen for first run
        PrintLine(11, "CLS")
        zfilename = """" & DIRNAME & "MBPE.EXE" & """" & " " & """" & temp

        PrintLine(11, zfilename)
        FileClose(11)

        ' Wait is True, so this call blocks until the batch file exits and the solver has written
        ' its output.
        IdProg = Shell(UserDir & "MINIRUN.BAT", AppWinStyle.MaximizedFocus, True)

	End Sub


    ''' <summary>
    ''' Computes everything shown: VSWR for each sample, the solver's interpolated curve, the first
    ''' reactance zero crossing, the VSWR bandwidth and the coefficient listing, then sets up the
    ''' plot controls.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        Dim i As Short
        Dim NR As Single
        Dim MR As Single
        Dim XR As Single
        Dim NV As Single
        Dim RV As Single
        Dim MV As Single
        Dim FQ As Single

        Dim j As Short
        Dim JP As Short
        Dim DELT As Single
        Dim RGrad As Single
        Dim Freqs() As Single
        Dim RValue2() As Single
        Dim RValue1() As Single
        Dim VSWR() As Single
        Dim RGrad3 As Single
        Dim VSWR1 As Single
        Dim VSWR2 As Single
        Dim RLow As Single
        Dim Freq1 As Single
        Dim Freq2 As Single
        Dim RHigh As Single
        Dim BW As Single
        Dim ReA As Double
        Dim ReW As Double
        Dim Refac As Double
        Dim Reflect As Double
        Dim Value1 As Single
        Dim FLow As Single
        Dim FHigh As Single
        Dim BWPercent As Single

        Option1 = New RadioButton() {Me._Option1_0, Me._Option1_1, Me._Option1_2}

        ' Any runtime error jumps to the handler at the end, which closes all three file channels.
        On Error GoTo ERR_Renamed

        Label1 = New Label() {Me._label1_0, Me._label1_1, Me._label1_2, Me._label1_3, Me._label1_4, Me._label1_5, Me._label1_6, Me._label1_7, Me._label1_8, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_14, Me._label1_15, Me._label1_16, Me._label1_17, Me._label1_18}

        Zout = UserDir & "ZZ.OUT"

        FileOpen(3, Zout, OpenMode.Output)

        ' The report starts with the sample file name and the time of the run.
        PrintLine(3, Zname & vbCrLf & DateTime.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy"))
        PrintLine(3, "")

        [PrintLine](3, "Characteristic impedance           = " & NORMVSWR)
        [PrintLine](3, "Bandwidth definition (VSWR)        = " & BandwidthVSWR & " to 1")

        ' Must run before IMPED.OUT is read below, because it writes the solver input and waits
        ' for the solver.
        Call Interpolate()

        ' PDATA rows 1 to NumSamples hold the measured points and the following NumInterpolate + 1
        ' rows hold the interpolated ones; row 0 is unused.
        ITotal = NumInterpolate + NumSamples + 1
        ReDim PDATA(3, ITotal)

        Dim SampleCount As Short = 0

        FileClose(11)
        FileOpen(11, Zname, OpenMode.Input)

        Do

            Input(11, FQ)
            Input(11, RV)
            Input(11, NV)

            ' |Gamma| = |Z - Z0| / |Z + Z0| with Z = R + jX; e.g. R = 100, X = 0, Z0 = 50 gives
            ' RLow = 50, RHigh = 150, Reflect = 7500/22500 = 0.333 and VSWR = 1.333/0.667 = 2.
            RLow = RV - NORMVSWR
            RHigh = RV + NORMVSWR


            ReA = RHigh * RHigh + NV * NV
            ReW = (RHigh * RLow - NV * NV) / ReA
            Refac = (NV * RHigh + RLow * NV) / ReA

            Reflect = Sqrt(ReW * ReW + Refac * Refac)

            ' A reflection of 1 or more has no finite VSWR, so 0 is stored as a marker; the
            ' bandwidth search below skips such points.
            If Reflect >= 1.0# Then
                VSWR1 = 0.0#
            Else
                VSWR1 = (1.0# + Reflect) / (1.0# - Reflect)
            End If

            SampleCount = SampleCount + 1

            PDATA(0, SampleCount) = FQ
            PDATA(1, SampleCount) = RV
            PDATA(2, SampleCount) = NV
            PDATA(3, SampleCount) = VSWR1

        Loop While EOF(11) = False

        FileClose(11)


        ' Arrays are used from index 1, matching the 1-based loop over the NumInterpolate + 1
        ' solver points.
        ReDim Freqs(NumInterpolate + 1)
        ReDim RValue2(NumInterpolate + 1)
        ReDim RValue1(NumInterpolate + 1)
        ReDim VSWR(NumInterpolate + 1)

        ' RGrad tracks the sign of the reactance until its first change, and JP is the bandwidth
        ' search state (0 before the band, 1 inside it, 2 both edges found, 3 band already entered
        ' at the first point).
        RGrad = 1
        JP = 0

        FLow = 0.0#
        FHigh = 0.0#
        RGrad3 = 0.0#
        VSWR2 = 0.0#

        FileClose(11)
        ' Channel 11 stays open after this loop, because the coefficient pairs that follow the
        ' interpolated points are read from it further down.
        FileOpen(11, UserDir & "IMPED.OUT", OpenMode.Input)
        For j = 1 To NumInterpolate + 1

            Input(11, Freqs(j))
            Input(11, RValue1(j))
            Input(11, RValue2(j))

            ' Only the first change of reactance sign is recorded; RGrad becomes 0 afterwards, and
            ' a zero first reactance also gives 0, so then no crossing is searched.
            If j = 1 Then
                RGrad = Sign(RValue2(j))
            ElseIf RGrad = 0 Then
            Else

                If Sign(RValue2(j)) <> RGrad Then

                    RGrad = 0
                    If j > 1 Then
                        Freq1 = Freqs(j - 1)
                        Freq2 = Freqs(j)
                        Value1 = RValue2(j - 1)
                        VSWR1 = RValue2(j)
                        ' Linear zero crossing: X = -10 at 100 and X = 5 at 110 give 100 + 10 * 10
                        ' / 15 = 106.67; BW stays 0 if no crossing occurs.
                        BW = Freq1 + (Freq2 - Freq1) * Abs(Value1) / Abs(Value1 - VSWR1)
                    Else
                        BW = 0.0#
                    End If

                End If

            End If

            RLow = RValue1(j) - NORMVSWR
            RHigh = RValue1(j) + NORMVSWR

            ReA = RHigh * RHigh + RValue2(j) * RValue2(j)
            ReW = (RHigh * RLow - RValue2(j) * RValue2(j)) / ReA
            Refac = (RValue2(j) * RHigh + RLow * RValue2(j)) / ReA

            Reflect = Sqrt(ReW * ReW + Refac * Refac)

            If Reflect >= 1.0# Then
                VSWR(j) = 0.0#
            Else
                VSWR(j) = (1.0# + Reflect) / (1.0# - Reflect)
            End If

            ' Zero-VSWR markers are skipped; once JP reaches 2 the edges are fixed, and JP = 3 has
            ' no further transition, so no bandwidth is reported in that case.
            If VSWR(j) = 0.0# Then
            Else
                If JP <> 2 Then
                    If JP = 0 And VSWR(j) < BandwidthVSWR And j = 1 Then
                        ' The first point is already inside the band, so its lower edge is not known.
                        JP = 3
                    ElseIf JP = 0 And VSWR(j) < BandwidthVSWR Then
                        JP = 1
                        Freq1 = Freqs(j - 1)
                        Freq2 = Freqs(j)
                        Value1 = VSWR(j - 1)
                        VSWR1 = VSWR(j)
                        ' Lower edge where VSWR falls through the limit: 3 at 100 and 1.5 at 110
                        ' with limit 2 give 100 + 10 * 1 / 1.5 = 106.67.
                        FLow = Freq1 + (Freq2 - Freq1) * Abs(Value1 - BandwidthVSWR) / Abs(Value1 - VSWR1)
                    ElseIf JP = 1 And VSWR(j) > BandwidthVSWR Then
                        JP = 2
                        Freq1 = Freqs(j - 1)
                        Freq2 = Freqs(j)
                        Value1 = VSWR(j - 1)
                        VSWR1 = VSWR(j)
                        ' Upper edge where VSWR rises back above the limit, found with the same
                        ' linear interpolation.
                        FHigh = Freq1 + (Freq2 - Freq1) * Abs(BandwidthVSWR - Value1) / Abs(VSWR1 - Value1)
                    End If
                End If
            End If

            SampleCount = SampleCount + 1

            PDATA(0, SampleCount) = Freqs(j)
            PDATA(1, SampleCount) = RValue1(j)
            PDATA(2, SampleCount) = RValue2(j)
            PDATA(3, SampleCount) = VSWR(j)

        Next j

        [PrintLine](3, "Resonant frequency= " & NSTR(BW, 5))

        If JP = 2 Then
            ' Bandwidth is relative to the mid frequency: FLow = 106.67 and FHigh = 120 give 100 *
            ' 13.33 / 113.33 = 11.76 percent.
            BWPercent = 100.0# * (FHigh - FLow) / (FLow + (FHigh - FLow) / 2.0#)

            [PrintLine](3, "VSWR Bandwidth (%) = " & NSTR(BWPercent, 5))

        Else

            [PrintLine](3, "VSWR Bandwidth (%) was not computed!")

        End If

        PrintLine(3, " ")

        [PrintLine](3, "Number of numerator coefficients   = " & CStr(NumCoeff))
        [PrintLine](3, "Number of denominator coefficients = " & CStr(DenCoeff))

        [PrintLine](3, "Coefficient", "Numerator coefficients")

        [PrintLine](3, " ", "Real", "Imaginary")

        ' With no numerator or denominator coefficients there is nothing to list, so the files are
        ' closed and the controls stay hidden.
        If NumCoeff <= 0 Then
            Msg = "Model based parameters cannot be computed correctly."
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            FileClose(11)
            FileClose(3)
            Exit Sub
        End If
        If DenCoeff <= 0 Then
            Msg = "Model based parameters cannot be computed correctly."
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            FileClose(11)
            FileClose(3)
            Exit Sub
        End If

        ' Numerator pairs are indexed 0 to NumCoeff, so NumCoeff + 1 real and imaginary pairs are
        ' read, followed by DenCoeff denominator pairs indexed from 1.
        For i = 0 To NumCoeff
            Input(11, ReW)
            Input(11, Refac)
            [PrintLine](3, i, NSTR(ReW, 5), NSTR(Refac, 5))
        Next i
        PrintLine(3, " ")
        PrintLine(3, "Coefficient", "Denominator")
        PrintLine(3, " ", "Real", "Imaginary")
        For i = 1 To DenCoeff
            Input(11, ReW)
            Input(11, Refac)
            [PrintLine](3, i, NSTR(ReW, 5), NSTR(Refac, 5))
        Next i

        FileClose(11)
        FileClose(3)

        ' PNUMB is the number of interpolated points, NumInterpolate + 1.
        PNUMB = NumInterpolate + 1

        For i = 0 To 18
            Label1(i).Visible = True
        Next i
        For i = 0 To 2
            Option1(i).Visible = True
        Next i
        Command2.Visible = True
        Command2.Enabled = True
        Command5.Visible = True
        Command5.Enabled = True

        ' The frequency range over all ITotal points, measured and interpolated, sets the abscissa
        ' labels.
        PD1 = 0
        maximum(0) = -1.0E+32
        minimum(0) = 1.0E+32

        For i = 1 To ITotal
            If PDATA(PD1, i) < minimum(0) Then minimum(0) = PDATA(PD1, i)
            If PDATA(PD1, i) > maximum(0) Then maximum(0) = PDATA(PD1, i)
        Next i

        Label1(9).Text = Str(minimum(0))
        Label1(10).Text = Str(maximum(0))

        maximum(1) = -1.0E+32
        minimum(1) = 1.0E+32
        ' Resistance (PDATA row 1) is the default ordinate, matching Option1(0) being checked
        ' below.
        PD2 = 1
        For i = 1 To ITotal
            If PDATA(PD2, i) < minimum(1) Then minimum(1) = PDATA(PD2, i)
            If PDATA(PD2, i) > maximum(1) Then maximum(1) = PDATA(PD2, i)
        Next i

        Label1(4).Text = "resistance, ohms"
        Label1(11).Text = Str(minimum(1))
        Label1(12).Text = Str(maximum(1))

        Option1(0).Checked = True

        Exit Sub
' Reached from any runtime error after On Error GoTo; all three channels are closed so later
' FileOpen calls on them succeed.
ERR_Renamed: 
        Msg = "Model based parameters cannot be computed correctly!"
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        FileClose(11)
        FileClose(3)
        FileClose(2)

    End Sub

	
    ''' <summary>
    ''' Opens the ZZ.OUT report in the external editor named by WWordPad, if the report exists.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click

        Zout = UserDir & "ZZ.OUT"

        If FILEEXISTS((Zout)) Then
            ' Lets a failed Shell set Err instead of raising, so the branch below can handle it.
            On Error Resume Next
            IdProg = Shell(WWordPad & " " & Chr(34) & Zout & Chr(34), AppWinStyle.MaximizedFocus)
            If Err.Number > 0 Then
                Err.Clear()
                Call ApplicationChange(1) 'deactivates all windows: call activates the parent form
            Else
                ' Pauses one second after a successful launch of the editor.
                Thread.Sleep(1000)
            End If
        Else
            Msg = Zout & " text file cannot be found!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


    End Sub
	
	''' <summary>
	''' Reruns the solver with the current inputs and rereads its output and the samples, then sets
	''' the resistance axis labels from PDATA as Command1_Click filled it.
	''' </summary>
	Private Sub PlotOptions()
		
		Dim i As Short
		Dim k As Short
		Dim NR As Single
		Dim MR As Single
		Dim XR As Single
		Dim FQ As Single
		
		Dim RLow As Single
		Dim RHigh As Single
		Dim ReA As Double
		Dim ReW As Double
		Dim Refac As Double
		Dim Rnumb As Single
		Dim VSWR As Double
		Dim ymax As Single
		Dim YMin As Single
		
        Label1 = New Label() {Me._label1_0, Me._label1_1, Me._label1_2, Me._label1_3, Me._label1_4, Me._label1_5, Me._label1_6, Me._label1_7, Me._label1_8, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_14, Me._label1_15, Me._label1_16, Me._label1_17, Me._label1_18}

        Option1 = New RadioButton() {Me._Option1_0, Me._Option1_1, Me._Option1_2}
		
		Call Interpolate()
		PNUMB = NumInterpolate + 1
		
		FileClose(11)
		FileOpen(11, UserDir & "IMPED.OUT", OpenMode.Input)
		For i = 1 To PNUMB
			Input(11, FQ)
			Input(11, NR)
			Input(11, XR)
			
			RLow = NR - NORMVSWR
			RHigh = NR + NORMVSWR
			
			ReA = RHigh * RHigh + XR * XR
			ReW = (RHigh * RLow - XR * XR) / ReA
			Refac = (XR * RHigh + RLow * XR) / ReA
			
			VSWR = Sqrt(ReW * ReW + Refac * Refac)
			
			If VSWR >= 1 Then
				Rnumb = 0
			Else
				Rnumb = (1 + VSWR) / (1 - VSWR)
			End If
		Next i
		
		FileClose(11)
		
		' PNumb6 keeps the count of interpolated points.
		PNumb6 = PNUMB
		
		
		FileClose(11)
		FileOpen(11, Zname, OpenMode.Input)
		For i = 1 To NumSamples
			Input(11, FQ)
			Input(11, NR)
			Input(11, XR)
			
			' k is the PDATA row a measured sample would occupy after the interpolated points.
			k = PNUMB + i
			
			RLow = NR - NORMVSWR
			RHigh = NR + NORMVSWR
			
			ReA = RHigh * RHigh + XR * XR
			ReW = (RHigh * RLow - XR * XR) / ReA
			Refac = (XR * RHigh + RLow * XR) / ReA
			
			VSWR = Sqrt(ReW * ReW + Refac * Refac)
			
			If VSWR >= 1 Then
				Rnumb = 0
			Else
				Rnumb = (1 + VSWR) / (1 - VSWR)
			End If
		Next i

        FileClose(11)
		
		ymax = - 1.0E+32
		YMin = 1.0E+32

		PD2 = 1
		For i = 1 To ITotal
			If PDATA(PD2, i) < YMin Then YMin = PDATA(PD2, i)
			If PDATA(PD2, i) > ymax Then ymax = PDATA(PD2, i)
		Next i
		
        For i = 0 To 18
            Label1(i).Visible = True
        Next i

        For i = 0 To 4
            Option1(i).Visible = True
        Next i
		Command5.Visible = True
		Command5.Enabled = True
		
		Label1(4).Text = "resistance, ohms"
		' The abscissa labels use the frequencies in PDATA rows 1 and PNUMB.
		Label1(9).Text = Str(PDATA(0, 1))
		Label1(10).Text = Str(PDATA(0, PNUMB))
		Label1(11).Text = Str(YMin)
		Label1(12).Text = Str(ymax)

        Option1(0).Checked = True

    End Sub
	
	''' <summary>
	''' Deletes the solver input, solver output, report and batch file, then closes the form; with
	''' ControlBox off this and Esc are the exits.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click

        If FILEEXISTS(UserDir & "imped.in") Then Kill(UserDir & "imped.in")
        If FILEEXISTS(UserDir & "imped.out") Then Kill(UserDir & "imped.out")
        If FILEEXISTS(UserDir & "zz.out") Then Kill(UserDir & "zz.out")
        If FILEEXISTS(UserDir & "MINIRUN.BAT") Then Kill(UserDir & "MINIRUN.BAT")

        Me.Close()

	End Sub

	''' <summary>
	''' Sets the shared chart globals (display type, axis indexes, title, abscissa caption, plot
	''' count) and opens the chart form.
	''' </summary>
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		
        ' With errors ignored, a chart failure does not stop FILENAME from being restored below.
        On Error Resume Next 'incase the user closes form exe or uses the paint capability

        DISTYPE = 19
        PD1 = 0
        PTITLE = MERR

        Dim Fname As String
        Dim Nplot As Short
        Dim Nabs As String

        Fname = FILENAME
        ' FILENAME is swapped to the sample file only for the chart, then set back to the caller's
        ' value once Show returns.
        FILENAME = Zname

        Nplot = 1

        Nabs = "frequency, " & Trim(FREQUNIT(FreqType))

        NUMPLOT = 1
        ABSCISSA = Nabs

        nChart = 100
                
        ScienceGraph.Show()

        FILENAME = Fname

	End Sub


	''' <summary>
	''' Esc (key code 27) does the same cleanup and close as Command4_Click.
	''' </summary>
	Private Sub mbpe_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim KeyAscii As Short = eventArgs.KeyCode
        Dim Index As Short = eventArgs.KeyData \ &H10000

        If KeyAscii = 27 Then
            If FILEEXISTS(UserDir & "imped.in") Then Kill(UserDir & "imped.in")
            If FILEEXISTS(UserDir & "imped.out") Then Kill(UserDir & "imped.out")
            If FILEEXISTS(UserDir & "zz.out") Then Kill(UserDir & "zz.out")
            If FILEEXISTS(UserDir & "MINIRUN.BAT") Then Kill(UserDir & "MINIRUN.BAT")
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Styles the controls, sets shared form state, removes leftover work files and then loads the
    ''' sample counts.
    ''' </summary>
    Private Sub mbpe_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Short

        Label1 = New Label() {Me._label1_0, Me._label1_1, Me._label1_2, Me._label1_3, Me._label1_4, Me._label1_5, Me._label1_6, Me._label1_7, Me._label1_8, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_14, Me._label1_15, Me._label1_16, Me._label1_17, Me._label1_18}
        txtFIELD = New TextBox() {Me._TXTfield_0, Me._TXTfield_1, Me._TXTfield_2}
        Option1 = New RadioButton() {Me._Option1_0, Me._Option1_1, Me._Option1_2}

        ' With the control box off, closing goes through Command4 or Esc, both of which delete the
        ' work files first.
        ControlBox = False

        For i = 0 To 18
            Label1(i).Font = FS
            Label1(i).ForeColor = fnFore
            Label1(i).BackColor = fnBack
        Next i

        Label2.Font = FS
        Label2.ForeColor = fnFore
        Label2.BackColor = fnBack

        For i = 0 To 2
            txtFIELD(i).Font = FS
            txtFIELD(i).ForeColor = fnFore
            txtFIELD(i).BackColor = fnBack
            txtFIELD(i).BorderStyle = BorderStyle.FixedSingle
        Next i

        For i = 0 To 2
            Option1(i).Font = FS
            Option1(i).ForeColor = fnFore
            Option1(i).BackColor = fnBack
        Next i

        Command1.Font = FSLarge : Command2.Font = FSLarge
        Command4.Font = FS : Command5.Font = FSLarge

        Command1.FlatStyle = FlatStyle.Flat : Command2.FlatStyle = FlatStyle.Flat
        Command4.FlatStyle = FlatStyle.Flat : Command5.FlatStyle = FlatStyle.Flat

        Command1.BackColor = LightBlue : Command2.BackColor = LightBlue
        Command4.BackColor = LightBlue : Command5.BackColor = LightBlue

        ' KeyPreview lets the form see Esc even while a text box has focus.
        Me.KeyPreview = True

        MERR = "IMPEDANCE INTERPOLATION (MBPE)"
        Me.Text = MERR
        Me.Height = 450

        ' A value below 1 is replaced by its reciprocal, e.g. 0.5 becomes 2.
        If NORMVSWR < 1.0# Then
            NORMVSWR = 1.0# / NORMVSWR
        End If

        ' Removes output from an earlier run so it cannot be read as if it came from this one.
        If FILEEXISTS(UserDir & "imped.in") Then Kill(UserDir & "imped.in")
        If FILEEXISTS(UserDir & "imped.out") Then Kill(UserDir & "imped.out")
        If FILEEXISTS(UserDir & "zz.out") Then Kill(UserDir & "zz.out")
        If FILEEXISTS(UserDir & "MINIRUN.BAT") Then Kill(UserDir & "MINIRUN.BAT")

		Call Intitiate_Interpolate()

		KeyDone = 0
		FirstKey = 0
		
	End Sub
	
	''' <summary>
	''' Changing the plotted quantity recomputes both axis ranges over all ITotal rows of PDATA.
	''' </summary>
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option1_2.CheckedChanged, _Option1_1.CheckedChanged, _Option1_0.CheckedChanged
		
		Dim i As Short
		Dim Trans As Short
		
        Label1 = New Label() {Me._label1_0, Me._label1_1, Me._label1_2, Me._label1_3, Me._label1_4, Me._label1_5, Me._label1_6, Me._label1_7, Me._label1_8, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_14, Me._label1_15, Me._label1_16, Me._label1_17, Me._label1_18}

        txtFIELD = New TextBox() {Me._TXTfield_0, Me._TXTfield_1, Me._TXTfield_2}
        Option1 = New RadioButton() {Me._Option1_0, Me._Option1_1, Me._Option1_2}

        ' CheckedChanged fires for the button being cleared as well as the one being set, so only
        ' the newly checked button does the work.
        If eventSender.Checked Then
            If eventSender Is _Option1_0 Then
                Trans = 0
            ElseIf eventSender Is _Option1_1 Then 
                Trans = 1
            ElseIf eventSender Is _Option1_2 Then 
                Trans = 2
            End If

            For i = 0 To 18
                Label1(i).Visible = True
            Next i
            For i = 1 To 2
                txtFIELD(i).Visible = True
            Next i
            For i = 0 To 2
                Option1(i).Visible = True
            Next i

            PD1 = 0 'redefine scaling index for abscissa
            maximum(0) = -1.0E+32
            minimum(0) = 1.0E+32
            For i = 1 To ITotal
                If PDATA(PD1, i) < minimum(0) Then minimum(0) = PDATA(PD1, i)
                If PDATA(PD1, i) > maximum(0) Then maximum(0) = PDATA(PD1, i)
            Next i

            Label1(9).Text = NSTR(minimum(0), 5)
            Label1(10).Text = NSTR(maximum(0), 5)

            ' PD2 selects the PDATA row used as the ordinate, and the global ORDINATE carries its
            ' caption to the chart.
            PD2 = 1 'redefine scaling index for ordinate (1-resistance, 2-reactance, 3-vswr)
            Label1(4).Text = ("resistance, ohms")

            If Option1(0).Checked Then
                PD2 = 1
                ORDINATE = "resistance, ohms" 'indicates resistance
                Label1(4).Text = ("Resistance, ohms")
            ElseIf Option1(1).Checked Then 
                PD2 = 2
                ORDINATE = "reactance, ohms" 'indicates reactance
                Label1(4).Text = ("Reactance, ohms")
            ElseIf Option1(2).Checked Then 
                PD2 = 3
                ORDINATE = "vswr" 'indicates vswr
                Label1(4).Text = ("VSWR")
            End If

            maximum(1) = -1.0E+32
            minimum(1) = 1.0E+32
            For i = 1 To ITotal
                If PDATA(PD2, i) < minimum(1) Then minimum(1) = PDATA(PD2, i)
                If PDATA(PD2, i) > maximum(1) Then maximum(1) = PDATA(PD2, i)
            Next i

            Label1(11).Text = NSTR(minimum(1), 5)
            Label1(12).Text = NSTR(maximum(1), 5)

        End If

    End Sub
	
	''' <summary>
	''' Resets the first-key flag so the next keystroke replaces the old text, and shades the active
	''' field.
	''' </summary>
	Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TXTfield_2.Enter, _TXTfield_1.Enter, _TXTfield_0.Enter

        Dim i As Short

        txtFIELD = New TextBox() {Me._TXTfield_0, Me._TXTfield_1, Me._TXTfield_2}

        If eventSender Is _TXTfield_0 Then
            i = 0
        ElseIf eventSender Is _TXTfield_1 Then
            i = 1
        ElseIf eventSender Is _TXTfield_2 Then
            i = 2
        End If

        FirstKey = 0
        txtFIELD(i).BackColor = LightGray

    End Sub

    ''' <summary>
    ''' Filters keystrokes: the point count accepts digits and backspace, while the impedance and
    ''' VSWR limit also accept exponent, sign and decimal point characters.
    ''' </summary>
    Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _TXTfield_2.KeyPress, _TXTfield_1.KeyPress, _TXTfield_0.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Dim temp As String
        Dim i As Short

        txtFIELD = New TextBox() {Me._TXTfield_0, Me._TXTfield_1, Me._TXTfield_2}

        If eventSender Is _TXTfield_0 Then
            i = 0
        ElseIf eventSender Is _TXTfield_1 Then
            i = 1
        ElseIf eventSender Is _TXTfield_2 Then
            i = 2
        End If

        ' The first keystroke saves the old text in TEXTINITIAL and empties the box, so typing
        ' replaces rather than appends; Leave can restore the saved text.
        If FirstKey = 0 Then
            TEXTINITIAL = txtFIELD(i).Text
            txtFIELD(i).Text = ""
            FirstKey = 1
        End If
		
		Select Case i
            Case 1, 2
                Select Case KeyAscii
                    
                    Case 48 To 57, 69, 101, 46, 43, 45, 8 'E,e,.,+,-
					Case Else
						KeyAscii = 0
				End Select
            Case 0
                Select Case KeyAscii
                    
                    Case 48 To 57, 8
					Case Else
						KeyAscii = 0
				End Select
			Case Else
		End Select

		KeyDone = 1
        ' A rejected key becomes Chr(0) and is marked handled, so the text box ignores it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
	
    ''' <summary>
    ''' Validates an edited field on exit, restoring the saved text when input is empty, bad, not
    ''' positive, or a point count below the sample count.
    ''' </summary>
    Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TXTfield_2.Leave, _TXTfield_1.Leave, _TXTfield_0.Leave

        Dim i As Short
        Dim temp As String

        Dim JL As Short

        Label1 = New Label() {Me._label1_0, Me._label1_1, Me._label1_2, Me._label1_3, Me._label1_4, Me._label1_5, Me._label1_6, Me._label1_7, Me._label1_8, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_9, Me._label1_10, Me._label1_11, Me._label1_12, Me._label1_13, Me._label1_14, Me._label1_15, Me._label1_16, Me._label1_17, Me._label1_18}
        Option1 = New RadioButton() {Me._Option1_0, Me._Option1_1, Me._Option1_2}

        ' Errors are collected in Err and checked below instead of being raised.
        On Error Resume Next

        txtFIELD = New TextBox() {Me._TXTfield_0, Me._TXTfield_1, Me._TXTfield_2}

        Dim temp1 As Single
        If eventSender Is _TXTfield_0 Then
            i = 0
        ElseIf eventSender Is _TXTfield_1 Then
            i = 1
        ElseIf eventSender Is _TXTfield_2 Then
            i = 2
        End If

        ' Without a keystroke since entry nothing changed, so only the colors and flags are reset.
        If KeyDone = 1 Then
            'see if user did not make a change and then clicked on text control
            If txtFIELD(i).Text = "" Then txtFIELD(i).Text = TEXTINITIAL

            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                temp1 = EVAL((TEXTINITIAL))
            Else
                temp1 = EVAL(txtFIELD(i).Text)

                If temp1 <= 0 Then
                    If i = 0 Then
                        Msg = "The number of interations points must be greater than zero!"
                    ElseIf i = 1 Then 
                        Msg = "The characteristic impedance must be greater than zero!"
                    ElseIf i = 2 Then 
                        Msg = "The bandwidth must be greater than zero!"
                    End If

                    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    temp1 = EVAL((TEXTINITIAL))
                Else
                    If i = 0 Then
                        ' The point count must reach the sample count: with 5 samples, entering 4
                        ' brings back the earlier value.
                        If temp1 < NumSamples Then

                            Msg = "The number of interations points must be at least the number of sample points!"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            temp1 = EVAL((TEXTINITIAL))

                        End If
                    End If
                End If

            End If

            ' Any accepted edit hides the results, because they no longer match the inputs until
            ' Command1 is pressed again.
            Call CLEAR_PLOT()


            txtFIELD(i).Text = Trim(Str(temp1))

            For JL = 4 To 12
                Label1(JL).Visible = False
            Next JL

            For JL = 0 To 2
                Option1(JL).Visible = False
            Next JL

        End If

        ' Removes the gray highlight set on Enter and clears both flags for the next field.
        txtFIELD(i).ForeColor = fnFore
        txtFIELD(i).BackColor = fnBack

        KeyDone = 0
        FirstKey = 0

    End Sub

End Class
