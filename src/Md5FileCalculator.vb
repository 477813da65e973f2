Option Explicit On
Option Strict On

Imports System.Security.Cryptography
Imports System.IO

Public Class Md5FileCalculator

    Private Sub btnKiesMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKiesMap.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            VulLijst(FolderBrowserDialog1.SelectedPath)
        End If
    End Sub

    ''' <summary>
    ''' The list is cleared first, so a repeated call replaces its lines instead of appending to
    ''' them. One MD5 instance hashes every file in the folder and its subfolders. Each line is 32
    ''' lowercase hex digits, then " - ", then the full path.
    ''' </summary>
    Public Sub VulLijst(ByVal strMap As String)
        lstBestanden.Items.Clear()
        Using objMd5 As MD5 = MD5.Create()
            For Each strBestand As String In Directory.GetFiles(strMap, "*", SearchOption.AllDirectories)
                Using objStream As FileStream = File.OpenRead(strBestand)
                    lstBestanden.Items.Add(BitConverter.ToString(objMd5.ComputeHash(objStream)).Replace("-", "").ToLower() & " - " & strBestand)
                End Using
            Next
        End Using
    End Sub
End Class
