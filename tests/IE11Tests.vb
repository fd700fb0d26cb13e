''' <summary>
''' Checks that the IE11 button writes browser emulation value 11001 for the running executable
''' under the current user.
''' </summary>
Public Class IE11Tests

    <Fact>
    Sub IE11_command_sets_browser_emulation_for_the_running_executable()
        Const RegPath = "HKEY_CURRENT_USER\SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
        Dim exeName = IO.Path.GetFileName(Application.ExecutablePath)
        ' Setting zero first means the later assert passes only if the click rewrote the value.
        Microsoft.Win32.Registry.SetValue(RegPath, exeName, 0)
        ' Closes the newest open form after 300 ms, so the test can go on if the click leaves a
        ' window waiting.
        Dim closeMessage As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler closeMessage.Tick, Sub()
                                          closeMessage.Stop()
                                          Application.OpenForms(Application.OpenForms.Count - 1).Close()
                                      End Sub
        SettingsTests.NewMainWindow().btn_IE11.PerformClick()
        Assert.Equal(11001, Microsoft.Win32.Registry.GetValue(RegPath, exeName, Nothing))
    End Sub

End Class
