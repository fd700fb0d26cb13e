' Saves window geometry and program settings as text files of padded Name=value lines, reads them
' back, and keeps forms inside the union of all screens' working areas. Save_INI writes Form1's
' bounds, window state and group box heights, then adds the shared values through
' Write_ProgramValues. Save_Program writes only those shared values and then clears
' ProgramChanged. Load_INI splits each line with ExtractParamName and applies the names it knows
' to Form1's controls, then clamps Form1 to the screens. Module fields hold the current program
' path, the changed flag and the culture used to format numbers.
Option Explicit On

Imports System.IO
Imports System.Globalization

Module Module_SaveLoad

    Friend EventsAreEnabled As Boolean
    ''' <summary>
    ''' Set only by a successful Save_Program; when it is still empty, SaveProgram_IfChanged falls
    ''' through to Save_Program's NoName default path.
    ''' </summary>
    Friend ProgramFile_PathAndName As String
    ''' <summary>
    ''' Cleared only after Save_Program has written and closed the file without an exception.
    ''' </summary>
    Friend ProgramChanged As Boolean

    ''' <summary>
    ''' Culture passed to Double.ToString in TabString; when it is Nothing, the current culture is
    ''' used.
    ''' </summary>
    Friend GCI As CultureInfo
    ''' <summary>
    ''' The union of every screen's working area, made afresh on each call from the screens there are
    ''' now.
    ''' </summary>
    Private SB As Rectangle


    ' =========================================================================
    '   KEEP WINDOWS INSIDE THE SCREEN
    ' =========================================================================
    ' limita posizione della finestra alle dimensioni dello schermo
    Friend Sub LimitFormPosition(f As Form)
        ' Minimized and maximized forms are left as they are; SB is rebuilt before each clamp, so
        ' added or removed monitors count.
        If f.WindowState <> FormWindowState.Normal Then Exit Sub
        GetMaxScreenBounds()
        EnsureFormVisible(f)
    End Sub
    Friend Sub LimitFormPosition_CompletelyVisible(f As Form)
        If f.WindowState <> FormWindowState.Normal Then Exit Sub
        GetMaxScreenBounds()
        EnsureFormCompletelyVisible(f)
    End Sub
    ' prende le dimensioni massime dello schermo
    Private Sub GetMaxScreenBounds()
        ' The primary screen is also in AllScreens, so seeding with it only gives the union a
        ' starting rectangle.
        SB = Screen.PrimaryScreen.WorkingArea
        For Each Scrn As Screen In Screen.AllScreens
            SB = Rectangle.Union(SB, Scrn.WorkingArea)
        Next
    End Sub
    ' --- limita dimensioni e posizione della finestra fissa ---
    Private Sub EnsureFormCompletelyVisible(frm As Form)
        ' Size is clamped before position, and right/bottom before left/top, so the top-left
        ' corner wins when the form cannot fit. Example: SB is 0,0,1920x1080 and an 800x600 form
        ' has Left 1500, so Left becomes min(1500, 1120) = 1120.
        With frm
            .Width = Math.Min(.Width, SB.Width)
            .Height = Math.Min(.Height, SB.Height)

            ' These minimums come after the screen limit, so 32x24 holds even on a smaller area.
            .Width = Math.Max(.Width, 32)
            .Height = Math.Max(.Height, 24)

            .Left = Math.Min(.Left, SB.Right - .Width)
            .Top = Math.Min(.Top, SB.Bottom - .Height)

            .Left = Math.Max(.Left, SB.Left)
            .Top = Math.Max(.Top, SB.Top)
        End With
    End Sub
    ' --- limita posizione della finestra flottante ---
    Private Sub EnsureFormVisible(frm As Form)
        ' Only part of the window must stay reachable. Its left edge may lie at most 200 px before
        ' SB.Right, and its right edge must reach 200 px past SB.Left. The top stays between
        ' SB.Top and 150 px above SB.Bottom. Example: an 800-wide form at Left -700 gets max(-700,
        ' 200-800) = -600.
        With frm
            .Width = Math.Min(.Width, SB.Width)
            .Height = Math.Min(.Height, SB.Height)

            .Width = Math.Max(.Width, 32)
            .Height = Math.Max(.Height, 24)

            .Left = Math.Min(.Left, SB.Right - 200)
            .Top = Math.Min(.Top, SB.Bottom - 150)

            .Left = Math.Max(.Left, SB.Left + 200 - .Width)
            .Top = Math.Max(.Top, SB.Top)
        End With
    End Sub


    Friend Function GetFormRectangle(frm As Form) As Rectangle
        ' For minimized or maximized forms RestoreBounds gives the normal-state rectangle, so the
        ' saved geometry is what is restored later.
        If frm.WindowState = FormWindowState.Normal Then
            Return frm.Bounds
        Else
            Return frm.RestoreBounds
        End If
    End Function

    ' =============================================================================
    '  SAVE AND LOAD SETTINGS
    ' =============================================================================

    ' -----------------------------------------------------------------------------
    '   VALUES FOR INI FILE  --
    Private Function TabString(Name As String, Optional Value As Double = Double.NaN, Optional fmt As String = "") As String
        ' Pads with spaces so each value starts at the same column: "Zoom" (4 characters) gets 18
        ' spaces after "=". Names of 22 or more characters get none. The NaN default writes the
        ' bare name with no "=". Integer arguments widen to Double and use the default format.
        Dim tab As Integer = Math.Max(0, 22 - Name.Length)
        If Double.IsNaN(Value) Then Return Name Else Return Name & "=" & StrDup(tab, " ") & Value.ToString(fmt, GCI)
    End Function
    Private Function TabString(Name As String, Value As Boolean) As String
        Dim tab As Integer = Math.Max(0, 22 - Name.Length)
        Return Name & "=" & StrDup(tab, " ") & Value.ToString
    End Function
    Private Function TabString(Name As String, Value As String) As String
        Dim tab As Integer = Math.Max(0, 22 - Name.Length)
        Return Name & "=" & StrDup(tab, " ") & Value
    End Function

    ' -----------------------------------------------------------------------------
    '   EXTRACT PARAMETERS FOR INI FILE  --
    Friend Function Val_Single(l As String) As Single
        ' Val reads only "." as the decimal point and stops at the first character it cannot
        ' parse, so "1,5" becomes 1.5 and non-numeric text becomes 0.
        Return CSng(Val(l.Replace(",", ".")))
    End Function
    Private Function Val_Double(l As String) As Double
        Return Val(l.Replace(",", "."))
    End Function
    Private Function Val_Int(l As String) As Integer
        ' There is no comma replacement here, so "1,5" reads as 1; CInt rounds any fraction to the
        ' nearest even integer.
        Return CInt(Val(l))
    End Function
    Friend Function ExtractParamName(ByRef s As String) As String
        ' Splits at the first "=" only. The trimmed name is returned and s is replaced, ByRef, by
        ' the trimmed value: "Zoom=   3" returns "Zoom" and leaves s as "3". A line without "="
        ' becomes the name, and s becomes empty.
        Dim i = InStr(s, "=")
        If i > 0 Then
            Dim ris As String = Trim(Left(s, i - 1))
            s = Trim(Mid(s, i + 1))
            Return ris
        Else
            Dim ris As String = s.Trim()
            s = ""
            Return ris
        End If
    End Function
    Private Function AssemblyName() As String
        Return System.Reflection.Assembly.GetExecutingAssembly.GetName.Name
    End Function

    ' ----------------------------------------------------------------
    ' Global Forms WindowState TOP LEFT WIDTH HEIGHT PARAMETERS
    ' ----------------------------------------------------------------
    Friend Sub Save_INI()
        Dim NameOnly As String = System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath)

        ' The file sits beside the executable and takes its name plus "_INI.txt", so X.exe gives
        ' X_INI.txt.
        Dim FileName As String = Application.StartupPath & "\" & NameOnly & "_INI.txt"
        Dim f As StreamWriter = Nothing ' StreamWriter file
        ' Any failure is swallowed, which can leave a partly written file.
        Try
            f = File.CreateText(FileName)
            f.WriteLine(" Program Params")
            f.WriteLine("===========================================")

            Dim Rect As Rectangle = GetFormRectangle(Form1)
            f.WriteLine(TabString("Form1_Top", Rect.Top))
            f.WriteLine(TabString("Form1_Left", Rect.Left))
            f.WriteLine(TabString("Form1_Width", Rect.Width))
            f.WriteLine(TabString("Form1_Height", Rect.Height))
            ' The window state is stored as its integer value and cast back in Load_INI.
            f.WriteLine(TabString("Form1_WindowState", CInt(Form1.WindowState)))

            f.WriteLine(TabString("GroupBox1_Height", Form1.GroupBox1.Height))
            f.WriteLine(TabString("GroupBox2_Height", Form1.GroupBox2.Height))
            f.WriteLine(TabString("GroupBox3_Height", Form1.GroupBox3.Height))

            Write_ProgramValues(f)

        Catch
        End Try

        ' This is in its own Try because f is still Nothing when CreateText fails.
        Try : f.Close() : Catch : End Try
    End Sub
    Friend Sub Load_INI()
        ' A failing line, such as a trackbar value outside its Minimum..Maximum range, is skipped
        ' and reading goes on with the next statement.
        On Error Resume Next
        Dim NameOnly As String = System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath)
        Dim FileName As String = Application.StartupPath & "\" & NameOnly & "_INI.txt"
        If My.Computer.FileSystem.FileExists(FileName) Then
            Dim f As FileStream = New System.IO.FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim r As StreamReader = New System.IO.StreamReader(f)
            Dim l As String, s As String
            Do While Not r.EndOfStream
                l = r.ReadLine : s = ExtractParamName(l)
                ' Lines are applied in file order, so a repeated name overrides earlier ones;
                ' header and unknown names match no case.
                Select Case s
                    Case "Form1_Top" : Form1.Top = Val_Int(l)
                    Case "Form1_Left" : Form1.Left = Val_Int(l)
                    Case "Form1_Width" : Form1.Width = Val_Int(l)
                    Case "Form1_Height" : Form1.Height = Val_Int(l)
                    Case "Form1_WindowState" : Form1.WindowState = CType(CInt(Val(l)), FormWindowState)

                        ' ---------------------------------------------

                    Case "GroupBox1_Height" : Form1.GroupBox1.Height = Val_Int(l)
                    Case "GroupBox2_Height" : Form1.GroupBox2.Height = Val_Int(l)
                    Case "GroupBox3_Height" : Form1.GroupBox3.Height = Val_Int(l)

                    Case "Speed" : Form1.tkbar_Speed.Value = Val_Int(l)
                    Case "Zoom" : Form1.tkbar_Zoom.Value = Val_Int(l)
                    Case "Transparency" : Form1.tkbar_Transparency.Value = Val_Int(l)

                    ' MapHsize is stored as raw text and never parsed.
                    Case "MapHsize" : Form1.txt_MapHsize.Text = l

                End Select
            Loop
            If r IsNot Nothing Then r.Close()
            If f IsNot Nothing Then f.Close()
        End If
        ' The clamp runs even when there is no file, but LimitFormPosition skips it unless the
        ' loaded state is Normal.
        LimitFormPosition(Form1)
    End Sub


    ' =============================================================================
    ' =============================================================================
    '  SAVE PROGRAM
    ' =============================================================================
    ' =============================================================================
    Friend Sub SaveProgram_IfChanged()
        If ProgramChanged Then Save_Program(ProgramFile_PathAndName)
    End Sub

    Friend Sub Save_Program(Optional fileName As String = "")
        ' An empty or Nothing name falls back to NoName.txt. CreateDirectory is outside the Try,
        ' so a failure there reaches the caller.
        If fileName = "" Then fileName = Application.StartupPath & "\Programs\NoName.txt"
        My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Programs")

        Try
            Using f As StreamWriter = File.CreateText(fileName)
                f.WriteLine(" Program")
                f.WriteLine("===========================================")
                Write_ProgramValues(f)
            End Using
            ' The path and flag change only after the Using block closes the file; on failure both
            ' keep their old values.
            ProgramFile_PathAndName = fileName
            ProgramChanged = False
        Catch : End Try

    End Sub
    ' The program's values, which both the INI file and the program file hold.
    Private Sub Write_ProgramValues(f As StreamWriter)
        ' These names must match Load_INI's Case labels exactly to be read back; integer trackbar
        ' values go through the Double overload, so 5 is written as "5".
        f.WriteLine(TabString("Speed", Form1.tkbar_Speed.Value))
        f.WriteLine(TabString("Zoom", Form1.tkbar_Zoom.Value))
        f.WriteLine(TabString("Transparency", Form1.tkbar_Transparency.Value))

        f.WriteLine(TabString("MapHsize", Form1.txt_MapHsize.Text))
    End Sub

End Module
