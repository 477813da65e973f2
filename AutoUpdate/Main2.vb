Option Explicit On
Option Strict On

Imports System.Security.Cryptography
Imports System.IO

Module Main2
    Public Sub Main()

        Dim PreArguments, AppToLaunch, FilesToCheck(), Arguments As String
        Dim WebClient As New System.Net.WebClient
        Dim RemoteUrl, TmpArray() As String
        Try
            ' Command must hold five "|"-separated fields: the program to start, the base URL, the
            ' "?"-separated file names, the arguments and the pre-arguments. With fewer fields,
            ' such as "a|b", an index throws and Main returns without touching any file.
            TmpArray = Split(Command, "|")
            AppToLaunch = TmpArray(0)
            RemoteUrl = TmpArray(1)

            FilesToCheck = Split(TmpArray(2), "?")

            Arguments = TmpArray(3)
            PreArguments = TmpArray(4)
        Catch ex As Exception
            Exit Sub
        End Try

        Dim filename As String

        Try
            Dim i As Integer
            For i = 0 To FilesToCheck.Length - 1
                ' Names that resolve outside the startup folder, such as "..\outside.txt", give
                ' Nothing. They are neither moved nor downloaded.
                Dim targetPath As String = PathInStartupFolder(FilesToCheck(i))
                If targetPath Is Nothing Then
                    Continue For
                End If
                Try
                    ' The current file is moved aside to the time of day in milliseconds plus
                    ' ".old". A failed move, for instance when the file does not exist yet, is
                    ' ignored and the download still runs.
                    System.IO.File.Move(targetPath, Application.StartupPath & "\" & CStr(Now.TimeOfDay.TotalMilliseconds) & ".old")
                Catch ex As Exception

                End Try
                ' The URL is plain concatenation, so RemoteUrl must end with "/" for the name to
                ' become its own path segment.
                WebClient.DownloadFile(RemoteUrl & FilesToCheck(i), targetPath)
            Next

            Process.Start(AppToLaunch, PreArguments & Arguments)


            ' Every .old file in the startup folder is deleted, including ones left by earlier
            ' runs. A file that cannot be deleted is skipped and stays.
            filename = Dir(Application.StartupPath & "\" & "*.old", FileAttribute.Normal)
            Do While filename <> ""
                Try
                    System.IO.File.Delete(Application.StartupPath & "\" & filename)
                Catch ex As Exception

                End Try
                filename = Dir()
            Loop

        Catch ex As Exception
            MsgBox("There was a problem runing the Auto Update." & vbCr & "Please Contact [contact info]" & vbCr & ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try

    End Sub

    Private Function PathInStartupFolder(ByVal name As String) As String
        ' The trailing separator keeps a sibling such as "app2" beside "app" from passing the
        ' prefix test.
        Dim basePath As String = Path.GetFullPath(Application.StartupPath).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim fullPath As String = Path.GetFullPath(Application.StartupPath & "\" & name)
        If fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then
            Return fullPath
        End If
        Return Nothing
    End Function

End Module
