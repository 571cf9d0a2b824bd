<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_VenditaMali
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgCapi = New System.Windows.Forms.DataGrid
        Me.numQta = New System.Windows.Forms.NumericUpDown
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.lblMag = New System.Windows.Forms.Label
        Me.lblUbic = New System.Windows.Forms.Label
        Me.txtUbic = New System.Windows.Forms.TextBox
        Me.btnInviaTutti = New System.Windows.Forms.Button
        Me.pnlCapo = New System.Windows.Forms.Panel
        Me.btnInvio = New System.Windows.Forms.Button
        Me.btnOkCapo = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTag = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCol = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtArt = New System.Windows.Forms.TextBox
        Me.btnDelUbic = New System.Windows.Forms.Button
        Me.pnlCapo.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgCapi
        '
        Me.dgCapi.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgCapi.Location = New System.Drawing.Point(0, 103)
        Me.dgCapi.Name = "dgCapi"
        Me.dgCapi.Size = New System.Drawing.Size(238, 123)
        Me.dgCapi.TabIndex = 430
        '
        'numQta
        '
        Me.numQta.Location = New System.Drawing.Point(176, 3)
        Me.numQta.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numQta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQta.Name = "numQta"
        Me.numQta.Size = New System.Drawing.Size(58, 22)
        Me.numQta.TabIndex = 474
        Me.numQta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(40, 206)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(200, 20)
        Me.boxMagIn.TabIndex = 459
        Me.boxMagIn.Visible = False
        '
        'lblMag
        '
        Me.lblMag.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMag.ForeColor = System.Drawing.Color.Blue
        Me.lblMag.Location = New System.Drawing.Point(4, 206)
        Me.lblMag.Name = "lblMag"
        Me.lblMag.Size = New System.Drawing.Size(39, 13)
        Me.lblMag.Text = "Mag."
        Me.lblMag.Visible = False
        '
        'lblUbic
        '
        Me.lblUbic.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblUbic.ForeColor = System.Drawing.Color.Blue
        Me.lblUbic.Location = New System.Drawing.Point(6, 8)
        Me.lblUbic.Name = "lblUbic"
        Me.lblUbic.Size = New System.Drawing.Size(46, 15)
        Me.lblUbic.Text = "Ubicaz."
        '
        'txtUbic
        '
        Me.txtUbic.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbic.Location = New System.Drawing.Point(52, 4)
        Me.txtUbic.Name = "txtUbic"
        Me.txtUbic.Size = New System.Drawing.Size(58, 19)
        Me.txtUbic.TabIndex = 481
        '
        'btnInviaTutti
        '
        Me.btnInviaTutti.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInviaTutti.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInviaTutti.ForeColor = System.Drawing.Color.Black
        Me.btnInviaTutti.Location = New System.Drawing.Point(158, 0)
        Me.btnInviaTutti.Name = "btnInviaTutti"
        Me.btnInviaTutti.Size = New System.Drawing.Size(80, 28)
        Me.btnInviaTutti.TabIndex = 484
        Me.btnInviaTutti.Text = "Invia Tutti"
        '
        'pnlCapo
        '
        Me.pnlCapo.BackColor = System.Drawing.Color.LightGray
        Me.pnlCapo.Controls.Add(Me.btnInvio)
        Me.pnlCapo.Controls.Add(Me.btnOkCapo)
        Me.pnlCapo.Controls.Add(Me.Label2)
        Me.pnlCapo.Controls.Add(Me.Label3)
        Me.pnlCapo.Controls.Add(Me.txtTag)
        Me.pnlCapo.Controls.Add(Me.Label5)
        Me.pnlCapo.Controls.Add(Me.txtCol)
        Me.pnlCapo.Controls.Add(Me.Label6)
        Me.pnlCapo.Controls.Add(Me.numQta)
        Me.pnlCapo.Controls.Add(Me.txtArt)
        Me.pnlCapo.Location = New System.Drawing.Point(1, 29)
        Me.pnlCapo.Name = "pnlCapo"
        Me.pnlCapo.Size = New System.Drawing.Size(237, 73)
        Me.pnlCapo.Visible = False
        '
        'btnInvio
        '
        Me.btnInvio.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnInvio.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvio.ForeColor = System.Drawing.Color.Black
        Me.btnInvio.Location = New System.Drawing.Point(156, 42)
        Me.btnInvio.Name = "btnInvio"
        Me.btnInvio.Size = New System.Drawing.Size(81, 28)
        Me.btnInvio.TabIndex = 475
        Me.btnInvio.Text = "Invia"
        '
        'btnOkCapo
        '
        Me.btnOkCapo.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnOkCapo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnOkCapo.Location = New System.Drawing.Point(94, 42)
        Me.btnOkCapo.Name = "btnOkCapo"
        Me.btnOkCapo.Size = New System.Drawing.Size(56, 28)
        Me.btnOkCapo.Text = "OK"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(144, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 15)
        Me.Label2.Text = "Qta"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(3, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 15)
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
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(3, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 15)
        Me.Label5.Text = "Colore"
        '
        'txtCol
        '
        Me.txtCol.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCol.Location = New System.Drawing.Point(51, 27)
        Me.txtCol.Name = "txtCol"
        Me.txtCol.Size = New System.Drawing.Size(58, 19)
        Me.txtCol.TabIndex = 464
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(3, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.Text = "Articolo"
        '
        'txtArt
        '
        Me.txtArt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtArt.Location = New System.Drawing.Point(51, 5)
        Me.txtArt.Name = "txtArt"
        Me.txtArt.Size = New System.Drawing.Size(87, 19)
        Me.txtArt.TabIndex = 461
        '
        'btnDelUbic
        '
        Me.btnDelUbic.BackColor = System.Drawing.Color.Red
        Me.btnDelUbic.Location = New System.Drawing.Point(116, 4)
        Me.btnDelUbic.Name = "btnDelUbic"
        Me.btnDelUbic.Size = New System.Drawing.Size(23, 19)
        Me.btnDelUbic.TabIndex = 487
        '
        'Frm_VenditaMali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 230)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDelUbic)
        Me.Controls.Add(Me.pnlCapo)
        Me.Controls.Add(Me.btnInviaTutti)
        Me.Controls.Add(Me.lblUbic)
        Me.Controls.Add(Me.txtUbic)
        Me.Controls.Add(Me.boxMagIn)
        Me.Controls.Add(Me.lblMag)
        Me.Controls.Add(Me.dgCapi)
        Me.KeyPreview = True
        Me.Name = "Frm_VenditaMali"
        Me.Text = "FrmVenditaMali"
        Me.pnlCapo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgCapi As System.Windows.Forms.DataGrid
    Friend WithEvents numQta As System.Windows.Forms.NumericUpDown
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents lblMag As System.Windows.Forms.Label
    Private WithEvents txtUbic As System.Windows.Forms.TextBox
    Friend WithEvents lblUbic As System.Windows.Forms.Label
    Friend WithEvents btnInviaTutti As System.Windows.Forms.Button
    Friend WithEvents pnlCapo As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCol As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtArt As System.Windows.Forms.TextBox
    Friend WithEvents btnInvio As System.Windows.Forms.Button
    Friend WithEvents btnOkCapo As System.Windows.Forms.Button
    Friend WithEvents btnDelUbic As System.Windows.Forms.Button
End Class
