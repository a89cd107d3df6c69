''' <summary>
''' Dialog for choosing a color palette from a fixed list, which shares the chosen index with other
''' code through ColorPalette. Command1 saves the selection and closes. Command2 and Escape close
''' without saving. Both buttons then re-cascade the parent MDI window.
''' </summary>
Friend Class ColorMapNew
    Inherits System.Windows.Forms.Form

    Dim FirstKey As Short
    Dim KeyDone As Short

    Private Sub ColorMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ControlBox = False
        KeyPreview = True
        Text = "COLOR PALETTE"

        Command1.Font = FSLarge
        Command2.Font = FS
        Command1.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command2.FlatStyle = Windows.Forms.FlatStyle.Flat
        Command1.BackColor = LightBlue
        Command2.BackColor = LightBlue


        ComboBox1.Font = FS
        ComboBox1.ForeColor = fnFore
        ComboBox1.BackColor = Aqua

        ' Items.Add returns the new item's index, so list order fixes the mapping Hot=0, Jet=1,
        ' HSV=2, Copper=3, Grey=4; these interim selections are overridden below.
        ComboBox1.SelectedIndex = ComboBox1.Items.Add("Hot")
        ComboBox1.SelectedIndex = ComboBox1.Items.Add("Jet")
        ComboBox1.SelectedIndex = ComboBox1.Items.Add("HSV (Hue, Saturation, Value)")
        ComboBox1.SelectedIndex = ComboBox1.Items.Add("Copper")
        ComboBox1.SelectedIndex = ComboBox1.Items.Add("Grey")

        ' ColorPalette must lie between -1 and 4, or SelectedIndex throws.
        ComboBox1.SelectedIndex = ColorPalette

    End Sub

    Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
        PARENT_Renamed.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click

        ' Choosing Copper, for example, stores 3.
        ColorPalette = ComboBox1.SelectedIndex
        Me.Close()
        PARENT_Renamed.LayoutMdi(MdiLayout.Cascade)

    End Sub

    Private Sub ColorMap_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' KeyPreview lets the form see Escape first; this closes without saving or re-cascading
        ' the parent.
        If KeyCode = Keys.Escape Then Close()
    End Sub
End Class
