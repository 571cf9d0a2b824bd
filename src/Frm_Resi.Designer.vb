<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Resi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents Indietro As System.Windows.Forms.MenuItem
    Friend WithEvents dgCapi As System.Windows.Forms.DataGrid
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents boxCau As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCapo1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCol As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtArt As System.Windows.Forms.TextBox
    Friend WithEvents btnAnnullaCapo As System.Windows.Forms.Button
    Friend WithEvents btnOkCapo As System.Windows.Forms.Button
    Friend WithEvents numQta As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUbic As System.Windows.Forms.Label
    Private WithEvents txtUbic As System.Windows.Forms.TextBox
    Friend WithEvents lblMag As System.Windows.Forms.Label
    Friend WithEvents boxMagOut As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCliente As System.Windows.Forms.Panel
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents labCliente As System.Windows.Forms.Label
    Friend WithEvents pnlCapo As System.Windows.Forms.Panel
    Friend WithEvents btnPnlCapo1 As System.Windows.Forms.Button
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents labQta As System.Windows.Forms.Label
    Friend WithEvents labCapo As System.Windows.Forms.Label
    Friend WithEvents txtCapo As System.Windows.Forms.TextBox
    Friend WithEvents btnDelCliente As System.Windows.Forms.Button
    Friend WithEvents chkBarcode As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.Indietro = New System.Windows.Forms.MenuItem
        Me.dgCapi = New System.Windows.Forms.DataGrid
        Me.btnInvia = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.boxCau = New System.Windows.Forms.ComboBox
        Me.pnlCapo1 = New System.Windows.Forms.Panel
        Me.chkBarcode = New System.Windows.Forms.CheckBox
        Me.lblMag = New System.Windows.Forms.Label
        Me.lblUbic = New System.Windows.Forms.Label
        Me.txtUbic = New System.Windows.Forms.TextBox
        Me.numQta = New System.Windows.Forms.NumericUpDown
        Me.btnAnnullaCapo = New System.Windows.Forms.Button
        Me.btnOkCapo = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTag = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCol = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtArt = New System.Windows.Forms.TextBox
        Me.boxMagOut = New System.Windows.Forms.ComboBox
        Me.pnlCliente = New System.Windows.Forms.Panel
        Me.btnDelCliente = New System.Windows.Forms.Button
        Me.labCliente = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlCapo = New System.Windows.Forms.Panel
        Me.btnPnlCapo1 = New System.Windows.Forms.Button
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.labQta = New System.Windows.Forms.Label
        Me.labCapo = New System.Windows.Forms.Label
        Me.txtCapo = New System.Windows.Forms.TextBox
        Me.pnlCapo1.SuspendLayout()
        Me.pnlCliente.SuspendLayout()
        Me.pnlCapo.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.Indietro)
        '
        'Indietro
        '
        Me.Indietro.Text = "< Indietro"
        '
        'dgCapi
        '
        Me.dgCapi.BackgroundColor = System.Drawing.Color.FromArgb(128, 128, 128)
        Me.dgCapi.Location = New System.Drawing.Point(0, 109)
        Me.dgCapi.Name = "dgCapi"
        Me.dgCapi.Size = New System.Drawing.Size(238, 156)
        Me.dgCapi.TabIndex = 430
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(82, 80)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(80, 28)
        Me.btnInvia.TabIndex = 448
        Me.btnInvia.Text = "Invia"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(189, 80)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(50, 28)
        Me.btnRemove.TabIndex = 451
        Me.btnRemove.Text = "Del"
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(0, 80)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(60, 28)
        Me.btnAdd.TabIndex = 454
        Me.btnAdd.Text = "Add"
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(140, 77)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(28, 20)
        Me.boxMagIn.TabIndex = 457
        Me.boxMagIn.Visible = False
        '
        'boxCau
        '
        Me.boxCau.Enabled = False
        Me.boxCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        ' A list, as on the handheld: Mono's editable combo hangs on closing when it is 24 pixels
        ' wide or narrower, as its text area is then under 3 pixels.
        Me.boxCau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxCau.Location = New System.Drawing.Point(208, 39)
        Me.boxCau.Name = "boxCau"
        Me.boxCau.Size = New System.Drawing.Size(23, 20)
        Me.boxCau.TabIndex = 459
        Me.boxCau.Visible = False
        '
        'pnlCapo1
        '
        Me.pnlCapo1.BackColor = System.Drawing.Color.LightGray
        Me.pnlCapo1.Controls.Add(Me.chkBarcode)
        Me.pnlCapo1.Controls.Add(Me.lblMag)
        Me.pnlCapo1.Controls.Add(Me.lblUbic)
        Me.pnlCapo1.Controls.Add(Me.txtUbic)
        Me.pnlCapo1.Controls.Add(Me.boxMagIn)
        Me.pnlCapo1.Controls.Add(Me.numQta)
        Me.pnlCapo1.Controls.Add(Me.btnAnnullaCapo)
        Me.pnlCapo1.Controls.Add(Me.btnOkCapo)
        Me.pnlCapo1.Controls.Add(Me.Label4)
        Me.pnlCapo1.Controls.Add(Me.Label3)
        Me.pnlCapo1.Controls.Add(Me.txtTag)
        Me.pnlCapo1.Controls.Add(Me.Label2)
        Me.pnlCapo1.Controls.Add(Me.txtCol)
        Me.pnlCapo1.Controls.Add(Me.Label1)
        Me.pnlCapo1.Controls.Add(Me.txtArt)
        Me.pnlCapo1.Controls.Add(Me.boxCau)
        Me.pnlCapo1.Location = New System.Drawing.Point(1, 80)
        Me.pnlCapo1.Name = "pnlCapo1"
        Me.pnlCapo1.Size = New System.Drawing.Size(237, 108)
        Me.pnlCapo1.Visible = False
        '
        'chkBarcode
        '
        Me.chkBarcode.Location = New System.Drawing.Point(3, 77)
        Me.chkBarcode.Name = "chkBarcode"
        Me.chkBarcode.Size = New System.Drawing.Size(166, 22)
        Me.chkBarcode.TabIndex = 485
        Me.chkBarcode.Text = "Code"
        '
        'lblMag
        '
        Me.lblMag.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMag.ForeColor = System.Drawing.Color.Blue
        Me.lblMag.Location = New System.Drawing.Point(99, 84)
        Me.lblMag.Name = "lblMag"
        Me.lblMag.Size = New System.Drawing.Size(39, 13)
        Me.lblMag.Text = "Mag."
        Me.lblMag.Visible = False
        '
        'lblUbic
        '
        Me.lblUbic.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblUbic.ForeColor = System.Drawing.Color.Blue
        Me.lblUbic.Location = New System.Drawing.Point(189, 59)
        Me.lblUbic.Name = "lblUbic"
        Me.lblUbic.Size = New System.Drawing.Size(17, 15)
        Me.lblUbic.Text = "Ubicaz."
        Me.lblUbic.Visible = False
        '
        'txtUbic
        '
        Me.txtUbic.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbic.Location = New System.Drawing.Point(212, 52)
        Me.txtUbic.Name = "txtUbic"
        Me.txtUbic.Size = New System.Drawing.Size(19, 19)
        Me.txtUbic.TabIndex = 480
        Me.txtUbic.Visible = False
        '
        'numQta
        '
        Me.numQta.Location = New System.Drawing.Point(122, 49)
        Me.numQta.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numQta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQta.Name = "numQta"
        Me.numQta.Size = New System.Drawing.Size(58, 22)
        Me.numQta.TabIndex = 474
        Me.numQta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnAnnullaCapo
        '
        Me.btnAnnullaCapo.BackColor = System.Drawing.Color.Red
        Me.btnAnnullaCapo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAnnullaCapo.ForeColor = System.Drawing.Color.Black
        Me.btnAnnullaCapo.Location = New System.Drawing.Point(174, 77)
        Me.btnAnnullaCapo.Name = "btnAnnullaCapo"
        Me.btnAnnullaCapo.Size = New System.Drawing.Size(60, 28)
        Me.btnAnnullaCapo.TabIndex = 473
        Me.btnAnnullaCapo.Text = "Annulla"
        '
        'btnOkCapo
        '
        Me.btnOkCapo.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnOkCapo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkCapo.ForeColor = System.Drawing.Color.Black
        Me.btnOkCapo.Location = New System.Drawing.Point(174, 5)
        Me.btnOkCapo.Name = "btnOkCapo"
        Me.btnOkCapo.Size = New System.Drawing.Size(60, 28)
        Me.btnOkCapo.TabIndex = 472
        Me.btnOkCapo.Text = "OK"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(93, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 15)
        Me.Label4.Text = "Qta"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(3, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 19)
        Me.Label3.Text = "Taglia"
        '
        'txtTag
        '
        Me.txtTag.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTag.Location = New System.Drawing.Point(51, 49)
        Me.txtTag.Name = "txtTag"
        Me.txtTag.Size = New System.Drawing.Size(36, 19)
        Me.txtTag.TabIndex = 467
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(3, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 19)
        Me.Label2.Text = "Colore"
        '
        'txtCol
        '
        Me.txtCol.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCol.Location = New System.Drawing.Point(51, 25)
        Me.txtCol.MaxLength = 6
        Me.txtCol.Name = "txtCol"
        Me.txtCol.Size = New System.Drawing.Size(58, 19)
        Me.txtCol.TabIndex = 464
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 19)
        Me.Label1.Text = "Articolo"
        '
        'txtArt
        '
        Me.txtArt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtArt.Location = New System.Drawing.Point(51, 2)
        Me.txtArt.MaxLength = 8
        Me.txtArt.Name = "txtArt"
        Me.txtArt.Size = New System.Drawing.Size(87, 19)
        Me.txtArt.TabIndex = 461
        '
        'boxMagOut
        '
        Me.boxMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagOut.Location = New System.Drawing.Point(0, 3)
        Me.boxMagOut.Name = "boxMagOut"
        Me.boxMagOut.Size = New System.Drawing.Size(238, 20)
        Me.boxMagOut.TabIndex = 459
        Me.boxMagOut.Visible = False
        '
        'pnlCliente
        '
        Me.pnlCliente.BackColor = System.Drawing.Color.LightGray
        Me.pnlCliente.Controls.Add(Me.btnDelCliente)
        Me.pnlCliente.Controls.Add(Me.labCliente)
        Me.pnlCliente.Controls.Add(Me.txtCliente)
        Me.pnlCliente.Controls.Add(Me.Label5)
        Me.pnlCliente.Location = New System.Drawing.Point(0, 27)
        Me.pnlCliente.Name = "pnlCliente"
        Me.pnlCliente.Size = New System.Drawing.Size(238, 22)
        Me.pnlCliente.Visible = False
        '
        'btnDelCliente
        '
        Me.btnDelCliente.BackColor = System.Drawing.Color.Red
        Me.btnDelCliente.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnDelCliente.ForeColor = System.Drawing.Color.Black
        Me.btnDelCliente.Location = New System.Drawing.Point(104, 1)
        Me.btnDelCliente.Name = "btnDelCliente"
        Me.btnDelCliente.Size = New System.Drawing.Size(25, 19)
        Me.btnDelCliente.TabIndex = 473
        '
        'labCliente
        '
        Me.labCliente.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCliente.ForeColor = System.Drawing.Color.Blue
        Me.labCliente.Location = New System.Drawing.Point(135, 2)
        Me.labCliente.Name = "labCliente"
        Me.labCliente.Size = New System.Drawing.Size(102, 15)
        '
        'txtCliente
        '
        Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCliente.Location = New System.Drawing.Point(46, 1)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(58, 19)
        Me.txtCliente.TabIndex = 464
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(3, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 19)
        Me.Label5.Text = "Cliente"
        '
        'pnlCapo
        '
        Me.pnlCapo.BackColor = System.Drawing.Color.LightGray
        Me.pnlCapo.Controls.Add(Me.btnPnlCapo1)
        Me.pnlCapo.Controls.Add(Me.txtQta)
        Me.pnlCapo.Controls.Add(Me.labQta)
        Me.pnlCapo.Controls.Add(Me.labCapo)
        Me.pnlCapo.Controls.Add(Me.txtCapo)
        Me.pnlCapo.Location = New System.Drawing.Point(0, 51)
        Me.pnlCapo.Name = "pnlCapo"
        Me.pnlCapo.Size = New System.Drawing.Size(239, 24)
        Me.pnlCapo.Visible = False
        '
        'btnPnlCapo1
        '
        Me.btnPnlCapo1.BackColor = System.Drawing.Color.SkyBlue
        Me.btnPnlCapo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnPnlCapo1.ForeColor = System.Drawing.Color.White
        Me.btnPnlCapo1.Location = New System.Drawing.Point(145, 1)
        Me.btnPnlCapo1.Name = "btnPnlCapo1"
        Me.btnPnlCapo1.Size = New System.Drawing.Size(30, 20)
        Me.btnPnlCapo1.TabIndex = 442
        Me.btnPnlCapo1.Text = "?"
        '
        'txtQta
        '
        Me.txtQta.AcceptsReturn = True
        Me.txtQta.AcceptsTab = True
        Me.txtQta.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtQta.Location = New System.Drawing.Point(209, 0)
        Me.txtQta.MaxLength = 2
        Me.txtQta.Name = "txtQta"
        Me.txtQta.Size = New System.Drawing.Size(30, 23)
        Me.txtQta.TabIndex = 396
        Me.txtQta.Text = "1"
        '
        'labQta
        '
        Me.labQta.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labQta.ForeColor = System.Drawing.Color.Blue
        Me.labQta.Location = New System.Drawing.Point(181, 4)
        Me.labQta.Name = "labQta"
        Me.labQta.Size = New System.Drawing.Size(22, 15)
        Me.labQta.Text = "Qta"
        '
        'labCapo
        '
        Me.labCapo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCapo.ForeColor = System.Drawing.Color.Blue
        Me.labCapo.Location = New System.Drawing.Point(3, 4)
        Me.labCapo.Name = "labCapo"
        Me.labCapo.Size = New System.Drawing.Size(29, 19)
        Me.labCapo.Text = "Capo"
        '
        'txtCapo
        '
        Me.txtCapo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCapo.Location = New System.Drawing.Point(38, 1)
        Me.txtCapo.Name = "txtCapo"
        Me.txtCapo.Size = New System.Drawing.Size(101, 19)
        Me.txtCapo.TabIndex = 395
        '
        'Frm_Resi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlCapo)
        Me.Controls.Add(Me.pnlCliente)
        Me.Controls.Add(Me.boxMagOut)
        Me.Controls.Add(Me.pnlCapo1)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.dgCapi)
        Me.KeyPreview = True
        Me.Name = "Frm_Resi"
        Me.Text = "FrmResi"
        Me.pnlCapo1.ResumeLayout(False)
        Me.pnlCliente.ResumeLayout(False)
        Me.pnlCapo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
