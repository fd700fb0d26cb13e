Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' TabString writes numbers in GCI, and Val reads them back with "." as the decimal point.
        GCI = Globalization.CultureInfo.InvariantCulture
        Load_INI()
        EventsAreEnabled = True
    End Sub
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SaveProgram_IfChanged()
        Save_INI()
    End Sub
    Private Sub btn_Help_Click(sender As Object, e As EventArgs) Handles btn_Help.Click
        Form2.Owner = Me
        Form2.Show()
        LimitFormPosition_CompletelyVisible(Form2)
    End Sub
    Private Sub btn_IE11_Click(sender As Object, e As EventArgs) Handles btn_IE11.Click
        Set_Registry_To_Use_InternetExplorer11()
    End Sub
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Save_Program(ProgramFile_PathAndName)
    End Sub
    Private Sub Program_Changed(sender As Object, e As EventArgs) Handles tkbar_Speed.ValueChanged, tkbar_Zoom.ValueChanged, tkbar_Transparency.ValueChanged, txt_MapHsize.TextChanged
        ' Load_INI's restoring runs before EventsAreEnabled is set, so it marks nothing.
        If EventsAreEnabled Then ProgramChanged = True
    End Sub

End Class
