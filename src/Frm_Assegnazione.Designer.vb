<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Assegnazione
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
        Me.btnInvia = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.dg = New System.Windows.Forms.DataGrid
        Me.labOper = New System.Windows.Forms.Label
        Me.txtOper = New System.Windows.Forms.TextBox
        Me.pnlOrdine = New System.Windows.Forms.Panel
        Me.dgArtCol = New System.Windows.Forms.DataGrid
        Me.labCli = New System.Windows.Forms.Label
        Me.labCons = New System.Windows.Forms.Label
        Me.txtQtaAss = New System.Windows.Forms.TextBox
        Me.labQtaAss = New System.Windows.Forms.Label
        Me.txtColCli = New System.Windows.Forms.TextBox
        Me.labCol = New System.Windows.Forms.Label
        Me.txtArtCons = New System.Windows.Forms.TextBox
        Me.labArt = New System.Windows.Forms.Label
        Me.labOrd = New System.Windows.Forms.Label
        Me.txtOrd = New System.Windows.Forms.TextBox
        Me.boxCau = New System.Windows.Forms.ComboBox
        Me.boxMagOut = New System.Windows.Forms.ComboBox
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.labMagIn = New System.Windows.Forms.Label
        Me.dgPezzeDa = New System.Windows.Forms.DataGrid
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.btnPnl = New System.Windows.Forms.Button
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.labQta = New System.Windows.Forms.Label
        Me.dgOrdini = New System.Windows.Forms.DataGrid
        Me.pnlOrdine.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnInvia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnInvia.ForeColor = System.Drawing.Color.White
        Me.btnInvia.Location = New System.Drawing.Point(3, 139)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(59, 20)
        Me.btnInvia.TabIndex = 393
        Me.btnInvia.Text = "Invia"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnRemove.ForeColor = System.Drawing.Color.White
        Me.btnRemove.Location = New System.Drawing.Point(185, 139)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(52, 20)
        Me.btnRemove.TabIndex = 388
        Me.btnRemove.Text = "Rimuovi"
        '
        'dg
        '
        Me.dg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dg.Location = New System.Drawing.Point(4, 155)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(235, 110)
        Me.dg.TabIndex = 387
        '
        'labOper
        '
        Me.labOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOper.ForeColor = System.Drawing.Color.Blue
        Me.labOper.Location = New System.Drawing.Point(121, 6)
        Me.labOper.Name = "labOper"
        Me.labOper.Size = New System.Drawing.Size(39, 20)
        Me.labOper.Text = "Oper"
        Me.labOper.Visible = False
        '
        'txtOper
        '
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(166, 4)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(51, 19)
        Me.txtOper.TabIndex = 382
        Me.txtOper.Visible = False
        '
        'pnlOrdine
        '
        Me.pnlOrdine.Controls.Add(Me.dgArtCol)
        Me.pnlOrdine.Controls.Add(Me.labCli)
        Me.pnlOrdine.Controls.Add(Me.labCons)
        Me.pnlOrdine.Controls.Add(Me.txtQtaAss)
        Me.pnlOrdine.Controls.Add(Me.labQtaAss)
        Me.pnlOrdine.Controls.Add(Me.txtColCli)
        Me.pnlOrdine.Controls.Add(Me.labCol)
        Me.pnlOrdine.Controls.Add(Me.txtArtCons)
        Me.pnlOrdine.Controls.Add(Me.labArt)
        Me.pnlOrdine.Location = New System.Drawing.Point(3, 50)
        Me.pnlOrdine.Name = "pnlOrdine"
        Me.pnlOrdine.Size = New System.Drawing.Size(234, 83)
        '
        'dgArtCol
        '
        Me.dgArtCol.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgArtCol.Location = New System.Drawing.Point(0, 0)
        Me.dgArtCol.Name = "dgArtCol"
        Me.dgArtCol.Size = New System.Drawing.Size(234, 80)
        Me.dgArtCol.TabIndex = 445
        Me.dgArtCol.Visible = False
        '
        'labCli
        '
        Me.labCli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCli.ForeColor = System.Drawing.Color.Blue
        Me.labCli.Location = New System.Drawing.Point(4, 32)
        Me.labCli.Name = "labCli"
        Me.labCli.Size = New System.Drawing.Size(40, 15)
        Me.labCli.Text = "Cliente"
        Me.labCli.Visible = False
        '
        'labCons
        '
        Me.labCons.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCons.ForeColor = System.Drawing.Color.Blue
        Me.labCons.Location = New System.Drawing.Point(4, 7)
        Me.labCons.Name = "labCons"
        Me.labCons.Size = New System.Drawing.Size(40, 15)
        Me.labCons.Text = "Cons."
        Me.labCons.Visible = False
        '
        'txtQtaAss
        '
        Me.txtQtaAss.AcceptsTab = True
        Me.txtQtaAss.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtQtaAss.Location = New System.Drawing.Point(194, 3)
        Me.txtQtaAss.Name = "txtQtaAss"
        Me.txtQtaAss.ReadOnly = True
        Me.txtQtaAss.Size = New System.Drawing.Size(40, 19)
        Me.txtQtaAss.TabIndex = 391
        '
        'labQtaAss
        '
        Me.labQtaAss.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQtaAss.ForeColor = System.Drawing.Color.Blue
        Me.labQtaAss.Location = New System.Drawing.Point(134, 7)
        Me.labQtaAss.Name = "labQtaAss"
        Me.labQtaAss.Size = New System.Drawing.Size(54, 15)
        Me.labQtaAss.Text = "Qta ass."
        '
        'txtColCli
        '
        Me.txtColCli.AcceptsTab = True
        Me.txtColCli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtColCli.Location = New System.Drawing.Point(45, 28)
        Me.txtColCli.Multiline = True
        Me.txtColCli.Name = "txtColCli"
        Me.txtColCli.ReadOnly = True
        Me.txtColCli.Size = New System.Drawing.Size(66, 42)
        Me.txtColCli.TabIndex = 385
        '
        'labCol
        '
        Me.labCol.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCol.ForeColor = System.Drawing.Color.Blue
        Me.labCol.Location = New System.Drawing.Point(4, 32)
        Me.labCol.Name = "labCol"
        Me.labCol.Size = New System.Drawing.Size(40, 15)
        Me.labCol.Text = "Colore"
        '
        'txtArtCons
        '
        Me.txtArtCons.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtArtCons.Location = New System.Drawing.Point(45, 3)
        Me.txtArtCons.Name = "txtArtCons"
        Me.txtArtCons.ReadOnly = True
        Me.txtArtCons.Size = New System.Drawing.Size(66, 19)
        Me.txtArtCons.TabIndex = 383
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
        Me.labOrd.Location = New System.Drawing.Point(1, 6)
        Me.labOrd.Name = "labOrd"
        Me.labOrd.Size = New System.Drawing.Size(42, 20)
        Me.labOrd.Text = "Ordine"
        '
        'txtOrd
        '
        Me.txtOrd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOrd.Location = New System.Drawing.Point(48, 4)
        Me.txtOrd.Name = "txtOrd"
        Me.txtOrd.Size = New System.Drawing.Size(65, 19)
        Me.txtOrd.TabIndex = 412
        '
        'boxCau
        '
        Me.boxCau.Enabled = False
        Me.boxCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxCau.Location = New System.Drawing.Point(61, 139)
        Me.boxCau.Name = "boxCau"
        Me.boxCau.Size = New System.Drawing.Size(27, 19)
        Me.boxCau.TabIndex = 416
        Me.boxCau.Visible = False
        '
        'boxMagOut
        '
        Me.boxMagOut.Enabled = False
        Me.boxMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        ' A list, as on the handheld: Mono's editable combo hangs on closing when it is 24 pixels
        ' wide or narrower, as its text area is then under 3 pixels.
        Me.boxMagOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxMagOut.Location = New System.Drawing.Point(155, 139)
        Me.boxMagOut.Name = "boxMagOut"
        Me.boxMagOut.Size = New System.Drawing.Size(24, 19)
        Me.boxMagOut.TabIndex = 423
        Me.boxMagOut.Visible = False
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(48, 27)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(190, 19)
        Me.boxMagIn.TabIndex = 427
        Me.boxMagIn.Visible = False
        '
        'labMagIn
        '
        Me.labMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagIn.ForeColor = System.Drawing.Color.Blue
        Me.labMagIn.Location = New System.Drawing.Point(2, 32)
        Me.labMagIn.Name = "labMagIn"
        Me.labMagIn.Size = New System.Drawing.Size(42, 15)
        Me.labMagIn.Text = "Mag. In"
        '
        'dgPezzeDa
        '
        Me.dgPezzeDa.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPezzeDa.Location = New System.Drawing.Point(3, 155)
        Me.dgPezzeDa.Name = "dgPezzeDa"
        Me.dgPezzeDa.Size = New System.Drawing.Size(235, 110)
        Me.dgPezzeDa.TabIndex = 431
        Me.dgPezzeDa.Visible = False
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Location = New System.Drawing.Point(85, 139)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(64, 20)
        Me.btnChiudi.TabIndex = 436
        Me.btnChiudi.Text = "Chiudi lista"
        Me.btnChiudi.Visible = False
        '
        'btnPnl
        '
        Me.btnPnl.BackColor = System.Drawing.Color.SkyBlue
        Me.btnPnl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnPnl.ForeColor = System.Drawing.Color.White
        Me.btnPnl.Location = New System.Drawing.Point(220, 3)
        Me.btnPnl.Name = "btnPnl"
        Me.btnPnl.Size = New System.Drawing.Size(17, 20)
        Me.btnPnl.TabIndex = 441
        Me.btnPnl.Text = "?"
        Me.btnPnl.Visible = False
        '
        'txtQta
        '
        Me.txtQta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtQta.Location = New System.Drawing.Point(121, 135)
        Me.txtQta.Name = "txtQta"
        Me.txtQta.Size = New System.Drawing.Size(40, 19)
        Me.txtQta.TabIndex = 447
        '
        'labQta
        '
        Me.labQta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQta.ForeColor = System.Drawing.Color.Blue
        Me.labQta.Location = New System.Drawing.Point(88, 136)
        Me.labQta.Name = "labQta"
        Me.labQta.Size = New System.Drawing.Size(25, 15)
        Me.labQta.Text = "Qta"
        '
        'dgOrdini
        '
        Me.dgOrdini.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgOrdini.Location = New System.Drawing.Point(3, 50)
        Me.dgOrdini.Name = "dgOrdini"
        Me.dgOrdini.Size = New System.Drawing.Size(235, 218)
        Me.dgOrdini.TabIndex = 453
        Me.dgOrdini.Visible = False
        '
        'Frm_Assegnazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgOrdini)
        Me.Controls.Add(Me.txtQta)
        Me.Controls.Add(Me.labQta)
        Me.Controls.Add(Me.btnPnl)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.dgPezzeDa)
        Me.Controls.Add(Me.labMagIn)
        Me.Controls.Add(Me.boxMagIn)
        Me.Controls.Add(Me.boxMagOut)
        Me.Controls.Add(Me.boxCau)
        Me.Controls.Add(Me.labOrd)
        Me.Controls.Add(Me.txtOrd)
        Me.Controls.Add(Me.pnlOrdine)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.labOper)
        Me.Controls.Add(Me.txtOper)
        Me.KeyPreview = True
        Me.Name = "Frm_Assegnazione"
        Me.Text = "Frm_Assegnazione"
        Me.pnlOrdine.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGrid
    Friend WithEvents labOper As System.Windows.Forms.Label
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents pnlOrdine As System.Windows.Forms.Panel
    Friend WithEvents txtColCli As System.Windows.Forms.TextBox
    Friend WithEvents labCol As System.Windows.Forms.Label
    Friend WithEvents txtArtCons As System.Windows.Forms.TextBox
    Friend WithEvents labArt As System.Windows.Forms.Label
    Friend WithEvents txtQtaAss As System.Windows.Forms.TextBox
    Friend WithEvents labQtaAss As System.Windows.Forms.Label
    Friend WithEvents labOrd As System.Windows.Forms.Label
    Friend WithEvents txtOrd As System.Windows.Forms.TextBox
    Friend WithEvents boxCau As System.Windows.Forms.ComboBox
    Friend WithEvents boxMagOut As System.Windows.Forms.ComboBox
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents labMagIn As System.Windows.Forms.Label
    Friend WithEvents dgPezzeDa As System.Windows.Forms.DataGrid
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnPnl As System.Windows.Forms.Button
    Friend WithEvents labCli As System.Windows.Forms.Label
    Friend WithEvents labCons As System.Windows.Forms.Label
    Friend WithEvents dgArtCol As System.Windows.Forms.DataGrid
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents labQta As System.Windows.Forms.Label
    Friend WithEvents dgOrdini As System.Windows.Forms.DataGrid
End Class
