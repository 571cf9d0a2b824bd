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
    Friend WithEvents labQta As System.Windows.Forms.Label
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents dgCapi As System.Windows.Forms.DataGrid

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
        Me.labQta = New System.Windows.Forms.Label
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.btnInvia = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.dgCapi = New System.Windows.Forms.DataGrid
        Me.pnlCapo.SuspendLayout()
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
        'Frm_Taglie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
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
        Me.ResumeLayout(False)

    End Sub
End Class
