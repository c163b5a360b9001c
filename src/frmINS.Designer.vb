<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINS
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblInstall = New System.Windows.Forms.Label
        Me.lblcapienza = New System.Windows.Forms.Label
        Me.lblVelocità = New System.Windows.Forms.Label
        Me.lblVel = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 96)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(386, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'lblInstall
        '
        Me.lblInstall.AutoSize = True
        Me.lblInstall.Location = New System.Drawing.Point(101, 9)
        Me.lblInstall.Name = "lblInstall"
        Me.lblInstall.Size = New System.Drawing.Size(226, 13)
        Me.lblInstall.TabIndex = 1
        Me.lblInstall.Text = "Collegamento al server di Calbelor in corso..."
        '
        'lblcapienza
        '
        Me.lblcapienza.AutoSize = True
        Me.lblcapienza.Location = New System.Drawing.Point(167, 35)
        Me.lblcapienza.Name = "lblcapienza"
        Me.lblcapienza.Size = New System.Drawing.Size(7, 26)
        Me.lblcapienza.TabIndex = 2
        Me.lblcapienza.Text = vbCrLf & vbCrLf
        '
        'lblVelocità
        '
        Me.lblVelocità.AutoSize = True
        Me.lblVelocità.Location = New System.Drawing.Point(12, 80)
        Me.lblVelocità.Name = "lblVelocità"
        Me.lblVelocità.Size = New System.Drawing.Size(48, 13)
        Me.lblVelocità.TabIndex = 3
        Me.lblVelocità.Text = "Velocità:"
        '
        'lblVel
        '
        Me.lblVel.AutoSize = True
        Me.lblVel.Location = New System.Drawing.Point(66, 80)
        Me.lblVel.Name = "lblVel"
        Me.lblVel.Size = New System.Drawing.Size(46, 13)
        Me.lblVel.TabIndex = 4
        Me.lblVel.Text = "             "
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmINS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 131)
        Me.Controls.Add(Me.lblVel)
        Me.Controls.Add(Me.lblVelocità)
        Me.Controls.Add(Me.lblcapienza)
        Me.Controls.Add(Me.lblInstall)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmINS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = """PressTheDoor"" Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblInstall As System.Windows.Forms.Label
    Friend WithEvents lblcapienza As System.Windows.Forms.Label
    Friend WithEvents lblVelocità As System.Windows.Forms.Label
    Friend WithEvents lblVel As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
