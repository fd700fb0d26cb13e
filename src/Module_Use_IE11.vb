''' <summary>
''' Writes a current-user registry setting that, by its own message, makes later runs use Internet
''' Explorer 11, then confirms with a message box.
''' </summary>
Module Module_Use_IE11

    Friend Sub Set_Registry_To_Use_InternetExplorer11()
        Dim RegPath As String = "HKEY_CURRENT_USER\SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
        Dim ProgramToEmulate As String = IO.Path.GetFileName(Application.ExecutablePath)
        ' The value is named by the bare file name, so any executable with the same name shares
        ' it; SetValue creates missing keys along the path.
        My.Computer.Registry.SetValue(RegPath, ProgramToEmulate, 11001, Microsoft.Win32.RegistryValueKind.DWord)
        ShowMessage(" Operation completed succesfully." & vbNewLine & " The next run will use Internet Explorer 11.")
    End Sub
    Private Sub ShowMessage(message As String)
        MessageBox.Show(message, "Message from Pribevel_GPS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(&H40000, MessageBoxOptions))
    End Sub

End Module
