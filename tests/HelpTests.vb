''' <summary>
''' Checks that Help opens a read-only help window, owned by the main window, that lies wholly
''' inside the primary working area.
''' </summary>
Public Class HelpTests

    <Fact>
    Sub Help_shows_the_help_text_read_only_and_wholly_on_screen()
        Dim f = SettingsTests.NewMainWindow()
        ' Starts the main window partly off screen.
        f.Location = New Point(-300, -200)
        f.btn_Help.PerformClick()
        Dim h As Form2 = TalmeRa.My.Forms.Form2
        Assert.True(h.Visible)
        Assert.Same(f, h.Owner)
        Assert.StartsWith("TalmeRa Help", h.rtb_Help.Text)
        Assert.True(h.rtb_Help.ReadOnly)
        Assert.True(Screen.PrimaryScreen.WorkingArea.Contains(h.Bounds), h.Bounds.ToString())
    End Sub

End Class
