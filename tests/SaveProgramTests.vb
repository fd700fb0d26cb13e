''' <summary>
''' Checks that a saved program holds the four settings in order, that an empty program name saves
''' to Programs\NoName.txt, and that closing saves only after a change.
''' </summary>
Public Class SaveProgramTests

    Shared ReadOnly NoName As String = IO.Path.Combine(Application.StartupPath, "Programs", "NoName.txt")

    Shared Function SavedValues() As String()
        ' Drops the first two lines and all spaces, so values compare as plain Key=value.
        Return IO.File.ReadAllLines(NoName).Skip(2).Select(Function(l) l.Replace(" ", "")).ToArray()
    End Function

    <Fact>
    Sub Save_with_no_name_writes_Programs_NoName_txt()
        Dim f = SettingsTests.NewMainWindow()
        f.tkbar_Speed.Value = 4 : f.tkbar_Zoom.Value = 5 : f.tkbar_Transparency.Value = 6
        f.txt_MapHsize.Text = "7.5"
        ProgramFile_PathAndName = ""
        f.btn_Save.PerformClick()
        Assert.Equal({"Speed=4", "Zoom=5", "Transparency=6", "MapHsize=7.5"}, SavedValues())
    End Sub

    <Fact>
    Sub Closing_saves_the_program_only_once_it_changed()
        IO.File.WriteAllLines(SettingsTests.IniFile, {"Speed=  2"})
        Dim f = SettingsTests.NewMainWindow()
        IO.File.Delete(NoName)
        f.Close()
        Assert.False(IO.File.Exists(NoName))
        f = SettingsTests.NewMainWindow()
        ' Load has enabled events by now, so this change marks the program changed and the next
        ' close writes NoName.txt.
        f.tkbar_Speed.Value = 8
        f.Close()
        Assert.Equal("Speed=8", SavedValues()(0))
    End Sub

End Class
