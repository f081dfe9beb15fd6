''' <summary>
''' Runs the built program as a child process on the same display, since its exit paths call End,
''' with a registry of its own: Mono keeps HKEY_CURRENT_USER in values.xml files under
''' $HOME/.mono/registry.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random directory serves as HOME, so the child program reads and writes a registry of
    ''' its own.
    ''' </summary>
    Private ReadOnly registryDir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private program As Process

    Private ReadOnly Property ValuesFile As String
        Get
            ' Mirrors the key path in lower case under CurrentUser, where the child's options are
            ' stored.
            Return IO.Path.Combine(registryDir, ".mono", "registry", "CurrentUser", "software", "memory monitor", "options", "values.xml")
        End Get
    End Property

    ''' <summary>
    ''' Each option is stored as a string value before launch. UseShellExecute must be False for the
    ''' HOME override to reach the child process.
    ''' </summary>
    Private Sub Start(options As Dictionary(Of String, String))
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ValuesFile))
        Call New XElement("values", options.Select(Function(o) New XElement("value", New XAttribute("name", o.Key), New XAttribute("type", "string"), o.Value))).Save(ValuesFile)
        Dim info As New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """") With {.UseShellExecute = False}
        info.EnvironmentVariables("HOME") = registryDir
        program = Process.Start(info)
    End Sub

    Private Shared Function Xdotool(arguments As String) As String
        ' timeout caps each xdotool run at 20 seconds, so a search that never matches cannot hang
        ' the test.
        Using run = Process.Start(New ProcessStartInfo("timeout", "20 xdotool " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    Private Shared Function TrayIcons() As Integer
        ' xdotool prints one window per line. RemoveEmptyEntries turns empty output into a count
        ' of 0.
        Return Xdotool("search --name ^YXTrayEmbedder$").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
    End Function

    <Fact>
    Public Sub StartOpensTheFullViewAndPutsItsIconInTheTray()
        Dim before As Integer = TrayIcons()
        Start(New Dictionary(Of String, String))
        ' --sync waits until the visible window exists, so a non-empty id means it appeared.
        Assert.NotEqual("", Xdotool("search --sync --onlyvisible --name ""^Memory Monitor$"""))
        Dim deadline As Date = Date.Now.AddSeconds(10)
        ' Polls for up to ten seconds for a new tray window, then requires exactly one more than
        ' before.
        Do While TrayIcons() = before AndAlso Date.Now < deadline
            Thread.Sleep(100)
        Loop
        Assert.Equal(before + 1, TrayIcons())
    End Sub

    ' The tray menu opens above and left of the icon in the screen's corner, its last item Exit.
    Private Const TrayExit As String = "search --sync --name ^YXTrayEmbedder$ mousemove --window %@ 5 5 click 3 sleep 1 mousemove_relative -- -30 -12 click 1"

    <Theory>
    <InlineData("0", "search --sync --onlyvisible --name ""^Exit Memory Monitor$"" mousemove --window %1 5 5 click 1")>
    <InlineData("0", "search --sync --onlyvisible --name ""^Memory Monitor$"" windowactivate --sync %1 key alt+F4")>
    <InlineData("1", TrayExit)>
    <InlineData("2", TrayExit)>
    Public Sub ExitSavesTheLocationsAndTheViewShowing(form As String, exitBy As String)
        ' Start_Type 1 brings back the view saved as showing, at its saved location; the other
        ' location is left for the exit to write.
        Dim options As New Dictionary(Of String, String) From {{"Start_Type", "1"}, {"Form", form}}
        ' Only the location of the view being restored is seeded. The exit must write the other
        ' location.
        If form = "0" Then options("FULLLocationX") = "40" : options("FULLLocationY") = "50"
        If form = "1" Then options("MINILocationX") = "60" : options("MINILocationY") = "70"
        Start(options)
        ' Three seconds for the program to start and show its view before input is sent.
        Thread.Sleep(3000)
        Xdotool(exitBy)
        ' The program must end by itself within 20 seconds after the exit input.
        Assert.True(program.WaitForExit(20000))

        Dim saved = XElement.Load(ValuesFile).Elements("value").ToDictionary(Function(v) v.Attribute("name").Value, Function(v) v.Value)
        Assert.Equal(form, saved("Form"))
        ' A count of six means the exit wrote Start_Type and Form plus the location values that
        ' were not seeded.
        Assert.Equal(6, saved.Count)
        ' The restored view was not moved, so its seeded location must come back unchanged.
        If form = "0" Then Assert.Equal({"40", "50"}, {saved("FULLLocationX"), saved("FULLLocationY")})
        If form = "1" Then Assert.Equal({"60", "70"}, {saved("MINILocationX"), saved("MINILocationY")})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A program still running is killed, then the temporary HOME is removed with all it wrote.
        If program IsNot Nothing AndAlso Not program.HasExited Then program.Kill()
        IO.Directory.Delete(registryDir, True)
    End Sub

End Class
