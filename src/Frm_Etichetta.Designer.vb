<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Etichetta
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnInvia = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.dgPrelievo = New System.Windows.Forms.DataGrid
        Me.txtOper = New System.Windows.Forms.TextBox
        Me.labOper = New System.Windows.Forms.Label
        Me.labCopie = New System.Windows.Forms.Label
        Me.txtCopie = New System.Windows.Forms.TextBox
        Me.txtPrinter = New System.Windows.Forms.TextBox
        Me.labPrinter = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(0, 54)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(60, 25)
        Me.btnAdd.TabIndex = 377
        Me.btnAdd.Text = "Add"
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(75, 54)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(90, 25)
        Me.btnInvia.TabIndex = 376
        Me.btnInvia.Text = "Invia"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(180, 54)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(60, 25)
        Me.btnRemove.TabIndex = 375
        Me.btnRemove.Text = "Del"
        '
        'dgPrelievo
        '
        Me.dgPrelievo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPrelievo.Location = New System.Drawing.Point(0, 78)
        Me.dgPrelievo.Name = "dgPrelievo"
        Me.dgPrelievo.Size = New System.Drawing.Size(240, 187)
        Me.dgPrelievo.TabIndex = 374
        '
        'txtOper
        '
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(98, 8)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(67, 19)
        Me.txtOper.TabIndex = 379
        '
        'labOper
        '
        Me.labOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOper.ForeColor = System.Drawing.Color.Black
        Me.labOper.Location = New System.Drawing.Point(40, 8)
        Me.labOper.Name = "labOper"
        Me.labOper.Size = New System.Drawing.Size(52, 19)
        Me.labOper.Text = "Oper"
        '
        'labCopie
        '
        Me.labCopie.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCopie.ForeColor = System.Drawing.Color.Black
        Me.labCopie.Location = New System.Drawing.Point(128, 31)
        Me.labCopie.Name = "labCopie"
        Me.labCopie.Size = New System.Drawing.Size(35, 17)
        Me.labCopie.Text = "Copie"
        '
        'txtCopie
        '
        Me.txtCopie.AcceptsTab = True
        Me.txtCopie.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCopie.Location = New System.Drawing.Point(165, 29)
        Me.txtCopie.Name = "txtCopie"
        Me.txtCopie.Size = New System.Drawing.Size(22, 19)
        Me.txtCopie.TabIndex = 400
        Me.txtCopie.Text = "1"
        '
        'txtPrinter
        '
        Me.txtPrinter.AcceptsTab = True
        Me.txtPrinter.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtPrinter.Location = New System.Drawing.Point(98, 29)
        Me.txtPrinter.Name = "txtPrinter"
        Me.txtPrinter.Size = New System.Drawing.Size(23, 19)
        Me.txtPrinter.TabIndex = 399
        '
        'labPrinter
        '
        Me.labPrinter.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labPrinter.ForeColor = System.Drawing.Color.Black
        Me.labPrinter.Location = New System.Drawing.Point(57, 31)
        Me.labPrinter.Name = "labPrinter"
        Me.labPrinter.Size = New System.Drawing.Size(36, 17)
        Me.labPrinter.Text = "Printer"
        '
        'Frm_Etichetta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(242, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.labCopie)
        Me.Controls.Add(Me.txtCopie)
        Me.Controls.Add(Me.txtPrinter)
        Me.Controls.Add(Me.labPrinter)
        Me.Controls.Add(Me.txtOper)
        Me.Controls.Add(Me.labOper)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.dgPrelievo)
        Me.KeyPreview = True
        Me.Name = "Frm_Etichetta"
        Me.Text = "Etichetta"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents dgPrelievo As System.Windows.Forms.DataGrid
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents labOper As System.Windows.Forms.Label
    Friend WithEvents labCopie As System.Windows.Forms.Label
    Friend WithEvents txtCopie As System.Windows.Forms.TextBox
    Friend WithEvents txtPrinter As System.Windows.Forms.TextBox
    Friend WithEvents labPrinter As System.Windows.Forms.Label
#End Region

End Class
