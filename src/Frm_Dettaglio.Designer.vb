<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_dettaglio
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtOper = New System.Windows.Forms.TextBox
        Me.LabOper = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtUbicazione = New System.Windows.Forms.TextBox
        Me.txtPezza = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.labAbbuoni = New System.Windows.Forms.Label
        Me.txtAbbuoni = New System.Windows.Forms.TextBox
        Me.labQualita = New System.Windows.Forms.Label
        Me.txtQualita = New System.Windows.Forms.TextBox
        Me.labTipo = New System.Windows.Forms.Label
        Me.txtTipo = New System.Windows.Forms.TextBox
        Me.labBagno = New System.Windows.Forms.Label
        Me.txtBagno = New System.Windows.Forms.TextBox
        Me.labCliente = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.labOrdine = New System.Windows.Forms.Label
        Me.txtOrdine = New System.Windows.Forms.TextBox
        Me.labStagione = New System.Windows.Forms.Label
        Me.txtStagione = New System.Windows.Forms.TextBox
        Me.labPrezzo = New System.Windows.Forms.Label
        Me.txtPrezzo = New System.Windows.Forms.TextBox
        Me.labMagazzino = New System.Windows.Forms.Label
        Me.txtMagazzino = New System.Windows.Forms.TextBox
        Me.labMetri = New System.Windows.Forms.Label
        Me.txtMetri = New System.Windows.Forms.TextBox
        Me.labColore = New System.Windows.Forms.Label
        Me.txtColore = New System.Windows.Forms.TextBox
        Me.labArticolo = New System.Windows.Forms.Label
        Me.txtArticolo = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOper
        '
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(51, 2)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(66, 19)
        Me.txtOper.TabIndex = 263
        '
        'LabOper
        '
        Me.LabOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabOper.ForeColor = System.Drawing.Color.Blue
        Me.LabOper.Location = New System.Drawing.Point(3, 4)
        Me.LabOper.Name = "LabOper"
        Me.LabOper.Size = New System.Drawing.Size(48, 20)
        Me.LabOper.Text = "Pezza"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtUbicazione)
        Me.Panel1.Controls.Add(Me.txtPezza)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.labAbbuoni)
        Me.Panel1.Controls.Add(Me.txtAbbuoni)
        Me.Panel1.Controls.Add(Me.labQualita)
        Me.Panel1.Controls.Add(Me.txtQualita)
        Me.Panel1.Controls.Add(Me.labTipo)
        Me.Panel1.Controls.Add(Me.txtTipo)
        Me.Panel1.Controls.Add(Me.labBagno)
        Me.Panel1.Controls.Add(Me.txtBagno)
        Me.Panel1.Controls.Add(Me.labCliente)
        Me.Panel1.Controls.Add(Me.txtCliente)
        Me.Panel1.Controls.Add(Me.labOrdine)
        Me.Panel1.Controls.Add(Me.txtOrdine)
        Me.Panel1.Controls.Add(Me.labStagione)
        Me.Panel1.Controls.Add(Me.txtStagione)
        Me.Panel1.Controls.Add(Me.labPrezzo)
        Me.Panel1.Controls.Add(Me.txtPrezzo)
        Me.Panel1.Controls.Add(Me.labMagazzino)
        Me.Panel1.Controls.Add(Me.txtMagazzino)
        Me.Panel1.Controls.Add(Me.labMetri)
        Me.Panel1.Controls.Add(Me.txtMetri)
        Me.Panel1.Controls.Add(Me.labColore)
        Me.Panel1.Controls.Add(Me.txtColore)
        Me.Panel1.Controls.Add(Me.labArticolo)
        Me.Panel1.Controls.Add(Me.txtArticolo)
        Me.Panel1.Location = New System.Drawing.Point(3, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(235, 238)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(121, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 19)
        Me.Label2.Text = "Ubicaz."
        '
        'txtUbicazione
        '
        Me.txtUbicazione.Enabled = False
        Me.txtUbicazione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbicazione.Location = New System.Drawing.Point(169, 74)
        Me.txtUbicazione.Name = "txtUbicazione"
        Me.txtUbicazione.Size = New System.Drawing.Size(66, 19)
        Me.txtUbicazione.TabIndex = 335
        '
        'txtPezza
        '
        Me.txtPezza.Enabled = False
        Me.txtPezza.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtPezza.Location = New System.Drawing.Point(103, 5)
        Me.txtPezza.Name = "txtPezza"
        Me.txtPezza.Size = New System.Drawing.Size(96, 26)
        Me.txtPezza.TabIndex = 320
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(48, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 20)
        Me.Label1.Text = "Pezza"
        '
        'labAbbuoni
        '
        Me.labAbbuoni.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labAbbuoni.ForeColor = System.Drawing.Color.Blue
        Me.labAbbuoni.Location = New System.Drawing.Point(121, 128)
        Me.labAbbuoni.Name = "labAbbuoni"
        Me.labAbbuoni.Size = New System.Drawing.Size(48, 19)
        Me.labAbbuoni.Text = "Abbuoni"
        '
        'txtAbbuoni
        '
        Me.txtAbbuoni.Enabled = False
        Me.txtAbbuoni.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAbbuoni.Location = New System.Drawing.Point(169, 124)
        Me.txtAbbuoni.Name = "txtAbbuoni"
        Me.txtAbbuoni.Size = New System.Drawing.Size(66, 19)
        Me.txtAbbuoni.TabIndex = 307
        '
        'labQualita
        '
        Me.labQualita.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQualita.ForeColor = System.Drawing.Color.Blue
        Me.labQualita.Location = New System.Drawing.Point(120, 178)
        Me.labQualita.Name = "labQualita"
        Me.labQualita.Size = New System.Drawing.Size(48, 19)
        Me.labQualita.Text = "Qualità"
        '
        'txtQualita
        '
        Me.txtQualita.Enabled = False
        Me.txtQualita.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtQualita.Location = New System.Drawing.Point(169, 175)
        Me.txtQualita.Name = "txtQualita"
        Me.txtQualita.Size = New System.Drawing.Size(66, 19)
        Me.txtQualita.TabIndex = 295
        '
        'labTipo
        '
        Me.labTipo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labTipo.ForeColor = System.Drawing.Color.Blue
        Me.labTipo.Location = New System.Drawing.Point(121, 153)
        Me.labTipo.Name = "labTipo"
        Me.labTipo.Size = New System.Drawing.Size(48, 19)
        Me.labTipo.Text = "Tipo"
        '
        'txtTipo
        '
        Me.txtTipo.Enabled = False
        Me.txtTipo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTipo.Location = New System.Drawing.Point(169, 149)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(66, 19)
        Me.txtTipo.TabIndex = 292
        '
        'labBagno
        '
        Me.labBagno.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labBagno.ForeColor = System.Drawing.Color.Blue
        Me.labBagno.Location = New System.Drawing.Point(0, 178)
        Me.labBagno.Name = "labBagno"
        Me.labBagno.Size = New System.Drawing.Size(48, 19)
        Me.labBagno.Text = "Bagno"
        '
        'txtBagno
        '
        Me.txtBagno.Enabled = False
        Me.txtBagno.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtBagno.Location = New System.Drawing.Point(48, 174)
        Me.txtBagno.Name = "txtBagno"
        Me.txtBagno.Size = New System.Drawing.Size(66, 19)
        Me.txtBagno.TabIndex = 289
        '
        'labCliente
        '
        Me.labCliente.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCliente.ForeColor = System.Drawing.Color.Blue
        Me.labCliente.Location = New System.Drawing.Point(0, 153)
        Me.labCliente.Name = "labCliente"
        Me.labCliente.Size = New System.Drawing.Size(48, 19)
        Me.labCliente.Text = "Cliente"
        '
        'txtCliente
        '
        Me.txtCliente.Enabled = False
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCliente.Location = New System.Drawing.Point(48, 149)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(66, 19)
        Me.txtCliente.TabIndex = 286
        '
        'labOrdine
        '
        Me.labOrdine.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOrdine.ForeColor = System.Drawing.Color.Blue
        Me.labOrdine.Location = New System.Drawing.Point(0, 127)
        Me.labOrdine.Name = "labOrdine"
        Me.labOrdine.Size = New System.Drawing.Size(48, 19)
        Me.labOrdine.Text = "Ordine"
        '
        'txtOrdine
        '
        Me.txtOrdine.Enabled = False
        Me.txtOrdine.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOrdine.Location = New System.Drawing.Point(48, 124)
        Me.txtOrdine.Name = "txtOrdine"
        Me.txtOrdine.Size = New System.Drawing.Size(66, 19)
        Me.txtOrdine.TabIndex = 283
        '
        'labStagione
        '
        Me.labStagione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labStagione.ForeColor = System.Drawing.Color.Blue
        Me.labStagione.Location = New System.Drawing.Point(0, 102)
        Me.labStagione.Name = "labStagione"
        Me.labStagione.Size = New System.Drawing.Size(48, 19)
        Me.labStagione.Text = "Stagione"
        '
        'txtStagione
        '
        Me.txtStagione.Enabled = False
        Me.txtStagione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtStagione.Location = New System.Drawing.Point(48, 99)
        Me.txtStagione.Name = "txtStagione"
        Me.txtStagione.Size = New System.Drawing.Size(66, 19)
        Me.txtStagione.TabIndex = 280
        '
        'labPrezzo
        '
        Me.labPrezzo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labPrezzo.ForeColor = System.Drawing.Color.Blue
        Me.labPrezzo.Location = New System.Drawing.Point(121, 203)
        Me.labPrezzo.Name = "labPrezzo"
        Me.labPrezzo.Size = New System.Drawing.Size(48, 19)
        Me.labPrezzo.Text = "Prezzo"
        '
        'txtPrezzo
        '
        Me.txtPrezzo.Enabled = False
        Me.txtPrezzo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtPrezzo.Location = New System.Drawing.Point(169, 200)
        Me.txtPrezzo.Name = "txtPrezzo"
        Me.txtPrezzo.Size = New System.Drawing.Size(66, 19)
        Me.txtPrezzo.TabIndex = 277
        '
        'labMagazzino
        '
        Me.labMagazzino.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagazzino.ForeColor = System.Drawing.Color.Blue
        Me.labMagazzino.Location = New System.Drawing.Point(121, 52)
        Me.labMagazzino.Name = "labMagazzino"
        Me.labMagazzino.Size = New System.Drawing.Size(48, 19)
        Me.labMagazzino.Text = "Magazz."
        '
        'txtMagazzino
        '
        Me.txtMagazzino.Enabled = False
        Me.txtMagazzino.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtMagazzino.Location = New System.Drawing.Point(169, 49)
        Me.txtMagazzino.Name = "txtMagazzino"
        Me.txtMagazzino.Size = New System.Drawing.Size(66, 19)
        Me.txtMagazzino.TabIndex = 274
        '
        'labMetri
        '
        Me.labMetri.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMetri.ForeColor = System.Drawing.Color.Blue
        Me.labMetri.Location = New System.Drawing.Point(121, 102)
        Me.labMetri.Name = "labMetri"
        Me.labMetri.Size = New System.Drawing.Size(48, 19)
        Me.labMetri.Text = "Metri"
        '
        'txtMetri
        '
        Me.txtMetri.Enabled = False
        Me.txtMetri.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtMetri.Location = New System.Drawing.Point(169, 99)
        Me.txtMetri.Name = "txtMetri"
        Me.txtMetri.Size = New System.Drawing.Size(66, 19)
        Me.txtMetri.TabIndex = 271
        '
        'labColore
        '
        Me.labColore.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labColore.ForeColor = System.Drawing.Color.Blue
        Me.labColore.Location = New System.Drawing.Point(0, 77)
        Me.labColore.Name = "labColore"
        Me.labColore.Size = New System.Drawing.Size(48, 19)
        Me.labColore.Text = "Colore"
        '
        'txtColore
        '
        Me.txtColore.Enabled = False
        Me.txtColore.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtColore.Location = New System.Drawing.Point(48, 74)
        Me.txtColore.Name = "txtColore"
        Me.txtColore.Size = New System.Drawing.Size(66, 19)
        Me.txtColore.TabIndex = 268
        '
        'labArticolo
        '
        Me.labArticolo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labArticolo.ForeColor = System.Drawing.Color.Blue
        Me.labArticolo.Location = New System.Drawing.Point(0, 52)
        Me.labArticolo.Name = "labArticolo"
        Me.labArticolo.Size = New System.Drawing.Size(48, 19)
        Me.labArticolo.Text = "Articolo"
        '
        'txtArticolo
        '
        Me.txtArticolo.Enabled = False
        Me.txtArticolo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtArticolo.Location = New System.Drawing.Point(48, 49)
        Me.txtArticolo.Name = "txtArticolo"
        Me.txtArticolo.Size = New System.Drawing.Size(66, 19)
        Me.txtArticolo.TabIndex = 265
        '
        'Frm_dettaglio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtOper)
        Me.Controls.Add(Me.LabOper)
        Me.KeyPreview = True
        Me.Name = "Frm_dettaglio"
        Me.Text = "Dettaglio"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents LabOper As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents labColore As System.Windows.Forms.Label
    Friend WithEvents txtColore As System.Windows.Forms.TextBox
    Friend WithEvents labArticolo As System.Windows.Forms.Label
    Friend WithEvents txtArticolo As System.Windows.Forms.TextBox
    Friend WithEvents labMagazzino As System.Windows.Forms.Label
    Friend WithEvents txtMagazzino As System.Windows.Forms.TextBox
    Friend WithEvents labMetri As System.Windows.Forms.Label
    Friend WithEvents txtMetri As System.Windows.Forms.TextBox
    Friend WithEvents labCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents labOrdine As System.Windows.Forms.Label
    Friend WithEvents txtOrdine As System.Windows.Forms.TextBox
    Friend WithEvents labStagione As System.Windows.Forms.Label
    Friend WithEvents txtStagione As System.Windows.Forms.TextBox
    Friend WithEvents txtPrezzo As System.Windows.Forms.TextBox
    Private WithEvents labPrezzo As System.Windows.Forms.Label
    Friend WithEvents labBagno As System.Windows.Forms.Label
    Friend WithEvents txtBagno As System.Windows.Forms.TextBox
    Friend WithEvents labQualita As System.Windows.Forms.Label
    Friend WithEvents txtQualita As System.Windows.Forms.TextBox
    Friend WithEvents labTipo As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents txtAbbuoni As System.Windows.Forms.TextBox
    Friend WithEvents labAbbuoni As System.Windows.Forms.Label
    Friend WithEvents txtPezza As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUbicazione As System.Windows.Forms.TextBox
End Class
