''' <summary>
''' Tests the update check and the separate updater program from start to end. The CheckForUpdate
''' helper runs a 200 ms timer that closes open forms, so the check's message box needs no user. The
''' first test serves one reply carrying the assembly's own version from an HttpListener and expects
''' False, then expects False again once the listener is gone. The second runs a copied
''' AutoUpdate.exe against a file URL and checks replaced and added files, the refused
''' "..\outside.txt", no leftover .old and touch's "started" file. The third expects exit code 0
''' from "a|b".
''' </summary>
Public Class AutoUpdateTests

    Private Shared ReadOnly strUpdater As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AutoUpdate.exe")

    ' Calls CheckForUpdate and closes the MsgBox that it shows.
    Private Shared Function CheckForUpdate() As Boolean
        Using objTimer As New Timer With {.Interval = 200}
            AddHandler objTimer.Tick, Sub() Array.ForEach(Application.OpenForms.Cast(Of Form)().ToArray(), Sub(f) f.Close())
            objTimer.Start()
            Return New AutoUpdate().CheckForUpdate("")
        End Using
    End Function

    <Fact>
    Public Sub CheckForUpdateGivesFalseAtTheOwnVersionAndWithoutServer()
        Dim blnGevraagd As Boolean = False
        Using objServer As New Net.HttpListener
            objServer.Prefixes.Add(Configuration.ConfigurationManager.AppSettings("UpdateUrl"))
            objServer.Start()
            objServer.BeginGetContext(Sub(ar)
                                          Using objAntwoord As Net.HttpListenerResponse = objServer.EndGetContext(ar).Response
                                              Dim bytTekst() As Byte = Text.Encoding.ASCII.GetBytes(GetType(AutoUpdate).Assembly.GetName().Version.ToString & vbCrLf & "PCSecure.exe")
                                              objAntwoord.OutputStream.Write(bytTekst, 0, bytTekst.Length)
                                          End Using
                                          blnGevraagd = True
                                      End Sub, Nothing)
            Assert.False(CheckForUpdate())
        End Using
        Assert.True(blnGevraagd)
        Assert.False(CheckForUpdate())
    End Sub

    <Fact>
    Public Sub UpdaterReplacesTheFilesAndStartsTheProgram()
        Dim strMap As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim strBron As String = Path.Combine(strMap, "web", "bron")
        Dim strApp As String = Path.Combine(strMap, "app")
        Directory.CreateDirectory(strBron)
        Directory.CreateDirectory(strApp)
        File.WriteAllText(Path.Combine(strBron, "old.txt"), "nieuw")
        File.WriteAllText(Path.Combine(strBron, "new.txt"), "erbij")
        File.WriteAllText(Path.Combine(strMap, "web", "outside.txt"), "buiten")
        File.WriteAllText(Path.Combine(strApp, "old.txt"), "oud")
        File.Copy(strUpdater, Path.Combine(strApp, "AutoUpdate.exe"))
        ' Mono reads a backslash in the arguments as an escape: "\\" reaches the updater as "\".
        Dim objStart As New ProcessStartInfo(Path.Combine(strApp, "AutoUpdate.exe"), "touch|" & New Uri(strBron).AbsoluteUri & "/|old.txt?new.txt?..\\outside.txt|" & Path.Combine(strMap, "started") & "|") With {.UseShellExecute = False}
        objStart.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim objProces As Process = Process.Start(objStart)
        Assert.True(objProces.WaitForExit(30000))
        Assert.Equal("nieuw", File.ReadAllText(Path.Combine(strApp, "old.txt")))
        Assert.Equal("erbij", File.ReadAllText(Path.Combine(strApp, "new.txt")))
        Assert.False(File.Exists(Path.Combine(strMap, "outside.txt")))
        Assert.Empty(Directory.GetFiles(strApp, "*.old"))
        Dim datEinde As DateTime = Now.AddSeconds(10)
        Do Until File.Exists(Path.Combine(strMap, "started")) OrElse Now > datEinde
            Threading.Thread.Sleep(50)
        Loop
        Assert.True(File.Exists(Path.Combine(strMap, "started")))
    End Sub

    <Fact>
    Public Sub UpdaterEndsAtOnceOnAShortCommandLine()
        Dim objProces As Process = Process.Start(strUpdater, "a|b")
        Assert.True(objProces.WaitForExit(30000))
        Assert.Equal(0, objProces.ExitCode)
    End Sub
End Class
