<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_attesa
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Attesa_Bar As System.Windows.Forms.ProgressBar
    Friend WithEvents TitoloLoad As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents imm3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pannello_attesa As System.Windows.Forms.Panel
    Friend WithEvents Car_fine As System.Windows.Forms.Label
    'Fondamentale - NON eliminare o modificare
    'Può essere modificato utilizzando Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_attesa))
        Me.Pannello_attesa = New System.Windows.Forms.Panel()
        Me.Car_fine = New System.Windows.Forms.Label()
        Me.TitoloLoad = New System.Windows.Forms.Label()
        Me.Attesa_Bar = New System.Windows.Forms.ProgressBar()
        Me.imm3 = New System.Windows.Forms.PictureBox()
        Me.Pannello_attesa.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pannello_attesa
        '
        Me.Pannello_attesa.BackColor = System.Drawing.Color.LightGray
        Me.Pannello_attesa.Controls.Add(Me.Car_fine)
        Me.Pannello_attesa.Controls.Add(Me.TitoloLoad)
        Me.Pannello_attesa.Controls.Add(Me.Attesa_Bar)
        Me.Pannello_attesa.Location = New System.Drawing.Point(3, 205)
        Me.Pannello_attesa.Name = "Pannello_attesa"
        Me.Pannello_attesa.Size = New System.Drawing.Size(234, 63)
        '
        'Car_fine
        '
        Me.Car_fine.Enabled = False
        Me.Car_fine.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Car_fine.ForeColor = System.Drawing.Color.Black
        Me.Car_fine.Location = New System.Drawing.Point(3, -3)
        Me.Car_fine.Name = "Car_fine"
        Me.Car_fine.Size = New System.Drawing.Size(117, 18)
        Me.Car_fine.Text = "Caricamento dati ...."
        '
        'TitoloLoad
        '
        Me.TitoloLoad.Enabled = False
        Me.TitoloLoad.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TitoloLoad.ForeColor = System.Drawing.Color.Black
        Me.TitoloLoad.Location = New System.Drawing.Point(2, -3)
        Me.TitoloLoad.Name = "TitoloLoad"
        Me.TitoloLoad.Size = New System.Drawing.Size(232, 18)
        Me.TitoloLoad.Text = "caricamento dati  .... attendere"
        Me.TitoloLoad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Attesa_Bar
        '
        Me.Attesa_Bar.Enabled = False
        Me.Attesa_Bar.Location = New System.Drawing.Point(0, 40)
        Me.Attesa_Bar.Name = "Attesa_Bar"
        Me.Attesa_Bar.Size = New System.Drawing.Size(234, 15)
        '
        'imm3
        '
        Me.imm3.Image = CType(resources.GetObject("imm3.Image"), System.Drawing.Image)
        Me.imm3.Location = New System.Drawing.Point(3, 3)
        Me.imm3.Name = "imm3"
        Me.imm3.Size = New System.Drawing.Size(234, 196)
        Me.imm3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Frm_attesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Pannello_attesa)
        Me.Controls.Add(Me.imm3)
        Me.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Name = "Frm_attesa"
        Me.Text = "importazione dati"
        Me.Pannello_attesa.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
