Imports System.IO

' Help menu, project file parameters and time display.
<Collection("program")>
Public Class HelpTests
    <Fact>
    Public Sub AboutShowsTitleAndVersionAndWebsiteOpensTheBrowser()
        Fresh()
        Dim opened = Path.Combine(folder, "opened")
        ' The script written into the test folder records the arguments it receives in the opened
        ' file, so the website launch can be checked without a real browser.
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(folder, "xdg-open")).WaitForExit()
        ' Putting the test folder first on PATH makes this script the xdg-open that is found when
        ' the website item hands its address to the system.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Ui(Sub()
               ' Mono saves a setting left at its default as an empty value; reloaded, title and version stay.
               Settings("mainwindowtitle") = "" : Settings("version") = "" : Settings.Save() : Settings.Reload()
               Assert.Contains("Advanced Audio Player" & vbCrLf & "Version 1.0", Answer(Sub() form.AboutToolStripMenuItem.PerformClick(), "OK")(0))
               form.WebsiteToolStripMenuItem.PerformClick()
               WaitFor(Function() File.Exists(opened))
           End Sub)
        ' The file can appear before the script has finished writing to it, so a short pause lets
        ' the echo complete before the contents are read.
        Threading.Thread.Sleep(100)
        Assert.Equal("https://www.vendor.example", File.ReadAllText(opened).Trim)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesComparesThePublishedVersion()
        Fresh()
        ' The proxy variable points at the port the helper server is given next, so the update
        ' check's request reaches that server rather than the network.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:18089")
        Dim server = Process.Start(New ProcessStartInfo("mono", Path.Combine(Path.GetDirectoryName(GetType(HelpTests).Assembly.Location), "UpdateServer.exe") & " 18089") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading the server's first output line blocks until it is ready, so no check runs
        ' against a port that is not yet listening.
        server.StandardOutput.ReadLine()
        Dim check = Function(reply As String) Answer(Sub() form.CheckForUpdatesToolStripMenuItem.PerformClick(), reply)(0)
        Try
            Ui(Sub()
                   Assert.Equal("There's a new version published : 1.1. Your version is : 1.0." & vbCrLf & "Would you like to download it ?", check("No"))
                   ' With the published version at 1.1, a local version of 1.0 brings up the
                   ' download prompt, while an equal version reports that the program is up to
                   ' date.
                   Settings("version") = "1.1"
                   Assert.Equal("AdvancecAudioPlayer is up to date.", check("OK"))
               End Sub)
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
        ' After the server is killed nothing answers on the proxy port, so the same check takes
        ' the connection-failure branch.
        Ui(Sub() Assert.Equal("No Internet Connection.", check("OK")))
    End Sub

    <Fact>
    Public Sub ParametersKeepOneValueALineWithTheFirstMatchWinning()
        Start()
        Dim file = Path.Combine(folder, "params.aap")
        ' The key a appears twice; reading it returns 1 from the first line, and a key that is not
        ' present returns the supplied default x.
        IO.File.WriteAllText(file, "a=1" & vbCrLf & "vol=5" & vbCrLf & "b=2" & vbCrLf & "a=9")
        Assert.Equal({"1", "x"}, {form.readparameters("a", file), form.readparameters("none", file, "x")})
        form.saveparameters("vol", "7", file)
        ' Keys match whole, so ol does not overwrite the vol line and is appended as a new line,
        ' while an empty value adds no line at all.
        form.saveparameters("ol", "8", file)
        form.saveparameters("empty", "", file)
        Assert.Equal("a=1" & vbCrLf & "vol=7" & vbCrLf & "b=2" & vbCrLf & "a=9" & vbCrLf & "ol=8", IO.File.ReadAllText(file))
        ' A line break inside a value is stored as &newln&, which keeps each parameter on one
        ' line; reading it back restores the break.
        form.saveparameters("title", "x=y" & vbCrLf & "z", file)
        Assert.EndsWith(vbCrLf & "title=x=y&newln&z", IO.File.ReadAllText(file))
        Assert.Equal("x=y" & vbCrLf & "z", form.readparameters("title", file))
        Assert.Equal({False, True}, {form.parameterexists("empty", file), form.parameterexists("title", file)})
        Assert.Equal("d", form.readparameters("a", Path.Combine(folder, "absent.aap"), "d"))
    End Sub

    <Fact>
    Public Sub SecondsShowAsHoursMinutesSecondsAndThousandths()
        Start()
        ' 3725.5 s is 1 h 2 min 5.5 s, giving 01:02:05:500 when thousandths are asked for; -70.25
        ' keeps its minus sign and loses the fraction without them.
        Assert.Equal({"01:02:05:500", "-00:01:10", "00:00:00"}, {form.secondstohms(3725.5, True), form.secondstohms(-70.25, False), form.secondstohms(0, False)})
    End Sub
End Class
