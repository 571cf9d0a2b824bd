<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frm_Taglie
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMag As System.Windows.Forms.Label
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents lblUbic As System.Windows.Forms.Label
    Friend WithEvents txtUbic As System.Windows.Forms.TextBox
    Friend WithEvents btnDelUbic As System.Windows.Forms.Button
    Friend WithEvents pnlCapo As System.Windows.Forms.Panel
    Friend WithEvents labCapo As System.Windows.Forms.Label
    Friend WithEvents txtCapo As System.Windows.Forms.TextBox
    Friend WithEvents btnPnlCapo1 As System.Windows.Forms.Button
    Friend WithEvents labQta As System.Windows.Forms.Label
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents dgCapi As System.Windows.Forms.DataGrid
    Friend WithEvents pnlCapo1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtArt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCol As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numQta As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents btnOkCapo As System.Windows.Forms.Button
    Friend WithEvents btnAnnullaCapo As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMag = New System.Windows.Forms.Label
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.lblUbic = New System.Windows.Forms.Label
        Me.txtUbic = New System.Windows.Forms.TextBox
        Me.btnDelUbic = New System.Windows.Forms.Button
        Me.pnlCapo = New System.Windows.Forms.Panel
        Me.labCapo = New System.Windows.Forms.Label
        Me.txtCapo = New System.Windows.Forms.TextBox
        Me.btnPnlCapo1 = New System.Windows.Forms.Button
        Me.labQta = New System.Windows.Forms.Label
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.btnInvia = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.dgCapi = New System.Windows.Forms.DataGrid
        Me.pnlCapo1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtArt = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCol = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTag = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.numQta = New System.Windows.Forms.NumericUpDown
        Me.chkBarcode = New System.Windows.Forms.CheckBox
        Me.btnOkCapo = New System.Windows.Forms.Button
        Me.btnAnnullaCapo = New System.Windows.Forms.Button
        Me.pnlCapo.SuspendLayout()
        Me.pnlCapo1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMag
        '
        Me.lblMag.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMag.ForeColor = System.Drawing.Color.Blue
        Me.lblMag.Location = New System.Drawing.Point(3, 5)
        Me.lblMag.Name = "lblMag"
        Me.lblMag.Size = New System.Drawing.Size(39, 15)
        Me.lblMag.Text = "Mag."
        '
        'boxMagIn
        '
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(52, 3)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(186, 20)
        Me.boxMagIn.TabIndex = 1
        '
        'lblUbic
        '
        Me.lblUbic.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblUbic.ForeColor = System.Drawing.Color.Blue
        Me.lblUbic.Location = New System.Drawing.Point(3, 29)
        Me.lblUbic.Name = "lblUbic"
        Me.lblUbic.Size = New System.Drawing.Size(46, 15)
        Me.lblUbic.Text = "Ubicaz."
        '
        'txtUbic
        '
        Me.txtUbic.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbic.Location = New System.Drawing.Point(52, 27)
        Me.txtUbic.Name = "txtUbic"
        Me.txtUbic.Size = New System.Drawing.Size(58, 19)
        Me.txtUbic.TabIndex = 2
        '
        'btnDelUbic
        '
        Me.btnDelUbic.BackColor = System.Drawing.Color.Red
        Me.btnDelUbic.Location = New System.Drawing.Point(116, 27)
        Me.btnDelUbic.Name = "btnDelUbic"
        Me.btnDelUbic.Size = New System.Drawing.Size(23, 19)
        Me.btnDelUbic.TabIndex = 3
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
        Me.txtCapo.TabIndex = 4
        '
        'btnPnlCapo1
        '
        Me.btnPnlCapo1.BackColor = System.Drawing.Color.SkyBlue
        Me.btnPnlCapo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnPnlCapo1.ForeColor = System.Drawing.Color.White
        Me.btnPnlCapo1.Location = New System.Drawing.Point(145, 1)
        Me.btnPnlCapo1.Name = "btnPnlCapo1"
        Me.btnPnlCapo1.Size = New System.Drawing.Size(30, 20)
        Me.btnPnlCapo1.TabIndex = 6
        Me.btnPnlCapo1.Text = "?"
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
        'txtQta
        '
        Me.txtQta.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtQta.Location = New System.Drawing.Point(209, 0)
        Me.txtQta.MaxLength = 2
        Me.txtQta.Name = "txtQta"
        Me.txtQta.Size = New System.Drawing.Size(30, 23)
        Me.txtQta.TabIndex = 5
        Me.txtQta.Text = "1"
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(82, 80)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(80, 28)
        Me.btnInvia.TabIndex = 7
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
        Me.btnRemove.TabIndex = 8
        Me.btnRemove.Text = "Del"
        '
        'dgCapi
        '
        Me.dgCapi.BackgroundColor = System.Drawing.Color.FromArgb(128, 128, 128)
        Me.dgCapi.Location = New System.Drawing.Point(0, 109)
        Me.dgCapi.Name = "dgCapi"
        Me.dgCapi.Size = New System.Drawing.Size(238, 156)
        Me.dgCapi.TabIndex = 9
        '
        'pnlCapo1
        '
        Me.pnlCapo1.BackColor = System.Drawing.Color.LightGray
        Me.pnlCapo1.Controls.Add(Me.chkBarcode)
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
        Me.pnlCapo1.Location = New System.Drawing.Point(1, 80)
        Me.pnlCapo1.Name = "pnlCapo1"
        Me.pnlCapo1.Size = New System.Drawing.Size(237, 108)
        Me.pnlCapo1.Visible = False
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
        Me.txtArt.TabIndex = 10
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
        Me.txtCol.TabIndex = 11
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
        Me.txtTag.TabIndex = 12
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
        'numQta
        '
        Me.numQta.Location = New System.Drawing.Point(122, 49)
        Me.numQta.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numQta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQta.Name = "numQta"
        Me.numQta.Size = New System.Drawing.Size(58, 22)
        Me.numQta.TabIndex = 13
        Me.numQta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkBarcode
        '
        Me.chkBarcode.Location = New System.Drawing.Point(3, 77)
        Me.chkBarcode.Name = "chkBarcode"
        Me.chkBarcode.Size = New System.Drawing.Size(166, 22)
        Me.chkBarcode.TabIndex = 14
        Me.chkBarcode.Text = "Code"
        '
        'btnOkCapo
        '
        Me.btnOkCapo.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnOkCapo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkCapo.ForeColor = System.Drawing.Color.Black
        Me.btnOkCapo.Location = New System.Drawing.Point(174, 5)
        Me.btnOkCapo.Name = "btnOkCapo"
        Me.btnOkCapo.Size = New System.Drawing.Size(60, 28)
        Me.btnOkCapo.TabIndex = 15
        Me.btnOkCapo.Text = "OK"
        '
        'btnAnnullaCapo
        '
        Me.btnAnnullaCapo.BackColor = System.Drawing.Color.Red
        Me.btnAnnullaCapo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAnnullaCapo.ForeColor = System.Drawing.Color.Black
        Me.btnAnnullaCapo.Location = New System.Drawing.Point(174, 77)
        Me.btnAnnullaCapo.Name = "btnAnnullaCapo"
        Me.btnAnnullaCapo.Size = New System.Drawing.Size(60, 28)
        Me.btnAnnullaCapo.TabIndex = 16
        Me.btnAnnullaCapo.Text = "Annulla"
        '
        'Frm_Taglie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlCapo1)
        Me.Controls.Add(Me.pnlCapo)
        Me.Controls.Add(Me.btnDelUbic)
        Me.Controls.Add(Me.txtUbic)
        Me.Controls.Add(Me.lblUbic)
        Me.Controls.Add(Me.boxMagIn)
        Me.Controls.Add(Me.lblMag)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.dgCapi)
        Me.KeyPreview = True
        Me.Name = "Frm_Taglie"
        Me.Text = "FrmTaglie"
        Me.pnlCapo.ResumeLayout(False)
        Me.pnlCapo1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
