Option Explicit On
Option Strict On

Imports System.Security.Cryptography
Imports System.IO

Public Class Main
    Public CommandLine As String
    ''' <summary>
    ''' Events from this watcher are bound by WithEvents to the mobjFileSystemWatcher_* handlers
    ''' below, which all report through lognaarlistbox.
    ''' </summary>
    Private WithEvents mobjFileSystemWatcher As New System.IO.FileSystemWatcher

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With mobjFileSystemWatcher
            .Path = "C:\Windows\"
            .Filter = "*.*"
            .IncludeSubdirectories = True
            ' FileName makes creates, deletes and renames visible. Attributes, LastWrite and
            ' CreationTime decide which edits raise Changed.
            .NotifyFilter = System.IO.NotifyFilters.FileName _
                                               Or System.IO.NotifyFilters.Attributes _
                                               Or System.IO.NotifyFilters.LastWrite _
                                               Or System.IO.NotifyFilters.CreationTime
            ' Events are marshalled onto the form's UI thread, so the handlers can add to the list
            ' box without cross-thread access.
            .SynchronizingObject = Me
            ' Raising starts only after path, filter and subdirectory settings are in place.
            .EnableRaisingEvents = True
        End With
        lognaarlistbox("Beveiliging Gestart")

    End Sub

    Private Sub FolderBrowserDialog1_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Md5IntegrityMapCheckerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Md5IntegrityMapCheckerToolStripMenuItem.Click
        Md5FileCalculator.Show()

    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        About.Show()

    End Sub
    Private Sub ToolsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsToolStripMenuItem.Click
        Exit Sub
    End Sub
    Private Sub MenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub
    Private Sub StartFileSystemWatcher(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileSystemWatcher.Changed

    End Sub
    ''' <summary>
    ''' Each entry gets the current local time in front, e.g. "&lt;time&gt; - Gemaakt:
    ''' C:\Windows\x.tmp".
    ''' </summary>
    Private Sub lognaarlistbox(ByVal strtekst As String)
        Me.lstWijzigdeItems.Items.Add(Now.ToString & " - " & strtekst)
    End Sub

    Private Sub mobjFileSystemWatcher_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles mobjFileSystemWatcher.Changed
        lognaarlistbox("Gewijzigd: " & e.FullPath)
    End Sub


    Private Sub mobjFileSystemWatcher_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles mobjFileSystemWatcher.Created
        lognaarlistbox("Gemaakt: " & e.FullPath)
    End Sub

    Private Sub mobjFileSystemWatcher_Deleted(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles mobjFileSystemWatcher.Deleted
        lognaarlistbox("Verwijderd: " & e.FullPath)
    End Sub

    ''' <summary>
    ''' Error is raised when the watcher itself fails, e.g. its internal buffer overflows; only the
    ''' exception message is logged.
    ''' </summary>
    Private Sub mobjFileSystemWatcher_Error(ByVal sender As Object, ByVal e As System.IO.ErrorEventArgs) Handles mobjFileSystemWatcher.Error
        lognaarlistbox("Error: " & e.GetException().Message)

    End Sub

    Private Sub mobjFileSystemWatcher_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles mobjFileSystemWatcher.Renamed
        ' For a rename, e.FullPath is the new path, so the old name is not logged.
        lognaarlistbox("Hernoemd: " & e.FullPath)
    End Sub

    Private Sub FileSystemWatcher_Changed(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher.Changed

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Public Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        Dim objAutoUpdate As New AutoUpdate
        ' The public CommandLine field is handed to AutoUpdate unchanged.
        If objAutoUpdate.CheckForUpdate(CommandLine) Then
            Exit Sub
        End If

    End Sub

    Private Sub EncryptTextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptTextFileToolStripMenuItem.Click
        Dim objOpenFileDialog As New OpenFileDialog
        objOpenFileDialog.Filter = "Text files (*.txt)|*.txt"
        ' Cancelling the file dialog leaves before any password prompt.
        If objOpenFileDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Dim strWachtwoord As String = InputBox("Wachtwoord:", "Encrypt Text File")
        ' InputBox returns an empty string on Cancel, so Cancel and an empty password both stop
        ' here.
        If strWachtwoord = "" Then
            Exit Sub
        End If
        lognaarlistbox("Versleuteld: " & VersleutelBestand(objOpenFileDialog.FileName, strWachtwoord))
    End Sub

    Public Shared Function VersleutelBestand(ByVal strBestand As String, ByVal strWachtwoord As String) As String
        ' A random 16-byte salt is generated, and 10000 iterations stretch the password into key
        ' material.
        Using objSleutel As New Rfc2898DeriveBytes(strWachtwoord, 16, 10000), objAes As Aes = Aes.Create()
            ' A 32-byte key selects AES-256. The IV comes randomly from Aes.Create, with its
            ' default CBC mode and PKCS7 padding.
            objAes.Key = objSleutel.GetBytes(32)
            ' File.Create overwrites an existing ".enc" file of the same name.
            Using objUitvoer As FileStream = File.Create(strBestand & ".enc")
                ' The layout is salt (16 bytes), then IV (16 bytes), then ciphertext. Decryption
                ' must read both prefixes in this order to rebuild the key and IV.
                objUitvoer.Write(objSleutel.Salt, 0, 16)
                objUitvoer.Write(objAes.IV, 0, 16)
                ' Disposing the CryptoStream writes the final padded block before the file closes.
                ' For example, 20 bytes of text pad to 32, giving a 64-byte file, and 32 bytes pad
                ' to 48, giving 80.
                Using objCrypto As New CryptoStream(objUitvoer, objAes.CreateEncryptor(), CryptoStreamMode.Write)
                    ' The whole source file is read into memory at once and left unchanged on
                    ' disk.
                    Dim bytTekst() As Byte = File.ReadAllBytes(strBestand)
                    objCrypto.Write(bytTekst, 0, bytTekst.Length)
                End Using
            End Using
        End Using
        ' Only the output path is returned; the caller logs it.
        Return strBestand & ".enc"
    End Function
End Class
