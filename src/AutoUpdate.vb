Option Explicit On
Option Strict On

Imports System.Configuration
Imports System.IO

Public Class AutoUpdate

    ''' <summary>
    ''' update.txt under UpdateUrl holds the new version on its first non-empty line and one file to
    ''' fetch on each later line. True means the updater was started and the application is exiting.
    ''' </summary>
    Public Function CheckForUpdate(ByVal CommandLine As String) As Boolean
        Dim UpdateUrl As String = ConfigurationManager.AppSettings("UpdateUrl")
        Dim Lines() As String
        Dim NewVersion As Version
        Try
            Lines = New System.Net.WebClient().DownloadString(UpdateUrl & "update.txt").Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            NewVersion = New Version(Lines(0))
        Catch ex As Exception
            MsgBox("The update could not be checked." & vbCr & ex.Message, MsgBoxStyle.Critical, Nothing)
            Return False
        End Try

        ' An equal or older version ends the check with False.
        If NewVersion <= Reflection.Assembly.GetExecutingAssembly().GetName().Version Then
            MsgBox("PC Monitor is up to date.", MsgBoxStyle.Information, Nothing)
            Return False
        End If

        ' The trailing "|" makes the pre-arguments field empty but present, so the updater finds
        ' all five fields. With only a version line, Lines.Length - 1 is 0 and the file list is
        ' empty.
        Process.Start(Path.Combine(Application.StartupPath, "AutoUpdate.exe"), Application.ExecutablePath & "|" & UpdateUrl & "|" & String.Join("?", Lines, 1, Lines.Length - 1) & "|" & CommandLine & "|")
        Application.Exit()
        Return True
    End Function
End Class
