<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_Help = New System.Windows.Forms.Button()
        Me.btn_IE11 = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tkbar_Speed = New System.Windows.Forms.TrackBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tkbar_Zoom = New System.Windows.Forms.TrackBar()
        Me.txt_MapHsize = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tkbar_Transparency = New System.Windows.Forms.TrackBar()
        Me.SuspendLayout()
        '
        'btn_Help
        '
        Me.btn_Help.Location = New System.Drawing.Point(12, 12)
        Me.btn_Help.Name = "btn_Help"
        Me.btn_Help.Text = "Help"
        '
        'btn_IE11
        '
        Me.btn_IE11.Location = New System.Drawing.Point(93, 12)
        Me.btn_IE11.Name = "btn_IE11"
        Me.btn_IE11.Text = "IE 11"
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(174, 12)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Text = "Save"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tkbar_Speed)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 70)
        Me.GroupBox1.Text = "Speed"
        '
        'tkbar_Speed
        '
        Me.tkbar_Speed.Location = New System.Drawing.Point(6, 19)
        Me.tkbar_Speed.Name = "tkbar_Speed"
        Me.tkbar_Speed.Size = New System.Drawing.Size(248, 45)
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.tkbar_Zoom)
        Me.GroupBox2.Controls.Add(Me.txt_MapHsize)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 70)
        Me.GroupBox2.Text = "Zoom, MapHsize"
        '
        'tkbar_Zoom
        '
        Me.tkbar_Zoom.Location = New System.Drawing.Point(6, 19)
        Me.tkbar_Zoom.Name = "tkbar_Zoom"
        Me.tkbar_Zoom.Size = New System.Drawing.Size(160, 45)
        '
        'txt_MapHsize
        '
        Me.txt_MapHsize.Location = New System.Drawing.Point(172, 19)
        Me.txt_MapHsize.Name = "txt_MapHsize"
        Me.txt_MapHsize.Size = New System.Drawing.Size(82, 20)
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.tkbar_Transparency)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 193)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(260, 100)
        Me.GroupBox3.Text = "Transparency"
        '
        'tkbar_Transparency
        '
        Me.tkbar_Transparency.Location = New System.Drawing.Point(6, 19)
        Me.tkbar_Transparency.Name = "tkbar_Transparency"
        Me.tkbar_Transparency.Size = New System.Drawing.Size(248, 45)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 305)
        Me.Controls.Add(Me.btn_Help)
        Me.Controls.Add(Me.btn_IE11)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "Form1"
        Me.Text = "TalmeRa"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Help As System.Windows.Forms.Button
    Friend WithEvents btn_IE11 As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tkbar_Speed As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tkbar_Zoom As System.Windows.Forms.TrackBar
    Friend WithEvents txt_MapHsize As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents tkbar_Transparency As System.Windows.Forms.TrackBar
End Class
