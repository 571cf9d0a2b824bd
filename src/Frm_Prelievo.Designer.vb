<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Prelievo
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
        Me.labVel = New System.Windows.Forms.Label
        Me.boxVel = New System.Windows.Forms.ComboBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnInvia = New System.Windows.Forms.Button
        Me.boxMagOut = New System.Windows.Forms.ComboBox
        Me.labMagOut = New System.Windows.Forms.Label
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.btnDelUbic = New System.Windows.Forms.Button
        Me.txtKg = New System.Windows.Forms.TextBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.Griglia = New System.Windows.Forms.DataGrid
        Me.boxCau = New System.Windows.Forms.ComboBox
        Me.labMagIn = New System.Windows.Forms.Label
        Me.labCau = New System.Windows.Forms.Label
        Me.chkDispo = New System.Windows.Forms.CheckBox
        Me.txtMt = New System.Windows.Forms.TextBox
        Me.labMt = New System.Windows.Forms.Label
        Me.txtUbicazione = New System.Windows.Forms.TextBox
        Me.labUbicazione = New System.Windows.Forms.Label
        Me.LabOper = New System.Windows.Forms.Label
        Me.txtOper = New System.Windows.Forms.TextBox
        Me.pnlPrinter = New System.Windows.Forms.Panel
        Me.labCopie = New System.Windows.Forms.Label
        Me.txtCopie = New System.Windows.Forms.TextBox
        Me.txtPrinter = New System.Windows.Forms.TextBox
        Me.labPrinter = New System.Windows.Forms.Label
        Me.chkStampa = New System.Windows.Forms.CheckBox
        Me.labNrConf = New System.Windows.Forms.Label
        Me.txtNrConf = New System.Windows.Forms.TextBox
        Me.txtNrConfOld = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPartita = New System.Windows.Forms.TextBox
        Me.txtBagno = New System.Windows.Forms.TextBox
        Me.dgF = New System.Windows.Forms.DataGrid
        Me.pnlPrinter.SuspendLayout()
        Me.SuspendLayout()
        '
        'labVel
        '
        Me.labVel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labVel.ForeColor = System.Drawing.Color.Black
        Me.labVel.Location = New System.Drawing.Point(6, 19)
        Me.labVel.Name = "labVel"
        Me.labVel.Size = New System.Drawing.Size(57, 15)
        Me.labVel.Text = "Velocizza"
        Me.labVel.Visible = False
        '
        'boxVel
        '
        Me.boxVel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        ' A list: the velocizza code is picked from those loaded, not typed in the 15-pixel combo.
        Me.boxVel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxVel.Location = New System.Drawing.Point(59, 14)
        Me.boxVel.Name = "boxVel"
        Me.boxVel.Size = New System.Drawing.Size(15, 20)
        Me.boxVel.TabIndex = 368
        Me.boxVel.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(3, 101)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(60, 25)
        Me.btnAdd.TabIndex = 367
        Me.btnAdd.Text = "Add"
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(75, 101)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(90, 25)
        Me.btnInvia.TabIndex = 366
        Me.btnInvia.Text = "Invia"
        '
        'boxMagOut
        '
        Me.boxMagOut.Enabled = False
        Me.boxMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagOut.Location = New System.Drawing.Point(162, 75)
        Me.boxMagOut.Name = "boxMagOut"
        Me.boxMagOut.Size = New System.Drawing.Size(75, 20)
        Me.boxMagOut.TabIndex = 365
        Me.boxMagOut.Visible = False
        '
        'labMagOut
        '
        Me.labMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagOut.ForeColor = System.Drawing.Color.Black
        Me.labMagOut.Location = New System.Drawing.Point(135, 80)
        Me.labMagOut.Name = "labMagOut"
        Me.labMagOut.Size = New System.Drawing.Size(32, 15)
        Me.labMagOut.Text = "Out"
        Me.labMagOut.Visible = False
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(162, 51)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(75, 20)
        Me.boxMagIn.TabIndex = 364
        Me.boxMagIn.Visible = False
        '
        'btnDelUbic
        '
        Me.btnDelUbic.BackColor = System.Drawing.Color.Red
        Me.btnDelUbic.Location = New System.Drawing.Point(123, 4)
        Me.btnDelUbic.Name = "btnDelUbic"
        Me.btnDelUbic.Size = New System.Drawing.Size(15, 19)
        Me.btnDelUbic.TabIndex = 363
        '
        'txtKg
        '
        Me.txtKg.AcceptsTab = True
        Me.txtKg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKg.Location = New System.Drawing.Point(201, 4)
        Me.txtKg.Name = "txtKg"
        Me.txtKg.Size = New System.Drawing.Size(37, 19)
        Me.txtKg.TabIndex = 362
        Me.txtKg.Visible = False
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(178, 101)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(60, 25)
        Me.btnRemove.TabIndex = 361
        Me.btnRemove.Text = "Del"
        '
        'Griglia
        '
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Griglia.Location = New System.Drawing.Point(3, 132)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.Size = New System.Drawing.Size(235, 112)
        Me.Griglia.TabIndex = 360
        '
        'boxCau
        '
        Me.boxCau.Enabled = False
        Me.boxCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxCau.Location = New System.Drawing.Point(113, 58)
        Me.boxCau.Name = "boxCau"
        Me.boxCau.Size = New System.Drawing.Size(28, 20)
        Me.boxCau.TabIndex = 359
        '
        'labMagIn
        '
        Me.labMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagIn.ForeColor = System.Drawing.Color.Black
        Me.labMagIn.Location = New System.Drawing.Point(135, 56)
        Me.labMagIn.Name = "labMagIn"
        Me.labMagIn.Size = New System.Drawing.Size(28, 15)
        Me.labMagIn.Text = "In"
        Me.labMagIn.Visible = False
        '
        'labCau
        '
        Me.labCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCau.ForeColor = System.Drawing.Color.Black
        Me.labCau.Location = New System.Drawing.Point(59, 63)
        Me.labCau.Name = "labCau"
        Me.labCau.Size = New System.Drawing.Size(52, 15)
        Me.labCau.Text = "Causale"
        '
        'chkDispo
        '
        Me.chkDispo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.chkDispo.ForeColor = System.Drawing.Color.Blue
        Me.chkDispo.Location = New System.Drawing.Point(80, 14)
        Me.chkDispo.Name = "chkDispo"
        Me.chkDispo.Size = New System.Drawing.Size(78, 18)
        Me.chkDispo.TabIndex = 358
        Me.chkDispo.Text = "Scelta Dispo"
        Me.chkDispo.Visible = False
        '
        'txtMt
        '
        Me.txtMt.AcceptsTab = True
        Me.txtMt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtMt.Location = New System.Drawing.Point(162, 4)
        Me.txtMt.Name = "txtMt"
        Me.txtMt.ReadOnly = True
        Me.txtMt.Size = New System.Drawing.Size(37, 19)
        Me.txtMt.TabIndex = 357
        Me.txtMt.Visible = False
        '
        'labMt
        '
        Me.labMt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMt.ForeColor = System.Drawing.Color.Black
        Me.labMt.Location = New System.Drawing.Point(135, 6)
        Me.labMt.Name = "labMt"
        Me.labMt.Size = New System.Drawing.Size(30, 20)
        Me.labMt.Text = "Mt."
        Me.labMt.Visible = False
        '
        'txtUbicazione
        '
        Me.txtUbicazione.Enabled = False
        Me.txtUbicazione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbicazione.Location = New System.Drawing.Point(57, 76)
        Me.txtUbicazione.Name = "txtUbicazione"
        Me.txtUbicazione.Size = New System.Drawing.Size(67, 19)
        Me.txtUbicazione.TabIndex = 356
        '
        'labUbicazione
        '
        Me.labUbicazione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labUbicazione.ForeColor = System.Drawing.Color.Black
        Me.labUbicazione.Location = New System.Drawing.Point(2, 80)
        Me.labUbicazione.Name = "labUbicazione"
        Me.labUbicazione.Size = New System.Drawing.Size(57, 15)
        Me.labUbicazione.Text = "Ubicaz."
        '
        'LabOper
        '
        Me.LabOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabOper.ForeColor = System.Drawing.Color.Black
        Me.LabOper.Location = New System.Drawing.Point(1, 6)
        Me.LabOper.Name = "LabOper"
        Me.LabOper.Size = New System.Drawing.Size(52, 20)
        Me.LabOper.Text = "Oper"
        '
        'txtOper
        '
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(58, 4)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(66, 19)
        Me.txtOper.TabIndex = 355
        '
        'pnlPrinter
        '
        Me.pnlPrinter.Controls.Add(Me.labCopie)
        Me.pnlPrinter.Controls.Add(Me.txtCopie)
        Me.pnlPrinter.Controls.Add(Me.txtPrinter)
        Me.pnlPrinter.Controls.Add(Me.labPrinter)
        Me.pnlPrinter.Controls.Add(Me.chkStampa)
        Me.pnlPrinter.Location = New System.Drawing.Point(2, 244)
        Me.pnlPrinter.Name = "pnlPrinter"
        Me.pnlPrinter.Size = New System.Drawing.Size(235, 21)
        Me.pnlPrinter.Visible = False
        '
        'labCopie
        '
        Me.labCopie.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCopie.ForeColor = System.Drawing.Color.Black
        Me.labCopie.Location = New System.Drawing.Point(174, 3)
        Me.labCopie.Name = "labCopie"
        Me.labCopie.Size = New System.Drawing.Size(35, 17)
        Me.labCopie.Text = "Copie"
        Me.labCopie.Visible = False
        '
        'txtCopie
        '
        Me.txtCopie.AcceptsTab = True
        Me.txtCopie.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCopie.Location = New System.Drawing.Point(211, 1)
        Me.txtCopie.Name = "txtCopie"
        Me.txtCopie.Size = New System.Drawing.Size(22, 19)
        Me.txtCopie.TabIndex = 390
        Me.txtCopie.Text = "1"
        Me.txtCopie.Visible = False
        '
        'txtPrinter
        '
        Me.txtPrinter.AcceptsTab = True
        Me.txtPrinter.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtPrinter.Location = New System.Drawing.Point(144, 1)
        Me.txtPrinter.Name = "txtPrinter"
        Me.txtPrinter.Size = New System.Drawing.Size(23, 19)
        Me.txtPrinter.TabIndex = 389
        Me.txtPrinter.Visible = False
        '
        'labPrinter
        '
        Me.labPrinter.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labPrinter.ForeColor = System.Drawing.Color.Black
        Me.labPrinter.Location = New System.Drawing.Point(103, 3)
        Me.labPrinter.Name = "labPrinter"
        Me.labPrinter.Size = New System.Drawing.Size(36, 17)
        Me.labPrinter.Text = "Printer"
        Me.labPrinter.Visible = False
        '
        'chkStampa
        '
        Me.chkStampa.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.chkStampa.ForeColor = System.Drawing.Color.Black
        Me.chkStampa.Location = New System.Drawing.Point(-3, 1)
        Me.chkStampa.Name = "chkStampa"
        Me.chkStampa.Size = New System.Drawing.Size(98, 18)
        Me.chkStampa.TabIndex = 388
        Me.chkStampa.Text = "Stampa bolla"
        '
        'labNrConf
        '
        Me.labNrConf.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labNrConf.ForeColor = System.Drawing.Color.Black
        Me.labNrConf.Location = New System.Drawing.Point(135, 33)
        Me.labNrConf.Name = "labNrConf"
        Me.labNrConf.Size = New System.Drawing.Size(52, 15)
        Me.labNrConf.Text = "Nr."
        Me.labNrConf.Visible = False
        '
        'txtNrConf
        '
        Me.txtNrConf.AcceptsTab = True
        Me.txtNrConf.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtNrConf.Location = New System.Drawing.Point(201, 27)
        Me.txtNrConf.Name = "txtNrConf"
        Me.txtNrConf.Size = New System.Drawing.Size(37, 19)
        Me.txtNrConf.TabIndex = 377
        Me.txtNrConf.Text = "1"
        Me.txtNrConf.Visible = False
        '
        'txtNrConfOld
        '
        Me.txtNrConfOld.AcceptsTab = True
        Me.txtNrConfOld.Enabled = False
        Me.txtNrConfOld.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtNrConfOld.Location = New System.Drawing.Point(162, 27)
        Me.txtNrConfOld.Name = "txtNrConfOld"
        Me.txtNrConfOld.Size = New System.Drawing.Size(37, 19)
        Me.txtNrConfOld.TabIndex = 387
        Me.txtNrConfOld.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(2, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 15)
        Me.Label1.Text = "Partita"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(2, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.Text = "Bagno"
        '
        'txtPartita
        '
        Me.txtPartita.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtPartita.Location = New System.Drawing.Point(57, 52)
        Me.txtPartita.Name = "txtPartita"
        Me.txtPartita.Size = New System.Drawing.Size(67, 19)
        Me.txtPartita.TabIndex = 401
        '
        'txtBagno
        '
        Me.txtBagno.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtBagno.Location = New System.Drawing.Point(57, 27)
        Me.txtBagno.Name = "txtBagno"
        Me.txtBagno.Size = New System.Drawing.Size(67, 19)
        Me.txtBagno.TabIndex = 402
        '
        'dgF
        '
        Me.dgF.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgF.Location = New System.Drawing.Point(0, 101)
        Me.dgF.Name = "dgF"
        Me.dgF.Size = New System.Drawing.Size(240, 164)
        Me.dgF.TabIndex = 414
        Me.dgF.Visible = False
        '
        'Frm_Prelievo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgF)
        Me.Controls.Add(Me.txtBagno)
        Me.Controls.Add(Me.txtPartita)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNrConfOld)
        Me.Controls.Add(Me.txtNrConf)
        Me.Controls.Add(Me.labNrConf)
        Me.Controls.Add(Me.pnlPrinter)
        Me.Controls.Add(Me.labVel)
        Me.Controls.Add(Me.boxVel)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.boxMagOut)
        Me.Controls.Add(Me.labMagOut)
        Me.Controls.Add(Me.boxMagIn)
        Me.Controls.Add(Me.btnDelUbic)
        Me.Controls.Add(Me.txtKg)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.boxCau)
        Me.Controls.Add(Me.labMagIn)
        Me.Controls.Add(Me.labCau)
        Me.Controls.Add(Me.chkDispo)
        Me.Controls.Add(Me.txtMt)
        Me.Controls.Add(Me.labMt)
        Me.Controls.Add(Me.txtUbicazione)
        Me.Controls.Add(Me.labUbicazione)
        Me.Controls.Add(Me.LabOper)
        Me.Controls.Add(Me.txtOper)
        Me.KeyPreview = True
        Me.Name = "Frm_Prelievo"
        Me.Text = "Prelievo"
        Me.pnlPrinter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labVel As System.Windows.Forms.Label
    Friend WithEvents boxVel As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents boxMagOut As System.Windows.Forms.ComboBox
    Friend WithEvents labMagOut As System.Windows.Forms.Label
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents btnDelUbic As System.Windows.Forms.Button
    Friend WithEvents txtKg As System.Windows.Forms.TextBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGrid
    Friend WithEvents boxCau As System.Windows.Forms.ComboBox
    Friend WithEvents labMagIn As System.Windows.Forms.Label
    Friend WithEvents labCau As System.Windows.Forms.Label
    Friend WithEvents chkDispo As System.Windows.Forms.CheckBox
    Friend WithEvents txtMt As System.Windows.Forms.TextBox
    Friend WithEvents labMt As System.Windows.Forms.Label
    Friend WithEvents txtUbicazione As System.Windows.Forms.TextBox
    Friend WithEvents labUbicazione As System.Windows.Forms.Label
    Friend WithEvents LabOper As System.Windows.Forms.Label
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents pnlPrinter As System.Windows.Forms.Panel
    Friend WithEvents labCopie As System.Windows.Forms.Label
    Friend WithEvents txtCopie As System.Windows.Forms.TextBox
    Friend WithEvents txtPrinter As System.Windows.Forms.TextBox
    Friend WithEvents labPrinter As System.Windows.Forms.Label
    Friend WithEvents chkStampa As System.Windows.Forms.CheckBox
    Friend WithEvents labNrConf As System.Windows.Forms.Label
    Friend WithEvents txtNrConf As System.Windows.Forms.TextBox
    Friend WithEvents txtNrConfOld As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPartita As System.Windows.Forms.TextBox
    Friend WithEvents txtBagno As System.Windows.Forms.TextBox
    Friend WithEvents dgF As System.Windows.Forms.DataGrid
End Class
