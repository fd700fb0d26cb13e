''' <summary>
''' Shows the program help from a rich-text resource in a read-only box coloured like the form,
''' opens clicked links through the shell, and activates itself when message 528 arrives while
''' unfocused.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rtb_Help.Rtf = My.Resources.ProgramHelp
        rtb_Help.ReadOnly = True
        rtb_Help.BackColor = BackColor
        CenterToParent()
    End Sub
    Private Sub rtb_Help_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles rtb_Help.LinkClicked
        Process.Start(e.LinkText)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = 528 AndAlso Not Focused Then
            Activate()
        End If
        MyBase.WndProc(m)
    End Sub
End Class
