<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ArtCol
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
        Me.dgArtCol = New System.Windows.Forms.DataGrid
        Me.txtOper = New System.Windows.Forms.TextBox
        Me.labOper = New System.Windows.Forms.Label
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.labMagIn = New System.Windows.Forms.Label
        Me.txtQta = New System.Windows.Forms.TextBox
        Me.labQta = New System.Windows.Forms.Label
        Me.txtCod = New System.Windows.Forms.TextBox
        Me.btnInvia = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.txtCol = New System.Windows.Forms.TextBox
        Me.labArt = New System.Windows.Forms.Label
        Me.txtArt = New System.Windows.Forms.TextBox
        Me.labCol = New System.Windows.Forms.Label
        Me.txtQtaOrig = New System.Windows.Forms.TextBox
        Me.chkStampa = New System.Windows.Forms.CheckBox
        Me.btnDelCod = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dgArtCol
        '
        Me.dgArtCol.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgArtCol.Location = New System.Drawing.Point(3, 112)
        Me.dgArtCol.Name = "dgArtCol"
        Me.dgArtCol.Size = New System.Drawing.Size(234, 153)
        Me.dgArtCol.TabIndex = 430
        '
        'txtOper
        '
        Me.txtOper.AcceptsReturn = True
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(66, 1)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(67, 19)
        Me.txtOper.TabIndex = 435
        '
        'labOper
        '
        Me.labOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOper.ForeColor = System.Drawing.Color.Blue
        Me.labOper.Location = New System.Drawing.Point(5, 5)
        Me.labOper.Name = "labOper"
        Me.labOper.Size = New System.Drawing.Size(64, 20)
        Me.labOper.Text = "labOper"
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Location = New System.Drawing.Point(66, 1)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(171, 23)
        Me.boxMagIn.TabIndex = 446
        '
        'labMagIn
        '
        Me.labMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagIn.ForeColor = System.Drawing.Color.Blue
        Me.labMagIn.Location = New System.Drawing.Point(3, 4)
        Me.labMagIn.Name = "labMagIn"
        Me.labMagIn.Size = New System.Drawing.Size(62, 15)
        Me.labMagIn.Text = "Magazzino"
        '
        'txtQta
        '
        Me.txtQta.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.txtQta.Location = New System.Drawing.Point(184, 26)
        Me.txtQta.Name = "txtQta"
        Me.txtQta.Size = New System.Drawing.Size(53, 24)
        Me.txtQta.TabIndex = 452
        '
        'labQta
        '
        Me.labQta.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.labQta.ForeColor = System.Drawing.Color.Blue
        Me.labQta.Location = New System.Drawing.Point(87, 27)
        Me.labQta.Name = "labQta"
        Me.labQta.Size = New System.Drawing.Size(29, 21)
        Me.labQta.Text = "Mt"
        '
        'txtCod
        '
        Me.txtCod.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtCod.Location = New System.Drawing.Point(6, 26)
        Me.txtCod.Name = "txtCod"
        Me.txtCod.Size = New System.Drawing.Size(63, 23)
        Me.txtCod.TabIndex = 451
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(177, 84)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(60, 25)
        Me.btnInvia.TabIndex = 455
        Me.btnInvia.Text = "Invia"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(3, 84)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(60, 25)
        Me.btnRemove.TabIndex = 454
        Me.btnRemove.Text = "Del"
        '
        'txtCol
        '
        Me.txtCol.AcceptsTab = True
        Me.txtCol.Enabled = False
        Me.txtCol.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtCol.Location = New System.Drawing.Point(184, 51)
        Me.txtCol.Name = "txtCol"
        Me.txtCol.Size = New System.Drawing.Size(53, 23)
        Me.txtCol.TabIndex = 465
        '
        'labArt
        '
        Me.labArt.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.labArt.ForeColor = System.Drawing.Color.Blue
        Me.labArt.Location = New System.Drawing.Point(3, 57)
        Me.labArt.Name = "labArt"
        Me.labArt.Size = New System.Drawing.Size(28, 15)
        Me.labArt.Text = "Art."
        '
        'txtArt
        '
        Me.txtArt.AcceptsTab = True
        Me.txtArt.Enabled = False
        Me.txtArt.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtArt.Location = New System.Drawing.Point(37, 51)
        Me.txtArt.Name = "txtArt"
        Me.txtArt.Size = New System.Drawing.Size(96, 23)
        Me.txtArt.TabIndex = 464
        '
        'labCol
        '
        Me.labCol.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.labCol.ForeColor = System.Drawing.Color.Blue
        Me.labCol.Location = New System.Drawing.Point(139, 57)
        Me.labCol.Name = "labCol"
        Me.labCol.Size = New System.Drawing.Size(38, 15)
        Me.labCol.Text = "Col."
        '
        'txtQtaOrig
        '
        Me.txtQtaOrig.Enabled = False
        Me.txtQtaOrig.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.txtQtaOrig.Location = New System.Drawing.Point(122, 26)
        Me.txtQtaOrig.Name = "txtQtaOrig"
        Me.txtQtaOrig.Size = New System.Drawing.Size(55, 24)
        Me.txtQtaOrig.TabIndex = 471
        '
        'chkStampa
        '
        Me.chkStampa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkStampa.Location = New System.Drawing.Point(64, 84)
        Me.chkStampa.Name = "chkStampa"
        Me.chkStampa.Size = New System.Drawing.Size(113, 25)
        Me.chkStampa.TabIndex = 472
        Me.chkStampa.Text = "Stampa barcode"
        Me.chkStampa.Visible = False
        '
        'btnDelCod
        '
        Me.btnDelCod.BackColor = System.Drawing.Color.Red
        Me.btnDelCod.Location = New System.Drawing.Point(66, 28)
        Me.btnDelCod.Name = "btnDelCod"
        Me.btnDelCod.Size = New System.Drawing.Size(15, 19)
        Me.btnDelCod.TabIndex = 478
        '
        'Frm_ArtCol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDelCod)
        Me.Controls.Add(Me.chkStampa)
        Me.Controls.Add(Me.txtQtaOrig)
        Me.Controls.Add(Me.txtCol)
        Me.Controls.Add(Me.labArt)
        Me.Controls.Add(Me.txtArt)
        Me.Controls.Add(Me.labCol)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.txtQta)
        Me.Controls.Add(Me.labQta)
        Me.Controls.Add(Me.txtCod)
        Me.Controls.Add(Me.boxMagIn)
        Me.Controls.Add(Me.labMagIn)
        Me.Controls.Add(Me.txtOper)
        Me.Controls.Add(Me.labOper)
        Me.Controls.Add(Me.dgArtCol)
        Me.KeyPreview = True
        Me.Name = "Frm_ArtCol"
        Me.Text = "FrmArtCol"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgArtCol As System.Windows.Forms.DataGrid
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents labOper As System.Windows.Forms.Label
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents labMagIn As System.Windows.Forms.Label
    Friend WithEvents txtQta As System.Windows.Forms.TextBox
    Friend WithEvents labQta As System.Windows.Forms.Label
    Friend WithEvents txtCod As System.Windows.Forms.TextBox
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents txtCol As System.Windows.Forms.TextBox
    Friend WithEvents labArt As System.Windows.Forms.Label
    Friend WithEvents txtArt As System.Windows.Forms.TextBox
    Friend WithEvents labCol As System.Windows.Forms.Label
    Friend WithEvents txtQtaOrig As System.Windows.Forms.TextBox
    Friend WithEvents chkStampa As System.Windows.Forms.CheckBox
    Friend WithEvents btnDelCod As System.Windows.Forms.Button
End Class
