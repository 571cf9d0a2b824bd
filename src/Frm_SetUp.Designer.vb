<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_SetUp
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
        Me.Lavorob = New System.Windows.Forms.Button
        Me.Anagraficheb = New System.Windows.Forms.Button
        Me.InvioBradarenb = New System.Windows.Forms.Button
        Me.Configurazioneb = New System.Windows.Forms.Button
        Me.AggAnagraficheb = New System.Windows.Forms.Button
        Me.Downloadb = New System.Windows.Forms.Button
        Me.TestServerb = New System.Windows.Forms.Button
        Me.TestBradarenb = New System.Windows.Forms.Button
        Me.Escib = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Lavorob
        '
        Me.Lavorob.BackColor = System.Drawing.Color.White
        Me.Lavorob.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Lavorob.ForeColor = System.Drawing.Color.DarkViolet
        Me.Lavorob.Location = New System.Drawing.Point(20, 6)
        Me.Lavorob.Name = "Lavorob"
        Me.Lavorob.Size = New System.Drawing.Size(200, 26)
        Me.Lavorob.TabIndex = 0
        Me.Lavorob.Text = "Torna al lavoro"
        '
        'Anagraficheb
        '
        Me.Anagraficheb.BackColor = System.Drawing.Color.White
        Me.Anagraficheb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Anagraficheb.ForeColor = System.Drawing.Color.DarkViolet
        Me.Anagraficheb.Location = New System.Drawing.Point(20, 35)
        Me.Anagraficheb.Name = "Anagraficheb"
        Me.Anagraficheb.Size = New System.Drawing.Size(200, 26)
        Me.Anagraficheb.TabIndex = 1
        Me.Anagraficheb.Text = "Anagrafiche"
        '
        'InvioBradarenb
        '
        Me.InvioBradarenb.BackColor = System.Drawing.Color.White
        Me.InvioBradarenb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.InvioBradarenb.ForeColor = System.Drawing.Color.DarkViolet
        Me.InvioBradarenb.Location = New System.Drawing.Point(20, 64)
        Me.InvioBradarenb.Name = "InvioBradarenb"
        Me.InvioBradarenb.Size = New System.Drawing.Size(200, 26)
        Me.InvioBradarenb.TabIndex = 2
        Me.InvioBradarenb.Text = "Invio dati a Bradaren"
        '
        'Configurazioneb
        '
        Me.Configurazioneb.BackColor = System.Drawing.Color.White
        Me.Configurazioneb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Configurazioneb.ForeColor = System.Drawing.Color.DarkViolet
        Me.Configurazioneb.Location = New System.Drawing.Point(20, 93)
        Me.Configurazioneb.Name = "Configurazioneb"
        Me.Configurazioneb.Size = New System.Drawing.Size(200, 26)
        Me.Configurazioneb.TabIndex = 3
        Me.Configurazioneb.Text = "Aggiorna configurazione"
        '
        'AggAnagraficheb
        '
        Me.AggAnagraficheb.BackColor = System.Drawing.Color.White
        Me.AggAnagraficheb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AggAnagraficheb.ForeColor = System.Drawing.Color.DarkViolet
        Me.AggAnagraficheb.Location = New System.Drawing.Point(20, 122)
        Me.AggAnagraficheb.Name = "AggAnagraficheb"
        Me.AggAnagraficheb.Size = New System.Drawing.Size(200, 26)
        Me.AggAnagraficheb.TabIndex = 4
        Me.AggAnagraficheb.Text = "Aggiorna anagrafiche"
        '
        'Downloadb
        '
        Me.Downloadb.BackColor = System.Drawing.Color.White
        Me.Downloadb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Downloadb.ForeColor = System.Drawing.Color.DarkViolet
        Me.Downloadb.Location = New System.Drawing.Point(20, 151)
        Me.Downloadb.Name = "Downloadb"
        Me.Downloadb.Size = New System.Drawing.Size(200, 26)
        Me.Downloadb.TabIndex = 5
        Me.Downloadb.Text = "Download dati utente"
        '
        'TestServerb
        '
        Me.TestServerb.BackColor = System.Drawing.Color.White
        Me.TestServerb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TestServerb.ForeColor = System.Drawing.Color.DarkViolet
        Me.TestServerb.Location = New System.Drawing.Point(20, 180)
        Me.TestServerb.Name = "TestServerb"
        Me.TestServerb.Size = New System.Drawing.Size(200, 26)
        Me.TestServerb.TabIndex = 6
        Me.TestServerb.Text = "Test connessione server"
        '
        'TestBradarenb
        '
        Me.TestBradarenb.BackColor = System.Drawing.Color.White
        Me.TestBradarenb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TestBradarenb.ForeColor = System.Drawing.Color.DarkViolet
        Me.TestBradarenb.Location = New System.Drawing.Point(20, 209)
        Me.TestBradarenb.Name = "TestBradarenb"
        Me.TestBradarenb.Size = New System.Drawing.Size(200, 26)
        Me.TestBradarenb.TabIndex = 7
        Me.TestBradarenb.Text = "Test connessione Bradaren"
        '
        'Escib
        '
        Me.Escib.BackColor = System.Drawing.Color.DarkViolet
        Me.Escib.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Escib.ForeColor = System.Drawing.Color.White
        Me.Escib.Location = New System.Drawing.Point(20, 238)
        Me.Escib.Name = "Escib"
        Me.Escib.Size = New System.Drawing.Size(200, 26)
        Me.Escib.TabIndex = 8
        Me.Escib.Text = "Esci"
        '
        'Frm_SetUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Escib)
        Me.Controls.Add(Me.TestBradarenb)
        Me.Controls.Add(Me.TestServerb)
        Me.Controls.Add(Me.Downloadb)
        Me.Controls.Add(Me.AggAnagraficheb)
        Me.Controls.Add(Me.Configurazioneb)
        Me.Controls.Add(Me.InvioBradarenb)
        Me.Controls.Add(Me.Anagraficheb)
        Me.Controls.Add(Me.Lavorob)
        Me.MinimizeBox = False
        Me.Name = "Frm_SetUp"
        Me.Text = "Setup"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lavorob As System.Windows.Forms.Button
    Friend WithEvents Anagraficheb As System.Windows.Forms.Button
    Friend WithEvents InvioBradarenb As System.Windows.Forms.Button
    Friend WithEvents Configurazioneb As System.Windows.Forms.Button
    Friend WithEvents AggAnagraficheb As System.Windows.Forms.Button
    Friend WithEvents Downloadb As System.Windows.Forms.Button
    Friend WithEvents TestServerb As System.Windows.Forms.Button
    Friend WithEvents TestBradarenb As System.Windows.Forms.Button
    Friend WithEvents Escib As System.Windows.Forms.Button
End Class
