<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Menu_operazioni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CarrelliB = New System.Windows.Forms.Button
        Me.FilatoB = New System.Windows.Forms.Button
        Me.NumeroB = New System.Windows.Forms.Button
        Me.Scatoleb = New System.Windows.Forms.Button
        Me.Pezzeb = New System.Windows.Forms.Button
        Me.Taglieb = New System.Windows.Forms.Button
        Me.lblInfo = New System.Windows.Forms.Label
        Me.Subbib = New System.Windows.Forms.Button
        Me.Lavorazionib = New System.Windows.Forms.Button
        Me.ArtColb = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CarrelliB
        '
        Me.CarrelliB.BackColor = System.Drawing.Color.White
        Me.CarrelliB.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.CarrelliB.ForeColor = System.Drawing.Color.OrangeRed
        Me.CarrelliB.Location = New System.Drawing.Point(25, 150)
        Me.CarrelliB.Name = "CarrelliB"
        Me.CarrelliB.Size = New System.Drawing.Size(176, 24)
        Me.CarrelliB.TabIndex = 15
        Me.CarrelliB.Text = "Carrelli"
        Me.CarrelliB.Visible = False
        '
        'FilatoB
        '
        Me.FilatoB.BackColor = System.Drawing.Color.White
        Me.FilatoB.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.FilatoB.ForeColor = System.Drawing.Color.OrangeRed
        Me.FilatoB.Location = New System.Drawing.Point(25, 10)
        Me.FilatoB.Name = "FilatoB"
        Me.FilatoB.Size = New System.Drawing.Size(176, 24)
        Me.FilatoB.TabIndex = 19
        Me.FilatoB.Text = "Filato"
        Me.FilatoB.Visible = False
        '
        'NumeroB
        '
        Me.NumeroB.BackColor = System.Drawing.Color.White
        Me.NumeroB.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.NumeroB.ForeColor = System.Drawing.Color.OrangeRed
        Me.NumeroB.Location = New System.Drawing.Point(25, 185)
        Me.NumeroB.Name = "NumeroB"
        Me.NumeroB.Size = New System.Drawing.Size(176, 24)
        Me.NumeroB.TabIndex = 20
        Me.NumeroB.Text = "Numero"
        Me.NumeroB.Visible = False
        '
        'Scatoleb
        '
        Me.Scatoleb.BackColor = System.Drawing.Color.White
        Me.Scatoleb.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Scatoleb.ForeColor = System.Drawing.Color.OrangeRed
        Me.Scatoleb.Location = New System.Drawing.Point(25, 80)
        Me.Scatoleb.Name = "Scatoleb"
        Me.Scatoleb.Size = New System.Drawing.Size(176, 24)
        Me.Scatoleb.TabIndex = 27
        Me.Scatoleb.Text = "Scatole"
        Me.Scatoleb.Visible = False
        '
        'Pezzeb
        '
        Me.Pezzeb.BackColor = System.Drawing.Color.White
        Me.Pezzeb.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Pezzeb.ForeColor = System.Drawing.Color.OrangeRed
        Me.Pezzeb.Location = New System.Drawing.Point(25, 45)
        Me.Pezzeb.Name = "Pezzeb"
        Me.Pezzeb.Size = New System.Drawing.Size(176, 24)
        Me.Pezzeb.TabIndex = 26
        Me.Pezzeb.Text = "Pezze"
        Me.Pezzeb.Visible = False
        '
        'Taglieb
        '
        Me.Taglieb.BackColor = System.Drawing.Color.White
        Me.Taglieb.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Taglieb.ForeColor = System.Drawing.Color.OrangeRed
        Me.Taglieb.Location = New System.Drawing.Point(25, 220)
        Me.Taglieb.Name = "Taglieb"
        Me.Taglieb.Size = New System.Drawing.Size(176, 24)
        Me.Taglieb.TabIndex = 29
        Me.Taglieb.Text = "Taglie"
        Me.Taglieb.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblInfo.ForeColor = System.Drawing.Color.Black
        Me.lblInfo.Location = New System.Drawing.Point(3, 254)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(234, 14)
        Me.lblInfo.Text = "Info"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Subbib
        '
        Me.Subbib.BackColor = System.Drawing.Color.White
        Me.Subbib.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Subbib.ForeColor = System.Drawing.Color.OrangeRed
        Me.Subbib.Location = New System.Drawing.Point(25, 165)
        Me.Subbib.Name = "Subbib"
        Me.Subbib.Size = New System.Drawing.Size(176, 24)
        Me.Subbib.TabIndex = 30
        Me.Subbib.Text = "Subbi"
        Me.Subbib.Visible = False
        '
        'Lavorazionib
        '
        Me.Lavorazionib.BackColor = System.Drawing.Color.White
        Me.Lavorazionib.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lavorazionib.ForeColor = System.Drawing.Color.OrangeRed
        Me.Lavorazionib.Location = New System.Drawing.Point(25, 95)
        Me.Lavorazionib.Name = "Lavorazionib"
        Me.Lavorazionib.Size = New System.Drawing.Size(176, 24)
        Me.Lavorazionib.TabIndex = 32
        Me.Lavorazionib.Text = "Lavorazioni"
        Me.Lavorazionib.Visible = False
        '
        'ArtColb
        '
        Me.ArtColb.BackColor = System.Drawing.Color.White
        Me.ArtColb.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.ArtColb.ForeColor = System.Drawing.Color.OrangeRed
        Me.ArtColb.Location = New System.Drawing.Point(25, 135)
        Me.ArtColb.Name = "ArtColb"
        Me.ArtColb.Size = New System.Drawing.Size(176, 24)
        Me.ArtColb.TabIndex = 34
        Me.ArtColb.Text = "Campionario"
        Me.ArtColb.Visible = False
        '
        'Frm_Menu_operazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.ArtColb)
        Me.Controls.Add(Me.Lavorazionib)
        Me.Controls.Add(Me.Subbib)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Taglieb)
        Me.Controls.Add(Me.Scatoleb)
        Me.Controls.Add(Me.Pezzeb)
        Me.Controls.Add(Me.NumeroB)
        Me.Controls.Add(Me.FilatoB)
        Me.Controls.Add(Me.CarrelliB)
        Me.KeyPreview = True
        Me.Name = "Frm_Menu_operazioni"
        Me.Text = "Operazioni"
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents CarrelliB As System.Windows.Forms.Button
    Protected WithEvents FilatoB As System.Windows.Forms.Button
    Protected WithEvents NumeroB As System.Windows.Forms.Button
    Protected WithEvents Scatoleb As System.Windows.Forms.Button
    Protected WithEvents Pezzeb As System.Windows.Forms.Button
    Protected WithEvents Taglieb As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Protected WithEvents Subbib As System.Windows.Forms.Button
    Protected WithEvents Lavorazionib As System.Windows.Forms.Button
    Protected WithEvents ArtColb As System.Windows.Forms.Button
End Class
