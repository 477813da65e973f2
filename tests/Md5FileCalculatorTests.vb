''' <summary>
''' Hashes a folder holding a.txt with "abc" and an empty sub\b.txt. VulLijst is called twice to
''' show the list is refilled, not appended to. The lines are sorted before comparison because
''' directory listing order is not fixed.
''' </summary>
Public Class Md5FileCalculatorTests

    <Fact>
    Public Sub ListsTheMd5OfEveryFileInTheFolderAndItsSubfolders()
        Dim strMap As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(strMap, "sub"))
        File.WriteAllText(Path.Combine(strMap, "a.txt"), "abc")
        File.WriteAllText(Path.Combine(strMap, "sub", "b.txt"), "")
        Using objForm As New Md5FileCalculator
            objForm.VulLijst(strMap)
            objForm.VulLijst(strMap)
            Assert.Equal({"900150983cd24fb0d6963f7d28e17f72 - " & Path.Combine(strMap, "a.txt"),
                          "d41d8cd98f00b204e9800998ecf8427e - " & Path.Combine(strMap, "sub", "b.txt")},
                         CType(objForm.Controls("lstBestanden"), ListBox).Items.Cast(Of String)().OrderBy(Function(s) s))
        End Using
    End Sub
End Class
