<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AssegnDorneren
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dg = New System.Windows.Forms.DataGrid
        Me.labPezza = New System.Windows.Forms.Label
        Me.txtPezza = New System.Windows.Forms.TextBox
        Me.pnlOrdine = New System.Windows.Forms.Panel
        Me.txtCol = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtArt = New System.Windows.Forms.TextBox
        Me.labCli = New System.Windows.Forms.Label
        Me.labCons = New System.Windows.Forms.Label
        Me.txtQtaAss = New System.Windows.Forms.TextBox
        Me.labQtaAss = New System.Windows.Forms.Label
        Me.labMagIn = New System.Windows.Forms.Label
        Me.txtCli = New System.Windows.Forms.TextBox
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.boxMagOut = New System.Windows.Forms.ComboBox
        Me.txtCons = New System.Windows.Forms.TextBox
        Me.boxCau = New System.Windows.Forms.ComboBox
        Me.labArt = New System.Windows.Forms.Label
        Me.labOrd = New System.Windows.Forms.Label
        Me.txtOrd = New System.Windows.Forms.TextBox
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.btnPnl = New System.Windows.Forms.Button
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.lblQta = New System.Windows.Forms.Label
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnInvia = New System.Windows.Forms.Button
        Me.dgPezzeDa = New System.Windows.Forms.DataGrid
        Me.pnlPez = New System.Windows.Forms.Panel
        Me.btnDelQtaPez = New System.Windows.Forms.Button
        Me.btnOkPez = New System.Windows.Forms.Button
        Me.lblPez = New System.Windows.Forms.Label
        Me.txtQtaPezV = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtQtaPez = New System.Windows.Forms.TextBox
        Me.pnlOrdine.SuspendLayout()
        Me.pnlPez.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dg.Location = New System.Drawing.Point(0, 160)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(239, 105)
        Me.dg.TabIndex = 387
        '
        'labPezza
        '
        Me.labPezza.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labPezza.ForeColor = System.Drawing.Color.Blue
        Me.labPezza.Location = New System.Drawing.Point(125, 6)
        Me.labPezza.Name = "labPezza"
        Me.labPezza.Size = New System.Drawing.Size(35, 20)
        Me.labPezza.Text = "Pezza"
        Me.labPezza.Visible = False
        '
        'txtPezza
        '
        Me.txtPezza.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtPezza.Location = New System.Drawing.Point(166, 2)
        Me.txtPezza.Name = "txtPezza"
        Me.txtPezza.Size = New System.Drawing.Size(51, 19)
        Me.txtPezza.TabIndex = 382
        Me.txtPezza.Visible = False
        '
        'pnlOrdine
        '
        Me.pnlOrdine.BackColor = System.Drawing.Color.LightGray
        Me.pnlOrdine.Controls.Add(Me.txtCol)
        Me.pnlOrdine.Controls.Add(Me.Label2)
        Me.pnlOrdine.Controls.Add(Me.txtArt)
        Me.pnlOrdine.Controls.Add(Me.labCli)
        Me.pnlOrdine.Controls.Add(Me.labCons)
        Me.pnlOrdine.Controls.Add(Me.txtQtaAss)
        Me.pnlOrdine.Controls.Add(Me.labQtaAss)
        Me.pnlOrdine.Controls.Add(Me.labMagIn)
        Me.pnlOrdine.Controls.Add(Me.txtCli)
        Me.pnlOrdine.Controls.Add(Me.boxMagIn)
        Me.pnlOrdine.Controls.Add(Me.boxMagOut)
        Me.pnlOrdine.Controls.Add(Me.txtCons)
        Me.pnlOrdine.Controls.Add(Me.boxCau)
        Me.pnlOrdine.Controls.Add(Me.labArt)
        Me.pnlOrdine.Location = New System.Drawing.Point(0, 25)
        Me.pnlOrdine.Name = "pnlOrdine"
        Me.pnlOrdine.Size = New System.Drawing.Size(239, 75)
        '
        'txtCol
        '
        Me.txtCol.AcceptsTab = True
        Me.txtCol.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCol.Location = New System.Drawing.Point(182, 3)
        Me.txtCol.Name = "txtCol"
        Me.txtCol.ReadOnly = True
        Me.txtCol.Size = New System.Drawing.Size(52, 19)
        Me.txtCol.TabIndex = 454
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(136, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 15)
        Me.Label2.Text = "Colore"
        '
        'txtArt
        '
        Me.txtArt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtArt.Location = New System.Drawing.Point(50, 2)
        Me.txtArt.Name = "txtArt"
        Me.txtArt.ReadOnly = True
        Me.txtArt.Size = New System.Drawing.Size(66, 19)
        Me.txtArt.TabIndex = 451
        '
        'labCli
        '
        Me.labCli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCli.ForeColor = System.Drawing.Color.Blue
        Me.labCli.Location = New System.Drawing.Point(4, 54)
        Me.labCli.Name = "labCli"
        Me.labCli.Size = New System.Drawing.Size(40, 15)
        Me.labCli.Text = "Cliente"
        '
        'labCons
        '
        Me.labCons.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCons.ForeColor = System.Drawing.Color.Blue
        Me.labCons.Location = New System.Drawing.Point(4, 29)
        Me.labCons.Name = "labCons"
        Me.labCons.Size = New System.Drawing.Size(40, 15)
        Me.labCons.Text = "Cons."
        '
        'txtQtaAss
        '
        Me.txtQtaAss.AcceptsTab = True
        Me.txtQtaAss.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtQtaAss.Location = New System.Drawing.Point(182, 25)
        Me.txtQtaAss.Name = "txtQtaAss"
        Me.txtQtaAss.ReadOnly = True
        Me.txtQtaAss.Size = New System.Drawing.Size(52, 19)
        Me.txtQtaAss.TabIndex = 391
        '
        'labQtaAss
        '
        Me.labQtaAss.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQtaAss.ForeColor = System.Drawing.Color.Blue
        Me.labQtaAss.Location = New System.Drawing.Point(134, 29)
        Me.labQtaAss.Name = "labQtaAss"
        Me.labQtaAss.Size = New System.Drawing.Size(54, 15)
        Me.labQtaAss.Text = "Metri"
        '
        'labMagIn
        '
        Me.labMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagIn.ForeColor = System.Drawing.Color.Blue
        Me.labMagIn.Location = New System.Drawing.Point(50, 47)
        Me.labMagIn.Name = "labMagIn"
        Me.labMagIn.Size = New System.Drawing.Size(29, 15)
        Me.labMagIn.Text = "Mag. In"
        '
        'txtCli
        '
        Me.txtCli.AcceptsTab = True
        Me.txtCli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCli.Location = New System.Drawing.Point(50, 50)
        Me.txtCli.Multiline = True
        Me.txtCli.Name = "txtCli"
        Me.txtCli.ReadOnly = True
        Me.txtCli.Size = New System.Drawing.Size(184, 20)
        Me.txtCli.TabIndex = 385
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        ' A list, as on the handheld: Mono's editable combo hangs on closing when it is 24 pixels
        ' wide or narrower, as its text area is then under 3 pixels.
        Me.boxMagIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxMagIn.Location = New System.Drawing.Point(118, 47)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(24, 19)
        Me.boxMagIn.TabIndex = 427
        Me.boxMagIn.Visible = False
        '
        'boxMagOut
        '
        Me.boxMagOut.Enabled = False
        Me.boxMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxMagOut.Location = New System.Drawing.Point(85, 47)
        Me.boxMagOut.Name = "boxMagOut"
        Me.boxMagOut.Size = New System.Drawing.Size(24, 19)
        Me.boxMagOut.TabIndex = 423
        Me.boxMagOut.Visible = False
        '
        'txtCons
        '
        Me.txtCons.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCons.Location = New System.Drawing.Point(50, 25)
        Me.txtCons.Name = "txtCons"
        Me.txtCons.ReadOnly = True
        Me.txtCons.Size = New System.Drawing.Size(66, 19)
        Me.txtCons.TabIndex = 383
        '
        'boxCau
        '
        Me.boxCau.Enabled = False
        Me.boxCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxCau.Location = New System.Drawing.Point(149, 47)
        Me.boxCau.Name = "boxCau"
        Me.boxCau.Size = New System.Drawing.Size(27, 19)
        Me.boxCau.TabIndex = 416
        Me.boxCau.Visible = False
        '
        'labArt
        '
        Me.labArt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labArt.ForeColor = System.Drawing.Color.Blue
        Me.labArt.Location = New System.Drawing.Point(4, 7)
        Me.labArt.Name = "labArt"
        Me.labArt.Size = New System.Drawing.Size(40, 15)
        Me.labArt.Text = "Articolo"
        '
        'labOrd
        '
        Me.labOrd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOrd.ForeColor = System.Drawing.Color.Blue
        Me.labOrd.Location = New System.Drawing.Point(2, 6)
        Me.labOrd.Name = "labOrd"
        Me.labOrd.Size = New System.Drawing.Size(42, 17)
        Me.labOrd.Text = "Ordine"
        '
        'txtOrd
        '
        Me.txtOrd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOrd.Location = New System.Drawing.Point(50, 2)
        Me.txtOrd.Name = "txtOrd"
        Me.txtOrd.Size = New System.Drawing.Size(66, 19)
        Me.txtOrd.TabIndex = 412
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Location = New System.Drawing.Point(85, 240)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(64, 25)
        Me.btnChiudi.TabIndex = 436
        Me.btnChiudi.Text = "Chiudi lista"
        Me.btnChiudi.Visible = False
        '
        'btnPnl
        '
        Me.btnPnl.BackColor = System.Drawing.Color.SkyBlue
        Me.btnPnl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnPnl.ForeColor = System.Drawing.Color.White
        Me.btnPnl.Location = New System.Drawing.Point(220, 2)
        Me.btnPnl.Name = "btnPnl"
        Me.btnPnl.Size = New System.Drawing.Size(17, 20)
        Me.btnPnl.TabIndex = 441
        Me.btnPnl.Text = "?"
        Me.btnPnl.Visible = False
        '
        'txtQta
        '
        Me.txtQta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtQta.Location = New System.Drawing.Point(121, 133)
        Me.txtQta.Name = "txtQta"
        Me.txtQta.ReadOnly = True
        Me.txtQta.Size = New System.Drawing.Size(40, 19)
        Me.txtQta.TabIndex = 447
        '
        'lblQta
        '
        Me.lblQta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblQta.ForeColor = System.Drawing.Color.Blue
        Me.lblQta.Location = New System.Drawing.Point(85, 137)
        Me.lblQta.Name = "lblQta"
        Me.lblQta.Size = New System.Drawing.Size(34, 15)
        Me.lblQta.Text = "Metri"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(179, 131)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(60, 25)
        Me.btnRemove.TabIndex = 459
        Me.btnRemove.Text = "Del"
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(3, 131)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(60, 25)
        Me.btnInvia.TabIndex = 465
        Me.btnInvia.Text = "Invia"
        '
        'dgPezzeDa
        '
        Me.dgPezzeDa.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPezzeDa.Location = New System.Drawing.Point(0, 25)
        Me.dgPezzeDa.Name = "dgPezzeDa"
        Me.dgPezzeDa.Size = New System.Drawing.Size(239, 209)
        Me.dgPezzeDa.TabIndex = 470
        Me.dgPezzeDa.Visible = False
        '
        'pnlPez
        '
        Me.pnlPez.BackColor = System.Drawing.Color.LightGray
        Me.pnlPez.Controls.Add(Me.btnDelQtaPez)
        Me.pnlPez.Controls.Add(Me.btnOkPez)
        Me.pnlPez.Controls.Add(Me.lblPez)
        Me.pnlPez.Controls.Add(Me.txtQtaPezV)
        Me.pnlPez.Controls.Add(Me.Label1)
        Me.pnlPez.Controls.Add(Me.txtQtaPez)
        Me.pnlPez.Location = New System.Drawing.Point(0, 100)
        Me.pnlPez.Name = "pnlPez"
        Me.pnlPez.Size = New System.Drawing.Size(239, 25)
        Me.pnlPez.Visible = False
        '
        'btnDelQtaPez
        '
        Me.btnDelQtaPez.BackColor = System.Drawing.Color.Red
        Me.btnDelQtaPez.Location = New System.Drawing.Point(127, 3)
        Me.btnDelQtaPez.Name = "btnDelQtaPez"
        Me.btnDelQtaPez.Size = New System.Drawing.Size(15, 19)
        Me.btnDelQtaPez.TabIndex = 463
        '
        'btnOkPez
        '
        Me.btnOkPez.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnOkPez.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkPez.ForeColor = System.Drawing.Color.Black
        Me.btnOkPez.Location = New System.Drawing.Point(196, 3)
        Me.btnOkPez.Name = "btnOkPez"
        Me.btnOkPez.Size = New System.Drawing.Size(43, 20)
        Me.btnOkPez.TabIndex = 460
        Me.btnOkPez.Text = "OK"
        '
        'lblPez
        '
        Me.lblPez.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblPez.ForeColor = System.Drawing.Color.Black
        Me.lblPez.Location = New System.Drawing.Point(0, 7)
        Me.lblPez.Name = "lblPez"
        Me.lblPez.Size = New System.Drawing.Size(56, 15)
        Me.lblPez.Text = "lblPez"
        Me.lblPez.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtQtaPezV
        '
        Me.txtQtaPezV.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtQtaPezV.Location = New System.Drawing.Point(148, 3)
        Me.txtQtaPezV.Name = "txtQtaPezV"
        Me.txtQtaPezV.ReadOnly = True
        Me.txtQtaPezV.Size = New System.Drawing.Size(40, 19)
        Me.txtQtaPezV.TabIndex = 454
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(58, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 15)
        Me.Label1.Text = "Mt"
        '
        'txtQtaPez
        '
        Me.txtQtaPez.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtQtaPez.Location = New System.Drawing.Point(79, 3)
        Me.txtQtaPez.Name = "txtQtaPez"
        Me.txtQtaPez.Size = New System.Drawing.Size(40, 19)
        Me.txtQtaPez.TabIndex = 453
        '
        'Frm_AssegnDorneren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlPez)
        Me.Controls.Add(Me.dgPezzeDa)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.txtQta)
        Me.Controls.Add(Me.lblQta)
        Me.Controls.Add(Me.btnPnl)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.labOrd)
        Me.Controls.Add(Me.txtOrd)
        Me.Controls.Add(Me.pnlOrdine)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.labPezza)
        Me.Controls.Add(Me.txtPezza)
        Me.KeyPreview = True
        Me.Name = "Frm_AssegnDorneren"
        Me.Text = "Frm_Assegnazione"
        Me.pnlOrdine.ResumeLayout(False)
        Me.pnlPez.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGrid
    Friend WithEvents labPezza As System.Windows.Forms.Label
    Friend WithEvents txtPezza As System.Windows.Forms.TextBox
    Friend WithEvents pnlOrdine As System.Windows.Forms.Panel
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents txtCons As System.Windows.Forms.TextBox
    Friend WithEvents labArt As System.Windows.Forms.Label
    Friend WithEvents txtQtaAss As System.Windows.Forms.TextBox
    Friend WithEvents labQtaAss As System.Windows.Forms.Label
    Friend WithEvents labOrd As System.Windows.Forms.Label
    Friend WithEvents txtOrd As System.Windows.Forms.TextBox
    Friend WithEvents boxCau As System.Windows.Forms.ComboBox
    Friend WithEvents boxMagOut As System.Windows.Forms.ComboBox
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents labMagIn As System.Windows.Forms.Label
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnPnl As System.Windows.Forms.Button
    Friend WithEvents labCli As System.Windows.Forms.Label
    Friend WithEvents labCons As System.Windows.Forms.Label
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents lblQta As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtArt As System.Windows.Forms.TextBox
    Friend WithEvents txtCol As System.Windows.Forms.TextBox
    Friend WithEvents dgPezzeDa As System.Windows.Forms.DataGrid
    Friend WithEvents pnlPez As System.Windows.Forms.Panel
    Friend WithEvents lblPez As System.Windows.Forms.Label
    Friend WithEvents txtQtaPezV As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtQtaPez As System.Windows.Forms.TextBox
    Friend WithEvents btnOkPez As System.Windows.Forms.Button
    Friend WithEvents btnDelQtaPez As System.Windows.Forms.Button
End Class
