' Shows the NN geometry points as a single-selection list and returns the chosen point number
' through the shared ChNode. The shared GeoFormFlag picks which form gets focus afterwards: 1 for
' WIRE, 2 for CFORM, and any other value closes this form. Load negates the flag. The next
' Activated restores its sign and activates that form, so a negative flag marks a pending
' hand-back.
Partial Friend Class GeoNode
    Inherits System.Windows.Forms.Form
    Private Sub GeoNode_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If GeoFormFlag < 0 Then
            GeoFormFlag = CShort(-GeoFormFlag)
            Select Case GeoFormFlag
                Case 1
                    WIRE.Activate()
                Case 2
                    CFORM.Activate()
                Case Else
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub GeoNode_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to L0 and ends the load silently, skipping the remaining rows and the
        ' GeoFormFlag negation.
        On Error GoTo L0

        Me.ControlBox = False

        Me.Label1.Font = FSC
        Me.Label1.ForeColor = fnFore
        Me.Label1.BackColor = fnBack
        With Me.List1
            .Font = FS
            .ForeColor = fnFore
            .BackColor = fnBack
            .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            .SelectionMode = System.Windows.Forms.SelectionMode.One
        End With
        ' Shrinks the form and the list to 80% of their width through a round trip in twips.
        Me.Width = TwipsToPixels(0.8 * PixelsToTwips(Me.Width))
        Me.List1.Width = TwipsToPixels(0.8 * PixelsToTwips(Me.List1.Width))
        Me.List1.Font = FSC
        Me.Text = "GEOMETRY POINTS ( " & FU(DimType) & " )"
        ' CoorType values other than 0, 1 and 2 keep the designer's header text.
        Select Case CoorType
            Case 0
                Me.Label1.Text = "Point   X             Y              Z"
            Case 1
                Me.Label1.Text = "Point   Radius        Angle          Z"
            Case 2
                Me.Label1.Text = "Point   Distance      Angle          Z"
        End Select

        Dim I As Short
        Dim Col1, Col2, Col3 As String

        For I = 1 To NN
            Col1 = NSTR(DN(1, I), 1)
            Col2 = NSTR(DN(2, I), 1)
            Col3 = NSTR(DN(3, I), 1)
            ' Left-aligned widths of 8 and 15 line the rows up under the Label1 header in the same
            ' FSC font. Str(I) adds a leading space for positive numbers, so point 3 shows as "
            ' 3".
            TempList = String.Format("{0,-8}{1,-15}{2,-15}{3,-15}", Str(I), Col1, Col2, Col3)
            List1.Items.Add(TempList)
        Next I
        GeoFormFlag = CShort(-GeoFormFlag)
        Exit Sub
L0:
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        ' List rows count from 0 and points from 1, so row 0 gives ChNode 1. A cleared selection
        ' gives ChNode 0.
        ChNode = CShort(List1.SelectedIndex + 1)
        Select Case GeoFormFlag
            Case 1
                WIRE.Activate()
            Case 2
                CFORM.Activate()
            Case Else
                Me.Close()
        End Select
    End Sub
    
   
End Class
