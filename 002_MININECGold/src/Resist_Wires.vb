Option Strict Off
Option Explicit On
Partial Friend Class Resist_Wires
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays 0 until the first keystroke after a field gets focus. It makes KeyPress clear the
    ''' field and save its text only once.
    ''' </summary>
    Private FirstKey As Short
    ''' <summary>
    ''' Set by any keystroke. Leave stores a value only when it is 1.
    ''' </summary>
    Private KeyDone As Short
    ''' <summary>
    ''' Field 0 edits R and field 1 edits L for the selected wire.
    ''' </summary>
    Private txtFIELD() As TextBox
    ' The table being edited, per wire 1..NW; OK copies it to WResist and WInductance.
    Private R(), L() As Single
    Private Sub ShowRow(ByVal J As Short)
        ' The wire number is in 8 characters, then resistivity and inductance in 16 each.
        List1.Items(J - 1) = String.Format("{0,-8}{1,-16}{2,-16}", NSTR(J, 4), NSTR(R(J), 1), NSTR(L(J), 1))
    End Sub
    ' --- OK: a wire with resistivity or inductance is loaded, WLoaded holding its number ---
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' WLoad is set on every OK, even when all values are zero.
        WLoad = 1
        For I As Short = 1 To NW
            WResist(I) = R(I)
            WInductance(I) = L(I)
            ' With R = 0 and L = 0.5 on wire 3, WLoaded(3) = 3. A wire with both values at zero
            ' gets 0.
            WLoaded(I) = If(R(I) > 0 Or L(I) > 0, I, 0)
        Next I
        Me.Close()
        ' currentNode was opened by this form's Load, so every way out closes it too.
        currentNode.Close()
    End Sub
    ' --- Cancel ---
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
        currentNode.Close()
    End Sub
    ' A material picked in currentNode's WIRE RESISTIVITIES list goes to the selected wire.
    Private Sub Resist_Wires_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Dim J As Short = List1.SelectedIndex + 1
        ' WireResistivity is cleared once used, so the same pick is not applied again the next
        ' time this form activates.
        If WireResistivity > 0 And J > 0 Then
            R(J) = WireResistivity
            WireResistivity = 0
            ShowRow(J)
            List1.SelectedIndex = J - 1
            ' The resistivity editor is refreshed because the row changed without any keystroke.
            txtFIELD(0).Text = NSTR(R(J), 1)
        End If
    End Sub
    Private Sub Resist_Wires_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
            currentNode.Close()
        End If
    End Sub
    Private Sub Resist_Wires_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        txtFIELD = New TextBox() {_txtFIELD_0, _txtFIELD_1}
        ' With no control box, the form closes only through OK, Cancel or Escape, and each of
        ' these also closes currentNode.
        ControlBox = False
        KeyPreview = True
        Icon = New Icon(MINIICON)
        MERR = "LOADING INDIVIDUAL WIRES"
        Me.Text = MERR
        For Each C As Control In Controls
            C.Font = FS
            C.ForeColor = fnFore
            C.BackColor = fnBack
        Next C
        Label1.Font = FSC
        List1.Font = FSC
        List1.BorderStyle = BorderStyle.FixedSingle
        txtFIELD(0).BorderStyle = BorderStyle.FixedSingle
        txtFIELD(1).BorderStyle = BorderStyle.FixedSingle
        Command1.Font = FSLarge
        Command1.FlatStyle = FlatStyle.Flat
        Command1.BackColor = LightBlue
        Command4.FlatStyle = FlatStyle.Flat
        Command4.BackColor = LightBlue
        ' Indexes 1 to NW match the wire numbers, and index 0 is unused. Cancel discards these
        ' copies.
        ReDim R(NW), L(NW)
        For I = 1 To NW
            R(I) = WResist(I)
            L(I) = WInductance(I)
            List1.Items.Add("")
            ShowRow(I)
        Next I
        ' Selecting the first wire fills the editors through List1_SelectedIndexChanged.
        List1.SelectedIndex = 0
        ' Clearing this first means a value left over from earlier is not applied on the first
        ' Activated.
        WireResistivity = 0
        KeyDone = 0
        FirstKey = 0
        FORMFLAG = 8
        ' currentNode is shown only after the table is built, beside this form.
        currentNode.Show()
        ' This places currentNode's left edge at this form's width plus 100 twips.
        currentNode.SetBounds(TwipsToPixels(PixelsToTwips(Me.Width) + 100), 0, 0, 0, BoundsSpecified.Location)
    End Sub
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        Dim J As Short = List1.SelectedIndex + 1
        If J > 0 Then
            ' The editors follow the selected wire.
            txtFIELD(0).Text = NSTR(R(J), 1)
            txtFIELD(1).Text = NSTR(L(J), 1)
        End If
    End Sub
    Private Sub txtFIELD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Enter, _txtFIELD_1.Enter
        FirstKey = 0
        eventSender.BackColor = LightGray
    End Sub
    Private Sub txtFIELD_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFIELD_0.KeyPress, _txtFIELD_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The first keystroke clears the field; Leave restores TEXTINITIAL if it stays empty.
        If FirstKey = 0 Then
            TEXTINITIAL = eventSender.Text
            eventSender.Text = ""
            FirstKey = 1
        End If
        Select Case KeyAscii
            ' Accepted keys are digits, E, e, '.', '-' and backspace; '+' is not accepted here.
            Case 48 To 57, 69, 101, 46, 45, 8
            Case Else
                KeyAscii = 0
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A rejected key becomes character 0 and is marked Handled, so nothing is inserted.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    ' The value typed goes to the selected wire's row.
    Private Sub txtFIELD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFIELD_0.Leave, _txtFIELD_1.Leave
        ' A failing EVAL sets Err instead of throwing, and Err is checked right after the call.
        On Error Resume Next
        Dim Index As Short = Array.IndexOf(txtFIELD, eventSender)
        Dim J As Short = List1.SelectedIndex + 1
        ' A value is stored only when a wire is selected.
        If KeyDone = 1 And J > 0 Then
            If txtFIELD(Index).Text = "" Then txtFIELD(Index).Text = TEXTINITIAL
            Dim Value As Single = EVAL(txtFIELD(Index).Text)
            If Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Value = EVAL(TEXTINITIAL)
            End If
            ' Typing -2 shows the message and restores the previous value, so R and L never go
            ' negative.
            If Value < 0.0# Then
                Msg = "Value must greater than or equal to zero!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Value = EVAL(TEXTINITIAL)
            End If
            ' Field 0 holds the resistivity and field 1 the inductance.
            If Index = 0 Then R(J) = Value Else L(J) = Value
            txtFIELD(Index).Text = NSTR(Value, 1)
            ShowRow(J)
            ' Re-selects row J after its text is rewritten, so the selection stays on the edited
            ' wire.
            List1.SelectedIndex = J - 1
        End If
        ' Restores the normal background that Enter replaced with grey.
        txtFIELD(Index).BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub
End Class
