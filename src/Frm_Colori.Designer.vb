<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Colori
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
    'Può essere modificata nella finestra di progettazione.  
    'Non modificarla nella finestra dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.DG = New System.Windows.Forms.DataGrid
        Me.Reset = New System.Windows.Forms.Button
        Me.Codice_check = New System.Windows.Forms.CheckBox
        Me.Descr = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Descr_check = New System.Windows.Forms.CheckBox
        Me.Filtra = New System.Windows.Forms.Button
        Me.codice = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnDelCol = New System.Windows.Forms.Button
        Me.btnDelArt = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(8, 255)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 10)
        Me.Label2.Text = "Nota: è possibile variare le dimensioni delle colonne "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DG
        '
        Me.DG.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DG.Location = New System.Drawing.Point(8, 72)
        Me.DG.Name = "DG"
        Me.DG.Size = New System.Drawing.Size(225, 185)
        Me.DG.TabIndex = 114
        '
        'Reset
        '
        Me.Reset.BackColor = System.Drawing.Color.Khaki
        Me.Reset.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Reset.ForeColor = System.Drawing.Color.Black
        Me.Reset.Location = New System.Drawing.Point(9, 52)
        Me.Reset.Name = "Reset"
        Me.Reset.Size = New System.Drawing.Size(74, 19)
        Me.Reset.TabIndex = 113
        Me.Reset.Text = "Mostra tutti"
        '
        'Codice_check
        '
        Me.Codice_check.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Codice_check.ForeColor = System.Drawing.Color.Black
        Me.Codice_check.Location = New System.Drawing.Point(179, 3)
        Me.Codice_check.Name = "Codice_check"
        Me.Codice_check.Size = New System.Drawing.Size(54, 22)
        Me.Codice_check.TabIndex = 112
        Me.Codice_check.Text = "inizio"
        '
        'Descr
        '
        Me.Descr.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Descr.Location = New System.Drawing.Point(66, 28)
        Me.Descr.Name = "Descr"
        Me.Descr.Size = New System.Drawing.Size(74, 19)
        Me.Descr.TabIndex = 111
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.Text = "Descrizione"
        '
        'Descr_check
        '
        Me.Descr_check.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Descr_check.ForeColor = System.Drawing.Color.Black
        Me.Descr_check.Location = New System.Drawing.Point(179, 27)
        Me.Descr_check.Name = "Descr_check"
        Me.Descr_check.Size = New System.Drawing.Size(54, 22)
        Me.Descr_check.TabIndex = 110
        Me.Descr_check.Text = "inizio"
        '
        'Filtra
        '
        Me.Filtra.BackColor = System.Drawing.Color.Khaki
        Me.Filtra.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Filtra.ForeColor = System.Drawing.Color.Black
        Me.Filtra.Location = New System.Drawing.Point(161, 52)
        Me.Filtra.Name = "Filtra"
        Me.Filtra.Size = New System.Drawing.Size(72, 19)
        Me.Filtra.TabIndex = 109
        Me.Filtra.Text = "Ricerca"
        '
        'codice
        '
        Me.codice.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.codice.Location = New System.Drawing.Point(66, 3)
        Me.codice.Name = "codice"
        Me.codice.Size = New System.Drawing.Size(74, 19)
        Me.codice.TabIndex = 108
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 20)
        Me.Label5.Text = "Colore"
        '
        'btnDelCol
        '
        Me.btnDelCol.BackColor = System.Drawing.Color.Red
        Me.btnDelCol.Location = New System.Drawing.Point(146, 27)
        Me.btnDelCol.Name = "btnDelCol"
        Me.btnDelCol.Size = New System.Drawing.Size(15, 19)
        Me.btnDelCol.TabIndex = 376
        '
        'btnDelArt
        '
        Me.btnDelArt.BackColor = System.Drawing.Color.Red
        Me.btnDelArt.Location = New System.Drawing.Point(146, 3)
        Me.btnDelArt.Name = "btnDelArt"
        Me.btnDelArt.Size = New System.Drawing.Size(15, 19)
        Me.btnDelArt.TabIndex = 375
        '
        'Frm_Colori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDelCol)
        Me.Controls.Add(Me.btnDelArt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DG)
        Me.Controls.Add(Me.Reset)
        Me.Controls.Add(Me.Codice_check)
        Me.Controls.Add(Me.Descr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Descr_check)
        Me.Controls.Add(Me.Filtra)
        Me.Controls.Add(Me.codice)
        Me.Controls.Add(Me.Label5)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Frm_Colori"
        Me.Text = "Colori"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DG As System.Windows.Forms.DataGrid
    Friend WithEvents Reset As System.Windows.Forms.Button
    Friend WithEvents Codice_check As System.Windows.Forms.CheckBox
    Friend WithEvents Descr As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Descr_check As System.Windows.Forms.CheckBox
    Friend WithEvents Filtra As System.Windows.Forms.Button
    Friend WithEvents codice As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnDelCol As System.Windows.Forms.Button
    Friend WithEvents btnDelArt As System.Windows.Forms.Button
End Class
