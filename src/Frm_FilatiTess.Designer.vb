<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FilatiTess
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
        Me.pnlFilato = New System.Windows.Forms.Panel
        Me.btnDelQta = New System.Windows.Forms.Button
        Me.labQta = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.labFilato = New System.Windows.Forms.Label
        Me.txtFilato = New System.Windows.Forms.TextBox
        Me.labCau = New System.Windows.Forms.Label
        Me.boxCau = New System.Windows.Forms.ComboBox
        Me.txtOper = New System.Windows.Forms.TextBox
        Me.labOper = New System.Windows.Forms.Label
        Me.boxMagOut = New System.Windows.Forms.ComboBox
        Me.labMagOut = New System.Windows.Forms.Label
        Me.chkPezza = New System.Windows.Forms.CheckBox
        Me.pnlVendita = New System.Windows.Forms.Panel
        Me.btnInvia = New System.Windows.Forms.Button
        Me.dgFilati = New System.Windows.Forms.DataGrid
        Me.chkFilati = New System.Windows.Forms.CheckBox
        Me.btnNoUbicaz = New System.Windows.Forms.Button
        Me.dgUbicaz = New System.Windows.Forms.DataGrid
        Me.dgArtCol = New System.Windows.Forms.DataGrid
        Me.dgPezze = New System.Windows.Forms.DataGrid
        Me.chkPezze = New System.Windows.Forms.CheckBox
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.labMagIn = New System.Windows.Forms.Label
        Me.txtQtaTeo = New System.Windows.Forms.TextBox
        Me.pnlFilato.SuspendLayout()
        Me.pnlVendita.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFilato
        '
        Me.pnlFilato.Controls.Add(Me.txtQtaTeo)
        Me.pnlFilato.Controls.Add(Me.btnDelQta)
        Me.pnlFilato.Controls.Add(Me.labQta)
        Me.pnlFilato.Controls.Add(Me.btnOk)
        Me.pnlFilato.Controls.Add(Me.txtQta)
        Me.pnlFilato.Location = New System.Drawing.Point(160, 4)
        Me.pnlFilato.Name = "pnlFilato"
        Me.pnlFilato.Size = New System.Drawing.Size(77, 45)
        Me.pnlFilato.Visible = False
        '
        'btnDelQta
        '
        Me.btnDelQta.BackColor = System.Drawing.Color.Red
        Me.btnDelQta.Location = New System.Drawing.Point(1, 0)
        Me.btnDelQta.Name = "btnDelQta"
        Me.btnDelQta.Size = New System.Drawing.Size(15, 18)
        Me.btnDelQta.TabIndex = 309
        '
        'labQta
        '
        Me.labQta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQta.ForeColor = System.Drawing.Color.Blue
        Me.labQta.Location = New System.Drawing.Point(18, 2)
        Me.labQta.Name = "labQta"
        Me.labQta.Size = New System.Drawing.Size(22, 16)
        Me.labQta.Text = "Qta"
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Location = New System.Drawing.Point(1, 21)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(37, 18)
        Me.btnOk.TabIndex = 308
        Me.btnOk.Text = "OK"
        '
        'txtQta
        '
        Me.txtQta.AcceptsReturn = True
        Me.txtQta.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtQta.Location = New System.Drawing.Point(41, 0)
        Me.txtQta.Name = "txtQta"
        Me.txtQta.Size = New System.Drawing.Size(36, 18)
        Me.txtQta.TabIndex = 307
        '
        'labFilato
        '
        Me.labFilato.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labFilato.ForeColor = System.Drawing.Color.Blue
        Me.labFilato.Location = New System.Drawing.Point(2, 29)
        Me.labFilato.Name = "labFilato"
        Me.labFilato.Size = New System.Drawing.Size(37, 20)
        Me.labFilato.Text = "Filato"
        '
        'txtFilato
        '
        Me.txtFilato.Enabled = False
        Me.txtFilato.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtFilato.Location = New System.Drawing.Point(45, 26)
        Me.txtFilato.Name = "txtFilato"
        Me.txtFilato.Size = New System.Drawing.Size(59, 19)
        Me.txtFilato.TabIndex = 283
        '
        'labCau
        '
        Me.labCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCau.ForeColor = System.Drawing.Color.Blue
        Me.labCau.Location = New System.Drawing.Point(110, 28)
        Me.labCau.Name = "labCau"
        Me.labCau.Size = New System.Drawing.Size(24, 15)
        Me.labCau.Text = "Causale"
        Me.labCau.Visible = False
        '
        'boxCau
        '
        Me.boxCau.Enabled = False
        Me.boxCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        ' A list, as on the handheld: Mono's editable combo hangs on closing when it is 24 pixels
        ' wide or narrower, as its text area is then under 3 pixels.
        Me.boxCau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxCau.ForeColor = System.Drawing.Color.Black
        Me.boxCau.Location = New System.Drawing.Point(133, 24)
        Me.boxCau.Name = "boxCau"
        Me.boxCau.Size = New System.Drawing.Size(21, 19)
        Me.boxCau.TabIndex = 287
        Me.boxCau.Visible = False
        '
        'txtOper
        '
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(45, 3)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(59, 19)
        Me.txtOper.TabIndex = 282
        '
        'labOper
        '
        Me.labOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOper.ForeColor = System.Drawing.Color.Blue
        Me.labOper.Location = New System.Drawing.Point(1, 4)
        Me.labOper.Name = "labOper"
        Me.labOper.Size = New System.Drawing.Size(38, 20)
        Me.labOper.Text = "labOper"
        '
        'boxMagOut
        '
        Me.boxMagOut.Enabled = False
        Me.boxMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagOut.Location = New System.Drawing.Point(45, 52)
        Me.boxMagOut.Name = "boxMagOut"
        Me.boxMagOut.Size = New System.Drawing.Size(192, 19)
        Me.boxMagOut.TabIndex = 319
        Me.boxMagOut.Visible = False
        '
        'labMagOut
        '
        Me.labMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagOut.ForeColor = System.Drawing.Color.Blue
        Me.labMagOut.Location = New System.Drawing.Point(1, 54)
        Me.labMagOut.Name = "labMagOut"
        Me.labMagOut.Size = New System.Drawing.Size(45, 15)
        Me.labMagOut.Text = "Mag.Out"
        Me.labMagOut.Visible = False
        '
        'chkPezza
        '
        Me.chkPezza.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.chkPezza.ForeColor = System.Drawing.Color.Blue
        Me.chkPezza.Location = New System.Drawing.Point(107, 4)
        Me.chkPezza.Name = "chkPezza"
        Me.chkPezza.Size = New System.Drawing.Size(50, 18)
        Me.chkPezza.TabIndex = 326
        Me.chkPezza.Text = "Pezza"
        '
        'pnlVendita
        '
        Me.pnlVendita.BackColor = System.Drawing.Color.LightGray
        Me.pnlVendita.Controls.Add(Me.btnInvia)
        Me.pnlVendita.Controls.Add(Me.dgFilati)
        Me.pnlVendita.Controls.Add(Me.chkFilati)
        Me.pnlVendita.Controls.Add(Me.btnNoUbicaz)
        Me.pnlVendita.Controls.Add(Me.dgUbicaz)
        Me.pnlVendita.Controls.Add(Me.dgArtCol)
        Me.pnlVendita.Controls.Add(Me.dgPezze)
        Me.pnlVendita.Controls.Add(Me.chkPezze)
        Me.pnlVendita.Location = New System.Drawing.Point(1, 104)
        Me.pnlVendita.Name = "pnlVendita"
        Me.pnlVendita.Size = New System.Drawing.Size(236, 160)
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(169, 0)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(67, 25)
        Me.btnInvia.TabIndex = 372
        Me.btnInvia.Text = "Invia"
        '
        'dgFilati
        '
        Me.dgFilati.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgFilati.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.dgFilati.Location = New System.Drawing.Point(1, 24)
        Me.dgFilati.Name = "dgFilati"
        Me.dgFilati.Size = New System.Drawing.Size(236, 133)
        Me.dgFilati.TabIndex = 291
        Me.dgFilati.Visible = False
        '
        'chkFilati
        '
        Me.chkFilati.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkFilati.Location = New System.Drawing.Point(110, 5)
        Me.chkFilati.Name = "chkFilati"
        Me.chkFilati.Size = New System.Drawing.Size(63, 15)
        Me.chkFilati.TabIndex = 290
        Me.chkFilati.Text = "Filati"
        '
        'btnNoUbicaz
        '
        Me.btnNoUbicaz.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnNoUbicaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnNoUbicaz.ForeColor = System.Drawing.Color.White
        Me.btnNoUbicaz.Location = New System.Drawing.Point(0, 0)
        Me.btnNoUbicaz.Name = "btnNoUbicaz"
        Me.btnNoUbicaz.Size = New System.Drawing.Size(48, 25)
        Me.btnNoUbicaz.TabIndex = 289
        Me.btnNoUbicaz.Text = "No ubic."
        Me.btnNoUbicaz.Visible = False
        '
        'dgUbicaz
        '
        Me.dgUbicaz.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgUbicaz.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.dgUbicaz.Location = New System.Drawing.Point(1, 24)
        Me.dgUbicaz.Name = "dgUbicaz"
        Me.dgUbicaz.Size = New System.Drawing.Size(236, 133)
        Me.dgUbicaz.TabIndex = 288
        Me.dgUbicaz.Visible = False
        '
        'dgArtCol
        '
        Me.dgArtCol.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgArtCol.Enabled = False
        Me.dgArtCol.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.dgArtCol.Location = New System.Drawing.Point(1, 24)
        Me.dgArtCol.Name = "dgArtCol"
        Me.dgArtCol.Size = New System.Drawing.Size(236, 133)
        Me.dgArtCol.TabIndex = 186
        '
        'dgPezze
        '
        Me.dgPezze.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPezze.Enabled = False
        Me.dgPezze.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.dgPezze.Location = New System.Drawing.Point(1, 24)
        Me.dgPezze.Name = "dgPezze"
        Me.dgPezze.Size = New System.Drawing.Size(236, 133)
        Me.dgPezze.TabIndex = 88
        '
        'chkPezze
        '
        Me.chkPezze.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkPezze.Location = New System.Drawing.Point(51, 5)
        Me.chkPezze.Name = "chkPezze"
        Me.chkPezze.Size = New System.Drawing.Size(63, 15)
        Me.chkPezze.TabIndex = 285
        Me.chkPezze.Text = "Pezze"
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(45, 78)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(192, 19)
        Me.boxMagIn.TabIndex = 336
        Me.boxMagIn.Visible = False
        '
        'labMagIn
        '
        Me.labMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagIn.ForeColor = System.Drawing.Color.Blue
        Me.labMagIn.Location = New System.Drawing.Point(1, 80)
        Me.labMagIn.Name = "labMagIn"
        Me.labMagIn.Size = New System.Drawing.Size(45, 15)
        Me.labMagIn.Text = "Mag.In"
        Me.labMagIn.Visible = False
        '
        'txtQtaTeo
        '
        Me.txtQtaTeo.AcceptsReturn = True
        Me.txtQtaTeo.Enabled = False
        Me.txtQtaTeo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtQtaTeo.Location = New System.Drawing.Point(41, 21)
        Me.txtQtaTeo.Name = "txtQtaTeo"
        Me.txtQtaTeo.Size = New System.Drawing.Size(36, 18)
        Me.txtQtaTeo.TabIndex = 311
        '
        'Frm_FilatiTess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.boxMagIn)
        Me.Controls.Add(Me.labMagIn)
        Me.Controls.Add(Me.chkPezza)
        Me.Controls.Add(Me.boxMagOut)
        Me.Controls.Add(Me.labMagOut)
        Me.Controls.Add(Me.pnlFilato)
        Me.Controls.Add(Me.labCau)
        Me.Controls.Add(Me.txtFilato)
        Me.Controls.Add(Me.labFilato)
        Me.Controls.Add(Me.boxCau)
        Me.Controls.Add(Me.txtOper)
        Me.Controls.Add(Me.labOper)
        Me.Controls.Add(Me.pnlVendita)
        Me.KeyPreview = True
        Me.Name = "Frm_FilatiTess"
        Me.Text = "Invio filati in tess."
        Me.pnlFilato.ResumeLayout(False)
        Me.pnlVendita.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFilato As System.Windows.Forms.Panel
    Friend WithEvents btnDelQta As System.Windows.Forms.Button
    Friend WithEvents labQta As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents labCau As System.Windows.Forms.Label
    Friend WithEvents boxCau As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilato As System.Windows.Forms.TextBox
    Friend WithEvents labFilato As System.Windows.Forms.Label
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents labOper As System.Windows.Forms.Label
    Friend WithEvents boxMagOut As System.Windows.Forms.ComboBox
    Friend WithEvents labMagOut As System.Windows.Forms.Label
    Friend WithEvents chkPezza As System.Windows.Forms.CheckBox
    Friend WithEvents pnlVendita As System.Windows.Forms.Panel
    Friend WithEvents dgFilati As System.Windows.Forms.DataGrid
    Friend WithEvents chkFilati As System.Windows.Forms.CheckBox
    Friend WithEvents btnNoUbicaz As System.Windows.Forms.Button
    Friend WithEvents dgUbicaz As System.Windows.Forms.DataGrid
    Friend WithEvents dgArtCol As System.Windows.Forms.DataGrid
    Friend WithEvents dgPezze As System.Windows.Forms.DataGrid
    Friend WithEvents chkPezze As System.Windows.Forms.CheckBox
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents labMagIn As System.Windows.Forms.Label
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents txtQtaTeo As System.Windows.Forms.TextBox
End Class
