Imports System.Data.SqlServerCe
Imports System.Data.SqlClient

Partial Public Class Frm_Vendita
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'Il metodo InitializeComponent è richiesto per il supporto della finestra di progettazione. Non modificare
    'il contenuto del metodo con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtDisposizione = New System.Windows.Forms.TextBox
        Me.LabDispo = New System.Windows.Forms.Label
        Me.titolo_lista_reale = New System.Windows.Forms.Label
        Me.titolo_lista_teorica = New System.Windows.Forms.Label
        Me.dgPrelievoTeorico = New System.Windows.Forms.DataGrid
        Me.dgPrelievoReale = New System.Windows.Forms.DataGrid
        Me.Panel_Vendita = New System.Windows.Forms.Panel
        Me.dgArtCol = New System.Windows.Forms.DataGrid
        Me.Panel_Associazione = New System.Windows.Forms.Panel
        Me.labMtDispo = New System.Windows.Forms.Label
        Me.txtTolleranza = New System.Windows.Forms.TextBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnInviaAss = New System.Windows.Forms.Button
        Me.dgAssociazione = New System.Windows.Forms.DataGrid
        Me.btnRimuovi = New System.Windows.Forms.Button
        Me.labMtPezze = New System.Windows.Forms.Label
        Me.labTolleranza = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.labOper = New System.Windows.Forms.Label
        Me.txtOper = New System.Windows.Forms.TextBox
        Me.labQtaTeorica = New System.Windows.Forms.Label
        Me.labQtaReale = New System.Windows.Forms.Label
        Me.chkPezze = New System.Windows.Forms.CheckBox
        Me.labNrPezze = New System.Windows.Forms.Label
        Me.boxCau = New System.Windows.Forms.ComboBox
        Me.labCau = New System.Windows.Forms.Label
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.labQta = New System.Windows.Forms.Label
        Me.btnDelQta = New System.Windows.Forms.Button
        Me.pnlQta = New System.Windows.Forms.Panel
        Me.labNrPezzeForzate = New System.Windows.Forms.Label
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnInvia = New System.Windows.Forms.Button
        Me.chk1collo = New System.Windows.Forms.CheckBox
        Me.chkCambioCollo = New System.Windows.Forms.CheckBox
        Me.Panel_Vendita.SuspendLayout()
        Me.Panel_Associazione.SuspendLayout()
        Me.pnlQta.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDisposizione
        '
        Me.txtDisposizione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtDisposizione.Location = New System.Drawing.Point(63, 3)
        Me.txtDisposizione.Name = "txtDisposizione"
        Me.txtDisposizione.Size = New System.Drawing.Size(66, 19)
        Me.txtDisposizione.TabIndex = 86
        '
        'LabDispo
        '
        Me.LabDispo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabDispo.ForeColor = System.Drawing.Color.Blue
        Me.LabDispo.Location = New System.Drawing.Point(1, 4)
        Me.LabDispo.Name = "LabDispo"
        Me.LabDispo.Size = New System.Drawing.Size(65, 20)
        Me.LabDispo.Text = "Disposizione"
        '
        'titolo_lista_reale
        '
        Me.titolo_lista_reale.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.titolo_lista_reale.ForeColor = System.Drawing.Color.Blue
        Me.titolo_lista_reale.Location = New System.Drawing.Point(119, 0)
        Me.titolo_lista_reale.Name = "titolo_lista_reale"
        Me.titolo_lista_reale.Size = New System.Drawing.Size(112, 21)
        Me.titolo_lista_reale.Text = "Prelevate"
        Me.titolo_lista_reale.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'titolo_lista_teorica
        '
        Me.titolo_lista_teorica.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.titolo_lista_teorica.ForeColor = System.Drawing.Color.Blue
        Me.titolo_lista_teorica.Location = New System.Drawing.Point(1, 0)
        Me.titolo_lista_teorica.Name = "titolo_lista_teorica"
        Me.titolo_lista_teorica.Size = New System.Drawing.Size(111, 20)
        Me.titolo_lista_teorica.Text = "Da prelevare"
        Me.titolo_lista_teorica.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgPrelievoTeorico
        '
        Me.dgPrelievoTeorico.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPrelievoTeorico.Location = New System.Drawing.Point(1, 16)
        Me.dgPrelievoTeorico.Name = "dgPrelievoTeorico"
        Me.dgPrelievoTeorico.Size = New System.Drawing.Size(116, 164)
        Me.dgPrelievoTeorico.TabIndex = 88
        '
        'dgPrelievoReale
        '
        Me.dgPrelievoReale.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPrelievoReale.Location = New System.Drawing.Point(120, 16)
        Me.dgPrelievoReale.Name = "dgPrelievoReale"
        Me.dgPrelievoReale.Size = New System.Drawing.Size(116, 164)
        Me.dgPrelievoReale.TabIndex = 102
        '
        'Panel_Vendita
        '
        Me.Panel_Vendita.Controls.Add(Me.dgArtCol)
        Me.Panel_Vendita.Controls.Add(Me.dgPrelievoReale)
        Me.Panel_Vendita.Controls.Add(Me.dgPrelievoTeorico)
        Me.Panel_Vendita.Controls.Add(Me.titolo_lista_teorica)
        Me.Panel_Vendita.Controls.Add(Me.titolo_lista_reale)
        Me.Panel_Vendita.Location = New System.Drawing.Point(1, 86)
        Me.Panel_Vendita.Name = "Panel_Vendita"
        Me.Panel_Vendita.Size = New System.Drawing.Size(236, 181)
        '
        'dgArtCol
        '
        Me.dgArtCol.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgArtCol.Enabled = False
        Me.dgArtCol.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.dgArtCol.Location = New System.Drawing.Point(0, 1)
        Me.dgArtCol.Name = "dgArtCol"
        Me.dgArtCol.Size = New System.Drawing.Size(238, 179)
        Me.dgArtCol.TabIndex = 186
        Me.dgArtCol.Visible = False
        '
        'Panel_Associazione
        '
        Me.Panel_Associazione.Controls.Add(Me.labMtDispo)
        Me.Panel_Associazione.Controls.Add(Me.txtTolleranza)
        Me.Panel_Associazione.Controls.Add(Me.btnAdd)
        Me.Panel_Associazione.Controls.Add(Me.btnInviaAss)
        Me.Panel_Associazione.Controls.Add(Me.dgAssociazione)
        Me.Panel_Associazione.Controls.Add(Me.btnRimuovi)
        Me.Panel_Associazione.Controls.Add(Me.labMtPezze)
        Me.Panel_Associazione.Controls.Add(Me.labTolleranza)
        Me.Panel_Associazione.Controls.Add(Me.Label2)
        Me.Panel_Associazione.Controls.Add(Me.Label4)
        Me.Panel_Associazione.Location = New System.Drawing.Point(1, 86)
        Me.Panel_Associazione.Name = "Panel_Associazione"
        Me.Panel_Associazione.Size = New System.Drawing.Size(236, 181)
        '
        'labMtDispo
        '
        Me.labMtDispo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMtDispo.Location = New System.Drawing.Point(146, 111)
        Me.labMtDispo.Name = "labMtDispo"
        Me.labMtDispo.Size = New System.Drawing.Size(66, 17)
        '
        'txtTolleranza
        '
        Me.txtTolleranza.AcceptsTab = True
        Me.txtTolleranza.Enabled = False
        Me.txtTolleranza.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTolleranza.Location = New System.Drawing.Point(59, 109)
        Me.txtTolleranza.Name = "txtTolleranza"
        Me.txtTolleranza.Size = New System.Drawing.Size(36, 19)
        Me.txtTolleranza.TabIndex = 117
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnAdd.Enabled = False
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(3, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(48, 18)
        Me.btnAdd.TabIndex = 112
        Me.btnAdd.Text = "Aggiungi"
        '
        'btnInviaAss
        '
        Me.btnInviaAss.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnInviaAss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnInviaAss.ForeColor = System.Drawing.Color.White
        Me.btnInviaAss.Location = New System.Drawing.Point(162, 131)
        Me.btnInviaAss.Name = "btnInviaAss"
        Me.btnInviaAss.Size = New System.Drawing.Size(50, 18)
        Me.btnInviaAss.TabIndex = 107
        Me.btnInviaAss.Text = "Invia dati"
        '
        'dgAssociazione
        '
        Me.dgAssociazione.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgAssociazione.Location = New System.Drawing.Point(2, 21)
        Me.dgAssociazione.Name = "dgAssociazione"
        Me.dgAssociazione.Size = New System.Drawing.Size(210, 85)
        Me.dgAssociazione.TabIndex = 88
        '
        'btnRimuovi
        '
        Me.btnRimuovi.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRimuovi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnRimuovi.ForeColor = System.Drawing.Color.White
        Me.btnRimuovi.Location = New System.Drawing.Point(164, 2)
        Me.btnRimuovi.Name = "btnRimuovi"
        Me.btnRimuovi.Size = New System.Drawing.Size(48, 18)
        Me.btnRimuovi.TabIndex = 104
        Me.btnRimuovi.Text = "Rimuovi"
        '
        'labMtPezze
        '
        Me.labMtPezze.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMtPezze.Location = New System.Drawing.Point(90, 131)
        Me.labMtPezze.Name = "labMtPezze"
        Me.labMtPezze.Size = New System.Drawing.Size(64, 18)
        '
        'labTolleranza
        '
        Me.labTolleranza.Enabled = False
        Me.labTolleranza.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labTolleranza.ForeColor = System.Drawing.Color.Blue
        Me.labTolleranza.Location = New System.Drawing.Point(3, 109)
        Me.labTolleranza.Name = "labTolleranza"
        Me.labTolleranza.Size = New System.Drawing.Size(60, 18)
        Me.labTolleranza.Text = "Tolleranza"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(3, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 18)
        Me.Label2.Text = "Somma lista metri"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(119, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 18)
        Me.Label4.Text = "Mt"
        '
        'labOper
        '
        Me.labOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOper.ForeColor = System.Drawing.Color.Blue
        Me.labOper.Location = New System.Drawing.Point(133, 4)
        Me.labOper.Name = "labOper"
        Me.labOper.Size = New System.Drawing.Size(39, 20)
        Me.labOper.Text = "Oper"
        Me.labOper.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtOper
        '
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(182, 3)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(57, 19)
        Me.txtOper.TabIndex = 178
        '
        'labQtaTeorica
        '
        Me.labQtaTeorica.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQtaTeorica.ForeColor = System.Drawing.Color.Black
        Me.labQtaTeorica.Location = New System.Drawing.Point(61, 64)
        Me.labQtaTeorica.Name = "labQtaTeorica"
        Me.labQtaTeorica.Size = New System.Drawing.Size(50, 18)
        Me.labQtaTeorica.Text = "Oper"
        Me.labQtaTeorica.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labQtaReale
        '
        Me.labQtaReale.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQtaReale.ForeColor = System.Drawing.Color.Black
        Me.labQtaReale.Location = New System.Drawing.Point(121, 64)
        Me.labQtaReale.Name = "labQtaReale"
        Me.labQtaReale.Size = New System.Drawing.Size(50, 18)
        Me.labQtaReale.Text = "Oper"
        Me.labQtaReale.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkPezze
        '
        Me.chkPezze.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkPezze.Location = New System.Drawing.Point(1, 29)
        Me.chkPezze.Name = "chkPezze"
        Me.chkPezze.Size = New System.Drawing.Size(65, 15)
        Me.chkPezze.TabIndex = 193
        Me.chkPezze.Text = "Pezze"
        Me.chkPezze.Visible = False
        '
        'labNrPezze
        '
        Me.labNrPezze.BackColor = System.Drawing.SystemColors.HighlightText
        Me.labNrPezze.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.labNrPezze.ForeColor = System.Drawing.Color.Red
        Me.labNrPezze.Location = New System.Drawing.Point(60, 29)
        Me.labNrPezze.Name = "labNrPezze"
        Me.labNrPezze.Size = New System.Drawing.Size(36, 15)
        Me.labNrPezze.Text = "NrPezze"
        '
        'boxCau
        '
        Me.boxCau.Enabled = False
        Me.boxCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        ' A list, as on the handheld: Mono's editable combo hangs on closing when it is 24 pixels
        ' wide or narrower, as its text area is then under 3 pixels.
        Me.boxCau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxCau.ForeColor = System.Drawing.Color.Black
        Me.boxCau.Location = New System.Drawing.Point(120, 2)
        Me.boxCau.Name = "boxCau"
        Me.boxCau.Size = New System.Drawing.Size(21, 19)
        Me.boxCau.TabIndex = 273
        Me.boxCau.Visible = False
        '
        'labCau
        '
        Me.labCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCau.ForeColor = System.Drawing.Color.Blue
        Me.labCau.Location = New System.Drawing.Point(94, 4)
        Me.labCau.Name = "labCau"
        Me.labCau.Size = New System.Drawing.Size(24, 15)
        Me.labCau.Text = "Causale"
        Me.labCau.Visible = False
        '
        'txtQta
        '
        Me.txtQta.AcceptsReturn = True
        Me.txtQta.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtQta.Location = New System.Drawing.Point(78, 0)
        Me.txtQta.Name = "txtQta"
        Me.txtQta.Size = New System.Drawing.Size(36, 18)
        Me.txtQta.TabIndex = 307
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Location = New System.Drawing.Point(1, 0)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(39, 18)
        Me.btnOk.TabIndex = 308
        Me.btnOk.Text = "OK"
        '
        'labQta
        '
        Me.labQta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQta.ForeColor = System.Drawing.Color.Blue
        Me.labQta.Location = New System.Drawing.Point(44, 1)
        Me.labQta.Name = "labQta"
        Me.labQta.Size = New System.Drawing.Size(22, 16)
        Me.labQta.Text = "Qta"
        '
        'btnDelQta
        '
        Me.btnDelQta.BackColor = System.Drawing.Color.Red
        Me.btnDelQta.Location = New System.Drawing.Point(120, 0)
        Me.btnDelQta.Name = "btnDelQta"
        Me.btnDelQta.Size = New System.Drawing.Size(15, 18)
        Me.btnDelQta.TabIndex = 309
        '
        'pnlQta
        '
        Me.pnlQta.Controls.Add(Me.btnDelQta)
        Me.pnlQta.Controls.Add(Me.labQta)
        Me.pnlQta.Controls.Add(Me.btnOk)
        Me.pnlQta.Controls.Add(Me.txtQta)
        Me.pnlQta.Location = New System.Drawing.Point(103, 27)
        Me.pnlQta.Name = "pnlQta"
        Me.pnlQta.Size = New System.Drawing.Size(136, 18)
        Me.pnlQta.Visible = False
        '
        'labNrPezzeForzate
        '
        Me.labNrPezzeForzate.BackColor = System.Drawing.SystemColors.HighlightText
        Me.labNrPezzeForzate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.labNrPezzeForzate.ForeColor = System.Drawing.Color.Red
        Me.labNrPezzeForzate.Location = New System.Drawing.Point(100, 29)
        Me.labNrPezzeForzate.Name = "labNrPezzeForzate"
        Me.labNrPezzeForzate.Size = New System.Drawing.Size(110, 15)
        Me.labNrPezzeForzate.Text = "NrPezzeForzate"
        Me.labNrPezzeForzate.Visible = False
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(0, 60)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(60, 25)
        Me.btnRemove.TabIndex = 372
        Me.btnRemove.Text = "Del"
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(177, 60)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(60, 25)
        Me.btnInvia.TabIndex = 382
        Me.btnInvia.Text = "Invia"
        '
        'chk1collo
        '
        Me.chk1collo.Checked = True
        Me.chk1collo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1collo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chk1collo.Location = New System.Drawing.Point(1, 46)
        Me.chk1collo.Name = "chk1collo"
        Me.chk1collo.Size = New System.Drawing.Size(110, 15)
        Me.chk1collo.TabIndex = 392
        Me.chk1collo.Text = "1collo=1scatola"
        Me.chk1collo.Visible = False
        '
        'chkCambioCollo
        '
        Me.chkCambioCollo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkCambioCollo.Location = New System.Drawing.Point(121, 47)
        Me.chkCambioCollo.Name = "chkCambioCollo"
        Me.chkCambioCollo.Size = New System.Drawing.Size(111, 15)
        Me.chkCambioCollo.TabIndex = 393
        Me.chkCambioCollo.Text = "Cambio bancale"
        Me.chkCambioCollo.Visible = False
        '
        'Frm_Vendita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(242, 270)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkCambioCollo)
        Me.Controls.Add(Me.chk1collo)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.labNrPezzeForzate)
        Me.Controls.Add(Me.pnlQta)
        Me.Controls.Add(Me.labCau)
        Me.Controls.Add(Me.boxCau)
        Me.Controls.Add(Me.labNrPezze)
        Me.Controls.Add(Me.chkPezze)
        Me.Controls.Add(Me.labQtaReale)
        Me.Controls.Add(Me.labQtaTeorica)
        Me.Controls.Add(Me.Panel_Vendita)
        Me.Controls.Add(Me.Panel_Associazione)
        Me.Controls.Add(Me.txtOper)
        Me.Controls.Add(Me.txtDisposizione)
        Me.Controls.Add(Me.LabDispo)
        Me.Controls.Add(Me.labOper)
        Me.KeyPreview = True
        Me.Name = "Frm_Vendita"
        Me.Text = "Vendita"
        Me.Panel_Vendita.ResumeLayout(False)
        Me.Panel_Associazione.ResumeLayout(False)
        Me.pnlQta.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
