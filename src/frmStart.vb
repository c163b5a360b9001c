''' <summary>
''' Runs a setup wizard page whose Next button is enabled only while chkAccept is checked. The first
''' click pings a host and swaps the license text for the path and option controls; the second click
''' hides this form and shows frmINS. When frmINS.stato is 1 and the form shows again, it becomes a
''' finish page. Its button ends the application, first launching the program from perc if chkAvvia
''' is checked.
''' </summary>
Public Class frmStart
    ''' <summary>
    ''' This is the Personal folder plus a PressTheDoor subfolder; perc below is the bare Personal
    ''' folder, and perc is what the label shows and the launch uses.
    ''' </summary>
    Public percorso As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\PressTheDoor"
    Public perc As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    ''' <summary>
    ''' These flags mirror chkDesk and chkAvvia, set on every check change and again at close.
    ''' </summary>
    Public collegamento As Boolean
    Public avvia As Boolean
    Public avanti As Integer = 0

   
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkAccept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccept.CheckedChanged
        If chkAccept.Checked = True Then
            cmdAvanti.Enabled = True
        Else
            cmdAvanti.Enabled = False
        End If

    End Sub

    Private Sub frmStart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If chkDesk.Checked = True Then
            collegamento = True
        Else
            collegamento = False
        End If
        If chkAvvia.Checked = True Then
            avvia = True
        Else
            avvia = False
        End If
    End Sub
   
    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The result is discarded and any exception swallowed, so the form loads even offline.
            My.Computer.Network.Ping("www.setupsite.example")
        Catch ex As Exception
            
        End Try
    End Sub


    Private Sub cmdAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAvanti.Click
        If frmINS.stato = 0 Then
            Try
                ' A False reply is turned into an exception, so an unreachable host and a ping
                ' error reach the same message; End then stops the whole application.
                If Not My.Computer.Network.Ping("www.setupsite.example") Then Throw New Net.NetworkInformation.PingException("www.setupsite.example")
            Catch ex As Exception
                MsgBox("Impossibile connettersi ad internet!! Verifica la tua connessione e riprova.", MsgBoxStyle.Critical)
                End

            End Try
            txtLicenza.Hide()
            chkAccept.Hide()
            lblPercorso.Show()
            chkDesk.Show()
            chkAvvia.Show()
            lblperc.Show()

        End If
        ' The flag is tested before being set below, so the first click only swaps the page
        ' (avanti 0) and the second (avanti 1) moves on to frmINS.
        If avanti = 1 Then
            Me.Hide()
            frmINS.Show()
        End If
        avanti = 1
        ' On the finish page stato is 1, so the ping is skipped, and avanti is already 1, so
        ' frmINS is shown just before End.
        If frmINS.stato = 1 Then
            If avvia = True Then
                Process.Start(perc & "\PressTheDoor.exe")
                End
            Else
                End
            End If

        End If

    End Sub

    Private Sub cmdCambia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtLicenza_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicenza.TextChanged

    End Sub

    ''' <summary>
    ''' Refills lblperc whenever the path label is shown or hidden.
    ''' </summary>
    Private Sub lblPercorso_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPercorso.VisibleChanged
        lblperc.Text = perc
    End Sub

    Private Sub chkDesk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDesk.CheckedChanged
        If chkDesk.Checked = True Then
            collegamento = True
        Else
            collegamento = False
        End If
    End Sub

    Private Sub chkAvvia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAvvia.CheckedChanged
        If chkAvvia.Checked = True Then
            avvia = True
        Else
            avvia = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on both hide and show. Only when stato is 1 does it switch to the finish page.
    ''' </summary>
    Private Sub frmStart_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If frmINS.stato = 1 Then
            txtLicenza.Hide()
            chkAccept.Hide()
            lblPercorso.Hide()
            chkDesk.Hide()
            chkAvvia.Hide()
            lblperc.Hide()
            lblFine.Show()
            cmdAvanti.Text = "&Esci"
        End If
    End Sub

End Class
