' Draws a polar coverage map on a 600 by 600 bitmap and lets the user edit the five angles and
' counts that shape it. Load fills the five Text1 boxes with defaults, parses them into the shared
' fields SCAN, TILT, ROLL, TSCAN and NumArrays, and calls Draw2D. The Text1 handlers filter
' keystrokes, remember the previous text, and on Leave validate the edited value, reparse all five
' boxes, swap in a fresh bitmap and redraw. Draw2D places every point at 2 pixels per degree away
' from vertical, so the ring of radius 180 pixels marks 90 degrees.
Partial Friend Class MODELIT
	Inherits System.Windows.Forms.Form
	
	Dim bmp As Bitmap
    Dim FirstKey, Keydone As Integer
    Dim NumArrays As Integer
    Dim ROLL, SCAN, TILT, TSCAN As Single
    Dim MERR As String
	
	Private Function ACOS(ByRef X As Single) As Single
		Dim PI As Single
		' 4 times Atan(1) gives PI.
		PI = 4.0# * Math.Atan(1.0#)
        ' The general formula below divides by Sqrt(1 - X*X), which is zero at X = 1 or -1, so
        ' these two ends return 0 and PI directly.
        If Math.Abs(X) = 1.0# Then
            If X = 1.0# Then
                ACOS = 0.0#
            Else
                ACOS = PI
            End If
            Exit Function
        End If
        ' For example X = 0.5 gives PI/2 - Atan(0.577) = PI/2 - PI/6 = PI/3.
        ACOS = PI / 2.0# - Math.Atan(X / Math.Sqrt(1.0# - X * X))
    End Function
    Sub Draw2D()
        Dim g As Graphics
        Dim GridPen As New Pen(Color.Gray, 0.5)
        Dim BlackPen As New Pen(Color.Black, 2)
        Dim RedPen As New Pen(Color.Red, 2)
        Dim PTC, PTS As Point
        Dim I, J, IX As Integer
        Dim ANGL, PI, DTR, PSI, ROL, PHI, THETA, TILT1, TH, PH, X, Y, Z, X1, Y1, Z1 As Single
        Dim S As String
        ' Any runtime error while drawing jumps to Bad_Parameters, leaving whatever was already
        ' drawn.
        On Error GoTo Bad_Parameters
        g = Graphics.FromImage(P2.Image)
        PI = 4.0# * Math.Atan(1.0#)
        DTR = 4.0# * Math.Atan(1.0#) / 180.0#

        'DRAW THE GRID
        PSI = SCAN * DTR
        ROL = TSCAN * DTR
        ' TILT is measured from the horizon, so it becomes an angle from vertical; TILT 15 gives
        ' THETA 75 degrees.
        THETA = (90.0# - TILT) * DTR
        PHI = ROLL * DTR

        ' Rings have radii 20 to 260 pixels, so at 2 pixels per degree each ring is 10 degrees and
        ' ring 9 (180 pixels, drawn red) is 90 degrees. These rectangles use absolute coordinates
        ' because the origin has not been moved yet.
        For I = 1 To 13
            IX = I * 20
            If I = 9 Then
                g.DrawEllipse(RedPen, New Rectangle(300 - IX, 300 - IX, 2 * IX, 2 * IX))
            Else
                g.DrawEllipse(GridPen, New Rectangle(300 - IX, 300 - IX, 2 * IX, 2 * IX))
            End If
        Next I

        ' From here on all points are relative to the centre of the 600 by 600 image.
        g.TranslateTransform(300, 300)

        ' Traces a cone of half angle TSCAN around an axis tilted ROLL from vertical. With ROLL 0
        ' every point has Z = cos(50 degrees) for TSCAN 50, so it draws a circle of radius 100
        ' pixels.
        For J = 0 To 361
            TH = J * DTR
            X = Math.Cos(ROL) * Math.Sin(PHI) + Math.Sin(ROL) * Math.Cos(TH) * Math.Cos(PHI)
            Y = Math.Sin(ROL) * Math.Sin(TH)
            Z = Math.Cos(ROL) * Math.Cos(PHI) - Math.Sin(ROL) * Math.Cos(TH) * Math.Sin(PHI)
            PH = COMPUTE.ATAN2(X, Y)
            ' Kept in degrees so the doubling below converts straight to pixels.
            TILT1 = ACOS(Z) / DTR
            X = 2.0# * TILT1 * Math.Cos(PH)
            Y = -2.0# * TILT1 * Math.Sin(PH)
            ' The first point only seeds PTC; each later point draws a segment from the previous
            ' one and becomes the new start.
            If J = 0 Then
                PTC.X = X
                PTC.Y = -Y
            Else
                PTS.X = X
                PTS.Y = -Y
                g.DrawLine(BlackPen, PTC, PTS)
                PTC = PTS
            End If
        Next J

        ' Each array gets the same SCAN cone around an axis THETA from vertical, turned in azimuth
        ' by an equal share of a full turn; NumArrays 4 gives 0, 90, 180 and 270 degrees. With
        ' NumArrays below 1 the loop does not run.
        For IX = 1 To NumArrays
            ANGL = 2 * PI * (IX - 1) / NumArrays
            For J = 0 To 360
                TH = J * DTR
                X = Math.Cos(PSI) * Math.Sin(THETA) + Math.Sin(PSI) * Math.Cos(TH) * Math.Cos(THETA)
                Y = Math.Sin(PSI) * Math.Sin(TH)
                Z = Math.Cos(PSI) * Math.Cos(THETA) - Math.Sin(PSI) * Math.Cos(TH) * Math.Sin(THETA)
                ' Left in radians here because the point is rebuilt as a unit vector from it
                ' before the ROLL rotation.
                TILT1 = ACOS(Z)
                PH = COMPUTE.ATAN2(X, Y) + ANGL
                X = Math.Sin(TILT1) * Math.Cos(PH)
                Y = Math.Sin(TILT1) * Math.Sin(PH)
                Z = Math.Cos(TILT1)
                ' Rotates the unit vector about the Y axis by ROLL before it is projected.
                X1 = Z * Math.Sin(PHI) + X * Math.Cos(PHI)
                Y1 = Y
                Z1 = Z * Math.Cos(PHI) - X * Math.Sin(PHI)
                PH = COMPUTE.ATAN2(X1, Y1)
                S = Str(X1) & " " & Str(Y1) & " " & Str(Z1) & " " & Str(PH)
                TILT1 = ACOS(Z1) / DTR
                X = 2.0# * TILT1 * Math.Cos(PH)
                Y = 2.0# * TILT1 * Math.Sin(PH)
                If J = 0 Then
                    PTC.X = X
                    PTC.Y = -Y
                Else
                    PTS.X = X
                    PTS.Y = -Y
                    g.DrawLine(BlackPen, PTC, PTS)
                    PTC = PTS
                End If
            Next J
        Next IX

        'CLEAN UP GRAPHIC OBJECT 
        g.Dispose()
        Exit Sub

Bad_Parameters:
        P2.Refresh()
        Beep()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Renders the current control image into the shared bitmap and replaces the clipboard
        ' contents with it.
        P2.DrawToBitmap(BMP, New Rectangle(0, 0, P2.Width, P2.Height))
        Clipboard.Clear()
        Clipboard.SetImage(BMP)
    End Sub
	
	Private Sub MODELIT_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim Shift As Integer = eventArgs.KeyData \ &H10000
        ' KeyPreview set in Load lets the form see Escape even when a text box has focus.
        If KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
	
	Private Sub MODELIT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Font = GLOBAL_Renamed.FS
        KeyPreview = True
        MERR = "Scan coverage map"
		KeyPreview = True
		
		'SET FORM ICON
		Me.Icon = New System.Drawing.Icon(GLOBAL_Renamed.MINIICON)
		Dim X As Integer
        For X = 0 To 4
            Text1(X).Font = GLOBAL_Renamed.FS
            Text1(X).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Next X
        For X = 0 To 6
            Label1(X).Font = GLOBAL_Renamed.FS
        Next X
		
        Command1.Font = GLOBAL_Renamed.FS
        Command2.Font = GLOBAL_Renamed.FS
        Command2.BackColor = GLOBAL_Renamed.LightBlue
        Command1.BackColor = GLOBAL_Renamed.LightBlue

        '	OTHER INITIALIZATIONS
        P2.Width = 600
        P2.Height = 600
        Keydone = 0
        P2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        BMP = New Bitmap(P2.Width, P2.Height)
        P2.Image = BMP
        ' Box order fixes the mapping used everywhere: 0 SCAN, 1 TILT, 2 ROLL, 3 TSCAN, 4
        ' NumArrays; defaults are 50, 15, 0, 50 and 4.
        Text1(0).Text = COMPUTE.NSTR(50, 1)
        Text1(1).Text = COMPUTE.NSTR(15, 1)
        Text1(2).Text = COMPUTE.NSTR(0, 1)
        Text1(3).Text = COMPUTE.NSTR(50, 1)
        Text1(4).Text = COMPUTE.NSTR(4, 4)

        SCAN = COMPUTE.EVAL(Text1(0).Text)
        TILT = COMPUTE.EVAL(Text1(1).Text)
        ROLL = COMPUTE.EVAL(Text1(2).Text)
        TSCAN = COMPUTE.EVAL(Text1(3).Text)
        NumArrays = COMPUTE.EVAL(Text1(4).Text)
        BMP = New Bitmap(P2.Width, P2.Height)
        P2.Image = BMP
        Draw2D()
    End Sub
    ''' <summary>
    ''' Ignores keys with any modifier, closes on Escape, and otherwise zeroes KEY through ByRef so
    ''' the caller sees it consumed.
    ''' </summary>
    Private Sub KEYCHANGE(ByRef KEY As Integer, ByRef Shift As Integer)
        If Shift > 0 Then Exit Sub
        Select Case KEY
            Case 27 'KEY ESCAPE
                Me.Close()
                Exit Sub
            Case Else
        End Select
        KEY = 0
    End Sub
	
	'MAIN CODE FOR HANDLING TEXT BOXES
	Private Sub text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		Dim Index As Integer = Text1.GetIndex(eventSender)
		' Resetting FirstKey makes the first keystroke in this box clear it.
		FirstKey = 0
		Text1(Index).BackColor = GLOBAL_Renamed.LightGray
	End Sub
	Private Sub text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
		Dim Index As Integer = Text1.GetIndex(eventSender)
		' The old text is saved before clearing so typing replaces the value rather than
		' appending, and Leave can restore it.
		If FirstKey = 0 Then
			GLOBAL_Renamed.TextInitial = Text1(Index).Text
			Text1(Index).Text = ""
			FirstKey = 1
		End If
		
		
		'CHECK FOR VALID KEY ENTRIES
		Select Case Index
			' The NumArrays box accepts digits and backspace only; the others also allow signs, a
			' decimal point and an exponent.
			Case 4
                Select Case KeyAscii
                    Case Asc("0") To Asc("9"), System.Windows.Forms.Keys.Back
                    Case Else
                        'INVALID CHARACTER - DISABLE KEY
                        KeyAscii = 0
                        Beep()
                End Select
			Case Else
                Select Case KeyAscii
                    Case Asc("0") To Asc("9"), Asc("E"), Asc("e"), Asc("."), Asc("+"), Asc("-"), System.Windows.Forms.Keys.Back
                    Case Else
                        'INVALID CHARACTER - DISABLE KEY
                        KeyAscii = 0
                        Beep()
                End Select
		End Select
		' Set even for a rejected key, so Leave still validates and redraws.
		Keydone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		' A rejected key is turned into Chr(0) and marked handled so it never reaches the box.
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
    Private Sub text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Dim Index As Integer = Text1.GetIndex(eventSender)
        Dim X As Single
        ' With Resume Next a failed EVAL sets Err instead of stopping, and the saved text is used
        ' instead.
        On Error Resume Next
        ' Without a keystroke in this box the value is left alone and no redraw happens.
        If Keydone = 1 Then
            If Text1(Index).Text = "" Then Text1(Index).Text = GLOBAL_Renamed.TextInitial
            X = COMPUTE.EVAL(Text1(Index).Text)
            If Err.Number > 0 Then Beep() : X = COMPUTE.EVAL(GLOBAL_Renamed.TextInitial)
            Select Case Index
                ' ROLL must lie between -90 and 90 degrees; an out-of-range entry reverts to the
                ' saved text, which is not checked again.
                Case 2 'ROLL
                    If X < -90 Then
                        GLOBAL_Renamed.Msg = "Must be greater than -90 degrees!"
                        MessageBox.Show(GLOBAL_Renamed.Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        X = COMPUTE.EVAL(GLOBAL_Renamed.TextInitial)
                    ElseIf X > 90 Then
                        GLOBAL_Renamed.Msg = "Must be less than 90 degrees."
                        MessageBox.Show(GLOBAL_Renamed.Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        X = COMPUTE.EVAL(GLOBAL_Renamed.TextInitial)
                    End If
                    Text1(Index).Text = COMPUTE.NSTR(X, 1)
                Case 4 'ARRAYS 
                    ' At least two arrays are required; entering 1 reverts to the previous count.
                    If X < 2 Then
                        GLOBAL_Renamed.Msg = "Must be greater than one."
                        MessageBox.Show(GLOBAL_Renamed.Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        X = COMPUTE.EVAL(GLOBAL_Renamed.TextInitial)
                    End If
                    Text1(Index).Text = COMPUTE.NSTR(X, 4)
                Case Else
                    ' SCAN, TILT and TSCAN must lie between 0 and 90; for example TILT 120 shows
                    ' the warning and reverts to 15.
                    If X < 0 Then
                        GLOBAL_Renamed.Msg = "Must be greater than or equal to zero."
                        MessageBox.Show(GLOBAL_Renamed.Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        X = COMPUTE.EVAL(GLOBAL_Renamed.TextInitial)
                    ElseIf X > 90 Then
                        GLOBAL_Renamed.Msg = "Must be less than 90 degrees."
                        MessageBox.Show(GLOBAL_Renamed.Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        X = COMPUTE.EVAL(GLOBAL_Renamed.TextInitial)
                    End If
                    Text1(Index).Text = COMPUTE.NSTR(X, 1)
            End Select
            ' All five boxes are reparsed, not only the edited one, so the shared fields always
            ' match the displayed text.
            SCAN = COMPUTE.EVAL(Text1(0).Text)
            TILT = COMPUTE.EVAL(Text1(1).Text)
            ROLL = COMPUTE.EVAL(Text1(2).Text)
            TSCAN = COMPUTE.EVAL(Text1(3).Text)
            NumArrays = COMPUTE.EVAL(Text1(4).Text)
            ' A new blank bitmap is needed because Draw2D draws over whatever image is already
            ' there.
            BMP = New Bitmap(P2.Width, P2.Height)
            P2.Image = BMP
            Draw2D()

        End If
        Text1(Index).BackColor = GLOBAL_Renamed.TEXTBack
        ' Clearing both flags makes the next box start fresh.
        Keydone = 0
        FirstKey = 0
    End Sub
	
End Class
