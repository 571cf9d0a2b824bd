<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_dettaglioFilato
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
        Me.txtUbicazione = New System.Windows.Forms.TextBox
        Me.LabOper = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPartita = New System.Windows.Forms.TextBox
        Me.txtBagno = New System.Windows.Forms.TextBox
        Me.dgF = New System.Windows.Forms.DataGrid
        Me.txtFilato = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.panelUbic = New System.Windows.Forms.Panel
        Me.txtNr = New System.Windows.Forms.TextBox
        Me.txtKg = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnInvia = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtUbicNew = New System.Windows.Forms.TextBox
        Me.chkR1 = New System.Windows.Forms.CheckBox
        Me.panelUbic.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUbicazione
        '
        Me.txtUbicazione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbicazione.Location = New System.Drawing.Point(73, 4)
        Me.txtUbicazione.MaxLength = 10
        Me.txtUbicazione.Name = "txtUbicazione"
        Me.txtUbicazione.Size = New System.Drawing.Size(66, 19)
        Me.txtUbicazione.TabIndex = 263
        '
        'LabOper
        '
        Me.LabOper.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.LabOper.ForeColor = System.Drawing.Color.Blue
        Me.LabOper.Location = New System.Drawing.Point(3, 4)
        Me.LabOper.Name = "LabOper"
        Me.LabOper.Size = New System.Drawing.Size(78, 20)
        Me.LabOper.Text = "Ubicazione"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 20)
        Me.Label1.Text = "Bagno"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(3, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 20)
        Me.Label2.Text = "Partita"
        '
        'txtPartita
        '
        Me.txtPartita.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtPartita.Location = New System.Drawing.Point(73, 25)
        Me.txtPartita.MaxLength = 6
        Me.txtPartita.Name = "txtPartita"
        Me.txtPartita.Size = New System.Drawing.Size(66, 19)
        Me.txtPartita.TabIndex = 269
        '
        'txtBagno
        '
        Me.txtBagno.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtBagno.Location = New System.Drawing.Point(73, 45)
        Me.txtBagno.MaxLength = 6
        Me.txtBagno.Name = "txtBagno"
        Me.txtBagno.Size = New System.Drawing.Size(66, 19)
        Me.txtBagno.TabIndex = 270
        '
        'dgF
        '
        Me.dgF.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgF.Location = New System.Drawing.Point(0, 88)
        Me.dgF.Name = "dgF"
        Me.dgF.Size = New System.Drawing.Size(240, 177)
        Me.dgF.TabIndex = 274
        '
        'txtFilato
        '
        Me.txtFilato.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtFilato.Location = New System.Drawing.Point(73, 66)
        Me.txtFilato.MaxLength = 20
        Me.txtFilato.Name = "txtFilato"
        Me.txtFilato.Size = New System.Drawing.Size(66, 19)
        Me.txtFilato.TabIndex = 279
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(3, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.Text = "Filato"
        '
        'panelUbic
        '
        Me.panelUbic.BackColor = System.Drawing.Color.Gainsboro
        Me.panelUbic.Controls.Add(Me.chkR1)
        Me.panelUbic.Controls.Add(Me.txtNr)
        Me.panelUbic.Controls.Add(Me.txtKg)
        Me.panelUbic.Controls.Add(Me.Label6)
        Me.panelUbic.Controls.Add(Me.Label5)
        Me.panelUbic.Controls.Add(Me.btnInvia)
        Me.panelUbic.Controls.Add(Me.Label4)
        Me.panelUbic.Controls.Add(Me.txtUbicNew)
        Me.panelUbic.Location = New System.Drawing.Point(139, 4)
        Me.panelUbic.Name = "panelUbic"
        Me.panelUbic.Size = New System.Drawing.Size(100, 84)
        Me.panelUbic.Visible = False
        '
        'txtNr
        '
        Me.txtNr.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtNr.Location = New System.Drawing.Point(27, 41)
        Me.txtNr.MaxLength = 10
        Me.txtNr.Name = "txtNr"
        Me.txtNr.Size = New System.Drawing.Size(32, 19)
        Me.txtNr.TabIndex = 374
        '
        'txtKg
        '
        Me.txtKg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKg.Location = New System.Drawing.Point(27, 21)
        Me.txtKg.MaxLength = 10
        Me.txtKg.Name = "txtKg"
        Me.txtKg.Size = New System.Drawing.Size(47, 19)
        Me.txtKg.TabIndex = 373
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(1, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 20)
        Me.Label6.Text = "Nr"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(1, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 20)
        Me.Label5.Text = "Kg"
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(7, 61)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(90, 20)
        Me.btnInvia.TabIndex = 367
        Me.btnInvia.Text = "Invia"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(1, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 20)
        Me.Label4.Text = "Ub."
        '
        'txtUbicNew
        '
        Me.txtUbicNew.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbicNew.Location = New System.Drawing.Point(27, 1)
        Me.txtUbicNew.MaxLength = 10
        Me.txtUbicNew.Name = "txtUbicNew"
        Me.txtUbicNew.Size = New System.Drawing.Size(66, 19)
        Me.txtUbicNew.TabIndex = 264
        '
        'chkR1
        '
        Me.chkR1.Location = New System.Drawing.Point(55, 40)
        Me.chkR1.Name = "chkR1"
        Me.chkR1.Size = New System.Drawing.Size(43, 20)
        Me.chkR1.TabIndex = 398
        Me.chkR1.Text = "R1"
        '
        'Frm_dettaglioFilato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelUbic)
        Me.Controls.Add(Me.txtFilato)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgF)
        Me.Controls.Add(Me.txtBagno)
        Me.Controls.Add(Me.txtPartita)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUbicazione)
        Me.Controls.Add(Me.LabOper)
        Me.KeyPreview = True
        Me.Name = "Frm_dettaglioFilato"
        Me.Text = "Dettaglio"
        Me.panelUbic.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtUbicazione As System.Windows.Forms.TextBox
    Friend WithEvents LabOper As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPartita As System.Windows.Forms.TextBox
    Friend WithEvents txtBagno As System.Windows.Forms.TextBox
    Friend WithEvents dgF As System.Windows.Forms.DataGrid
    Friend WithEvents txtFilato As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panelUbic As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUbicNew As System.Windows.Forms.TextBox
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents txtKg As System.Windows.Forms.TextBox
    Friend WithEvents chkR1 As System.Windows.Forms.CheckBox

End Class
