Option Explicit On
Option Strict On
Public Class Main
    Public CommandLine As String
    Private WithEvents mobjFileSystemWatcher As New System.IO.FileSystemWatcher

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With mobjFileSystemWatcher
            .Path = "C:\Windows\"
            .Filter = "*.*"
            .IncludeSubdirectories = True
            .NotifyFilter = System.IO.NotifyFilters.FileName _
                                               Or System.IO.NotifyFilters.Attributes _
                                               Or System.IO.NotifyFilters.LastWrite _
                                               Or System.IO.NotifyFilters.CreationTime
            .SynchronizingObject = Me
            .EnableRaisingEvents = True
        End With
        lognaarlistbox("Beveiliging Gestart")

    End Sub

    Private Sub FolderBrowserDialog1_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Md5FileCalculator.Show()

    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        About.Show()

    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Exit Sub
    End Sub
    Private Sub MenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub
    Private Sub StartFileSystemWatcher(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileSystemWatcher.Changed

    End Sub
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

    Private Sub mobjFileSystemWatcher_Error(ByVal sender As Object, ByVal e As System.IO.ErrorEventArgs) Handles mobjFileSystemWatcher.Error
        lognaarlistbox("Error: ")

    End Sub

    Private Sub mobjFileSystemWatcher_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles mobjFileSystemWatcher.Renamed
        lognaarlistbox("Hernoemd: " & e.FullPath)
    End Sub

    Private Sub FileSystemWatcher1_Changed(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher.Changed

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Public Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        Dim objAutoUpdate As New AutoUpdate
        If objAutoUpdate.CheckForUpdate(CommandLine) Then
            Exit Sub
        End If

    End Sub
End Class
