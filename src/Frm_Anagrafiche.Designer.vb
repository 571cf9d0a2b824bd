<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Anagrafiche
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
    'Può essere modificata usando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Famiglie = New System.Windows.Forms.Button
        Me.Causali = New System.Windows.Forms.Button
        Me.colori = New System.Windows.Forms.Button
        Me.Articoli = New System.Windows.Forms.Button
        Me.Magazzini = New System.Windows.Forms.Button
        Me.Telai = New System.Windows.Forms.Button
        Me.Bradaren = New System.Windows.Forms.Button
        Me.Velocizza = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Famiglie
        '
        Me.Famiglie.BackColor = System.Drawing.Color.White
        Me.Famiglie.Enabled = False
        Me.Famiglie.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Famiglie.ForeColor = System.Drawing.Color.DarkViolet
        Me.Famiglie.Location = New System.Drawing.Point(34, 102)
        Me.Famiglie.Name = "Famiglie"
        Me.Famiglie.Size = New System.Drawing.Size(176, 24)
        Me.Famiglie.TabIndex = 40
        Me.Famiglie.Text = "Famiglie"
        '
        'Causali
        '
        Me.Causali.BackColor = System.Drawing.Color.White
        Me.Causali.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Causali.ForeColor = System.Drawing.Color.DarkViolet
        Me.Causali.Location = New System.Drawing.Point(34, 42)
        Me.Causali.Name = "Causali"
        Me.Causali.Size = New System.Drawing.Size(176, 24)
        Me.Causali.TabIndex = 39
        Me.Causali.Text = "Causali"
        '
        'colori
        '
        Me.colori.BackColor = System.Drawing.Color.White
        Me.colori.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.colori.ForeColor = System.Drawing.Color.DarkViolet
        Me.colori.Location = New System.Drawing.Point(34, 72)
        Me.colori.Name = "colori"
        Me.colori.Size = New System.Drawing.Size(176, 24)
        Me.colori.TabIndex = 38
        Me.colori.Text = "Colori"
        '
        'Articoli
        '
        Me.Articoli.BackColor = System.Drawing.Color.White
        Me.Articoli.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Articoli.ForeColor = System.Drawing.Color.DarkViolet
        Me.Articoli.Location = New System.Drawing.Point(34, 12)
        Me.Articoli.Name = "Articoli"
        Me.Articoli.Size = New System.Drawing.Size(176, 24)
        Me.Articoli.TabIndex = 37
        Me.Articoli.Text = "Articoli"
        '
        'Magazzini
        '
        Me.Magazzini.BackColor = System.Drawing.Color.White
        Me.Magazzini.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Magazzini.ForeColor = System.Drawing.Color.DarkViolet
        Me.Magazzini.Location = New System.Drawing.Point(34, 132)
        Me.Magazzini.Name = "Magazzini"
        Me.Magazzini.Size = New System.Drawing.Size(176, 24)
        Me.Magazzini.TabIndex = 41
        Me.Magazzini.Text = "Magazzini"
        '
        'Telai
        '
        Me.Telai.BackColor = System.Drawing.Color.White
        Me.Telai.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Telai.ForeColor = System.Drawing.Color.DarkViolet
        Me.Telai.Location = New System.Drawing.Point(34, 162)
        Me.Telai.Name = "Telai"
        Me.Telai.Size = New System.Drawing.Size(176, 24)
        Me.Telai.TabIndex = 42
        Me.Telai.Text = "Telai"
        '
        'Bradaren
        '
        Me.Bradaren.BackColor = System.Drawing.Color.DarkViolet
        Me.Bradaren.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Bradaren.ForeColor = System.Drawing.Color.White
        Me.Bradaren.Location = New System.Drawing.Point(34, 223)
        Me.Bradaren.Name = "Bradaren"
        Me.Bradaren.Size = New System.Drawing.Size(176, 24)
        Me.Bradaren.TabIndex = 43
        Me.Bradaren.Text = "Dati per Bradaren"
        '
        'Velocizza
        '
        Me.Velocizza.BackColor = System.Drawing.Color.White
        Me.Velocizza.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Velocizza.ForeColor = System.Drawing.Color.DarkViolet
        Me.Velocizza.Location = New System.Drawing.Point(34, 192)
        Me.Velocizza.Name = "Velocizza"
        Me.Velocizza.Size = New System.Drawing.Size(176, 24)
        Me.Velocizza.TabIndex = 45
        Me.Velocizza.Text = "Velocizza"
        '
        'Frm_Anagrafiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Velocizza)
        Me.Controls.Add(Me.Bradaren)
        Me.Controls.Add(Me.Telai)
        Me.Controls.Add(Me.Magazzini)
        Me.Controls.Add(Me.Famiglie)
        Me.Controls.Add(Me.Causali)
        Me.Controls.Add(Me.colori)
        Me.Controls.Add(Me.Articoli)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Frm_Anagrafiche"
        Me.Text = "Anagrafiche"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Famiglie As System.Windows.Forms.Button
    Friend WithEvents Causali As System.Windows.Forms.Button
    Friend WithEvents colori As System.Windows.Forms.Button
    Friend WithEvents Articoli As System.Windows.Forms.Button
    Friend WithEvents Magazzini As System.Windows.Forms.Button
    Friend WithEvents Telai As System.Windows.Forms.Button
    Friend WithEvents Bradaren As System.Windows.Forms.Button
    Friend WithEvents Velocizza As System.Windows.Forms.Button
End Class
