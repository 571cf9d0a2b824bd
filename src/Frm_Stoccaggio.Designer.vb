<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frm_Stoccaggio
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose della classe di base per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtOper = New System.Windows.Forms.TextBox
        Me.labOper = New System.Windows.Forms.Label
        Me.Panel_Form = New System.Windows.Forms.Panel
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnInvia = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.boxMagOut = New System.Windows.Forms.ComboBox
        Me.labMagOut = New System.Windows.Forms.Label
        Me.boxCau = New System.Windows.Forms.ComboBox
        Me.labCau = New System.Windows.Forms.Label
        Me.boxMagIn = New System.Windows.Forms.ComboBox
        Me.labMagIn = New System.Windows.Forms.Label
        Me.DataGrid = New System.Windows.Forms.DataGrid
        Me.txtUbicazione = New System.Windows.Forms.TextBox
        Me.labUbicazione = New System.Windows.Forms.Label
        Me.chkAnnullaUbic = New System.Windows.Forms.CheckBox
        Me.Panel_Form.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOper
        '
        Me.txtOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOper.Location = New System.Drawing.Point(57, 3)
        Me.txtOper.Name = "txtOper"
        Me.txtOper.Size = New System.Drawing.Size(90, 19)
        Me.txtOper.TabIndex = 23
        '
        'labOper
        '
        Me.labOper.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labOper.ForeColor = System.Drawing.Color.Blue
        Me.labOper.Location = New System.Drawing.Point(5, 7)
        Me.labOper.Name = "labOper"
        Me.labOper.Size = New System.Drawing.Size(50, 15)
        Me.labOper.Text = "Oper"
        '
        'Panel_Form
        '
        Me.Panel_Form.BackColor = System.Drawing.Color.LightGray
        Me.Panel_Form.Controls.Add(Me.btnAdd)
        Me.Panel_Form.Controls.Add(Me.btnInvia)
        Me.Panel_Form.Controls.Add(Me.btnRemove)
        Me.Panel_Form.Controls.Add(Me.boxMagOut)
        Me.Panel_Form.Controls.Add(Me.labMagOut)
        Me.Panel_Form.Controls.Add(Me.boxCau)
        Me.Panel_Form.Controls.Add(Me.labCau)
        Me.Panel_Form.Controls.Add(Me.boxMagIn)
        Me.Panel_Form.Controls.Add(Me.labMagIn)
        Me.Panel_Form.Controls.Add(Me.DataGrid)
        Me.Panel_Form.Controls.Add(Me.txtUbicazione)
        Me.Panel_Form.Controls.Add(Me.labUbicazione)
        Me.Panel_Form.Controls.Add(Me.chkAnnullaUbic)
        Me.Panel_Form.Location = New System.Drawing.Point(4, 25)
        Me.Panel_Form.Name = "Panel_Form"
        Me.Panel_Form.Size = New System.Drawing.Size(233, 238)
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(1, 105)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(50, 25)
        Me.btnAdd.TabIndex = 370
        Me.btnAdd.Text = "Add"
        '
        'btnInvia
        '
        Me.btnInvia.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInvia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInvia.ForeColor = System.Drawing.Color.Black
        Me.btnInvia.Location = New System.Drawing.Point(71, 105)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(90, 25)
        Me.btnInvia.TabIndex = 369
        Me.btnInvia.Text = "Invia"
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Red
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.Location = New System.Drawing.Point(184, 105)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(50, 25)
        Me.btnRemove.TabIndex = 368
        Me.btnRemove.Text = "Del"
        '
        'boxMagOut
        '
        Me.boxMagOut.Enabled = False
        Me.boxMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagOut.Location = New System.Drawing.Point(53, 78)
        Me.boxMagOut.Name = "boxMagOut"
        Me.boxMagOut.Size = New System.Drawing.Size(180, 19)
        Me.boxMagOut.TabIndex = 313
        Me.boxMagOut.Visible = False
        '
        'labMagOut
        '
        Me.labMagOut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagOut.ForeColor = System.Drawing.Color.Blue
        Me.labMagOut.Location = New System.Drawing.Point(0, 83)
        Me.labMagOut.Name = "labMagOut"
        Me.labMagOut.Size = New System.Drawing.Size(55, 15)
        Me.labMagOut.Text = "Mag. out"
        Me.labMagOut.Visible = False
        '
        'boxCau
        '
        Me.boxCau.Enabled = False
        Me.boxCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxCau.Location = New System.Drawing.Point(53, 28)
        Me.boxCau.Name = "boxCau"
        Me.boxCau.Size = New System.Drawing.Size(180, 19)
        Me.boxCau.TabIndex = 315
        Me.boxCau.Visible = False
        '
        'labCau
        '
        Me.labCau.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labCau.ForeColor = System.Drawing.Color.Blue
        Me.labCau.Location = New System.Drawing.Point(0, 33)
        Me.labCau.Name = "labCau"
        Me.labCau.Size = New System.Drawing.Size(54, 15)
        Me.labCau.Text = "Causale"
        Me.labCau.Visible = False
        '
        'boxMagIn
        '
        Me.boxMagIn.Enabled = False
        Me.boxMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.boxMagIn.Location = New System.Drawing.Point(53, 53)
        Me.boxMagIn.Name = "boxMagIn"
        Me.boxMagIn.Size = New System.Drawing.Size(180, 19)
        Me.boxMagIn.TabIndex = 312
        Me.boxMagIn.Visible = False
        '
        'labMagIn
        '
        Me.labMagIn.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labMagIn.ForeColor = System.Drawing.Color.Blue
        Me.labMagIn.Location = New System.Drawing.Point(0, 58)
        Me.labMagIn.Name = "labMagIn"
        Me.labMagIn.Size = New System.Drawing.Size(55, 15)
        Me.labMagIn.Text = "Magazzino"
        Me.labMagIn.Visible = False
        '
        'DataGrid
        '
        Me.DataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGrid.Location = New System.Drawing.Point(0, 129)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(233, 109)
        Me.DataGrid.TabIndex = 175
        '
        'txtUbicazione
        '
        Me.txtUbicazione.Enabled = False
        Me.txtUbicazione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtUbicazione.Location = New System.Drawing.Point(53, 3)
        Me.txtUbicazione.Name = "txtUbicazione"
        Me.txtUbicazione.Size = New System.Drawing.Size(66, 19)
        Me.txtUbicazione.TabIndex = 8
        '
        'labUbicazione
        '
        Me.labUbicazione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.labUbicazione.ForeColor = System.Drawing.Color.Blue
        Me.labUbicazione.Location = New System.Drawing.Point(1, 7)
        Me.labUbicazione.Name = "labUbicazione"
        Me.labUbicazione.Size = New System.Drawing.Size(64, 15)
        Me.labUbicazione.Text = "Ubicazione"
        '
        'chkAnnullaUbic
        '
        Me.chkAnnullaUbic.Enabled = False
        Me.chkAnnullaUbic.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.chkAnnullaUbic.ForeColor = System.Drawing.Color.Blue
        Me.chkAnnullaUbic.Location = New System.Drawing.Point(125, 4)
        Me.chkAnnullaUbic.Name = "chkAnnullaUbic"
        Me.chkAnnullaUbic.Size = New System.Drawing.Size(91, 18)
        Me.chkAnnullaUbic.TabIndex = 220
        Me.chkAnnullaUbic.Text = "Annulla ubicaz."
        '
        'Frm_Stoccaggio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.labOper)
        Me.Controls.Add(Me.txtOper)
        Me.Controls.Add(Me.Panel_Form)
        Me.KeyPreview = True
        Me.Name = "Frm_Stoccaggio"
        Me.Text = "Stoccaggio"
        Me.Panel_Form.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtOper As System.Windows.Forms.TextBox
    Friend WithEvents labOper As System.Windows.Forms.Label
    Friend WithEvents Panel_Form As System.Windows.Forms.Panel
    Friend WithEvents txtUbicazione As System.Windows.Forms.TextBox
    Friend WithEvents labUbicazione As System.Windows.Forms.Label
    Friend WithEvents DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents chkAnnullaUbic As System.Windows.Forms.CheckBox
    Friend WithEvents labMagIn As System.Windows.Forms.Label
    Friend WithEvents boxMagIn As System.Windows.Forms.ComboBox
    Friend WithEvents labMagOut As System.Windows.Forms.Label
    Friend WithEvents boxMagOut As System.Windows.Forms.ComboBox
    Friend WithEvents labCau As System.Windows.Forms.Label
    Friend WithEvents boxCau As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnInvia As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button

End Class
