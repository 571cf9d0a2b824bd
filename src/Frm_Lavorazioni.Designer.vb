<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Lavorazioni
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
        Me.txtDsp = New System.Windows.Forms.TextBox
        Me.lblDispo = New System.Windows.Forms.Label
        Me.dgDsp = New System.Windows.Forms.DataGrid
        Me.lblNrLav = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtDsp
        '
        Me.txtDsp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtDsp.Location = New System.Drawing.Point(84, 3)
        Me.txtDsp.Name = "txtDsp"
        Me.txtDsp.Size = New System.Drawing.Size(66, 19)
        Me.txtDsp.TabIndex = 88
        '
        'lblDispo
        '
        Me.lblDispo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblDispo.ForeColor = System.Drawing.Color.Blue
        Me.lblDispo.Location = New System.Drawing.Point(37, 5)
        Me.lblDispo.Name = "lblDispo"
        Me.lblDispo.Size = New System.Drawing.Size(41, 19)
        Me.lblDispo.Text = "Disp."
        '
        'dgDsp
        '
        Me.dgDsp.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgDsp.Enabled = False
        Me.dgDsp.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.dgDsp.Location = New System.Drawing.Point(0, 30)
        Me.dgDsp.Name = "dgDsp"
        Me.dgDsp.Size = New System.Drawing.Size(238, 237)
        Me.dgDsp.TabIndex = 187
        '
        'lblNrLav
        '
        Me.lblNrLav.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblNrLav.ForeColor = System.Drawing.Color.Black
        Me.lblNrLav.Location = New System.Drawing.Point(156, 6)
        Me.lblNrLav.Name = "lblNrLav"
        Me.lblNrLav.Size = New System.Drawing.Size(82, 18)
        Me.lblNrLav.Text = "lblNrLav"
        Me.lblNrLav.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_Lavorazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(242, 270)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNrLav)
        Me.Controls.Add(Me.dgDsp)
        Me.Controls.Add(Me.txtDsp)
        Me.Controls.Add(Me.lblDispo)
        Me.KeyPreview = True
        Me.Name = "Frm_Lavorazioni"
        Me.Text = "Lavorazioni"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDsp As System.Windows.Forms.TextBox
    Friend WithEvents lblDispo As System.Windows.Forms.Label
    Friend WithEvents dgDsp As System.Windows.Forms.DataGrid
    Friend WithEvents lblNrLav As System.Windows.Forms.Label
End Class
