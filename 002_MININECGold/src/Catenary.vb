Option Strict Off
Option Explicit On
Imports System.Math
Partial Friend Class Catenary
    Inherits System.Windows.Forms.Form
    Private FirstKey As Short
    Private KeyDone As Short
    Private txtFIELD() As TextBox
    ' --- Hang CNWire straight wires along the catenary from end 1 to end 2 ---
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Dim K, nnn, nww As Short
        Dim D, H1, H2, C, LO, HI, T, T1, T2, SS As Double
        If NW + CNWire + 1 > MW Then
            Msg = "The number of wires exceeds the maximum of " & Str(MW) & "!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The curve hangs in the vertical plane through both ends; D is their horizontal distance.
        D = Sqrt((XW2 - XW1) ^ 2 + (YW2 - YW1) ^ 2)
        If D = 0 Then
            Msg = "The end points must not lie one above the other!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If ZMP > Min(ZW1, ZW2) Or ZMP >= Max(ZW1, ZW2) Then
            Msg = "The lowest point must lie below the end points!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' z = ZMP + C*(cosh(s/C) - 1), s the horizontal distance from the lowest point. An end H
        ' above the lowest point lies C*acosh(1 + H/C) from it, so C is found (by halving) where
        ' the two ends' distances add up to D; that sum grows with C from 0 without bound.
        H1 = ZW1 - ZMP
        H2 = ZW2 - ZMP
        Dim AC = Function(H As Double, CC As Double) CC * Log(1 + H / CC + Sqrt(H / CC * (2 + H / CC)))
        HI = D
        Do While AC(H1, HI) + AC(H2, HI) < D
            HI = 2 * HI
        Loop
        LO = 0
        For K = 1 To 100
            C = (LO + HI) / 2
            If AC(H1, C) + AC(H2, C) < D Then LO = C Else HI = C
        Next K
        ' RHMP: horizontal distance of the lowest point from end 1.
        RHMP = AC(H1, C)
        ' Nodes are spaced equally along the curve: T is the arc length from the lowest point.
        T1 = -C * Sinh(RHMP / C)
        T2 = C * Sinh((D - RHMP) / C)
        nnn = NN
        nww = NW
        For K = 0 To CNWire
            nnn = nnn + 1
            T = T1 + K * (T2 - T1) / CNWire
            SS = RHMP + C * Log(T / C + Sqrt(1 + (T / C) ^ 2))
            If K = 0 Then SS = 0                     ' end 1 exactly, not RHMP - RHMP's rounding
            DN(1, nnn) = XW1 + (XW2 - XW1) * SS / D
            DN(2, nnn) = YW1 + (YW2 - YW1) * SS / D
            DN(3, nnn) = ZMP + Sqrt(C * C + T * T) - C
            If K > 0 Then
                nww = nww + 1
                A(nww) = CWRad
                NS(nww) = 1
                CAP(0, nww) = 1
                CAP(1, nww) = 1
                ND(1, nww) = nnn - 1
                ND(2, nww) = nnn
            End If
        Next K
        ' New nodes follow the model's coordinate type, converted as in AFORM.
        If CoorType > 0 Then
            Dim XX, YY As Single
            For K = NN + 1 To nnn
                XX = DN(1, K)
                YY = DN(2, K)
                DN(1, K) = Sqrt(XX * XX + YY * YY)
                DN(2, K) = ATAN2(XX, YY)
                If CoorType = 2 Then DN(2, K) = -DN(2, K)
            Next K
        End If
        NN = nnn
        NW = nww
        DIRTY = 1
        Me.Close()
    End Sub
    ' --- Cancel ---
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub
    Private Sub Catenary_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub Catenary_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim N As Short
        Dim Label1() As Label = {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7, _Label1_8, Label2}
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8}
        ControlBox = False
        KeyPreview = True
        Icon = New Icon(MINIICON)
        MERR = "CATENARY"
        Me.Text = MERR
        For N = 0 To 9
            Label1(N).Font = FS
            Label1(N).ForeColor = fnFore
            Label1(N).BackColor = fnBack
        Next N
        For N = 0 To 8
            txtFIELD(N).Font = FS
            txtFIELD(N).ForeColor = fnFore
            txtFIELD(N).BackColor = fnBack
            txtFIELD(N).BorderStyle = BorderStyle.FixedSingle
        Next N
        Command2.Font = FSLarge
        Command4.Font = FS
        Command2.BackColor = LightBlue
        Command4.BackColor = LightBlue
        Label2.Text = "Dimensions are in " & FU(DimType) & "."
        ' The last catenary's values are offered again; the first one gets a 20 long span.
        If CNWire = 0 Then
            XW1 = 0 : YW1 = 0 : ZW1 = 10
            XW2 = 20 : YW2 = 0 : ZW2 = 10
            ZMP = 8 : CWRad = 0.001 : CNWire = 10
        End If
        txtFIELD(0).Text = NSTR(XW1, 1)
        txtFIELD(1).Text = NSTR(YW1, 1)
        txtFIELD(2).Text = NSTR(ZW1, 1)
        txtFIELD(3).Text = NSTR(XW2, 1)
        txtFIELD(4).Text = NSTR(YW2, 1)
        txtFIELD(5).Text = NSTR(ZW2, 1)
        txtFIELD(6).Text = NSTR(ZMP, 1)
        txtFIELD(7).Text = NSTR(CWRad, 1)
        txtFIELD(8).Text = NSTR(CNWire, 4)
        KeyDone = 0
        FirstKey = 0
    End Sub
    ' --- Input enter procedure ---
    Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter, _txtFIELD_2.Enter, _txtFIELD_3.Enter, _txtFIELD_4.Enter, _txtFIELD_5.Enter, _txtFIELD_6.Enter, _txtFIELD_7.Enter, _txtFIELD_8.Enter
        FirstKey = 0
        eventSender.BackColor = LightGray
    End Sub
    Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress, _txtFIELD_2.KeyPress, _txtFIELD_3.KeyPress, _txtFIELD_4.KeyPress, _txtFIELD_5.KeyPress, _txtFIELD_6.KeyPress, _txtFIELD_7.KeyPress, _txtFIELD_8.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The first keystroke clears the field; Leave restores TEXTINITIAL if it stays empty.
        If FirstKey = 0 Then
            TEXTINITIAL = eventSender.Text
            eventSender.Text = ""
            FirstKey = 1
        End If
        ' Coordinates and radius take digits, E, e, '.', '+', '-' and backspace; the count digits.
        Select Case KeyAscii
            Case 48 To 57, 8
            Case 69, 101, 46, 43, 45
                If eventSender Is _txtFIELD_8 Then KeyAscii = 0
            Case Else
                KeyAscii = 0
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave, _txtFIELD_2.Leave, _txtFIELD_3.Leave, _txtFIELD_4.Leave, _txtFIELD_5.Leave, _txtFIELD_6.Leave, _txtFIELD_7.Leave, _txtFIELD_8.Leave
        ' A failing EVAL sets Err instead of throwing, and Err is checked right after the call.
        On Error Resume Next
        Dim Index As Short = Array.IndexOf(txtFIELD, eventSender)
        Dim RESPONSE As Single
        If KeyDone = 1 Then
            If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
            RESPONSE = EVAL(txtFIELD(Index).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                RESPONSE = EVAL(TEXTINITIAL)
            End If
            Select Case Index
                Case 0 : XW1 = RESPONSE
                Case 1 : YW1 = RESPONSE
                Case 2 : ZW1 = RESPONSE
                Case 3 : XW2 = RESPONSE
                Case 4 : YW2 = RESPONSE
                Case 5 : ZW2 = RESPONSE
                Case 6 : ZMP = RESPONSE
                Case 7 ' wire radius
                    If RESPONSE <= 0 Then
                        Msg = "Wire radius must be greater than zero!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    End If
                    CWRad = RESPONSE
                Case 8 ' number of wires
                    If RESPONSE < 2 Then
                        Msg = "Number of wires must be at least two!"
                        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        RESPONSE = EVAL(TEXTINITIAL)
                    End If
                    CNWire = RESPONSE
            End Select
            txtFIELD(Index).Text = NSTR(RESPONSE, If(Index = 8, 4, 1))
        End If
        txtFIELD(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
