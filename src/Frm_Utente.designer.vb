<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frm_Utente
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in  Progettazione Windows Form.  
    'Non modificarla nell’editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Utente))
        Me.ok = New System.Windows.Forms.Button()
        Me.Pass = New System.Windows.Forms.TextBox()
        Me.User = New System.Windows.Forms.TextBox()
        Me.Sincronizza = New System.Windows.Forms.Button()
        Me.picShutdown = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ok
        '
        Me.ok.BackColor = System.Drawing.Color.LimeGreen
        Me.ok.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.ok.ForeColor = System.Drawing.Color.Black
        Me.ok.Location = New System.Drawing.Point(145, 117)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(83, 48)
        Me.ok.TabIndex = 24
        Me.ok.Text = "OK"
        '
        'Pass
        '
        Me.Pass.Location = New System.Drawing.Point(84, 144)
        Me.Pass.Name = "Pass"
        Me.Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Pass.Size = New System.Drawing.Size(55, 23)
        Me.Pass.TabIndex = 23
        '
        'User
        '
        Me.User.Location = New System.Drawing.Point(84, 117)
        Me.User.Name = "User"
        Me.User.Size = New System.Drawing.Size(55, 23)
        Me.User.TabIndex = 35
        '
        'Sincronizza
        '
        Me.Sincronizza.BackColor = System.Drawing.Color.DodgerBlue
        Me.Sincronizza.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Sincronizza.ForeColor = System.Drawing.Color.Black
        Me.Sincronizza.Location = New System.Drawing.Point(9, 232)
        Me.Sincronizza.Name = "Sincronizza"
        Me.Sincronizza.Size = New System.Drawing.Size(153, 33)
        Me.Sincronizza.TabIndex = 41
        Me.Sincronizza.Text = "Download dati Utenti"
        '
        'picShutdown
        '
        Me.picShutdown.Image = CType(resources.GetObject("picShutdown.Image"), System.Drawing.Image)
        Me.picShutdown.Location = New System.Drawing.Point(193, 232)
        Me.picShutdown.Name = "picShutdown"
        Me.picShutdown.Size = New System.Drawing.Size(35, 33)
        Me.picShutdown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(73, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(89, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblInfo.ForeColor = System.Drawing.Color.Black
        Me.lblInfo.Location = New System.Drawing.Point(6, 180)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(234, 40)
        Me.lblInfo.Text = "Info"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(9, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 18)
        Me.Label1.Text = "Utente"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(9, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 18)
        Me.Label2.Text = "Password"
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblData.ForeColor = System.Drawing.Color.Black
        Me.lblData.Location = New System.Drawing.Point(3, 0)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(234, 18)
        Me.lblData.Text = "Info"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_Utente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picShutdown)
        Me.Controls.Add(Me.Sincronizza)
        Me.Controls.Add(Me.User)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.Pass)
        Me.Controls.Add(Me.lblInfo)
        Me.KeyPreview = True
        Me.Name = "Frm_Utente"
        Me.Text = "Dichiaraz. utente"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents Pass As System.Windows.Forms.TextBox
    Friend WithEvents User As System.Windows.Forms.TextBox
    Friend WithEvents Sincronizza As System.Windows.Forms.Button
    Friend WithEvents picShutdown As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label

End Class
