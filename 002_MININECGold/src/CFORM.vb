' Builds a tapered wire between two existing geometry points as a chain of NWIRE straight wires
' whose lengths grow by a fixed ratio from one wire to the next and whose radii grow geometrically
' from the start radius to the end radius. The six text boxes map by index to start point, end
' point, length ratio, start radius, end radius and wire count. Enter, KeyPress and Leave validate
' each box as the user moves through them, and Activated copies a node picked on the GeoNode form
' into the point box that last had focus. The Command2 handler reads all six boxes again and
' appends the new nodes and wires to the shared DN, ND, A, NS and CAP arrays, then updates NN and
' NW.
Partial Friend Class CFORM

    ''' <summary>
    ''' Working copies of the six inputs. The Leave handler sets them as each box is validated. The
    ''' Command2 handler parses the box text again before it uses them.
    ''' </summary>
    Dim NWIRE As Integer
	Dim SPoint As Integer
	Dim EPoint As Integer
	Dim ERadius As Single
	Dim SRadius As Single
	Dim RDel As Single

	''' <summary>
	''' FirstKey becomes 1 once the first keystroke in the focused box has saved and cleared its old
	''' text. KeyDone is 1 when a key was pressed after the box got focus, so Leave validates only
	''' edited boxes.
	''' </summary>
	Dim FirstKey As Short
	Dim KeyDone As Short
	''' <summary>
	''' Index of the box that last got focus. Activated uses it to decide whether a picked node
	''' becomes the start point (0) or the end point (1).
	''' </summary>
	Dim WhIndex As Short
    ''' <summary>
    ''' Control arrays rebuilt from the designer controls in each handler, so index-based access
    ''' works whichever event runs first.
    ''' </summary>
    Dim Label1() As System.Windows.Forms.Label
	Dim txtFIELD() As System.Windows.Forms.TextBox

    Private Sub CFORM_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        ReDim txtFIELD(5)

        txtFIELD(0) = _txtFIELD_0
        txtFIELD(1) = _txtFIELD_1
        txtFIELD(2) = _txtFIELD_2
        txtFIELD(3) = _txtFIELD_3
        txtFIELD(4) = _txtFIELD_4
        txtFIELD(5) = _txtFIELD_5

        ' ChNode is read from shared state; the guard means nothing is copied until a node has
        ' been picked. Only boxes 0 and 1 take a node number.
        If ChNode > 0 Then
            If WhIndex = 0 Then txtFIELD(0).Text = NSTR(ChNode, 4) Else If WhIndex = 1 Then txtFIELD(1).Text = NSTR(ChNode, 4)
        End If

    End Sub

	Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click

		' Any runtime error while reading inputs or filling the arrays jumps to Bye and shows a
		' single generic message.
		On Error GoTo Bye

        ReDim txtFIELD(5)

        txtFIELD(0) = _txtFIELD_0
        txtFIELD(1) = _txtFIELD_1
        txtFIELD(2) = _txtFIELD_2
        txtFIELD(3) = _txtFIELD_3
        txtFIELD(4) = _txtFIELD_4
        txtFIELD(5) = _txtFIELD_5

        Dim i As Short
        Dim N As Short

        Dim Check As Integer
        ' Every box is parsed here from its text, so a node number placed by Activated is used
        ' even though Leave never validated it.
        SRadius = EVAL(txtFIELD(3).Text)
        ERadius = EVAL(txtFIELD(4).Text)
        RDel = EVAL(txtFIELD(2).Text)
        NWIRE = EVAL(txtFIELD(5).Text)
        SPoint = EVAL(txtFIELD(0).Text)
        EPoint = EVAL(txtFIELD(1).Text)

		' Refuses a pair of points that some existing wire already joins, in either direction.
		If NW > 0 Then
			Check = 0
			For N = 1 To NW
				If SPoint = ND(1, N) And EPoint = ND(2, N) Then Check = 1
				If SPoint = ND(2, N) And EPoint = ND(1, N) Then Check = 1
			Next N
			If Check = 1 Then
				Msg = "The selected geopmetry points already define a straight wire!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
			End If
		End If

		Dim X1 As Single = DN(1, SPoint)
		Dim Y1 As Single = DN(2, SPoint)
		Dim Z1 As Single = DN(3, SPoint)
		Dim X2 As Single = DN(1, EPoint)
		Dim Y2 As Single = DN(2, EPoint)
		Dim Z2 As Single = DN(3, EPoint)

		'  Too many wires?
		If (NW + NWIRE) > 4000 Then
			Msg = "The number of wires exceeds the maximum of " & Str(4000) & "!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
		End If

		Dim fRatio, DX, DY, DZ, WireLength, D As Single
		' The per-wire radius factor is chosen so that wire NWIRE gets exactly ERadius. Example:
		' 0.001 to 0.002 over 10 wires gives 2^(1/9), about 1.08 per wire.
		Dim wRatio As Single = (ERadius / SRadius) ^ (1 / (NWIRE - 1))
		DX = X2 - X1
		DY = Y2 - Y1
		DZ = Z2 - Z1
		'  WireLength is the total taper length
		WireLength = Math.Sqrt(DX * DX + DY * DY + DZ * DZ)
		If WireLength < 0.0000001 Then
			Msg = "Tapered wire has zero length!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
		End If
		' Leave keeps RDel at 1 or more, so this branch runs only for a ratio of 1. The span is
		' then cut into NWIRE equal steps and the step never grows (D = 1).
		If (RDel - 1) < 0.0000000001 Then
			DX = DX / NWIRE
			DY = DY / NWIRE
			DZ = DZ / NWIRE
			fRatio = 1
			D = 1
		Else
			' fRatio is the first wire's share of the total length in a geometric series. Wire i
			' is fRatio times RDel^(i-1) of the span, and these shares sum to 1. Example: RDel 2
			' with 10 wires gives 1/1023 for the first wire and 512/1023 for the last.
			fRatio = (1 - RDel) / (1 - RDel ^ NWIRE)
			DX = DX * fRatio
			DY = DY * fRatio
			DZ = DZ * fRatio
			D = RDel
		End If
		Dim al As Single = SRadius
		'   Now we have d and fRatio and we can begin generating geometry points
		N = NN
		For i = 1 To NWIRE
			NW = NW + 1
			' Each new wire is given one segment and both CAP entries set to 1. Its radius comes
			' from the running value al, which is multiplied by wRatio after each wire.
			CAP(0, NW) = 1
			CAP(1, NW) = 1
			NS(NW) = 1
			A(NW) = al
			al = al * wRatio
			N = N + 1
            ' The first wire starts at the existing start point, and its far end is one step along
            ' the line.
            If i = 1 Then
                DN(1, N) = DN(1, SPoint) + DX
                DN(2, N) = DN(2, SPoint) + DY
                DN(3, N) = DN(3, SPoint) + DZ
                ND(1, NW) = SPoint
                ND(2, NW) = N
            Else
                ' Each later step is the previous one scaled by D, so the lengths form the
                ' geometric series set up above.
                DX = DX * D
                DY = DY * D
                DZ = DZ * D
                DN(1, N) = DN(1, N - 1) + DX
                DN(2, N) = DN(2, N - 1) + DY
                DN(3, N) = DN(3, N - 1) + DZ
                ND(1, NW) = N - 1
                ' The last wire ends on the existing end point rather than on the node just
                ' computed. That node should fall on EPoint.
                If i < NWIRE Then
                    ND(2, NW) = N
                Else
                    ND(2, NW) = EPoint
                End If
            End If
		Next i
		' N - 1 is stored because the last computed node was replaced by EPoint. The chain
		' therefore adds NWIRE - 1 nodes and NWIRE wires.
		NN = N - 1
		' Marks the model as changed. Both this form and the node-picking form are then closed.
		DIRTY = 1
		Me.Close()
		GeoNode.Close()
		Exit Sub

Bye: 
		'  An error occurred in attempting to form new data in arrays.
		Msg = "Tapered wire geometry could not be formed!"
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Cancel closes both forms and leaves the arrays untouched. Escape in the KeyDown handler does
    ''' the same, because KeyPreview is on.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
        GeoNode.Close()
    End Sub

    Private Sub CFORM_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Escape
                Me.Close()
                GeoNode.Close()
        End Select
    End Sub

    Private Sub CFORM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ReDim txtFIELD(5)

        txtFIELD(0) = _txtFIELD_0
        txtFIELD(1) = _txtFIELD_1
        txtFIELD(2) = _txtFIELD_2
        txtFIELD(3) = _txtFIELD_3
        txtFIELD(4) = _txtFIELD_4
        txtFIELD(5) = _txtFIELD_5

        ReDim Label1(5)

        Label1(0) = _Label1_0
        Label1(1) = _Label1_1
        Label1(2) = _Label1_2
        Label1(3) = _Label1_3
        Label1(4) = _Label1_4
        Label1(5) = _Label1_5

        ' Applies the shared fonts and colours to every label, text box and button.
        ControlBox = False
        Label2.Font = FS
        Label2.ForeColor = fnFore
        Label2.BackColor = fnBack
        Dim i As Short
        For i = 0 To 5
            Label1(i).Font = FS
            Label1(i).ForeColor = fnFore
            Label1(i).BackColor = fnBack
        Next i
        For i = 0 To 5
            txtFIELD(i).Font = FS
            txtFIELD(i).ForeColor = fnFore
            txtFIELD(i).BackColor = fnBack
            txtFIELD(i).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Next i
        Command2.Font = FSLarge
        Command4.Font = FS
        Command2.BackColor = LightBlue
        Command4.BackColor = LightBlue
        KeyPreview = True
        ' MERR serves as both the window caption and the title of every message box this form
        ' shows.
        MERR = "TAPERED WIRE"
        Me.Text = MERR
        Label2.Text = "Dimensions are in " & FU(DimType) & "."

        ' Default values shown when the form opens: radii of 0.001 and 0.002, ratio 2, 10 wires,
        ' from point 1 to point 2.
        SRadius = 0.001
        ERadius = 0.002
        RDel = 2
        NWIRE = 10
        SPoint = 1
        EPoint = 2
        txtFIELD(3).Text = NSTR(SRadius, 1)
        txtFIELD(4).Text = NSTR(ERadius, 1)
        txtFIELD(2).Text = NSTR(RDel, 2)
        txtFIELD(5).Text = NSTR(NWIRE, 4)
        txtFIELD(0).Text = NSTR(SPoint, 1)
        txtFIELD(1).Text = NSTR(EPoint, 1)
        KeyDone = 0
        FirstKey = 0
        ' Sets GeoFormFlag to 2 and opens GeoNode beside this form. Its left edge is this form's
        ' width converted to twips plus 100 twips, converted back to pixels.
        ' BoundsSpecified.Location means the zero width and height are ignored.
        GeoFormFlag = 2
        GeoNode.Show()
        GeoNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), 0, 0, 0, System.Windows.Forms.BoundsSpecified.Location)
    End Sub


    Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_5.Enter, _txtFIELD_4.Enter, _txtFIELD_3.Enter, _txtFIELD_2.Enter, _txtFIELD_1.Enter, _txtFIELD_0.Enter

        ReDim txtFIELD(5)

        txtFIELD(0) = _txtFIELD_0
        txtFIELD(1) = _txtFIELD_1
        txtFIELD(2) = _txtFIELD_2
        txtFIELD(3) = _txtFIELD_3
        txtFIELD(4) = _txtFIELD_4
        txtFIELD(5) = _txtFIELD_5

        Dim Index As Short
        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        ElseIf eventSender Is _txtFIELD_4 Then
            Index = 4
        ElseIf eventSender Is _txtFIELD_5 Then
            Index = 5
        End If
        ' Records the focused box for Activated and re-arms first-key clearing. The gray
        ' background marks the box as being edited.
        WhIndex = Index
        FirstKey = 0
        txtFIELD(Index).BackColor = LightGray
    End Sub

    Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_5.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_0.KeyPress

        Dim Index As Short
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ReDim txtFIELD(5)

        txtFIELD(0) = _txtFIELD_0
        txtFIELD(1) = _txtFIELD_1
        txtFIELD(2) = _txtFIELD_2
        txtFIELD(3) = _txtFIELD_3
        txtFIELD(4) = _txtFIELD_4
        txtFIELD(5) = _txtFIELD_5

        If eventSender Is _txtFIELD_0 Then
            Index = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            Index = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            Index = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            Index = 3
        ElseIf eventSender Is _txtFIELD_4 Then
            Index = 4
        ElseIf eventSender Is _txtFIELD_5 Then
            Index = 5
        End If

        ' The first keystroke saves the current text in TEXTINITIAL and empties the box, so typing
        ' replaces the value. Leave falls back to TEXTINITIAL.
        If FirstKey = 0 Then
            TEXTINITIAL = txtFIELD(Index).Text
            txtFIELD(Index).Text = ""
            FirstKey = 1
        End If

		' Boxes 2, 3 and 4 hold real numbers, so exponent, sign and decimal-point characters are
		' allowed. Boxes 0, 1 and 5 are counts or node numbers, so they take only digits and
		' backspace.
		If Index <> 0 And Index <> 1 And Index <> 5 Then
			'  Here for real variables
			Select Case KeyAscii
				Case 48 To 57, 69, 101, 46, 43, 45, 8 'numbers E e . + - backspace
				Case Else
					KeyAscii = 0
			End Select
		Else
			'  Here only for int variables
			Select Case KeyAscii
				Case 48 To 57, 8 'numbers and backspace
				Case Else
					KeyAscii = 0
			End Select
		End If
		' KeyDone is set even for a rejected key, so Leave still runs. Setting Handled on a zeroed
		' key keeps it out of the box.
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_5.Leave, _txtFIELD_4.Leave, _txtFIELD_3.Leave, _txtFIELD_2.Leave, _txtFIELD_1.Leave, _txtFIELD_0.Leave

		' With Resume Next, a failed parse sets Err.Number instead of throwing, and the check
		' below then reverts the box to its old value.
		On Error Resume Next

        Dim Index As Short
        ReDim txtFIELD(5)

        txtFIELD(0) = _txtFIELD_0
        txtFIELD(1) = _txtFIELD_1
        txtFIELD(2) = _txtFIELD_2
        txtFIELD(3) = _txtFIELD_3
        txtFIELD(4) = _txtFIELD_4
        txtFIELD(5) = _txtFIELD_5

        If eventSender Is _txtFIELD_0 Then
            Index = 0
        Else
            If eventSender Is _txtFIELD_1 Then
                Index = 1
            Else
                If eventSender Is _txtFIELD_2 Then
                    Index = 2
                Else
                    If eventSender Is _txtFIELD_3 Then
                        Index = 3
                    Else
                        If eventSender Is _txtFIELD_4 Then
                            Index = 4
                        Else
                            If eventSender Is _txtFIELD_5 Then Index = 5
                        End If
                    End If
                End If
            End If
        End If


        If KeyDone = 1 Then
            ' A box that was cleared but left empty gets its original text back.
            If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
            Dim X As Single = EVAL(txtFIELD(Index).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                X = EVAL(TEXTINITIAL)
            End If

            ' Range rules: both radii above zero, length ratio at least 1, and at least 2 wires
            ' (the radius factor divides by NWIRE - 1). A rejected value reverts to the parse of
            ' TEXTINITIAL.
            Select Case Index
                Case 3
                    If X <= 0 Then
                        Msg = "Start radius must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        X = EVAL(TEXTINITIAL)
                    End If
                    SRadius = X
                    txtFIELD(Index).Text = NSTR(X, 1)
                Case 4
                    If X <= 0 Then
                        Msg = "End radius must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        X = EVAL(TEXTINITIAL)
                    End If
                    ERadius = X
                    txtFIELD(Index).Text = NSTR(X, 1)
                Case 2
                    If X < 1 Then
                        Msg = "Ratio of wire lengths must be greater than or equal to one!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        X = EVAL(TEXTINITIAL)
                    End If
                    RDel = X
                    txtFIELD(Index).Text = NSTR(X, 1)
                Case 5
                    If X < 2 Then
                        Msg = "Number of wires must be greater than one!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        X = EVAL(TEXTINITIAL)
                    End If
                    NWIRE = X
                    txtFIELD(Index).Text = NSTR(X, 4)
                Case 0
                    ' The start point must lie in 1 to NN - 1 and the end point in 2 to NN.
                    ' Example: with NN = 5, a start point of 5 or an end point of 1 is refused.
                    If X < 1 Then
                        Msg = "Start geometry point must be greater than or equal to  one!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        X = EVAL(TEXTINITIAL)
                    Else
                        If X >= NN Then
                            Msg = "Start geometry point must be less than the number of geometry points " & NSTR((NN), 4) & " !"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            X = EVAL(TEXTINITIAL)
                        End If
                    End If
                    SPoint = X
                    txtFIELD(Index).Text = NSTR(X, 4)
                Case 1
                    If X <= 1 Then
                        Msg = "End geometry point must be greater than one!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        X = EVAL(TEXTINITIAL)
                    Else
                        If X > NN Then
                            Msg = "End geometry point must be less than or equal to the number of geometry points " & NSTR((NN), 4) & " !"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            X = EVAL(TEXTINITIAL)
                        End If
                    End If
                    EPoint = X
                    txtFIELD(Index).Text = NSTR(X, 4)
            End Select
        End If

        ' Restores the normal background and resets both flags so the next box starts fresh.
        txtFIELD(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub

End Class
