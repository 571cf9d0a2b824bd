<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_RientroScatole
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.btnInvia = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.dgArtCol = New System.Windows.Forms.DataGrid
        Me.labOrd = New System.Windows.Forms.Label
        Me.txtOrdDsp = New System.Windows.Forms.TextBox
        Me.btnScatole = New System.Windows.Forms.Button
        Me.dgScatole = New System.Windows.Forms.DataGrid
        Me.chkDispo = New System.Windows.Forms.CheckBox
        Me.labBolla = New System.Windows.Forms.Label
        Me.txtBolla = New System.Windows.Forms.TextBox
        Me.pnl = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtScatolaA = New System.Windows.Forms.TextBox
        Me.btnDelUbic = New System.Windows.Forms.Button
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.labUbicazione = New System.Windows.Forms.Label
        Me.txtUbic = New System.Windows.Forms.TextBox
        Me.labMagIn = New System.Windows.Forms.Label
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.labScatola = New System.Windows.Forms.Label
        Me.txtScatolaDa = New System.Windows.Forms.TextBox
        Me.btnQta = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDataBolla = New System.Windows.Forms.TextBox
        Me.btnDelData = New System.Windows.Forms.Button
        Me.pnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnInvia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnInvia.ForeColor = System.Drawing.Color.White
        Me.btnInvia.Location = New System.Drawing.Point(4, 105)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(59, 20)
        Me.btnInvia.TabIndex = 393
        Me.btnInvia.Text = "Invia"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnRemove.ForeColor = System.Drawing.Color.White
        Me.btnRemove.Location = New System.Drawing.Point(69, 105)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(23, 20)
        Me.btnRemove.TabIndex = 388
        Me.btnRemove.Visible = False
        '
        'dgArtCol
        '
        Me.dgArtCol.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgArtCol.Location = New System.Drawing.Point(1, 131)
        Me.dgArtCol.Name = "dgArtCol"
        Me.dgArtCol.Size = New System.Drawing.Size(236, 137)
        Me.dgArtCol.TabIndex = 445
        '
        'labOrd
        '
        Me.labOrd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOrd.ForeColor = System.Drawing.Color.Blue
        Me.labOrd.Location = New System.Drawing.Point(5, 6)
        Me.labOrd.Name = "labOrd"
        Me.labOrd.Size = New System.Drawing.Size(42, 20)
        Me.labOrd.Text = "Ordine"
        '
        'txtOrdDsp
        '
        Me.txtOrdDsp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOrdDsp.Location = New System.Drawing.Point(48, 4)
        Me.txtOrdDsp.Name = "txtOrdDsp"
        Me.txtOrdDsp.Size = New System.Drawing.Size(65, 19)
        Me.txtOrdDsp.TabIndex = 412
        '
        'btnScatole
        '
        Me.btnScatole.BackColor = System.Drawing.Color.DarkKhaki
        Me.btnScatole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnScatole.ForeColor = System.Drawing.Color.Black
        Me.btnScatole.Location = New System.Drawing.Point(178, 105)
        Me.btnScatole.Name = "btnScatole"
        Me.btnScatole.Size = New System.Drawing.Size(59, 20)
        Me.btnScatole.TabIndex = 436
        Me.btnScatole.Text = "Scatole"
        Me.btnScatole.Visible = False
        '
        'dgScatole
        '
        Me.dgScatole.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgScatole.Location = New System.Drawing.Point(1, 131)
        Me.dgScatole.Name = "dgScatole"
        Me.dgScatole.Size = New System.Drawing.Size(236, 137)
        Me.dgScatole.TabIndex = 453
        Me.dgScatole.Visible = False
        '
        'chkDispo
        '
        Me.chkDispo.Location = New System.Drawing.Point(132, 3)
        Me.chkDispo.Name = "chkDispo"
        Me.chkDispo.Size = New System.Drawing.Size(105, 20)
        Me.chkDispo.TabIndex = 462
        Me.chkDispo.Text = "Disposizione"
        '
        'labBolla
        '
        Me.labBolla.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labBolla.ForeColor = System.Drawing.Color.Blue
        Me.labBolla.Location = New System.Drawing.Point(5, 29)
        Me.labBolla.Name = "labBolla"
        Me.labBolla.Size = New System.Drawing.Size(38, 20)
        Me.labBolla.Text = "Bolla"
        '
        'txtBolla
        '
        Me.txtBolla.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtBolla.Location = New System.Drawing.Point(47, 26)
        Me.txtBolla.Name = "txtBolla"
        Me.txtBolla.Size = New System.Drawing.Size(67, 19)
        Me.txtBolla.TabIndex = 464
        '
        'pnl
        '
        Me.pnl.Controls.Add(Me.Label2)
        Me.pnl.Controls.Add(Me.txtScatolaA)
        Me.pnl.Controls.Add(Me.btnDelUbic)
        Me.pnl.Controls.Add(Me.txtQta)
        Me.pnl.Controls.Add(Me.labUbicazione)
        Me.pnl.Controls.Add(Me.txtUbic)
        Me.pnl.Controls.Add(Me.labMagIn)
        Me.pnl.Controls.Add(Me.boxMagIn)
        Me.pnl.Controls.Add(Me.labScatola)
        Me.pnl.Controls.Add(Me.txtScatolaDa)
        Me.pnl.Location = New System.Drawing.Point(4, 48)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(234, 51)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(172, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 20)
        Me.Label2.Text = "Qta"
        '
        'txtScatolaA
        '
        Me.txtScatolaA.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtScatolaA.Location = New System.Drawing.Point(110, 28)
        Me.txtScatolaA.Name = "txtScatolaA"
        Me.txtScatolaA.Size = New System.Drawing.Size(51, 19)
        Me.txtScatolaA.TabIndex = 483
        '
        'btnDelUbic
        '
        Me.btnDelUbic.BackColor = System.Drawing.Color.Red
        Me.btnDelUbic.Location = New System.Drawing.Point(218, 4)
        Me.btnDelUbic.Name = "btnDelUbic"
        Me.btnDelUbic.Size = New System.Drawing.Size(15, 19)
        Me.btnDelUbic.TabIndex = 479
        '
        'txtQta
        '
        Me.txtQta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtQta.Location = New System.Drawing.Point(199, 28)
        Me.txtQta.Name = "txtQta"
        Me.txtQta.Size = New System.Drawing.Size(32, 19)
        Me.txtQta.TabIndex = 475
        '
        'labUbicazione
        '
        Me.labUbicazione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labUbicazione.ForeColor = System.Drawing.Color.Blue
        Me.labUbicazione.Location = New System.Drawing.Point(125, 5)
        Me.labUbicazione.Name = "labUbicazione"
        Me.labUbicazione.Size = New System.Drawing.Size(33, 20)
        Me.labUbicazione.Text = "Ubic."
        '
        'txtUbic
        '
        Me.txtUbic.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbic.Location = New System.Drawing.Point(158, 4)
        Me.txtUbic.Name = "txtUbic"
        Me.txtUbic.Size = New System.Drawing.Size(57, 19)
        Me.txtUbic.TabIndex = 468
        '
        'labMagIn
        '
        Me.labMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagIn.ForeColor = System.Drawing.Color.Blue
        Me.labMagIn.Location = New System.Drawing.Point(2, 5)
        Me.labMagIn.Name = "labMagIn"
        Me.labMagIn.Size = New System.Drawing.Size(32, 15)
        Me.labMagIn.Text = "Mag."
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(34, 3)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(91, 19)
        Me.boxMagIn.TabIndex = 467
        Me.boxMagIn.Visible = False
        '
        'labScatola
        '
        Me.labScatola.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labScatola.ForeColor = System.Drawing.Color.Blue
        Me.labScatola.Location = New System.Drawing.Point(2, 30)
        Me.labScatola.Name = "labScatola"
        Me.labScatola.Size = New System.Drawing.Size(48, 20)
        Me.labScatola.Text = "Scat. da"
        '
        'txtScatolaDa
        '
        Me.txtScatolaDa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtScatolaDa.Location = New System.Drawing.Point(53, 28)
        Me.txtScatolaDa.Name = "txtScatolaDa"
        Me.txtScatolaDa.Size = New System.Drawing.Size(51, 19)
        Me.txtScatolaDa.TabIndex = 465
        '
        'btnQta
        '
        Me.btnQta.BackColor = System.Drawing.Color.Tomato
        Me.btnQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnQta.ForeColor = System.Drawing.Color.White
        Me.btnQta.Location = New System.Drawing.Point(98, 105)
        Me.btnQta.Name = "btnQta"
        Me.btnQta.Size = New System.Drawing.Size(71, 20)
        Me.btnQta.TabIndex = 471
        Me.btnQta.Text = "Cambia qta"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(127, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 20)
        Me.Label1.Text = "Data"
        '
        'txtDataBolla
        '
        Me.txtDataBolla.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtDataBolla.Location = New System.Drawing.Point(162, 26)
        Me.txtDataBolla.Name = "txtDataBolla"
        Me.txtDataBolla.Size = New System.Drawing.Size(57, 19)
        Me.txtDataBolla.TabIndex = 477
        '
        'btnDelData
        '
        Me.btnDelData.BackColor = System.Drawing.Color.Red
        Me.btnDelData.Location = New System.Drawing.Point(222, 27)
        Me.btnDelData.Name = "btnDelData"
        Me.btnDelData.Size = New System.Drawing.Size(15, 19)
        Me.btnDelData.TabIndex = 482
        '
        'Frm_RientroScatole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDelData)
        Me.Controls.Add(Me.txtDataBolla)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnQta)
        Me.Controls.Add(Me.pnl)
        Me.Controls.Add(Me.labBolla)
        Me.Controls.Add(Me.txtBolla)
        Me.Controls.Add(Me.chkDispo)
        Me.Controls.Add(Me.dgArtCol)
        Me.Controls.Add(Me.dgScatole)
        Me.Controls.Add(Me.btnScatole)
        Me.Controls.Add(Me.labOrd)
        Me.Controls.Add(Me.txtOrdDsp)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.btnRemove)
        Me.KeyPreview = True
        Me.Name = "Frm_RientroScatole"
        Me.Text = "Frm_RientroScatole"
        Me.pnl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents labOrd As System.Windows.Forms.Label
    Friend WithEvents txtOrdDsp As System.Windows.Forms.TextBox
    Friend WithEvents btnScatole As System.Windows.Forms.Button
    Friend WithEvents dgArtCol As System.Windows.Forms.DataGrid
    Friend WithEvents dgScatole As System.Windows.Forms.DataGrid
    Friend WithEvents chkDispo As System.Windows.Forms.CheckBox
    Friend WithEvents labBolla As System.Windows.Forms.Label
    Friend WithEvents txtBolla As System.Windows.Forms.TextBox
    Friend WithEvents pnl As System.Windows.Forms.Panel
    Friend WithEvents labUbicazione As System.Windows.Forms.Label
    Friend WithEvents txtUbic As System.Windows.Forms.TextBox
    Friend WithEvents labMagIn As System.Windows.Forms.Label
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents labScatola As System.Windows.Forms.Label
    Friend WithEvents txtScatolaDa As System.Windows.Forms.TextBox
    Friend WithEvents btnQta As System.Windows.Forms.Button
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents btnDelUbic As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDataBolla As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtScatolaA As System.Windows.Forms.TextBox
    Friend WithEvents btnDelData As System.Windows.Forms.Button
End Class
