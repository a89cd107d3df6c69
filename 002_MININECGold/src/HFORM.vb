' Builds a logarithmic or Archimedean spiral/helix out of straight wires and appends it to the DN,
' A, NS, CAP and ND arrays when Command2 is clicked. Load fills eight text boxes with defaults.
' Enter, KeyPress and Leave then run an edit cycle per box: keep the old text on the first key,
' filter keys, then evaluate and validate on leaving, storing the value in a module variable.
' Command1 and Command6 toggle the spiral law and the winding sense. Command2 reads only those
' module variables, never the boxes, then advances NN and NW, sets DIRTY and closes this form and
' currentNode.
Imports System.Math

Partial Friend Class HFORM
#Region "Module variable declarations"
	''' <summary>
	''' 0 puts Sin(U1) into the second coordinate and 1 puts Sin(-U1), mirroring the winding; the
	''' index also selects the Command6 caption from OType.
	''' </summary>
	Dim OrientType As Short
	''' <summary>
	''' 0 selects the logarithmic law r = SRadius·ALPH^u and 1 the Archimedean law r = SRadius +
	''' ALPH·u; the index also selects the Command1 caption from SpiralType.
	''' </summary>
	Dim HISType As Short
	Dim NSEG As Short
	Dim NWIRE As Integer
	Dim ERadius As Single 'radii in meters
	Dim SRadius As Single
	''' <summary>
	''' Kept as Single, so a fractional number of turns such as 2.5 is accepted and simply shortens
	''' the total sweep angle.
	''' </summary>
	Dim NTURN As Single
	Dim WRADIUS As Single 'in meters
	''' <summary>
	''' Values other than 1 stretch the path into an ellipse: the first coordinate is divided by
	''' this ratio and the second multiplied by it.
	''' </summary>
	Dim XYRatio As Single
	Dim ZHeight As Single
	''' <summary>
	''' FirstKey is 0 until the first keystroke in a box, which is when the old text is saved and
	''' cleared; KeyDone is set by any keystroke so Leave knows the box was edited.
	''' </summary>
	Dim FirstKey As Short
	Dim KeyDone As Short
	Dim SpiralType(1) As String
	Dim OType(1) As String
    ''' <summary>
    ''' Both control arrays are rebuilt at the top of each handler that indexes them, so they are
    ''' never used unfilled.
    ''' </summary>
    Private Label1() As Label
    Private txtFIELD() As TextBox
#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Makes this form an MDI child of the parent form and makes sure the parent is visible.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Cycles 0 → 1 → 0, since only two spiral laws exist.
		HISType = HISType + 1
		If HISType > 1 Then HISType = 0
		Command1.Text = SpiralType(HISType)
	End Sub

	Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
#Region "TEST FOR SHEET OVERFLOW"
        ' Any runtime error jumps to errorhandler. NN and NW are assigned only after the loop, so
        ' a failure leaves both counts unchanged.
        On Error GoTo errorhandler
        ' The new wires plus one more must fit below 4000. For example, NW = 3990 with NWIRE = 12
        ' gives 4003, so the build is refused.
        If NW + NWIRE + 1 > 4000 Then
            Msg = "The number of wires exceeds the maximum of " & Str(4000) & "!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
#End Region

#Region "DIMENSIONED VARIABLE DECLARATIONS"
        Dim J As Short
        Dim INODE As Short = NN
        Dim IWIRE As Short = NW
        Dim XW, YW, DIAM, DDEN, SPCUM, TLCUM, L1, L2, U1 As Single
        Dim ALPH, SCALE As Single
        Dim B5 As Single
        Dim C5 As Single
        Dim SPL, SEGL, SPR, SPRI, SX As Single
        Dim CX, SY, CY, CZ As Single
#End Region

#Region "INITIALIZATIONS"
        Dim IDIAM As Short
        Dim LEND As Single
        ' Total sweep angle in radians, not a diameter. With the default 3 turns it is 6π ≈ 18.85.
        DIAM = 2 * PI * NTURN
#End Region

#Region "COMPUTE SPACING AND SCALING"
        If HISType = 0 Then
            'LOGARITHMIC SPIRAL
            SCALE = ERadius / SRadius
            ' Picks ALPH so that SRadius·ALPH^DIAM equals ERadius. For example, radii 1 to 2 over
            ' one turn give ALPH = 2^(1/6.283) ≈ 1.117.
            ALPH = (SCALE ^ (1 / DIAM))
            IDIAM = 1
            ' B5 = ZHeight/(SCALE-1) would divide by about zero when the radii are nearly equal
            ' (the defaults of 1 and 1 give exactly zero). In that case IDIAM stays 1 and the
            ' height formula further down is used instead.
            If Abs(ALPH - 1) > 0.02 Then
                IDIAM = 0
                B5 = ZHeight / (SCALE - 1)
            End If
        Else
            'ARITHMETIC SPIRAL
            ALPH = (ERadius - SRadius) / DIAM
        End If
        ' Mean radius. SPL is the path length of NTURN circles of that radius, ignoring height,
        ' and serves as the target length.
        C5 = (SRadius + ERadius) / 2
        SPL = NTURN * 2 * PI * C5

        'scale longer axis
        If Abs(XYRatio - 1) < (0.001) Then
            SPR = 1.0#
        Else
            ' The two semi-axes of the ellipse for the mean radius. C5 is then reused as h =
            ' ((a-b)/(a+b))² in Ramanujan's perimeter approximation. For XYRatio = 2 and C5 = 1: a
            ' = 2, b = 0.5, h = 0.36, one perimeter ≈ 8.578 against 2π ≈ 6.283, so SPR ≈ 0.7325
            ' shrinks the ellipse to the circle's length.
            SPRI = C5 / XYRatio
            SPCUM = C5 * XYRatio
            C5 = (SPCUM - SPRI) * (SPCUM - SPRI) / ((SPRI + SPCUM) * (SPRI + SPCUM))
            TLCUM = NTURN * PI * (SPRI + SPCUM) * (1 + 3 * C5 / (10 + Sqrt(4 - 3 * C5)))
            SPR = SPL / TLCUM
        End If

        ' DDEN is the planar length each wire should cover. SX is the equal angle step used when
        ' the path is a circle. Defaults give SX = 18.85/12 ≈ 1.571, so four wires per turn.
        DDEN = SPL / NWIRE
        SX = (DIAM) / NWIRE
#End Region

#Region "SPECIFY WIRE COORDINATES AND SEGMENT CONNECTIONS"
        ' NWIRE + 1 passes create NWIRE + 1 new nodes. The pass with J = 0 places only the start
        ' node; each later pass adds one node and one wire back to the previous node.
        For J = 0 To NWIRE
            INODE += 1
            If J = 0 Then
                ' The start node sits at angle 0, so the second coordinate and the height are 0.
                ' It uses the same 1/XYRatio stretch as every later node.
                C5 = SPR * SRadius
                DN(1, INODE) = (C5 / XYRatio)
                DN(2, INODE) = 0.0#
                DN(3, INODE) = 0.0#
                U1 = 0.0#
            Else
                ' For a circular path, equal angle steps give equal wire lengths, so the angle is
                ' taken directly. This test uses 0.01, while the SPR test above uses 0.001.
                If Abs(XYRatio - 1) < (0.01) Then
                    U1 = J * SX
                Else
                    ' For an ellipse, the angle is advanced in steps of 2π/1000, adding up chord
                    ' lengths from the previous node until DDEN is reached. U1 carries over from
                    ' the previous pass, so each search continues where the last one stopped.
                    SEGL = 0.0#
                    CX = DN(1, INODE - 1)
                    SY = DN(2, INODE - 1)
                    Do
                        U1 = U1 + (2 * PI) / 1000
                        If HISType = 0 Then
                            'LOGARITHMIC SPIRAL
                            C5 = SPR * SRadius * (ALPH) ^ U1
                        Else
                            'ARITHMETIC SPIRAL
                            C5 = (SPR * SRadius) + (ALPH * U1)
                        End If
                        CY = C5 * Cos(U1) / XYRatio
                        If OrientType = 0 Then
                            CZ = C5 * Sin(U1) * XYRatio
                        Else
                            CZ = C5 * Sin(-U1) * XYRatio
                        End If
                        XW = CY - CX
                        YW = CZ - SY
                        SEGL = Sqrt(XW * XW + YW * YW) + SEGL
                        CX = CY
                        SY = CZ
                    Loop Until SEGL >= DDEN
                End If
                ' The last node is pinned to the end radius and full height. This absorbs any
                ' small drift of U1 from DIAM in the ellipse search.
                If J = NWIRE Then
                    C5 = SPR * ERadius
                    LEND = ZHeight
                Else
                    If HISType = 0 Then
                        'LOGARITHMIC SPIRAL
                        C5 = SPR * SRadius * (ALPH) ^ U1
                        If IDIAM = 0 Then
                            ' Height grows with ALPH^U1 - 1, in step with the radius: 0 at U1 = 0
                            ' and ZHeight at U1 = DIAM, because ALPH^DIAM = SCALE.
                            LEND = B5 * ((ALPH) ^ U1 - 1)
                        Else
                            'PROPORTIONLE Z
                            LEND = ZHeight * (U1 / DIAM) * (1 + 0.5 * (ALPH - 1) * (U1 - DIAM))
                        End If
                    Else
                        'ARITHMETIC SPIRAL
                        C5 = (SPR * SRadius) + (ALPH * U1)
                        ' The Archimedean law raises the height linearly with angle. For example,
                        ' halfway round (U1 = DIAM/2) the height is ZHeight/2.
                        LEND = ZHeight * U1 / DIAM
                    End If
                End If
                DN(1, INODE) = C5 * Cos(U1) / XYRatio
                If OrientType = 0 Then
                    DN(2, INODE) = C5 * Sin(U1) * XYRatio
                Else
                    DN(2, INODE) = C5 * Sin(-U1) * XYRatio
                End If
                C5 = Sqrt(DN(1, INODE) * DN(1, INODE) + DN(2, INODE) * DN(2, INODE))
                DN(3, INODE) = LEND
                IWIRE += 1
                ' Each new wire gets the same radius and segment count from the form, with CAP(0)
                ' and CAP(1) set to 1. It joins the node just placed to the one before it.
                A(IWIRE) = WRADIUS 'WRADIUS is wire radius
                NS(IWIRE) = NSEG 'NSEG is number of segments
                CAP(0, IWIRE) = 1
                CAP(1, IWIRE) = 1
                ND(1, IWIRE) = INODE - 1
                ND(2, IWIRE) = INODE
            End If
        Next J

        ' Only nodes added in this call (NN + 1 to INODE) are converted. The first two values
        ' become the radial distance and the ATAN2 angle, and the angle is negated for CoorType 2.
        ' If no nodes existed before, the values stay as computed and CoorType is reset to 0.
        If NN > 0 And CoorType > 0 Then
            If CoorType = 1 Then
                For J = NN + 1 To INODE
                    L1 = DN(1, J)
                    L2 = DN(2, J)
                    DN(1, J) = Sqrt(L1 * L1 + L2 * L2)
                    DN(2, J) = ATAN2(L1, L2)
                Next J
            ElseIf CoorType = 2 Then
                For J = NN + 1 To INODE
                    L1 = DN(1, J)
                    L2 = DN(2, J)
                    DN(1, J) = Sqrt(L1 * L1 + L2 * L2)
                    DN(2, J) = -ATAN2(L1, L2)
                Next J
            End If
        Else
            CoorType = 0
        End If

        ' Publishes the new node and wire counts only after every node has been written.
        NN = INODE
        NW = IWIRE
        DIRTY = 1 'set "DIRTY FLAG" so program knows to update screen graphic
        currentNode.Close()          'CLOSE FORM
        Close()
        Exit Sub
#End Region

errorhandler:
        ' Reached only through On Error; the form stays open so the inputs can be corrected.
        Msg = "Helix/spiral geometry could not be formed!"
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
	End Sub

	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        ' Cancel: closes both forms without touching NN, NW or the arrays.
        Close()
        currentNode.Close()
	End Sub

	Private Sub COMMAND6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		OrientType = OrientType + 1
		If OrientType > 1 Then OrientType = 0
		Command6.Text = OType(OrientType)
	End Sub

	Private Sub HFORM_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' A GAUGE value greater than zero overrides the wire radius each time the form is
        ' activated. It is then cleared so it is applied only once.
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _
                    _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7}
		If GAUGE > 0 Then
			txtFIELD(3).Text = NSTR(GAUGE, 1)
			WRADIUS = GAUGE
			GAUGE = 0 'reset variable
		End If
	End Sub

	Private Sub HFORM_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Close()
            currentNode.Close()
        End If
	End Sub

	Private Sub HFORM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _
            _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7}
        Label1 = New Label() {_Label1_0, _Label1_1, _Label1_2, _
            _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7, _Label1_8, _Label1_9}
		Dim I As Short

		' Hides the window buttons, so the form can be closed only with Escape, Cancel or a
		' successful build.
		ControlBox = False
		Label2.Font = FS : Label2.ForeColor = fnFore : Label2.BackColor = fnBack
		For I = 0 To 9
			Label1(I).Font = FS : Label1(I).ForeColor = fnFore : Label1(I).BackColor = fnBack
		Next I
		For I = 0 To 7
			txtFIELD(I).Font = FS : txtFIELD(I).ForeColor = fnFore : txtFIELD(I).BackColor = fnBack : txtFIELD(I).BorderStyle = BorderStyle.FixedSingle
		Next I
		' Fields 5 and 6 (wire and segment counts) are integers and get a shorter MaxLength; the
		' rest hold real numbers of up to 11 characters.
		For I = 0 To 4
			txtFIELD(I).MaxLength = 11
		Next I
		For I = 5 To 6
			txtFIELD(I).MaxLength = 5
		Next I
		txtFIELD(7).MaxLength = 11
		Command1.Font = FS : Command2.Font = FSLarge : Command4.Font = FS : Command6.Font = FS
		Command1.FlatStyle = FlatStyle.Flat : Command2.FlatStyle = FlatStyle.Flat
		Command4.FlatStyle = FlatStyle.Flat : Command6.FlatStyle = FlatStyle.Flat
		Command1.BackColor = fnBack : Command2.BackColor = LightBlue
		Command4.BackColor = LightBlue : Command6.BackColor = fnBack
		' Form-level KeyDown sees Escape even while a text box has focus.
		KeyPreview = True
		MERR = "HELIX/SPIRAL"
        Me.Text = MERR
		SpiralType(0) = "log"
		SpiralType(1) = "Archimedes"
		OType(0) = "right-hand"
		OType(1) = "left-hand"
		' Defaults: equal radii, so the log law takes the IDIAM = 1 branch and the result is a
		' plain 3-turn helix of 12 wires.
		SRadius = 1 : ERadius = 1 : ZHeight = 1
		WRADIUS = 0.001 : NWIRE = 12 : NSEG = 1
		NTURN = 3
		HISType = 0 : XYRatio = 1 : OrientType = 0
		Command1.Text = SpiralType(HISType)
		Command6.Text = OType(OrientType)
        Label2.Text = "Dimensions are in " & FU(DimType) & "."

        ''set data
        txtFIELD(0).Text = NSTR(SRadius, 1)
        txtFIELD(1).Text = NSTR(ERadius, 1)
        txtFIELD(2).Text = NSTR(ZHeight, 1)
        txtFIELD(3).Text = NSTR(WRADIUS, 1)
        txtFIELD(4).Text = NSTR(NTURN, 1)
        txtFIELD(5).Text = NWIRE
        txtFIELD(6).Text = NSEG
        txtFIELD(7).Text = NSTR(XYRatio, 1)

        KeyDone = 0 : FirstKey = 0 'initialize keyloop test variables
        ' currentNode is shown beside this form, 100 twips past its right edge, converted to
        ' pixels for SetBounds.
        FORMFLAG = 14
        currentNode.Show()
        currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), 0, 0, 0, BoundsSpecified.Location)
	End Sub

	Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_7.Enter, _txtFIELD_6.Enter, _txtFIELD_5.Enter, _txtFIELD_4.Enter, _txtFIELD_3.Enter, _txtFIELD_2.Enter, _txtFIELD_1.Enter, _txtFIELD_0.Enter
		Dim I As Short
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _
            _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7}
		If eventSender Is _txtFIELD_0 Then
			I = 0
		ElseIf eventSender Is _txtFIELD_1 Then 
			I = 1
		ElseIf eventSender Is _txtFIELD_2 Then 
			I = 2
		ElseIf eventSender Is _txtFIELD_3 Then 
			I = 3
		ElseIf eventSender Is _txtFIELD_4 Then 
			I = 4
		ElseIf eventSender Is _txtFIELD_5 Then 
			I = 5
		ElseIf eventSender Is _txtFIELD_6 Then 
			I = 6
		ElseIf eventSender Is _txtFIELD_7 Then 
			I = 7
		End If
		' Resetting FirstKey makes the next keystroke replace the whole entry instead of appending
		' to it. The gray background marks the box being edited.
		FirstKey = 0 : txtFIELD(I).BackColor = LightGray
	End Sub

	Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_7.KeyPress, _txtFIELD_6.KeyPress, _txtFIELD_5.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_0.KeyPress
        Dim I As Short
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' TEST WHICH TEXT BOX IS IN USE
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _
            _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7}
        If eventSender Is _txtFIELD_0 Then
            I = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            I = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            I = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            I = 3
        ElseIf eventSender Is _txtFIELD_4 Then
            I = 4
        ElseIf eventSender Is _txtFIELD_5 Then
            I = 5
        ElseIf eventSender Is _txtFIELD_6 Then
            I = 6
        ElseIf eventSender Is _txtFIELD_7 Then
            I = 7
        End If

        ' TEST FOR AND CAPTURE INITIAL TEXT STRING FROM TEXT BOX AND CLEAR IT
        If FirstKey = 0 Then
            ' The old text is kept in TEXTINITIAL so Leave can restore it on empty, unreadable or
            ' out-of-range input.
            TEXTINITIAL = txtFIELD(I).Text
            txtFIELD(I).Text = ""
            FirstKey = 1
        End If

        ' FILTER FOR CORRECT NUMBER KEYS
        If I >= 5 And I <= 6 Then
            Select Case KeyAscii
                Case 48 To 57   'allow numerals
                Case 8  '<bs>
                Case Else   'all others filtered out
                    KeyAscii = 0
            End Select
        Else
            Select Case KeyAscii
                Case 48 To 57   'allow numerals
                Case 69 'E
                Case 101    'e
                Case 46 'decimal point
                Case 43 'exponent symbols for meters & feet
                Case 45 'hyphen
                Case 8  '<bs>
                Case Else   'all others filtered out
                    KeyAscii = 0
            End Select
        End If

        ' Set even when the key was rejected, so Leave still re-evaluates the box.
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Marking the event handled drops the rejected character, so it never reaches the box.
        If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_7.Leave, _txtFIELD_6.Leave, _txtFIELD_5.Leave, _txtFIELD_4.Leave, _txtFIELD_3.Leave, _txtFIELD_2.Leave, _txtFIELD_1.Leave, _txtFIELD_0.Leave
        Dim J As Short
        Dim K As Single

        ' TEST WHICH TEXT BOX
        On Error Resume Next
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _
            _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7}
        If eventSender Is _txtFIELD_0 Then
            J = 0
        ElseIf eventSender Is _txtFIELD_1 Then
            J = 1
        ElseIf eventSender Is _txtFIELD_2 Then
            J = 2
        ElseIf eventSender Is _txtFIELD_3 Then
            J = 3
        ElseIf eventSender Is _txtFIELD_4 Then
            J = 4
        ElseIf eventSender Is _txtFIELD_5 Then
            J = 5
        ElseIf eventSender Is _txtFIELD_6 Then
            J = 6
        ElseIf eventSender Is _txtFIELD_7 Then
            J = 7
        End If

        ''   PROCESS ONLY IF KEY WAS SCANNED
        If KeyDone = 1 Then

            ' ENSURE TEXTBOX ISN'T EMPTY
            If txtFIELD(J).Text = "" Then txtFIELD(J).Text = TEXTINITIAL

            ' GET VALUE FROM TEXTBOX
            K = EVAL(txtFIELD(J).Text)

            ' IF ANY ERRORS, RECOVER INITIAL VALUE
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                K = EVAL(TEXTINITIAL) 'get initial value
            End If

            'PRUNE INPUT & FOR LARGE VALUES, -> SCIENTIFIC NOTATION
            Select Case J
                Case 0
                    If K <= 0 Then
                        Msg = "Start radius must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        K = EVAL(TEXTINITIAL)
                    End If
                    SRadius = K
                    txtFIELD(J).Text = NSTR(K, 1)

                Case 1
                    If K <= 0 Then
                        Msg = "End radius must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        K = EVAL(TEXTINITIAL)
                    End If
                    ERadius = K
                    txtFIELD(J).Text = NSTR(K, 1)

                Case 2
                    If K <= 0 Then
                        Msg = "Height must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        K = EVAL(TEXTINITIAL)
                    End If
                    ZHeight = K
                    txtFIELD(J).Text = NSTR(K, 1)

                Case 3
                    If K <= 0 Then
                        Msg = "Wire radius must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        K = EVAL(TEXTINITIAL)
                    End If
                    WRADIUS = K
                    txtFIELD(J).Text = NSTR(K, 1)
                Case 4
                    If K <= 0 Then
                        Msg = "Number of turns must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        K = EVAL(TEXTINITIAL)
                    End If
                    NTURN = K
                    txtFIELD(J).Text = NSTR(K, 1)

                Case 5
                    ' This field needs at least 3 wires and the segment field at least 1. Values
                    ' are rounded by CInt/CShort, so 12.6 becomes 13.
                    If K < 3 Then
                        Msg = "Number of wires must be greater than three!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        K = EVAL(TEXTINITIAL)
                    End If
                    NWIRE = CInt(K)
                    txtFIELD(J).Text = NSTR(K, 4)

                Case 6
                    If K < 1 Then
                        Msg = "Number of segments per wire must be greater than one!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        K = EVAL(TEXTINITIAL)
                    End If
                    NSEG = CShort(K)
                    txtFIELD(J).Text = NSTR(K, 4)

                Case 7
                    If K <= 0 Then
                        Msg = "X-axis to y-axis radius ratio must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        K = EVAL(TEXTINITIAL)
                    End If
                    XYRatio = K
                    txtFIELD(J).Text = NSTR(K, 1)

            End Select
        End If
        '   RESTORE TEXTBOX TO STANDARD FORMAT
        txtFIELD(J).BackColor = fnBack
        ' Clears both flags so the next box starts a fresh edit cycle.
        KeyDone = 0 : FirstKey = 0 'initialize keyloop test variables
	End Sub
End Class
