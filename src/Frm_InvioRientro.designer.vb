<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_InvioRientro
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.griglia = New System.Windows.Forms.DataGrid()
        Me.boxMagIn = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnInvia = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnBolla = New System.Windows.Forms.Button()
        Me.boxMagOut = New System.Windows.Forms.ComboBox()
        Me.labMagOut = New System.Windows.Forms.Label()
        Me.boxTel = New System.Windows.Forms.ComboBox()
        Me.labTel = New System.Windows.Forms.Label()
        Me.labOper = New System.Windows.Forms.Label()
        Me.txtOper = New System.Windows.Forms.TextBox()
        Me.pnlMand = New System.Windows.Forms.Panel()
        Me.dpData = New System.Windows.Forms.DateTimePicker()
        Me.txtSigla = New System.Windows.Forms.TextBox()
        Me.labMand = New System.Windows.Forms.Label()
        Me.txtNrMand = New System.Windows.Forms.TextBox()
        Me.panelOper = New System.Windows.Forms.Panel()
        Me.btnDelMt = New System.Windows.Forms.Button()
        Me.btnDelKg = New System.Windows.Forms.Button()
        Me.labArt = New System.Windows.Forms.Label()
        Me.txtArt = New System.Windows.Forms.TextBox()
        Me.txtKg = New System.Windows.Forms.TextBox()
        Me.labKg = New System.Windows.Forms.Label()
        Me.labMt = New System.Windows.Forms.Label()
        Me.txtMt = New System.Windows.Forms.TextBox()
        Me.labMagIn = New System.Windows.Forms.Label()
        Me.boxDescr = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.pnlMand.SuspendLayout()
        Me.panelOper.SuspendLayout()
        Me.SuspendLayout()
        '
        'griglia
        '
        Me.griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.griglia.Location = New System.Drawing.Point(0, 159)
        Me.griglia.Name = "griglia"
        Me.griglia.Size = New System.Drawing.Size(235, 81)
        Me.griglia.TabIndex = 225
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(48, 0)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(187, 19)
        Me.boxMagIn.TabIndex = 236
        Me.boxMagIn.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.Controls.Add(Me.btnInvia)
        Me.Panel1.Controls.Add(Me.btnRemove)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.btnBolla)
        Me.Panel1.Controls.Add(Me.boxMagOut)
        Me.Panel1.Controls.Add(Me.labMagOut)
        Me.Panel1.Controls.Add(Me.boxTel)
        Me.Panel1.Controls.Add(Me.labTel)
        Me.Panel1.Controls.Add(Me.labOper)
        Me.Panel1.Controls.Add(Me.txtOper)
        Me.Panel1.Controls.Add(Me.pnlMand)
        Me.Panel1.Controls.Add(Me.panelOper)
        Me.Panel1.Controls.Add(Me.labMagIn)
        Me.Panel1.Controls.Add(Me.boxMagIn)
        Me.Panel1.Controls.Add(Me.griglia)
        Me.Panel1.Location = New System.Drawing.Point(2, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(235, 240)
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(57, 135)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(69, 25)
        Me.btnInvia.TabIndex = 382
        Me.btnInvia.Text = "Invia"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(185, 135)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(50, 25)
        Me.btnRemove.TabIndex = 375
        Me.btnRemove.Text = "Del"
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(1, 135)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(50, 25)
        Me.btnAdd.TabIndex = 374
        Me.btnAdd.Text = "Add"
        '
        'btnBolla
        '
        Me.btnBolla.BackColor = System.Drawing.Color.White
        Me.btnBolla.Location = New System.Drawing.Point(128, 135)
        Me.btnBolla.Name = "btnBolla"
        Me.btnBolla.Size = New System.Drawing.Size(52, 25)
        Me.btnBolla.TabIndex = 308
        Me.btnBolla.Text = "? Bolla"
        Me.btnBolla.Visible = False
        '
        'boxMagOut
        '
        Me.boxMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagOut.Location = New System.Drawing.Point(48, 44)
        Me.boxMagOut.Name = "boxMagOut"
        Me.boxMagOut.Size = New System.Drawing.Size(186, 19)
        Me.boxMagOut.TabIndex = 343
        '
        'labMagOut
        '
        Me.labMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagOut.ForeColor = System.Drawing.Color.Blue
        Me.labMagOut.Location = New System.Drawing.Point(0, 49)
        Me.labMagOut.Name = "labMagOut"
        Me.labMagOut.Size = New System.Drawing.Size(51, 15)
        Me.labMagOut.Text = "MagOut"
        '
        'boxTel
        '
        Me.boxTel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxTel.Location = New System.Drawing.Point(165, 22)
        Me.boxTel.Name = "boxTel"
        Me.boxTel.Size = New System.Drawing.Size(69, 19)
        Me.boxTel.TabIndex = 336
        Me.boxTel.Visible = False
        '
        'labTel
        '
        Me.labTel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labTel.ForeColor = System.Drawing.Color.Blue
        Me.labTel.Location = New System.Drawing.Point(132, 25)
        Me.labTel.Name = "labTel"
        Me.labTel.Size = New System.Drawing.Size(37, 16)
        Me.labTel.Text = "Telaio"
        Me.labTel.Visible = False
        '
        'labOper
        '
        Me.labOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOper.ForeColor = System.Drawing.Color.Blue
        Me.labOper.Location = New System.Drawing.Point(0, 25)
        Me.labOper.Name = "labOper"
        Me.labOper.Size = New System.Drawing.Size(48, 20)
        Me.labOper.Text = "Oper"
        '
        'txtOper
        '
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(48, 23)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(66, 19)
        Me.txtOper.TabIndex = 335
        '
        'pnlMand
        '
        Me.pnlMand.BackColor = System.Drawing.Color.LightGray
        Me.pnlMand.Controls.Add(Me.dpData)
        Me.pnlMand.Controls.Add(Me.txtSigla)
        Me.pnlMand.Controls.Add(Me.labMand)
        Me.pnlMand.Controls.Add(Me.txtNrMand)
        Me.pnlMand.Location = New System.Drawing.Point(1, 68)
        Me.pnlMand.Name = "pnlMand"
        Me.pnlMand.Size = New System.Drawing.Size(233, 22)
        '
        'dpData
        '
        Me.dpData.CustomFormat = "dd/MM/yy"
        Me.dpData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpData.Location = New System.Drawing.Point(149, -2)
        Me.dpData.Name = "dpData"
        Me.dpData.Size = New System.Drawing.Size(84, 24)
        Me.dpData.TabIndex = 311
        '
        'txtSigla
        '
        Me.txtSigla.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtSigla.Location = New System.Drawing.Point(47, 0)
        Me.txtSigla.Name = "txtSigla"
        Me.txtSigla.ReadOnly = True
        Me.txtSigla.Size = New System.Drawing.Size(20, 19)
        Me.txtSigla.TabIndex = 309
        '
        'labMand
        '
        Me.labMand.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMand.ForeColor = System.Drawing.Color.Blue
        Me.labMand.Location = New System.Drawing.Point(0, 2)
        Me.labMand.Name = "labMand"
        Me.labMand.Size = New System.Drawing.Size(47, 15)
        Me.labMand.Text = "Mandato"
        '
        'txtNrMand
        '
        Me.txtNrMand.AcceptsTab = True
        Me.txtNrMand.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtNrMand.Location = New System.Drawing.Point(73, 0)
        Me.txtNrMand.Name = "txtNrMand"
        Me.txtNrMand.Size = New System.Drawing.Size(62, 19)
        Me.txtNrMand.TabIndex = 310
        '
        'panelOper
        '
        Me.panelOper.BackColor = System.Drawing.Color.LightGray
        Me.panelOper.Controls.Add(Me.btnDelMt)
        Me.panelOper.Controls.Add(Me.btnDelKg)
        Me.panelOper.Controls.Add(Me.labArt)
        Me.panelOper.Controls.Add(Me.txtArt)
        Me.panelOper.Controls.Add(Me.txtKg)
        Me.panelOper.Controls.Add(Me.labKg)
        Me.panelOper.Controls.Add(Me.labMt)
        Me.panelOper.Controls.Add(Me.txtMt)
        Me.panelOper.Location = New System.Drawing.Point(1, 91)
        Me.panelOper.Name = "panelOper"
        Me.panelOper.Size = New System.Drawing.Size(234, 45)
        '
        'btnDelMt
        '
        Me.btnDelMt.BackColor = System.Drawing.Color.Red
        Me.btnDelMt.Location = New System.Drawing.Point(218, 22)
        Me.btnDelMt.Name = "btnDelMt"
        Me.btnDelMt.Size = New System.Drawing.Size(15, 19)
        Me.btnDelMt.TabIndex = 304
        Me.btnDelMt.TabStop = False
        '
        'btnDelKg
        '
        Me.btnDelKg.BackColor = System.Drawing.Color.Red
        Me.btnDelKg.Location = New System.Drawing.Point(100, 22)
        Me.btnDelKg.Name = "btnDelKg"
        Me.btnDelKg.Size = New System.Drawing.Size(15, 19)
        Me.btnDelKg.TabIndex = 303
        '
        'labArt
        '
        Me.labArt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labArt.ForeColor = System.Drawing.Color.Blue
        Me.labArt.Location = New System.Drawing.Point(0, 5)
        Me.labArt.Name = "labArt"
        Me.labArt.Size = New System.Drawing.Size(46, 20)
        Me.labArt.Text = "Articolo"
        '
        'txtArt
        '
        Me.txtArt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtArt.Location = New System.Drawing.Point(47, 0)
        Me.txtArt.Name = "txtArt"
        Me.txtArt.ReadOnly = True
        Me.txtArt.Size = New System.Drawing.Size(187, 19)
        Me.txtArt.TabIndex = 299
        '
        'txtKg
        '
        Me.txtKg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKg.Location = New System.Drawing.Point(47, 22)
        Me.txtKg.Name = "txtKg"
        Me.txtKg.Size = New System.Drawing.Size(49, 19)
        Me.txtKg.TabIndex = 298
        '
        'labKg
        '
        Me.labKg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labKg.ForeColor = System.Drawing.Color.Blue
        Me.labKg.Location = New System.Drawing.Point(1, 25)
        Me.labKg.Name = "labKg"
        Me.labKg.Size = New System.Drawing.Size(31, 20)
        Me.labKg.Text = "Chili"
        '
        'labMt
        '
        Me.labMt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMt.ForeColor = System.Drawing.Color.Blue
        Me.labMt.Location = New System.Drawing.Point(131, 25)
        Me.labMt.Name = "labMt"
        Me.labMt.Size = New System.Drawing.Size(31, 20)
        Me.labMt.Text = "Metri"
        '
        'txtMt
        '
        Me.txtMt.AcceptsReturn = True
        Me.txtMt.AcceptsTab = True
        Me.txtMt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtMt.Location = New System.Drawing.Point(164, 22)
        Me.txtMt.Name = "txtMt"
        Me.txtMt.Size = New System.Drawing.Size(49, 19)
        Me.txtMt.TabIndex = 296
        '
        'labMagIn
        '
        Me.labMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagIn.ForeColor = System.Drawing.Color.Blue
        Me.labMagIn.Location = New System.Drawing.Point(0, 5)
        Me.labMagIn.Name = "labMagIn"
        Me.labMagIn.Size = New System.Drawing.Size(43, 20)
        Me.labMagIn.Text = "Mag. In"
        '
        'boxDescr
        '
        Me.boxDescr.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxDescr.Location = New System.Drawing.Point(4, 3)
        Me.boxDescr.Name = "boxDescr"
        Me.boxDescr.Size = New System.Drawing.Size(233, 19)
        Me.boxDescr.TabIndex = 271
        '
        'Frm_InvioRientro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.boxDescr)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "Frm_InvioRientro"
        Me.Text = "Frm_InvioRientro"
        Me.Panel1.ResumeLayout(False)
        Me.pnlMand.ResumeLayout(False)
        Me.panelOper.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents griglia As System.Windows.Forms.DataGrid
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents boxDescr As System.Windows.Forms.ComboBox
    Friend WithEvents labMagIn As System.Windows.Forms.Label
    Friend WithEvents panelOper As System.Windows.Forms.Panel
    Friend WithEvents labArt As System.Windows.Forms.Label
    Friend WithEvents txtArt As System.Windows.Forms.TextBox
    Friend WithEvents txtKg As System.Windows.Forms.TextBox
    Friend WithEvents labKg As System.Windows.Forms.Label
    Friend WithEvents labMt As System.Windows.Forms.Label
    Friend WithEvents txtMt As System.Windows.Forms.TextBox
    Friend WithEvents btnDelMt As System.Windows.Forms.Button
    Friend WithEvents btnDelKg As System.Windows.Forms.Button
    Friend WithEvents pnlMand As System.Windows.Forms.Panel
    Friend WithEvents dpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSigla As System.Windows.Forms.TextBox
    Friend WithEvents labMand As System.Windows.Forms.Label
    Friend WithEvents txtNrMand As System.Windows.Forms.TextBox
    Friend WithEvents boxTel As System.Windows.Forms.ComboBox
    Friend WithEvents labTel As System.Windows.Forms.Label
    Friend WithEvents labOper As System.Windows.Forms.Label
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents boxMagOut As System.Windows.Forms.ComboBox
    Friend WithEvents labMagOut As System.Windows.Forms.Label
    Friend WithEvents btnBolla As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnInvia As System.Windows.Forms.Button
End Class
