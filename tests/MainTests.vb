Imports System.Security.Cryptography

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainTests

    ' Shows Main in a new working folder that holds the stand-in for the Windows folder.
    Private Shared Function ToonMain() As Main
        ' Each call uses a fresh temporary folder as the working directory and sets it before the
        ' form exists, so relative paths resolve there. Environment.CurrentDirectory is
        ' process-wide, which is why test parallelization is disabled for the assembly.
        Dim strWerkmap As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(strWerkmap, "C:\Windows\"))
        Environment.CurrentDirectory = strWerkmap
        Dim objMain As New Main
        objMain.Show()
        Return objMain
    End Function

    ' Mono's File.Move links and unlinks; a rename as a user or mv makes it is rename(2).
    <Runtime.InteropServices.DllImport("libc")>
    Private Shared Function rename(ByVal strOud As String, ByVal strNieuw As String) As Integer
    End Function

    ' Lets the form handle its messages for a second.
    Private Shared Sub Pomp()
        Dim datEinde As DateTime = Now.AddSeconds(1)
        ' DoEvents keeps processing queued UI-thread messages, so the form can act on them before
        ' the asserts read its controls.
        Do Until Now > datEinde
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    <Fact>
    Public Sub ListsEachChangeInTheWatchedFolder()
        Using objMain As Main = ToonMain()
            Dim strA As String = Path.Combine("C:\Windows\", "a.txt")
            Dim strB As String = Path.Combine("C:\Windows\", "b.txt")
            File.WriteAllText(strA, "x")
            Pomp()
            rename(strA, strB)
            Pomp()
            File.Delete(strB)
            Pomp()
            ' Only the first item has a fixed place, the start line. The three change lines may
            ' appear anywhere, each ending with " - " and its text after whatever prefix the form
            ' writes.
            Dim strItems As String() = CType(objMain.Controls("lstWijzigdeItems"), ListBox).Items.Cast(Of String)().ToArray()
            Assert.EndsWith(" - Beveiliging Gestart", strItems(0))
            For Each strRegel As String In {"Gemaakt: " & strA, "Hernoemd: " & strB, "Verwijderd: " & strB}
                Assert.Contains(strItems, Function(s) s.EndsWith(" - " & strRegel))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheVersionAndOkClosesIt()
        Using objMain As Main = ToonMain()
            Dim objHelp As ToolStripMenuItem = CType(CType(objMain.Controls("MenuStrip1"), MenuStrip).Items("HelpToolStripMenuItem"), ToolStripMenuItem)
            ' Two rounds check that About opens again after OK closed it. Single also fails if a
            ' second About form is left open.
            For i As Integer = 1 To 2
                objHelp.DropDownItems("AboutToolStripMenuItem").PerformClick()
                Dim objAbout As About = Application.OpenForms.OfType(Of About)().Single()
                Assert.Equal("Versie " & GetType(Main).Assembly.GetName().Version.ToString, objAbout.Controls("lblVersie").Text)
                CType(objAbout.Controls("btnOK"), Button).PerformClick()
                Assert.Empty(Application.OpenForms.OfType(Of About)())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub EncryptTextFileWritesTheAesOfTheTextBesideIt()
        Dim strBestand As String = Path.GetTempFileName()
        File.WriteAllText(strBestand, "geheime tekst")
        Dim strEnc As String = Main.VersleutelBestand(strBestand, "wachtwoord")
        Assert.Equal(strBestand & ".enc", strEnc)
        Assert.Equal("geheime tekst", File.ReadAllText(strBestand))
        Dim bytEnc() As Byte = File.ReadAllBytes(strEnc)
        Assert.DoesNotContain("geheime", Text.Encoding.UTF8.GetString(bytEnc))
        ' The output is read with a fixed layout: bytes 0-15 are the PBKDF2 salt, bytes 16-31 the
        ' IV, and the rest the ciphertext. Ten thousand iterations give a 32-byte key, so the file
        ' must be AES-256 with Aes.Create's default CBC mode and PKCS7 padding.
        Using objSleutel As New Rfc2898DeriveBytes("wachtwoord", bytEnc.Take(16).ToArray(), 10000), objAes As Aes = Aes.Create()
            objAes.Key = objSleutel.GetBytes(32)
            objAes.IV = bytEnc.Skip(16).Take(16).ToArray()
            Assert.Equal("geheime tekst", Text.Encoding.UTF8.GetString(objAes.CreateDecryptor().TransformFinalBlock(bytEnc, 32, bytEnc.Length - 32)))
        End Using
    End Sub
End Class
