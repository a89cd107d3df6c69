' Splits a frequency range into a chosen number of back-to-back bands that share one fractional
' bandwidth, and writes the band edges to a text report. The click handler reads the low
' frequency, high frequency and band count from the three fields and puts the limits in order. It
' then sizes ArrayFreq and calls BandWidth, which fills ArrayFreq and BW before the report is
' written and opened with the program named by WWordPad. The field handlers share FIRSTKEY,
' KeyDone and TextInitial, so the first keystroke replaces a field's text and leaving an edited
' field re-evaluates it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class MultiRxArray
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Is 0 until the first keystroke in the current field. That keystroke saves the old text and
    ''' clears the field.
    ''' </summary>
    Dim FIRSTKEY As Short
	
	''' <summary>
	''' Set by any keypress. It tells the Leave handler that the field needs re-evaluating.
	''' </summary>
	Dim KeyDone As Short
	
	''' <summary>
	''' Band edges at indices 1 to NumArray+1. Band n runs from ArrayFreq(n) to ArrayFreq(n+1).
	''' </summary>
	Dim ArrayFreq() As Single
	''' <summary>
	''' Fractional bandwidth. After BandWidth with more than one band, it holds the per-band value
	''' rather than the whole range's.
	''' </summary>
	Dim BW As Single
	
	''' <summary>
	''' Needs LowFreq &lt; HighFreq and ArrayFreq sized to at least NumArray+1.
	''' </summary>
	Private Sub BandWidth()
		
		Dim E, I, J As Single
		Dim K, M, N As Single
		Dim L As Integer
		
		' Fractional bandwidth is width over centre, 2(H-L)/(H+L). For example, 2 to 8 GHz gives
		' 1.2.
		BW = 2 * (HighFreq - LowFreq) / (HighFreq + LowFreq)
		If NumArray = 1 Then
			ArrayFreq(1) = LowFreq
			ArrayFreq(2) = HighFreq
		Else
			K = LowFreq
			' The bisection's lower bound is a tenth of the even share, BW/(NumArray*10). K keeps
			' the residual at that bound.
			I = BW / (NumArray * 10)
			For L = 1 To NumArray
				K = (2 + I) * K / (2 - I)
			Next L
			N = K
			K = N - HighFreq
			J = BW
' Bisects for the per-band M where LowFreq*((2+M)/(2-M))^NumArray equals HighFreq. Each band with
' bandwidth M has an upper/lower edge ratio of (2+M)/(2-M).
B1: 
			M = (I + J) / 2
			E = LowFreq
			For L = 1 To NumArray
				E = (2 + M) * E / (2 - M)
			Next L
			N = E
			E = N - HighFreq
			' Stops when the top edge is within 0.001 of HighFreq, in the same units as the
			' inputs.
			If System.Math.Abs(E) < 0.001 Then
				BW = M
				ArrayFreq(1) = LowFreq
				For L = 1 To NumArray
                    ' Example: 2 to 8 with two bands gives M≈0.667 and ratio 2, so the edges are
                    ' 2, 4, 8.
                    ArrayFreq(L + 1) = ArrayFreq(L) * (2 + BW) / (2 - BW)
                Next L
			Else
				' If the midpoint residual has the same sign as the lower bound's, the root lies
				' above the midpoint.
				If System.Math.Sign(K) = System.Math.Sign(E) Then
					I = M
					K = E
				Else
					J = M
				End If
				GoTo B1
			End If
		End If
		
	End Sub
	
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Dim PI As Single
        Dim FileName As String
        Dim sp As Short
        Dim F1, F2, K As Single
        Dim X As Single
        On Error GoTo Error_Renamed
        PI = 4 * System.Math.Atan(1) / 180
        LowFreq = COMPUTE.EVAL(txtFIELD(0).Text)
        HighFreq = COMPUTE.EVAL(txtFIELD(1).Text)
        NumArray = COMPUTE.EVAL(txtFIELD(2).Text)
        ' Only the count is checked here. The limits are swapped below rather than rejected.
        If NumArray < 1 Then
            MessageBox.Show("Number of Arrays must be at least 1", MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If HighFreq < LowFreq Then
            X = HighFreq
            HighFreq = LowFreq
            LowFreq = X
        End If
        sp = NumArray + 1
        ' Index 0 is left unused. The loops use 1 to NumArray+1.
        ReDim ArrayFreq(sp)
        BandWidth()
        FileName = "MultiBands.TXT"

        FileOpen(3, FileName, OpenMode.Output)
        PrintLine(3, FileName & " " & DateString & " " & TimeString)
        PrintLine(3, " ")
        PrintLine(3, "Number of Arrays = " & Str(NumArray))
        PrintLine(3, "fractional bandwidth (%) = " & COMPUTE.NSTR(BW * 100, 1))
        PrintLine(3, "Array", TAB(8), "Lowest frequency (GHz)", TAB(33), "Highest frequency (GHz)")

        For sp = 1 To NumArray
            F1 = ArrayFreq(sp)
            F2 = ArrayFreq(sp + 1)
            PrintLine(3, Str(sp), TAB(8), COMPUTE.NSTR(F1, 1), TAB(33), COMPUTE.NSTR(F2, 1))
        Next sp
        FileClose(3)
        ' The final True waits for the viewer to exit before returning.
        idProg = Shell(WWordPad & " " & FileName, AppWinStyle.MaximizedFocus, True)
        Exit Sub
Error_Renamed: 
        ' Error 53 is "file not found", so the file name is added to the message.
        If Err.Number = 53 Then
            Msg = "Error in " & MERR & Chr(13) & ErrorToString(Err.Number) & Chr(13) & FileName
            MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            Msg = "Error in " & MERR & Chr(13) & ErrorToString(Err.Number)
            MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            ' Closes every open file, so channel 3 is not left open after a write failure.
            FileClose()
            Exit Sub
        End If
        
    End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Me.Close()
	End Sub
	
    Private Sub MultiRxArray_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim Shift As Integer = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub

    Private Sub MultiRxArray_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        Me.Font = FS
        For I = 0 To 2
            Label1(I).Font = FS
        Next I
        For I = 0 To 2
            txtFIELD(I).Font = FS
            txtFIELD(I).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Next I
        Command2.Font = FSLarge
        Command4.Font = FS
        Command2.BackColor = LightBlue
        Command4.BackColor = LightBlue
        MERR = "Multiple frequency bands"
        Me.Text = MERR
        txtFIELD(0).Text = COMPUTE.NSTR(LowFreq, 1)
        txtFIELD(1).Text = COMPUTE.NSTR(HighFreq, 1)
        txtFIELD(2).Text = COMPUTE.NSTR(NumArray, 1)
        ' Lets the form see Escape before the focused text box handles it.
        Me.KeyPreview = True
        Me.Icon = New System.Drawing.Icon(MINIICON)
        KeyDone = 0
        FIRSTKEY = 0
    End Sub

    Private Sub TXTFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFIELD.Enter
        Dim index As Integer = txtFIELD.GetIndex(eventSender)
        FIRSTKEY = 0
        txtFIELD(index).BackColor = LightGray
    End Sub

    Private Sub TXTFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFIELD.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Dim index As Integer = txtFIELD.GetIndex(eventSender)
        If FIRSTKEY = 0 Then
            TextInitial = txtFIELD(index).Text
            txtFIELD(index).Text = ""
            FIRSTKEY = 1
        End If
        ' Field 2 is the band count, so it takes digits only. The other fields also accept E, e
        ' and the decimal point.
        Select Case index
            Case 0, 1, 3 To 10
                Select Case KeyAscii

                    Case Asc("0") To Asc("9")

                    Case Asc("E"), Asc("e"), Asc("."), 8 'only numbers  and back space

                    Case Else
                        KeyAscii = 0
                        Call Beep()
                End Select
            Case 2
                Select Case KeyAscii

                    Case Asc("0") To Asc("9")

                    Case 8

                    Case Else
                        KeyAscii = 0
                        Call Beep()
                End Select
        End Select
        KeyDone = 1
        ' A zero character marked as handled drops the key from the text box.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub TXTFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFIELD.Leave
        Dim index As Integer = txtFIELD.GetIndex(eventSender)
        Dim X As Single
        On Error Resume Next
        ' A field that was only tabbed through keeps its text unchanged.
        If KeyDone = 1 Then
            If txtFIELD(index).Text = "" Then txtFIELD(index).Text = TextInitial
            X = COMPUTE.EVAL(txtFIELD(index).Text)
            ' If evaluation raises an error, the value falls back to the text the field had before
            ' editing.
            If Err.Number > 0 Then Call Beep() : X = COMPUTE.EVAL(TextInitial)
            Select Case index
                Case 2
                    ' Keeps the band count at least 1, matching the check in the click handler.
                    If X < 1 Then X = 1
                    txtFIELD(index).Text = COMPUTE.NSTR(X, 4)
                Case 4
                Case Else
                    txtFIELD(index).Text = COMPUTE.NSTR(X, 1)
            End Select
        End If
        txtFIELD(index).BackColor = TEXTBack
        KeyDone = 0
        FIRSTKEY = 0
    End Sub
End Class
