' Mirrors the whole wire model across one coordinate plane, chosen by a radio button, by appending
' a reflected copy of every geometry point and every wire to the shared arrays and then doubling
' the counts. Command4_Click checks the capacity and plane-contact limits, writes the copies, sets
' DIRTY and closes. Reflection_Load styles the controls and sets the default choice. The other
' handlers close the form without touching the model.
Option Strict Off
Option Explicit On

Friend Class Reflection
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Indexed view of the three designer radio buttons: 0 = x, 1 = y, 2 = z.
    ''' </summary>
    Dim Option1 As System.Windows.Forms.RadioButton()

    ''' <summary>
    ''' Each branch tests its own option and the branches run in the order z, y, x. A branch leaves
    ''' through Exit Sub on any failed check, so DIRTY is not set and the form stays open.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Option1 = New System.Windows.Forms.RadioButton() {_Option1_0, _Option1_1, _Option1_2}

        Dim I As Short
        Dim NCore As Short
        MERR = "REFLECTION"
        Text = MERR

        ' The z branch negates only coordinate 3 of each copied point. The y and x branches below
        ' repeat the same steps on coordinates 2 and 1.
        If Option1(2).Checked = True Then
            ' Counts are whole numbers, so this rejects 2000 or more wires and the doubled wire
            ' count stays at most 3998.
            If NW > 1999.5# Then
                Msg = "The reflection along the z-axis cannot be performed!" & vbCrLf
                Msg = Msg & "The maximum number of wires would be exceeded!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Rejects 4000 or more points, so at most 7998 points exist after doubling.
            If NN > 3999.5# Then
                Msg = "The reflection along the z-axis cannot be performed!" & vbCrLf
                Msg = Msg & "The maximum number of geometry points would be exceeded!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            ' A wire whose two endpoints both have exactly zero in this coordinate would coincide
            ' with its own mirror image. A wire with only one endpoint at zero passes this check.
            For I = 1 To NW
                If DN(3, ND(2, I)) = 0 And DN(3, ND(1, I)) = 0 Then
                    Msg = "The reflection along the z-axis cannot be performed!" & vbCrLf
                    Msg = Msg & "There are wires in the plane at z = 0!"
                    System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next I
            ' The original counts are saved before any copying, because NN and NW are doubled only
            ' after both loops have finished.
            NCore = NN
            Dim NWCore As Short
            NWCore = NW
            For I = 1 To NCore
                DN(1, NCore + I) = DN(1, I)
                DN(2, NCore + I) = DN(2, I)
                DN(3, NCore + I) = -DN(3, I)
            Next I
            ' Each copied wire points at the mirrored points by adding NCore to both end indices.
            ' It keeps the original wire's CAP, A and NS values. With NCore = 3 and NWCore = 2,
            ' wire 1 from point 1 to point 2 becomes wire 3 from point 4 to point 5.
            For I = 1 To NWCore
                ND(1, NWCore + I) = ND(1, I) + NCore
                ND(2, NWCore + I) = ND(2, I) + NCore
                CAP(0, NWCore + I) = CAP(0, I)
                CAP(1, NWCore + I) = CAP(1, I)
                A(NWCore + I) = A(I)
                NS(NWCore + I) = NS(I)
            Next I
            ' The counts are raised only now, so both loops above read the original range and
            ' never the new copies.
            NN = 2 * NN
            NW = 2 * NW
        End If

        ' The y reflection uses the same limits, the same index layout and the same copying as the
        ' z branch.
        If Option1(1).Checked = True Then
            If NW > 1999.5# Then
                Msg = "The reflection along the y-axis cannot be performed!" & vbCrLf
                Msg = Msg & "The maximum number of wires would be exceeded!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            If NN > 3999.5# Then
                Msg = "The reflection along the y-axis cannot be performed!" & vbCrLf
                Msg = Msg & "The maximum number of geometry points would be exceeded!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            For I = 1 To NW
                If DN(2, ND(2, I)) = 0 And DN(2, ND(1, I)) = 0 Then
                    Msg = "The reflection along the y-axis cannot be performed!" & vbCrLf
                    Msg = Msg & "There are wires in the plane at y = 0!"
                    System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next I
            NCore = NN
            Dim NWCore As Short
            NWCore = NW
            For I = 1 To NCore
                DN(1, NCore + I) = DN(1, I)
                DN(2, NCore + I) = -DN(2, I)
                DN(3, NCore + I) = DN(3, I)
            Next I
            For I = 1 To NWCore
                ND(1, NWCore + I) = ND(1, I) + NCore
                ND(2, NWCore + I) = ND(2, I) + NCore
                CAP(0, NWCore + I) = CAP(0, I)
                CAP(1, NWCore + I) = CAP(1, I)
                A(NWCore + I) = A(I)
                NS(NWCore + I) = NS(I)
            Next I
            NN = 2 * NN
            NW = 2 * NW
        End If

        ' The x reflection uses the same steps, negating coordinate 1 of each copied point.
        If Option1(0).Checked = True Then
            If NW > 1999.5# Then
                Msg = "The reflection across the x-axis cannot be performed!" & vbCrLf
                Msg = Msg & "The maximum number of wires will be exceeded!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            If NN > 3999.5# Then
                Msg = "The reflection across the x-axis cannot be performed!" & vbCrLf
                Msg = Msg & "The maximum number of geometry points will be exceeded!"
                System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            For I = 1 To NW
                If DN(1, ND(2, I)) = 0 And DN(1, ND(1, I)) = 0 Then
                    Msg = "The reflection across the x-axis cannot be performed!" & vbCrLf
                    Msg = Msg & "There are wires in the plane at x = 0!"
                    System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next I
            NCore = NN
            Dim NWCore As Short
            NWCore = NW
            For I = 1 To NCore
                DN(1, NCore + I) = -DN(1, I)
                DN(2, NCore + I) = DN(2, I)
                DN(3, NCore + I) = DN(3, I)
            Next I
            For I = 1 To NWCore
                ND(1, NWCore + I) = ND(1, I) + NCore
                ND(2, NWCore + I) = ND(2, I) + NCore
                CAP(0, NWCore + I) = CAP(0, I)
                CAP(1, NWCore + I) = CAP(1, I)
                A(NWCore + I) = A(I)
                NS(NWCore + I) = NS(I)
            Next I
            NN = 2 * NN
            NW = 2 * NW
        End If

        ' Set whenever no check failed, including when no option was checked and nothing was
        ' copied.
        DIRTY = 1

        Me.Close()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Closes the form and leaves the model unchanged.
    ''' </summary>
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With KeyPreview enabled in Reflection_Load, the form receives keys before its controls do.
    ''' Key code 27 is Escape, which closes the form without any change.
    ''' </summary>
    Private Sub Reflection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = 27 Then Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the radio-button array and applies the shared fonts and colours. The control box is
    ''' hidden, so the form can only be closed with the buttons or the Escape key.
    ''' </summary>
    Private Sub Reflection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Option1 = New System.Windows.Forms.RadioButton() {_Option1_0, _Option1_1, _Option1_2}
        Me.ControlBox = False
        MERR = "REFLECTION"
        Me.Text = MERR
        Me.KeyPreview = True
        Command4.Font = FSLarge
        Command7.Font = FS
        Command4.BackColor = LightBlue
        Command7.BackColor = LightBlue
        Label1.Font = FS
        Label1.ForeColor = fnFore
        Label1.BackColor = fnBack
        ' Every option is cleared first, so exactly one default, the x reflection, is checked
        ' afterwards.
        For I As Short = 0 To 2
            Option1(I).Font = FS
            Option1(I).ForeColor = fnFore
            Option1(I).BackColor = fnBack
            Option1(I).Checked = False
        Next
        Option1(0).Checked = True
        ' When EnvType is above zero, the z option is hidden and only the x and y reflections can
        ' be chosen.
        If EnvType > 0 Then
            Option1(2).Visible = False
        End If
    End Sub
End Class
