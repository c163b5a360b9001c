<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblPTDS = New System.Windows.Forms.Label()
        Me.cmdAvanti = New System.Windows.Forms.Button()
        Me.txtLicenza = New System.Windows.Forms.TextBox()
        Me.chkAccept = New System.Windows.Forms.CheckBox()
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.chkDesk = New System.Windows.Forms.CheckBox()
        Me.chkAvvia = New System.Windows.Forms.CheckBox()
        Me.lblperc = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblFine = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(169, 300)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblPTDS
        '
        Me.lblPTDS.AutoSize = True
        Me.lblPTDS.Font = New System.Drawing.Font("Palatino Linotype", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPTDS.Location = New System.Drawing.Point(242, 9)
        Me.lblPTDS.Name = "lblPTDS"
        Me.lblPTDS.Size = New System.Drawing.Size(248, 32)
        Me.lblPTDS.TabIndex = 1
        Me.lblPTDS.Text = """PressTheDoor"" Setup"
        '
        'cmdAvanti
        '
        Me.cmdAvanti.Enabled = False
        Me.cmdAvanti.Location = New System.Drawing.Point(443, 257)
        Me.cmdAvanti.Name = "cmdAvanti"
        Me.cmdAvanti.Size = New System.Drawing.Size(75, 23)
        Me.cmdAvanti.TabIndex = 2
        Me.cmdAvanti.Text = "&Avanti"
        Me.cmdAvanti.UseVisualStyleBackColor = True
        '
        'txtLicenza
        '
        Me.txtLicenza.Location = New System.Drawing.Point(203, 68)
        Me.txtLicenza.Multiline = True
        Me.txtLicenza.Name = "txtLicenza"
        Me.txtLicenza.ReadOnly = True
        Me.txtLicenza.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLicenza.Size = New System.Drawing.Size(315, 156)
        Me.txtLicenza.TabIndex = 3
        Me.txtLicenza.Text = resources.GetString("txtLicenza.Text")
        '
        'chkAccept
        '
        Me.chkAccept.AutoSize = True
        Me.chkAccept.Location = New System.Drawing.Point(203, 257)
        Me.chkAccept.Name = "chkAccept"
        Me.chkAccept.Size = New System.Drawing.Size(63, 17)
        Me.chkAccept.TabIndex = 4
        Me.chkAccept.Text = "&Accetto"
        Me.chkAccept.UseVisualStyleBackColor = True
        '
        'lblPercorso
        '
        Me.lblPercorso.AutoSize = True
        Me.lblPercorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercorso.Location = New System.Drawing.Point(190, 91)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.Size = New System.Drawing.Size(76, 20)
        Me.lblPercorso.TabIndex = 5
        Me.lblPercorso.Text = "Percorso:"
        Me.lblPercorso.Visible = False
        '
        'chkDesk
        '
        Me.chkDesk.AutoSize = True
        Me.chkDesk.Location = New System.Drawing.Point(203, 161)
        Me.chkDesk.Name = "chkDesk"
        Me.chkDesk.Size = New System.Drawing.Size(173, 17)
        Me.chkDesk.TabIndex = 7
        Me.chkDesk.Text = "Crea collegamento sul Desktop"
        Me.chkDesk.UseVisualStyleBackColor = True
        Me.chkDesk.Visible = False
        '
        'chkAvvia
        '
        Me.chkAvvia.AutoSize = True
        Me.chkAvvia.Location = New System.Drawing.Point(203, 184)
        Me.chkAvvia.Name = "chkAvvia"
        Me.chkAvvia.Size = New System.Drawing.Size(144, 17)
        Me.chkAvvia.TabIndex = 8
        Me.chkAvvia.Text = "Avvia dopo l'installazione"
        Me.chkAvvia.UseVisualStyleBackColor = True
        Me.chkAvvia.Visible = False
        '
        'lblperc
        '
        Me.lblperc.AutoSize = True
        Me.lblperc.Location = New System.Drawing.Point(272, 95)
        Me.lblperc.Name = "lblperc"
        Me.lblperc.Size = New System.Drawing.Size(0, 13)
        Me.lblperc.TabIndex = 9
        Me.lblperc.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblFine
        '
        Me.lblFine.AutoSize = True
        Me.lblFine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFine.Location = New System.Drawing.Point(190, 129)
        Me.lblFine.Name = "lblFine"
        Me.lblFine.Size = New System.Drawing.Size(347, 20)
        Me.lblFine.TabIndex = 10
        Me.lblFine.Text = """PressTheDoor"" è stato installato correttamente"
        Me.lblFine.Visible = False
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 298)
        Me.Controls.Add(Me.lblFine)
        Me.Controls.Add(Me.lblperc)
        Me.Controls.Add(Me.chkAvvia)
        Me.Controls.Add(Me.chkDesk)
        Me.Controls.Add(Me.lblPercorso)
        Me.Controls.Add(Me.chkAccept)
        Me.Controls.Add(Me.txtLicenza)
        Me.Controls.Add(Me.cmdAvanti)
        Me.Controls.Add(Me.lblPTDS)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = """PressTheDoor"" Setup"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPTDS As System.Windows.Forms.Label
    Friend WithEvents cmdAvanti As System.Windows.Forms.Button
    Friend WithEvents txtLicenza As System.Windows.Forms.TextBox
    Friend WithEvents chkAccept As System.Windows.Forms.CheckBox
    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents chkDesk As System.Windows.Forms.CheckBox
    Friend WithEvents chkAvvia As System.Windows.Forms.CheckBox
    Friend WithEvents lblperc As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblFine As System.Windows.Forms.Label

End Class
