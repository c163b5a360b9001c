Imports System.Net
Imports System.IO
Imports System.Runtime.InteropServices
Imports IWshRuntimeLibrary
Public Class frmINS
    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive this WebClient's progress and completion
    ''' events.
    ''' </summary>
    Dim WithEvents downloader As New System.Net.WebClient
    ''' <summary>
    ''' Goes up by one after each download that finishes without error.
    ''' </summary>
    Public stato As Integer = 0
    Dim speed As Double
    Dim b1 As Double
    Dim b2 As Double
    ''' <summary>
    ''' Yes calls End, which ends the whole application at once, mid-download included; No cancels
    ''' the close.
    ''' </summary>
    Private Sub frmINS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MessageBox.Show("Sei sicuro di voler interrompere l' installazione?", "ATTENZIONE!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            End
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub frmINS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        b1 = 0
        Timer1.Start()
        ' The download runs asynchronously, so this returns at once and progress arrives through
        ' the handlers below.
        downloader.DownloadFileAsync(New System.Uri("http://ptd.example/ptd/pressthedoor.exe"), frmStart.perc & "\PressTheDoor.exe")
    End Sub

    Private Sub lblcapienza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblcapienza.Click

    End Sub

    Private Sub downloader_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles downloader.DownloadProgressChanged
        lblInstall.Text = "Download ed Installazione in coso..."
        ' Bytes become whole megabytes, e.g. 5,767,168 bytes / 1,048,576 = 5.5, rounded to 6.
        lblcapienza.Text = Math.Round(e.BytesReceived / 1024 ^ 2) & "/" & Math.Round(e.TotalBytesToReceive / 1024 ^ 2) & "MB"
        ProgressBar1.Value = e.ProgressPercentage
        ' Kilobytes received so far, which Timer1_Tick compares with its previous reading.
        b2 = e.BytesReceived / 1024
    End Sub

    ''' <summary>
    ''' Handles the same completion event as downloader_DownloadFileCompleted, which shows the error
    ''' message.
    ''' </summary>
    Private Sub downloader_DownloadFileComplete(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downloader.DownloadFileCompleted
        b1 = 0
        b2 = 0
        ' On failure the form stays open and no shortcut is made.
        If e.Error IsNot Nothing Then Exit Sub
        stato = stato + 1
        If frmStart.collegamento = True Then
            Dim shortcut As IWshRuntimeLibrary.IWshShortcut
            Dim shell As IWshRuntimeLibrary.WshShell
            shell = New IWshRuntimeLibrary.WshShell
            shortcut = shell.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\PressTheDoor.lnk")
            With shortcut
                .TargetPath = frmStart.perc & "\PressTheDoor.exe"
                ' The ", 0" suffix takes the first icon inside the executable.
                .IconLocation = frmStart.perc & "\PressTheDoor.exe, 0"
                .Save()
            End With
        End If
        Me.Hide()
        frmStart.Show()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Kilobytes gained since the previous tick, e.g. b2 3072 minus b1 1024 gives 2048, shown
        ' as "2 MB/S".
        speed = Math.Round(b2 - b1, 2)
        b1 = b2
        If speed < 1024 Then
            lblVel.Text = speed & " KB/S"
        Else
            lblVel.Text = Math.Round(speed / 1024, 2) & " MB/S"
        End If
    End Sub

    Private Sub downloader_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles downloader.DownloadFileCompleted
        If e.Error IsNot Nothing Then MsgBox("Impossibile scaricare il file!!!")
    End Sub
End Class
