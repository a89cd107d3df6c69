' Builds wire-grid meshes of a box, pyramid, truncated pyramid or flat plate from the form's
' eleven numeric inputs. The meshes are appended to the shared node table DN and the wire tables
' ND, NS, CAP and A, and NN and NW are advanced to match. Command4_Click reads the inputs and
' sends flat plates to PlateMesh. For the solids it places the corner nodes, then fills each
' four-cornered face with an interpolated grid of nodes joined by wires, giving every wire of a
' face a radius chosen so that the total wire surface equals the area factor times the face area.
' The text boxes' Enter, KeyPress and Leave handlers share FirstKey, KeyDone and TEXTINITIAL: the
' first key clears a box after saving its text, and Leave restores that text when the box is left
' empty or the value fails its check.
Option Strict Off
Option Explicit On
Imports System.Math
Friend Class BOX
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Cell counts per side, read from inputs 10 (height), 8 (length) and 9 (width); they set how
    ''' many steps each face edge is divided into.
    ''' </summary>
    Dim nHeight, nLength, nWidth As Short
    ''' <summary>
    ''' Scale factor in the wire radius formula, so that total wire surface equals AREAFACTOR times
    ''' the face area.
    ''' </summary>
    Dim AREAFACTOR As Single
    Dim Bheight As Single
    Dim BLength, BWidth As Single
    ''' <summary>
    ''' XINDENT first holds the typed x indent, then is overwritten with each face's computed wire
    ''' radius during meshing.
    ''' </summary>
    Dim XINDENT, XoffSet As Single
    Dim YINDENT, YOFFSET As Single
    ''' <summary>
    ''' FirstKey is 0 until a key has been pressed in the focused box; KeyDone is 1 once any key has
    ''' been pressed, which is what makes Leave validate the box.
    ''' </summary>
    Dim FirstKey, KeyDone As Short

	''' <summary>
	''' The control arrays are re-sized and refilled at the start of each handler, because each
	''' ReDim discards the previous contents.
	''' </summary>
	Dim Label1() As System.Windows.Forms.Label
	Dim txtINPUT() As System.Windows.Forms.TextBox

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Opens as an MDI child of the form found from PARENT_Renamed and shows that form.
		Me.MdiParent = PARENT_Renamed.FindForm
		PARENT_Renamed.FindForm.Show
	End Sub

	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		ReDim txtINPUT(10)
		ReDim Label1(15)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7
		txtINPUT(8) = _txtINPUT_8
		txtINPUT(9) = _txtINPUT_9
		txtINPUT(10) = _txtINPUT_10
		Label1(0) = _Label1_0
		Label1(1) = _Label1_1
		Label1(2) = _Label1_2
		Label1(3) = _Label1_3
		Label1(4) = _Label1_4
		Label1(5) = _Label1_5
		Label1(6) = _Label1_6
		Label1(7) = _Label1_7
		Label1(8) = _Label1_8
		Label1(9) = _Label1_9
		Label1(10) = _Label1_10
		Label1(11) = _Label1_11
		Label1(12) = _Label1_12
		Label1(13) = _Label1_13
		Label1(14) = _Label1_14
		Label1(15) = _Label1_15
		' Index 2 is the truncated pyramid, the only shape that uses the x and y indent inputs and
		' their labels.
		If Combo1.SelectedIndex = 2 Then
			Label1(7).Visible = True
			Label1(8).Visible = True
			Label1(9).Visible = True
			txtINPUT(3).Visible = True
			txtINPUT(4).Visible = True
		Else
			Label1(7).Visible = False
			Label1(8).Visible = False
			Label1(9).Visible = False
			txtINPUT(3).Visible = False
			txtINPUT(4).Visible = False
		End If
	End Sub
	
	''' <summary>
	''' The plate lies flat at height Bheight; its four corners are split into nLength by nWidth
	''' cells, and the new nodes are converted to the current coordinate type at the end.
	''' </summary>
	Private Sub PlateMesh()
		Dim k1, k2, k3, k4 As Short
		Dim i, j, k, n, neta, nn0, nw0 As Short
		Dim DX1, DX2, DY1, DY2, DZ1, DZ2, DZ3, DLS, Delta, Rta, Rtb As Single
		Dim DSS, Rada, Radb, RS, Pi9, Zi, X1, Y1, Z1, XZ, X4, Y4, Z4 As Single
		Dim DX, DY, dz, DL4, DK1, DK, DLA, DLB, DLC As Single
		Dim DX4, DY4, DZ4, DLD, DKK, DKK1, DLE As Single
		Dim Numx, Numy As Short
		Dim maxn As Integer
		Dim rdelx, rdely, Px, Py, Pz As Single
		Dim EdgeX, EdgeY As Single
		
		' The four plate corners are held in DN columns k1 to k4, going (0,0), (L,0), (L,W), (0,W)
		' from the offset, all at height Bheight.
		k1 = NN + 1
		k2 = NN + 2
		k3 = NN + 3
		k4 = NN + 4
		DN(1, k1) = XoffSet
		DN(2, k1) = YOFFSET
		DN(3, k1) = Bheight
		DN(1, k2) = XoffSet + BLength
		DN(2, k2) = YOFFSET
		DN(3, k2) = Bheight
		
		DN(1, k3) = XoffSet + BLength
		DN(2, k3) = YOFFSET + BWidth
		DN(3, k3) = Bheight
		
		DN(1, k4) = XoffSet
		DN(2, k4) = YOFFSET + BWidth
		DN(3, k4) = Bheight
		
		' Wire count of an nLength by nWidth grid: (nLength+1) rungs of nWidth wires plus nLength
		' steps of (nWidth+1) wires; with 2 by 3 cells that is 12+8 = 4+2*6+2+3 = 17.
		maxn = 2 * nLength * nWidth + nLength + nWidth
		If maxn + NW > 4000 Then
			Msg = "Flat plate mesh will produce in excess of the maximum number of wires!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
		Else
			
			Numx = nLength - 1
			Numy = nWidth - 1
			' With nLength=2 and nWidth=3, Numx=1 and Numy=2, giving 4+4*3+3*2 = 22.
			maxn = 4 + 4 * (Numx + Numy) + 3 * Numx * Numy
			If maxn > 10000 Then
				Msg = "Flat Plat mesh will produce in excess of the maximum number currents nodes!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Else
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
				neta = NN
				' Heron's formula for triangle k1,k2,k3: DLA, DLB and DLC are its sides and DLS is
				' the half-perimeter; for a 2 by 1 plate the sides are 2, 1 and about 2.236,
				' giving an area of 1.
				DSS = DN(1, k2) - DN(1, k1)
				RS = DN(2, k2) - DN(2, k1)
				Rada = DN(3, k2) - DN(3, k1)
				DX1 = DN(1, k3) - DN(1, k2)
				DY1 = DN(2, k3) - DN(2, k2)
				DZ1 = DN(3, k3) - DN(3, k2)
				DX2 = DN(1, k3) - DN(1, k1)
				DY2 = DN(2, k3) - DN(2, k1)
				DZ2 = DN(3, k3) - DN(3, k1)
				DLA = Sqrt(DSS * DSS + RS * RS + Rada * Rada)
				DLB = Sqrt(DX1 * DX1 + DY1 * DY1 + DZ1 * DZ1)
				DLC = Sqrt(DX2 * DX2 + DY2 * DY2 + DZ2 * DZ2)
				DLS = (DLA + DLB + DLC) / 2
				Delta = Sqrt(DLS * (DLS - DLA) * (DLS - DLB) * (DLS - DLC))
				' Second triangle k4,k3,k1 shares the diagonal DLC, so Rtb is the whole
				' quadrilateral's area (2 for the 2 by 1 plate).
				DX4 = DN(1, k3) - DN(1, k4)
				DY4 = DN(2, k3) - DN(2, k4)
				DZ4 = DN(3, k3) - DN(3, k4)
				DX = DN(1, k1) - DN(1, k4)
				DY = DN(2, k1) - DN(2, k4)
				DZ = DN(3, k1) - DN(3, k4)
				DLD = Sqrt(DX4 * DX4 + DY4 * DY4 + DZ4 * DZ4)
				DLE = Sqrt(DX * DX + DY * DY + DZ * DZ)
				DKK = DLC
				DKK1 = (DLD + DLE + DKK) / 2
				Rta = Sqrt(DKK1 * (DKK1 - DLD) * (DKK1 - DLE) * (DKK1 - DKK))
				Rtb = Delta + Rta
				' The k1-k2 and k4-k3 edges, which run along x, are split into nLength steps. Each
				' rung between them is split into nWidth steps below.
				DSS = DSS / nLength
				RS = RS / nLength
				Rada = Rada / nLength
				DX4 = DX4 / nLength
				DY4 = DY4 / nLength
				DZ4 = DZ4 / nLength
				' The names are swapped: Z1 and Z4 hold the x coordinate and X1 and X4 the z
				' coordinate of corners k1 and k4.
				Z1 = DN(1, k1)
				Y1 = DN(2, k1)
				X1 = DN(3, k1)
				Z4 = DN(1, k4)
				Y4 = DN(2, k4)
				X4 = DN(3, k4)
				' Each rung i runs from the i-th point on edge k1-k2 to the i-th point on edge
				' k4-k3 and gets nWidth+1 nodes, so node NN+i*(nWidth+1)+j+1 is rung i, position
				' j, and (nLength+1)*(nWidth+1) nodes are added in all.
				For i = 0 To nLength
					Px = Z1 + i * DSS
					Py = Y1 + i * RS
					Pz = X1 + i * Rada
					EdgeX = Z4 + i * DX4
					EdgeY = Y4 + i * DY4
					rdelx = X4 + i * DZ4
					DX = (EdgeX - Px) / nWidth
					DY = (EdgeY - Py) / nWidth
					dz = (rdelx - Pz) / nWidth
					For j = 0 To nWidth
						neta = neta + 1
						DN(1, neta) = Px + j * DX
						DN(2, neta) = Py + j * DY
						DN(3, neta) = Pz + j * dz
					Next j
				Next i
				
				' n walks the node numbers; for each node except a rung's last, one wire goes to
				' the next node on the rung and, except on the final rung, one goes to the same
				' position on the next rung; XZ sums every wire's length.
				n = NN
				nn0 = NW
				XZ = 0
				For i = 0 To nLength
					For j = 1 To nWidth
						n = n + 1
						For k = 1 To 2
							If k = 1 Then
								nn0 = nn0 + 1
								ND(1, nn0) = n
								ND(2, nn0) = n + 1
							ElseIf k = 2 And i < nLength Then 
								nn0 = nn0 + 1
								ND(1, nn0) = n
								ND(2, nn0) = n + nWidth + 1
							Else
								' On the final rung there is no next rung, so the cross wire is
								' skipped.
								Exit For 
							End If 
							NS(nn0) = 1
							CAP(0, nn0) = 1
							CAP(1, nn0) = 1
							DX = DN(1, ND(2, nn0)) - DN(1, ND(1, nn0))
							DY = DN(2, ND(2, nn0)) - DN(2, ND(1, nn0))
							dz = DN(3, ND(2, nn0)) - DN(3, ND(1, nn0))
							XZ = XZ + Sqrt(DX * DX + DY * DY + dz * dz)
						Next k
					Next j
					' The rung's last node gets only its cross wire, from n+1 to n+nWidth+2, which
					' is the last node of the next rung; n then steps onto that last node so the
					' next rung starts at its first node.
					If i < nLength Then
						nn0 = nn0 + 1
						ND(1, nn0) = n + 1
						ND(2, nn0) = n + nWidth + 2
						NS(nn0) = 1
						CAP(0, nn0) = 1
						CAP(1, nn0) = 1
						DX = DN(1, ND(2, nn0)) - DN(1, ND(1, nn0))
						DY = DN(2, ND(2, nn0)) - DN(2, ND(1, nn0))
						dz = DN(3, ND(2, nn0)) - DN(3, ND(1, nn0))
						XZ = XZ + Sqrt(DX * DX + DY * DY + dz * dz)
					End If 
					n = n + 1
				Next i
				
				' Setting 2*PI*a*(total wire length) equal to AREAFACTOR*area gives the radius;
				' for a 2 by 1 plate with 2 by 1 cells, the wire length is 7 and a = 2/(2*PI*7),
				' about 0.045.
				XINDENT = AREAFACTOR * Rtb / (2 * PI * XZ)
				For k = NW + 1 To nn0
					A(k) = XINDENT
				Next k
				
				' New nodes are converted so they match the coordinate type already in use: DN(1)
				' becomes the distance from the z axis and DN(2) the ATAN2 result, negated when
				' CoorType is 2.
				If CoorType = 1 Then
					For i = NN + 1 To n
						DX = DN(1, i)
						DY = DN(2, i)
						DN(1, i) = Sqrt(DX * DX + DY * DY)
						DN(2, i) = ATAN2(DX, DY)
					Next i
				ElseIf CoorType = 2 Then 
					For i = NN + 1 To n
						DX = DN(1, i)
						DY = DN(2, i)
						DN(1, i) = Sqrt(DX * DX + DY * DY)
						DN(2, i) = -ATAN2(DX, DY)
					Next i
				End If
				
				' The counts are advanced only here, so a mesh rejected by either limit adds no
				' wires or nodes to the counts.
				NW = nn0
				NN = n
			End If
		End If
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim i, j, n, neta, nn0, nw0 As Short
        Dim XA, XB, XC, delx, dely, delz, Rta, Rtb, X1, Y1, Z1, disx, DISY As Single
        Dim DISZ, X4, Y4, Z4, Px, Py, Pz, Px1, Py1, Pz1, dsx, SDY, DSZ As Single
		Dim Delta, XZ, dz, SurfArea As Single
		Dim NI, NJ, NZA As Short
		Dim i4(), i1(), i2(), i3(), XIN(), YIN() As Short
		Dim IBLK, np, Numx, Numy, NumXm As Short
		Dim XL, YL, HL As Single
		Dim maxn As Integer
		Dim NUM As Short
		Dim num0, num1 As Short
		Dim k, m, m1 As Short
		ReDim txtINPUT(10)
		ReDim Label1(15)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7
		txtINPUT(8) = _txtINPUT_8
		txtINPUT(9) = _txtINPUT_9
		txtINPUT(10) = _txtINPUT_10
		Label1(0) = _Label1_0
		Label1(1) = _Label1_1
		Label1(2) = _Label1_2
		Label1(3) = _Label1_3
		Label1(4) = _Label1_4
		Label1(5) = _Label1_5
		Label1(6) = _Label1_6
		Label1(7) = _Label1_7
		Label1(8) = _Label1_8
		Label1(9) = _Label1_9
		Label1(10) = _Label1_10
		Label1(11) = _Label1_11
		Label1(12) = _Label1_12
		Label1(13) = _Label1_13
		Label1(14) = _Label1_14
		Label1(15) = _Label1_15
		' Inputs 8-10 are cell counts, 0-2 are length, width and height, 3-4 the indents, 5-6 the
		' x and y offsets and 7 the area factor.
		nLength = EVAL(txtINPUT(8).Text)
		nWidth = EVAL(txtINPUT(9).Text)
		nHeight = EVAL(txtINPUT(10).Text)
		BLength = EVAL(txtINPUT(0).Text)
		BWidth = EVAL(txtINPUT(1).Text)
		Bheight = EVAL(txtINPUT(2).Text)
		XINDENT = EVAL(txtINPUT(3).Text)
		YINDENT = EVAL(txtINPUT(4).Text)
		XoffSet = EVAL(txtINPUT(5).Text)
		YOFFSET = EVAL(txtINPUT(6).Text)
		AREAFACTOR = EVAL(txtINPUT(7).Text)
		
		' The flat plate bypasses the face loop and the cylindrical-to-Cartesian conversion below;
		' PlateMesh converts its own nodes instead.
		If Combo1.SelectedIndex = 3 Then
			PlateMesh()
			GoTo OUT__Renamed
		End If
		' NUM is the face count: six for the box and the truncated pyramid, five for the pyramid
		' (four sloping sides and the base).
		If Combo1.SelectedIndex = 0 Then
			NUM = 6
		ElseIf Combo1.SelectedIndex = 1 Then 
			NUM = 5
		ElseIf Combo1.SelectedIndex = 2 Then 
			NUM = 6
			' The top face needs positive size on both axes; with BLength=1 and XINDENT=0.5 the
			' top would shrink to a line, so the mesh is refused.
			If BLength <= 2 * XINDENT Or BWidth <= 2 * YINDENT Then
				Msg = "Indention is greater than the size of the pyramid!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
				Exit Sub
			End If
		End If
		ReDim i1(NUM), i2(NUM), i3(NUM), i4(NUM), XIN(NUM), YIN(NUM)
		
		' XIN is the number of steps along a face's i1-i2 edge and YIN the number of steps along
		' each rung; faces 1 and 3 span length by height, 2 and 4 width by height, and 5 and 6 the
		' base and top.
		XIN(4) = nWidth
		YIN(4) = nHeight
		
		XIN(2) = nWidth
		YIN(2) = nHeight
		
		XIN(1) = nLength
		YIN(1) = nHeight
		
		XIN(3) = nLength
		YIN(3) = nHeight
		
		If NUM > 4 Then
			XIN(5) = nWidth
			YIN(5) = nLength
		End If
		If NUM = 6 Then
			XIN(6) = nLength
			YIN(6) = nWidth
		End If
		
		' Same wire-count formula as PlateMesh, summed per face; edges shared by two faces are
		' meshed once by each face, so a box with all counts 1 needs 6*4 = 24 wires.
		maxn = 0
		For i = 1 To NUM 
			maxn = maxn + 2 * XIN(i) * YIN(i) + XIN(i) + YIN(i)
		Next i
		If maxn + NW > 4000 Then
			Msg = "The number of wires exceeds the maximum of " & Str(4000) & "!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Exit Sub
		End If
		
		maxn = 0
		For i = 1 To NUM 
			NJ = XIN(i) - 1
			NZA = YIN(i) - 1
			maxn = maxn + 4 + 4 * (NJ + NZA) + 3 * NJ * NZA
		Next i
		If maxn > 10000 Then
			Msg = "The number of geometry ports exceeds the maximum of " & Str(8000) & "!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			Exit Sub
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		' Existing nodes stored as radius and angle are turned back to Cartesian x and y before
		' new Cartesian corners are added; CoorType 2 uses the negated angle in the sine term, and
		' CoorType is then set to 0.
		If CoorType > 0 And NN > 0 Then
			If CoorType = 2 Then
				j = -1
			Else
				j = 1
			End If
			For i = 1 To NN
				dely = DN(1, i)
				DN(1, i) = dely * COSR(DN(2, i))
				DN(2, i) = dely * SINR(j * DN(2, i))
			Next i
			CoorType = 0
		End If
		' Box corners: 1-4 lie in the y=0 plane and 5-8 in the y=BWidth plane, with 1 and 4 at z=0
		' and 2 and 3 at z=Bheight; each face lists its corners so that edge i1-i2 is parallel to
		' edge i4-i3.
		If Combo1.SelectedIndex = 0 Then
			i1(1) = 1 + NN
			i2(1) = 4 + NN
			i3(1) = 3 + NN
			i4(1) = 2 + NN
			i1(2) = 4 + NN
			i2(2) = 8 + NN
			i3(2) = 7 + NN
			i4(2) = 3 + NN
			i1(3) = 8 + NN
			i2(3) = 5 + NN
			i3(3) = 6 + NN
			i4(3) = 7 + NN
			i1(4) = 5 + NN
			i2(4) = 1 + NN
			i3(4) = 2 + NN
			i4(4) = 6 + NN
			i1(5) = 1 + NN
			i2(5) = 5 + NN
			i3(5) = 8 + NN
			i4(5) = 4 + NN
			i1(6) = 2 + NN
			i2(6) = 3 + NN
			i3(6) = 7 + NN
			i4(6) = 6 + NN
			
			DN(1, 1 + NN) = 0
			DN(2, 1 + NN) = 0
			DN(3, 1 + NN) = 0
			
			DN(1, 2 + NN) = 0
			DN(2, 2 + NN) = 0
			DN(3, 2 + NN) = Bheight
			
			DN(1, 3 + NN) = BLength
			DN(2, 3 + NN) = 0
			DN(3, 3 + NN) = Bheight
			
			DN(1, 4 + NN) = BLength
			DN(2, 4 + NN) = 0
			DN(3, 4 + NN) = 0
			
			DN(1, 5 + NN) = 0
			DN(2, 5 + NN) = BWidth
			DN(3, 5 + NN) = 0
			
			DN(1, 6 + NN) = 0
			DN(2, 6 + NN) = BWidth
			DN(3, 6 + NN) = Bheight
			
			DN(1, 7 + NN) = BLength
			DN(2, 7 + NN) = BWidth
			DN(3, 7 + NN) = Bheight
			
			DN(1, 8 + NN) = BLength
			DN(2, 8 + NN) = BWidth
			DN(3, 8 + NN) = 0
		ElseIf Combo1.SelectedIndex = 1 Then 
			' For the pyramid's sloping sides i3 and i4 are both the apex, node 5, so the far edge
			' collapses to a point; every rung ends there, and the second Heron triangle has zero
			' area, leaving the triangle's area.
			i1(1) = 1 + NN
			i2(1) = 2 + NN
			i3(1) = 5 + NN
			i4(1) = 5 + NN
			i1(2) = 2 + NN
			i2(2) = 3 + NN
			i3(2) = 5 + NN
			i4(2) = 5 + NN
			i1(3) = 3 + NN
			i2(3) = 4 + NN
			i3(3) = 5 + NN
			i4(3) = 5 + NN
			i1(4) = 4 + NN
			i2(4) = 1 + NN
			i3(4) = 5 + NN
			i4(4) = 5 + NN
			i1(5) = 1 + NN
			i2(5) = 4 + NN
			i3(5) = 3 + NN
			i4(5) = 2 + NN
			
			DN(1, 1 + NN) = 0
			DN(2, 1 + NN) = 0
			DN(3, 1 + NN) = 0
			
			DN(1, 2 + NN) = BLength
			DN(2, 2 + NN) = 0
			DN(3, 2 + NN) = 0
			
			DN(1, 3 + NN) = BLength
			DN(2, 3 + NN) = BWidth
			DN(3, 3 + NN) = 0
			
			DN(1, 4 + NN) = 0
			DN(2, 4 + NN) = BWidth
			DN(3, 4 + NN) = 0
			
			DN(1, 5 + NN) = BLength / 2
			DN(2, 5 + NN) = BWidth / 2
			DN(3, 5 + NN) = Bheight
		ElseIf Combo1.SelectedIndex = 2 Then 
			' Same face order as the box, but the top corners 2, 3, 6 and 7 are pulled inward by
			' the indents, so the sides become trapezoids.
			i1(1) = 1 + NN
			i2(1) = 4 + NN
			i3(1) = 3 + NN
			i4(1) = 2 + NN
			i1(2) = 4 + NN
			i2(2) = 8 + NN
			i3(2) = 7 + NN
			i4(2) = 3 + NN
			i1(3) = 8 + NN
			i2(3) = 5 + NN
			i3(3) = 6 + NN
			i4(3) = 7 + NN
			i1(4) = 5 + NN
			i2(4) = 1 + NN
			i3(4) = 2 + NN
			i4(4) = 6 + NN
			i1(5) = 1 + NN
			i2(5) = 5 + NN
			i3(5) = 8 + NN
			i4(5) = 4 + NN
			i1(6) = 2 + NN
			i2(6) = 3 + NN
			i3(6) = 7 + NN
			i4(6) = 6 + NN
			
			DN(1, 1 + NN) = 0
			DN(2, 1 + NN) = 0
			DN(3, 1 + NN) = 0
			
			DN(1, 2 + NN) = XINDENT
			DN(2, 2 + NN) = YINDENT
			DN(3, 2 + NN) = Bheight
			
			DN(1, 3 + NN) = BLength - XINDENT
			DN(2, 3 + NN) = YINDENT
			DN(3, 3 + NN) = Bheight
			
			DN(1, 4 + NN) = BLength
			DN(2, 4 + NN) = 0
			DN(3, 4 + NN) = 0
			
			DN(1, 5 + NN) = 0
			DN(2, 5 + NN) = BWidth
			DN(3, 5 + NN) = 0
			
			DN(1, 6 + NN) = XINDENT
			DN(2, 6 + NN) = BWidth - YINDENT
			DN(3, 6 + NN) = Bheight
			
			DN(1, 7 + NN) = BLength - XINDENT
			DN(2, 7 + NN) = BWidth - YINDENT
			DN(3, 7 + NN) = Bheight
			
			DN(1, 8 + NN) = BLength
			DN(2, 8 + NN) = BWidth
			DN(3, 8 + NN) = 0
		End If
		
		' Offsets move only x and y; the solids always start at z=0.
		If Combo1.SelectedIndex = 1 Then
			num0 = 5
		Else
			num0 = 8
		End If
		
		For i = 1 To num0
			DN(1, i + NN) = DN(1, i + NN) + XoffSet
			DN(2, i + NN) = DN(2, i + NN) + YOFFSET
		Next i
		
		' The corner nodes stay in the table; each face's grid nodes are appended after them.
		NN = NN + num0
		For i = 1 To NUM
			n = NN
			' First triangle i1,i2,i3 by Heron's formula: XA is edge i1-i2, XB is edge i2-i3 and
			' XC is the diagonal i1-i3.
			delx = DN(1, i2(i)) - DN(1, i1(i))
			dely = DN(2, i2(i)) - DN(2, i1(i))
			delz = DN(3, i2(i)) - DN(3, i1(i))
			
			disx = DN(1, i3(i)) - DN(1, i2(i))
			DISY = DN(2, i3(i)) - DN(2, i2(i))
			DISZ = DN(3, i3(i)) - DN(3, i2(i))
			
			dsx = DN(1, i3(i)) - DN(1, i1(i))
			SDY = DN(2, i3(i)) - DN(2, i1(i))
			DSZ = DN(3, i3(i)) - DN(3, i1(i))
			
			XA = Sqrt(delx * delx + dely * dely + delz * delz)
			XB = Sqrt(disx * disx + DISY * DISY + DISZ * DISZ)
			XC = Sqrt(dsx * dsx + SDY * SDY + DSZ * DSZ)
			Rta = (XA + XB + XC) / 2
			
			Delta = Sqrt(Rta * (Rta - XA) * (Rta - XB) * (Rta - XC))
			
			' Second triangle i3,i4,i1 reuses the diagonal XC; dsx, SDY and DSZ now hold the
			' i4-to-i3 edge, which is stepped below alongside the i1-to-i2 edge.
			dsx = DN(1, i3(i)) - DN(1, i4(i))
			SDY = DN(2, i3(i)) - DN(2, i4(i))
			DSZ = DN(3, i3(i)) - DN(3, i4(i))
			
			disx = DN(1, i1(i)) - DN(1, i4(i))
			DISY = DN(2, i1(i)) - DN(2, i4(i))
			DISZ = DN(3, i1(i)) - DN(3, i4(i))
			
			XA = Sqrt(dsx * dsx + SDY * SDY + DSZ * DSZ)
			XB = Sqrt(disx * disx + DISY * DISY + DISZ * DISZ)
			XC = XC
			Px1 = (XA + XB + XC) / 2
			
			Rtb = Sqrt(Px1 * (Px1 - XA) * (Px1 - XB) * (Px1 - XC))
			
			SurfArea = Delta + Rtb
			delx = delx / XIN(i)
			dely = dely / XIN(i)
			delz = delz / XIN(i)
			dsx = dsx / XIN(i)
			SDY = SDY / XIN(i)
			DSZ = DSZ / XIN(i)
			
			' Pz1, Py1 and X1 are the x, y and z of the j-th point on edge i1-i2; Z1, Y1 and Z4
			' are the x, y and z of the j-th point on edge i4-i3; each rung between them gets
			' YIN+1 nodes.
			For j = 0 To XIN(i)
				Pz1 = DN(1, i1(i)) + j * delx
				Py1 = DN(2, i1(i)) + j * dely
				X1 = DN(3, i1(i)) + j * delz
				
				Z1 = DN(1, i4(i)) + j * dsx
				Y1 = DN(2, i4(i)) + j * SDY
				Z4 = DN(3, i4(i)) + j * DSZ
				
				XZ = (Z1 - Pz1) / (YIN(i))
				XA = (Y1 - Py1) / (YIN(i))
				dz = (Z4 - X1) / (YIN(i))
				For k = 0 To (YIN(i))
					n = n + 1
					DN(1, n) = Pz1 + k * XZ
					DN(2, n) = Py1 + k * XA
					DN(3, n) = X1 + k * dz
				Next k
			Next j
			
			' Wires follow the same pattern as PlateMesh, with XIN+1 rungs of YIN steps each; XB
			' sums the wire lengths for the radius.
			NI = NN
			NN0 = NW
			XB = 0
			For j = 0 To XIN(i)
				NUMx = YIN(i)
				For k = 1 To NUMx
					NI = NI + 1
					For m = 1 To 2
						If m = 1 Then
							NN0 = NN0 + 1
							ND(1, NN0) = NI
							ND(2, NN0) = NI + 1
						ElseIf m = 2 And j < XIN(i) Then 
							NN0 = NN0 + 1
							ND(1, NN0) = NI
							ND(2, NN0) = NI + YIN(i) + 1
						Else
							Exit For 
						End If 
						NS(NN0) = 1
						CAP(0, NN0) = 1
						CAP(1, NN0) = 1
						XZ = DN(1, ND(2, NN0)) - DN(1, ND(1, NN0))
						XA = DN(2, ND(2, NN0)) - DN(2, ND(1, NN0))
						dz = DN(3, ND(2, NN0)) - DN(3, ND(1, NN0))
						XB = XB + Sqrt(XZ * XZ + XA * XA + dz * dz)
						' Over ground (EnvType > 0) a wire lying flat at z=0 is dropped by
						' stepping NN0 back, so the next wire reuses its slot; its length was
						' already added to XB.
						If EnvType > 0 Then
							If dz = 0 And DN(3, ND(2, NN0)) = 0 Then
								NN0 = NN0 - 1
							End If
						End If
					Next m
				Next k
				' Cross wire from the rung's last node to the last node of the next rung, with the
				' same ground test.
				If j < XIN(i) Then
					NN0 = NN0 + 1
					ND(1, NN0) = NI + 1
					ND(2, NN0) = NI + YIN(i) + 2
					NS(NN0) = 1
					CAP(0, NN0) = 1
					CAP(1, NN0) = 1
					XZ = DN(1, ND(2, NN0)) - DN(1, ND(1, NN0))
					XA = DN(2, ND(2, NN0)) - DN(2, ND(1, NN0))
					dz = DN(3, ND(2, NN0)) - DN(3, ND(1, NN0))
					XB = XB + Sqrt(XZ * XZ + XA * XA + dz * dz)
					If EnvType > 0 Then
						If dz = 0 And DN(3, ND(2, NN0)) = 0 Then
							NN0 = NN0 - 1
						End If
					End If
				End If
				NI = NI + 1
			Next j
			
			' Per-face radius: AREAFACTOR*SurfArea/(2*PI*XB), applied only to the wires this face
			' added.
			XINDENT = AREAFACTOR * SurfArea / (2 * PI * XB)
			For k = NW + 1 To NN0
				A(k) = XINDENT
			Next k
			
			' Committing counts after each face makes the next face's node numbering start right
			' after this face's nodes.
			NW = NN0
			NN = n
		Next i
OUT__Renamed: 
		' Only the pyramid path calls WireCheck2; its sloping faces put several nodes at the apex.
		If Combo1.SelectedIndex = 1 Then
			WireCheck2()
		End If
		' Flags that the geometry has changed before the form closes.
		DIRTY = 1
		Me.Close()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
	End Sub
	
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		' Closes without adding anything to the tables.
		Me.Close()
	End Sub
	
	Private Sub BOX_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyPreview, set in Load, lets the form see Escape even while a text box has focus.
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			Me.Close()
		End If
	End Sub
	
	Private Sub BOX_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		ReDim txtINPUT(10)
		ReDim Label1(15)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7
		txtINPUT(8) = _txtINPUT_8
		txtINPUT(9) = _txtINPUT_9
		txtINPUT(10) = _txtINPUT_10
		Label1(0) = _Label1_0
		Label1(1) = _Label1_1
		Label1(2) = _Label1_2
		Label1(3) = _Label1_3
		Label1(4) = _Label1_4
		Label1(5) = _Label1_5
		Label1(6) = _Label1_6
		Label1(7) = _Label1_7
		Label1(8) = _Label1_8
		Label1(9) = _Label1_9
		Label1(10) = _Label1_10
		Label1(11) = _Label1_11
		Label1(12) = _Label1_12
		Label1(13) = _Label1_13
		Label1(14) = _Label1_14
		Label1(15) = _Label1_15
		Dim i As Short
		' MERR doubles as the caption of every message box this form shows.
		Me.ControlBox = False
		Me.Font = FS
		Command4.Font = FSLarge
		Command7.Font = FS
		
		Command4.BackColor = LightBlue
		Command7.BackColor = LightBlue
		For i = 0 To 15
			Label1(i).Font = FS
			Label1(i).ForeColor = fnFore
			Label1(i).BackColor = fnBack
		Next i
		
		Label1(14).Text = "Dimensions are in " & FU(DimType) & "."
		Label1(15).Text = "Environment is " & GroundType(EnvType) & "."
		
		For i = 0 To 10
			txtINPUT(i).Font = FS
			txtINPUT(i).ForeColor = fnFore
			txtINPUT(i).BackColor = fnBack
			txtINPUT(i).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Next i
		
		' Real-valued inputs allow up to 11 characters, cell counts up to 5.
		For i = 0 To 7
			txtINPUT(i).MaxLength = 11
		Next i
		For i = 8 To 10
			txtINPUT(i).MaxLength = 5
		Next i
		Me.KeyPreview = True
		
		MERR = "CANONICAL STRUCTURE MESH"
		Me.Text = MERR
		
		' Indent inputs start hidden; setting Combo1.SelectedIndex to 0 below also runs the
		' selection handler, which keeps them hidden for the box.
		Label1(7).Visible = False
		Label1(8).Visible = False
		Label1(9).Visible = False
		txtINPUT(3).Visible = False
		txtINPUT(4).Visible = False
		
		Combo1.Font = FS
		Combo1.ForeColor = fnFore
		Combo1.BackColor = Aqua
		Combo1.Items.Add("box")
		Combo1.Items.Add("pyramid")
		Combo1.Items.Add("truncated pyramid")
		Combo1.Items.Add("flat plate")
		Combo1.SelectedIndex = 0
		
		' Defaults: one cell per side, a unit cube, 0.25 indents, no offset and an area factor of
		' 1.
		For i = 8 To 10
			txtINPUT(i).Text = Trim(Str(1))
		Next i
		For i = 0 To 2
			txtINPUT(i).Text = Trim(Str(1))
		Next i
		txtINPUT(3).Text = Trim(Str(0.25))
		txtINPUT(4).Text = Trim(Str(0.25))
		txtINPUT(5).Text = Trim(Str(0))
		txtINPUT(6).Text = Trim(Str(0))
		txtINPUT(7).Text = Trim(Str(1))
		
		KeyDone = 0
		FirstKey = 0
	End Sub
	
	Private Sub txtINPUT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Enter, _txtINPUT_1.Enter, _txtINPUT_2.Enter, _txtINPUT_3.Enter, _txtINPUT_4.Enter, _txtINPUT_5.Enter, _txtINPUT_6.Enter, _txtINPUT_7.Enter, _txtINPUT_8.Enter, _txtINPUT_9.Enter, _txtINPUT_10.Enter
		Dim index As Short
		ReDim txtINPUT(10)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7
		txtINPUT(8) = _txtINPUT_8
		txtINPUT(9) = _txtINPUT_9
		txtINPUT(10) = _txtINPUT_10
		If eventSender Is _txtINPUT_0 Then
			index = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			index = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			index = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			index = 3
		ElseIf eventSender Is _txtINPUT_4 Then 
			index = 4
		ElseIf eventSender Is _txtINPUT_5 Then 
			index = 5
		ElseIf eventSender Is _txtINPUT_6 Then 
			index = 6
		ElseIf eventSender Is _txtINPUT_7 Then 
			index = 7
		ElseIf eventSender Is _txtINPUT_8 Then 
			index = 8
		ElseIf eventSender Is _txtINPUT_9 Then 
			index = 9
		ElseIf eventSender Is _txtINPUT_10 Then 
			index = 10
		End If
		' Resetting FirstKey means the next key press in this box clears it first, so typing
		' replaces the old value.
		FirstKey = 0
		txtINPUT(index).BackColor = LightGray
	End Sub
	
	Private Sub txtINPUT_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtINPUT_0.KeyPress, _txtINPUT_1.KeyPress, _txtINPUT_2.KeyPress, _txtINPUT_3.KeyPress, _txtINPUT_4.KeyPress, _txtINPUT_5.KeyPress, _txtINPUT_6.KeyPress, _txtINPUT_7.KeyPress, _txtINPUT_8.KeyPress, _txtINPUT_9.KeyPress, _txtINPUT_10.KeyPress
		Dim index As Short
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		ReDim txtINPUT(10)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7
		txtINPUT(8) = _txtINPUT_8
		txtINPUT(9) = _txtINPUT_9
		txtINPUT(10) = _txtINPUT_10
		If eventSender Is _txtINPUT_0 Then
			index = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			index = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			index = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			index = 3
		ElseIf eventSender Is _txtINPUT_4 Then 
			index = 4
		ElseIf eventSender Is _txtINPUT_5 Then 
			index = 5
		ElseIf eventSender Is _txtINPUT_6 Then 
			index = 6
		ElseIf eventSender Is _txtINPUT_7 Then 
			index = 7
		ElseIf eventSender Is _txtINPUT_8 Then 
			index = 8
		ElseIf eventSender Is _txtINPUT_9 Then 
			index = 9
		ElseIf eventSender Is _txtINPUT_10 Then 
			index = 10
		End If
		' The old text is kept in TEXTINITIAL so Leave can restore it if the box is left empty or
		' invalid.
		If FirstKey = 0 Then
			TEXTINITIAL = txtINPUT(index).Text
			txtINPUT(index).Text = ""
			FirstKey = 1
		End If
		Select Case index
			' Cell counts accept only digits and backspace (&H8); other inputs also accept e, E,
			' '.', '+' and '-' for real numbers.
			Case 8, 9, 10
				Select Case KeyAscii
					Case Asc("0") To Asc("9"), &H8S
					Case Else
						KeyAscii = 0 'not a number
				End Select
			Case Else
				Select Case KeyAscii
					Case Asc("0") To Asc("9") 'numbers
					Case Asc("e"), Asc("E"), Asc("."), Asc("+"), Asc("-"), &H8S
					Case Else
						KeyAscii = 0 'not a number
				End Select
		End Select
		KeyDone = 1
		eventArgs.KeyChar = Chr(KeyAscii)
		' A rejected key is replaced by character 0 and marked handled so it never reaches the
		' box.
		If KeyAscii = 0 Then eventArgs.Handled = -1
	End Sub
	
	Private Sub txtINPUT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtINPUT_0.Leave, _txtINPUT_1.Leave, _txtINPUT_2.Leave, _txtINPUT_3.Leave, _txtINPUT_4.Leave, _txtINPUT_5.Leave, _txtINPUT_6.Leave, _txtINPUT_7.Leave, _txtINPUT_8.Leave, _txtINPUT_9.Leave, _txtINPUT_10.Leave
		Dim index As Short
		Dim temp As Single
		' On Error Resume Next lets a failing EVAL set Err.Number, which is then tested instead of
		' raising an exception.
		On Error Resume Next
		ReDim txtINPUT(10)
		txtINPUT(0) = _txtINPUT_0
		txtINPUT(1) = _txtINPUT_1
		txtINPUT(2) = _txtINPUT_2
		txtINPUT(3) = _txtINPUT_3
		txtINPUT(4) = _txtINPUT_4
		txtINPUT(5) = _txtINPUT_5
		txtINPUT(6) = _txtINPUT_6
		txtINPUT(7) = _txtINPUT_7
		txtINPUT(8) = _txtINPUT_8
		txtINPUT(9) = _txtINPUT_9
		txtINPUT(10) = _txtINPUT_10
		If eventSender Is _txtINPUT_0 Then
			index = 0
		ElseIf eventSender Is _txtINPUT_1 Then 
			index = 1
		ElseIf eventSender Is _txtINPUT_2 Then 
			index = 2
		ElseIf eventSender Is _txtINPUT_3 Then 
			index = 3
		ElseIf eventSender Is _txtINPUT_4 Then 
			index = 4
		ElseIf eventSender Is _txtINPUT_5 Then 
			index = 5
		ElseIf eventSender Is _txtINPUT_6 Then 
			index = 6
		ElseIf eventSender Is _txtINPUT_7 Then 
			index = 7
		ElseIf eventSender Is _txtINPUT_8 Then 
			index = 8
		ElseIf eventSender Is _txtINPUT_9 Then 
			index = 9
		ElseIf eventSender Is _txtINPUT_10 Then 
			index = 10
		End If
		
		' Only a box that received a key press is validated; tabbing through without typing leaves
		' it unchanged.
		If KeyDone = 1 Then
			If txtINPUT(index).Text = "" Then
				txtINPUT(index).Text = TEXTINITIAL
			End If
			temp = EVAL(txtINPUT(index).Text)
			If Err.Number > 0 Then
				Msg = "There is an error in the input!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				temp = EVAL(TEXTINITIAL)
			End If
			Select Case index
				' Dimensions and indents must be positive; a bad value falls back to TEXTINITIAL.
				Case 0, 1, 3, 4
					If temp <= 0 Then
						Msg = "Value must be greater than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						temp = EVAL(TEXTINITIAL)
					End If
					txtINPUT(index).Text = NSTR(temp, 1)
				Case 2
					' A flat plate may sit at height 0, so only negative heights are refused;
					' solids need a positive height.
					If Combo1.SelectedIndex = 3 Then
						If temp < 0 Then
							Msg = "Value must be greater than zero!"
							MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							temp = EVAL(TEXTINITIAL)
						End If
						txtINPUT(index).Text = NSTR(temp, 1)
					Else
						If temp <= 0 Then
							Msg = "Value must be greater than zero!"
							MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							temp = EVAL(TEXTINITIAL)
						End If
						txtINPUT(index).Text = NSTR(temp, 1)
					End If
				' Offsets may take any value, including negatives.
				Case 5, 6
					txtINPUT(index).Text = NSTR(temp, 1)
				Case 7
					If temp <= 0 Then
						Msg = "Area factor must be greater than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						temp = EVAL(TEXTINITIAL)
					End If
					txtINPUT(index).Text = NSTR(temp, 1)
				Case 8, 9, 10
					If EVAL(txtINPUT(index).Text) <= 0 Then
						Msg = "The number of cells for a side must be greater than zero!"
						MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
						temp = EVAL(TEXTINITIAL)
					End If
					txtINPUT(index).Text = NSTR(temp, 4)
			End Select
		End If
		
		txtINPUT(index).ForeColor = fnFore
		txtINPUT(index).BackColor = fnBack
		' Both flags are cleared so the next box starts fresh.
		KeyDone = 0
		FirstKey = 0
	End Sub
End Class
