''' <summary>
''' Supplies fresh main windows to the other tests, and checks startup, the settings round trip
''' through the INI file, and how loading treats bad values. NewMainWindow resets the default Form1
''' and the shared flags, then shows the form so that Load_INI runs.
''' </summary>
Public Class SettingsTests

    Friend Shared ReadOnly IniFile As String = IO.Path.Combine(Application.StartupPath, IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) & "_INI.txt")

    ''' <summary>A new main window, reached as the program's own code reaches it, shown so that its Load has run.</summary>
    Friend Shared Function NewMainWindow() As Form1
        ' Clearing the default instance makes the next read of My.Forms.Form1 create a new window.
        TalmeRa.My.Forms.Form1 = Nothing
        ' As at a new start of the program: nothing loaded yet, nothing changed.
        EventsAreEnabled = False : ProgramChanged = False
        Dim f As Form1 = TalmeRa.My.Forms.Form1
        f.Show()
        Return f
    End Function

    <Fact>
    Sub Start_opens_Form1_as_the_main_window()
        TalmeRa.My.Forms.Form1 = Nothing
        Dim shown As Form = Nothing, wasShown As Boolean
        Dim t As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               shown = TalmeRa.My.Forms.Form1
                               wasShown = shown.Visible
                               shown.Close()
                           End Sub
        ' Main runs the message loop until the main window closes; the timer fires inside that
        ' loop and closes Form1, which lets Main return.
        TalmeRa.My.MyApplication.Main(New String() {})
        Assert.True(wasShown)
        Assert.True(shown.IsDisposed)
    End Sub

    <Fact>
    Sub Settings_saved_on_closing_come_back_at_the_next_start()
        Dim f = NewMainWindow()
        f.Bounds = New Rectangle(40, 30, 420, 400)
        f.GroupBox1.Height = 80
        f.tkbar_Speed.Value = 3 : f.tkbar_Zoom.Value = 7 : f.tkbar_Transparency.Value = 9
        f.txt_MapHsize.Text = "12.5"
        ' FormClosing writes the settings with Save_INI, and the next window's Load reads them
        ' back.
        f.Close()
        f = NewMainWindow()
        Assert.Equal(New Rectangle(40, 30, 420, 400), f.Bounds)
        Assert.Equal(80, f.GroupBox1.Height)
        Assert.Equal({3, 7, 9}, {f.tkbar_Speed.Value, f.tkbar_Zoom.Value, f.tkbar_Transparency.Value})
        Assert.Equal("12.5", f.txt_MapHsize.Text)
    End Sub

    <Fact>
    Sub Load_INI_skips_what_it_cannot_apply_and_keeps_the_window_on_screen()
        ' A position far off screen, a Speed the track bar is expected to reject, and a valid
        ' Zoom.
        IO.File.WriteAllLines(IniFile, {"Form1_Left=  90000", "Form1_Top=  90000", "Speed=  99", "Zoom=  4"})
        Dim f = NewMainWindow()
        Assert.Equal(0, f.tkbar_Speed.Value)
        Assert.Equal(4, f.tkbar_Zoom.Value)
        Dim screenArea = Screen.PrimaryScreen.WorkingArea
        Assert.True(f.Left <= screenArea.Right - 200 AndAlso f.Top <= screenArea.Bottom - 150)
    End Sub

End Class
