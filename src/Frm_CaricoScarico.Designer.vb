<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_CaricoScarico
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
        Me.txtFornitore = New System.Windows.Forms.TextBox()
        Me.labFornitore = New System.Windows.Forms.Label()
        Me.dgPrelievo = New System.Windows.Forms.DataGrid()
        Me.txtSubbio = New System.Windows.Forms.TextBox()
        Me.labSubbio = New System.Windows.Forms.Label()
        Me.btnDelFornitore = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnInvia = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.txtDescrFornitore = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtFornitore
        '
        Me.txtFornitore.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtFornitore.Location = New System.Drawing.Point(61, 4)
        Me.txtFornitore.Name = "txtFornitore"
        Me.txtFornitore.Size = New System.Drawing.Size(67, 19)
        Me.txtFornitore.TabIndex = 185
        '
        'labFornitore
        '
        Me.labFornitore.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labFornitore.ForeColor = System.Drawing.Color.Black
        Me.labFornitore.Location = New System.Drawing.Point(0, 8)
        Me.labFornitore.Name = "labFornitore"
        Me.labFornitore.Size = New System.Drawing.Size(57, 20)
        Me.labFornitore.Text = "Fornitore"
        '
        'dgPrelievo
        '
        Me.dgPrelievo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPrelievo.Location = New System.Drawing.Point(0, 84)
        Me.dgPrelievo.Name = "dgPrelievo"
        Me.dgPrelievo.Size = New System.Drawing.Size(240, 181)
        Me.dgPrelievo.TabIndex = 187
        '
        'txtSubbio
        '
        Me.txtSubbio.Enabled = False
        Me.txtSubbio.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtSubbio.Location = New System.Drawing.Point(61, 29)
        Me.txtSubbio.Name = "txtSubbio"
        Me.txtSubbio.Size = New System.Drawing.Size(67, 19)
        Me.txtSubbio.TabIndex = 204
        '
        'labSubbio
        '
        Me.labSubbio.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labSubbio.ForeColor = System.Drawing.Color.Black
        Me.labSubbio.Location = New System.Drawing.Point(0, 30)
        Me.labSubbio.Name = "labSubbio"
        Me.labSubbio.Size = New System.Drawing.Size(60, 20)
        Me.labSubbio.Text = "Subbio"
        '
        'btnDelFornitore
        '
        Me.btnDelFornitore.BackColor = System.Drawing.Color.Red
        Me.btnDelFornitore.Location = New System.Drawing.Point(134, 4)
        Me.btnDelFornitore.Name = "btnDelFornitore"
        Me.btnDelFornitore.Size = New System.Drawing.Size(15, 19)
        Me.btnDelFornitore.TabIndex = 316
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(0, 53)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(60, 25)
        Me.btnAdd.TabIndex = 373
        Me.btnAdd.Text = "Add"
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(75, 53)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(90, 25)
        Me.btnInvia.TabIndex = 372
        Me.btnInvia.Text = "Invia"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(180, 53)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(60, 25)
        Me.btnRemove.TabIndex = 371
        Me.btnRemove.Text = "Del"
        '
        'txtDescrFornitore
        '
        Me.txtDescrFornitore.Enabled = False
        Me.txtDescrFornitore.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtDescrFornitore.Location = New System.Drawing.Point(155, 4)
        Me.txtDescrFornitore.Name = "txtDescrFornitore"
        Me.txtDescrFornitore.Size = New System.Drawing.Size(84, 19)
        Me.txtDescrFornitore.TabIndex = 376
        '
        'Frm_CaricoScarico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(242, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtDescrFornitore)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnDelFornitore)
        Me.Controls.Add(Me.labSubbio)
        Me.Controls.Add(Me.txtSubbio)
        Me.Controls.Add(Me.dgPrelievo)
        Me.Controls.Add(Me.txtFornitore)
        Me.Controls.Add(Me.labFornitore)
        Me.KeyPreview = True
        Me.Name = "Frm_CaricoScarico"
        Me.Text = "Stoccaggio"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents labFornitore As System.Windows.Forms.Label
    Friend WithEvents dgPrelievo As System.Windows.Forms.DataGrid
    Friend WithEvents txtSubbio As System.Windows.Forms.TextBox
    Friend WithEvents labSubbio As System.Windows.Forms.Label
    Friend WithEvents btnDelFornitore As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents txtDescrFornitore As System.Windows.Forms.TextBox

End Class
