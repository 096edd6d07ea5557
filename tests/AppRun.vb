' The GUI tests share one X display and the program's module state: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs UpdateChecker the way a user starts it (stubs/start.sh, from the README) in a fresh
''' working folder, and answers its windows with xdotool: under Mono every control is an X window
''' named by its text.
''' </summary>
Public NotInheritable Class AppRun
    Implements IDisposable

    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "uc-" & Guid.NewGuid().ToString("N"))
    Private proc As Process
    Private pictures As Integer

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    ''' <summary>The path of a file in the working folder.</summary>
    Public Function File(name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    ''' <summary>Starts the program; winver is the Windows version its GetVersionEx stand-in reports.</summary>
    Public Sub Start(arguments As String, Optional winver As String = Nothing)
        Dim info As New ProcessStartInfo("bash", """" & Path.Combine(Root, "stubs", "start.sh") & """ " & arguments)
        info.UseShellExecute = False
        info.WorkingDirectory = Folder
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        info.EnvironmentVariables.Remove("UPDATECHECKER_WINVER")
        If winver IsNot Nothing Then info.EnvironmentVariables("UPDATECHECKER_WINVER") = winver
        info.EnvironmentVariables("UPDATECHECKER_VIEWER_LOG") = File("viewer.log")
        proc = Process.Start(info)
        proc.BeginOutputReadLine()
        proc.BeginErrorReadLine()
    End Sub

    Private Shared Function Xdotool(arguments As String) As String
        Dim info As New ProcessStartInfo("xdotool", arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    ''' <summary>The first shown window whose name matches the pattern, or Nothing after the wait.</summary>
    Public Function Find(pattern As String, Optional seconds As Integer = 40) As String
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            Dim ids() As String = Xdotool("search --onlyvisible --name """ & pattern & """").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If ids.Length > 0 Then Return ids(0)
            If Date.Now > until Then Return Nothing
            Threading.Thread.Sleep(250)
        Loop
    End Function

    ''' <summary>Waits for the window and fails the test when it does not show.</summary>
    Public Function WaitFor(pattern As String, Optional seconds As Integer = 40) As String
        Dim id As String = Find(pattern, seconds)
        Assert.True(id IsNot Nothing, "no window """ & pattern & """ shows")
        Return id
    End Function

    Public Function Shows(pattern As String) As Boolean
        Return Find(pattern, 2) IsNot Nothing
    End Function

    Public Sub Click(pattern As String)
        ClickAt(WaitFor(pattern), 6, 6)
    End Sub

    ''' <summary>Clicks at a point of a window, counted from its top left corner.</summary>
    Public Sub ClickAt(id As String, x As Integer, y As Integer)
        Xdotool("mousemove --window " & id & " " & x & " " & y & " click 1")
        Threading.Thread.Sleep(600)
    End Sub

    ''' <summary>Clicks into a text box, empties it and types the text (keys go where the pointer is).</summary>
    Public Sub TypeInto(pattern As String, text As String)
        Click(pattern)
        Xdotool("key End")
        Xdotool("key --repeat 80 --delay 5 BackSpace")
        If text <> "" Then Xdotool("type --delay 20 """ & text & """")
        Threading.Thread.Sleep(300)
    End Sub

    Public Sub Key(keys As String)
        Xdotool("key " & keys)
        Threading.Thread.Sleep(400)
    End Sub

    ''' <summary>Takes a picture of one window, read back as a bitmap.</summary>
    Public Function Picture(id As String) As Drawing.Bitmap
        pictures += 1
        Dim png As String = File("window-" & pictures & ".png")
        Using p As Process = Process.Start(New ProcessStartInfo("import", "-window " & id & " """ & png & """") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Using img As Drawing.Image = Drawing.Image.FromFile(png)
            Return New Drawing.Bitmap(img)
        End Using
    End Function

    ''' <summary>Answers the notice and the check options with Yes and Continue, up to Output Options.</summary>
    Public Sub ContinueToOutputOptions()
        Click("^Yes$")
        WaitFor("^Select Check Options 1$")
        Click("^Continue$")
        WaitFor("^Select Check Options 2$")
        Click("^Continue$")
        WaitFor("^Overview 2$", 90)
        Click("^Continue$")
        WaitFor("^Select Output Options$")
    End Sub

    ''' <summary>From Output Options: Continue, Exit at "Program End" and Exit at the Info dialog.</summary>
    Public Sub ContinueToTheEnd()
        Click("^Continue$")
        WaitFor("^Program End$", 90)
        Click("^Exit$")
        WaitFor("^Info Message$")
        Click("^Exit$")
        Assert.True(Ended())
    End Sub

    Public Function Ended(Optional seconds As Integer = 30) As Boolean
        Return proc.WaitForExit(seconds * 1000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If proc IsNot Nothing AndAlso Not proc.HasExited Then
            proc.Kill()
            proc.WaitForExit(10000)
        End If
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
