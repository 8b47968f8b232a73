''' <summary>
''' Edits stored display preferences (two fonts, two colors, a background color and the Light flag),
''' all kept in My.Settings under string keys. On load each setting is copied onto its swatch
''' control. Each click handler opens a dialog preset to the current setting. Unless the dialog is
''' cancelled, the handler writes the choice to both the swatch and the setting, then calls
''' Form1.Form1_Load directly.
''' </summary>
Public Class SettingForm

    Private Sub SettingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '加载字体以及默认颜色
        SelectFont.Font = My.Settings("FontStyle")
        SelectFontL.Font = My.Settings("LightStyle")
        SelectColor.BackColor = My.Settings("FontColor")
        SelectColorL.BackColor = My.Settings("LightColor")

        BgColor.BackColor = My.Settings("BgColor")
        Light.Checked = My.Settings("Light")
    End Sub

    Private Sub SelectColor_Click(sender As Object, e As EventArgs) Handles SelectColor.Click

        '临时选择字体颜色
        ColorDialog1.Color = My.Settings("FontColor")

        ' Any result other than Cancel counts as acceptance; on Cancel neither the setting nor the
        ' swatch changes.
        If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            SelectColor.BackColor = ColorDialog1.Color

            My.Settings("FontColor") = ColorDialog1.Color
            ' Selecting all the text first makes the next SelectionColor restyle every existing
            ' character.
            Form1.MyTextBox.Select(0, Form1.MyTextBox.Text.Length)


            Form1.MyTextBox.SelectionColor = ColorDialog1.Color



            ' Called after the setting is written, so anything it reads from My.Settings sees the
            ' new value.
            Form1.Form1_Load(sender, Nothing)
        End If
    End Sub


    Private Sub SelectFont_Click(sender As Object, e As EventArgs) Handles SelectFont.Click

        '临时选择字体
        FontDialog1.Font = My.Settings("FontStyle")

        If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            SelectFont.Font = FontDialog1.Font

            My.Settings("FontStyle") = FontDialog1.Font
            Form1.MyTextBox.Select(0, Form1.MyTextBox.Text.Length)
            Form1.MyTextBox.SelectionFont = FontDialog1.Font

            Form1.Form1_Load(sender, Nothing)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles Light.CheckedChanged
        ' Also fires when Load assigns a different Checked value, so Form1_Load can run while this
        ' form opens.
        My.Settings("Light") = Light.Checked
        Form1.Form1_Load(sender, Nothing)
    End Sub

    Private Sub SelectColorL_Click(sender As Object, e As EventArgs) Handles SelectColorL.Click
        '临时选择字体颜色
        ColorDialog1.Color = My.Settings("LightColor")

        If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            SelectColorL.BackColor = ColorDialog1.Color

            ' The light color is only stored; Form1's existing text is not restyled here.
            My.Settings("LightColor") = ColorDialog1.Color
            Form1.Form1_Load(sender, Nothing)
        End If
    End Sub

    Private Sub SelectFontL_Click(sender As Object, e As EventArgs) Handles SelectFontL.Click
        FontDialog1.Font = My.Settings("LightStyle")

        If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            SelectFontL.Font = FontDialog1.Font

            My.Settings("LightStyle") = FontDialog1.Font

            Form1.Form1_Load(sender, Nothing)
        End If
    End Sub

    Private Sub BgColor_Click(sender As Object, e As EventArgs) Handles BgColor.Click
        ColorDialog1.Color = My.Settings("BgColor")

        If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            BgColor.BackColor = ColorDialog1.Color
            My.Settings("BgColor") = ColorDialog1.Color
            Form1.Form1_Load(sender, Nothing)

        End If
    End Sub
End Class
