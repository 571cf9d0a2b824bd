<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Menu_Movimenti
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
        Me.inventariob = New System.Windows.Forms.Button
        Me.Stoccaggiob = New System.Windows.Forms.Button
        Me.Venditab = New System.Windows.Forms.Button
        Me.Prelievob = New System.Windows.Forms.Button
        Me.RientroMagb = New System.Windows.Forms.Button
        Me.Inviob = New System.Windows.Forms.Button
        Me.Tipo_operazione = New System.Windows.Forms.Label
        Me.Associazioneb = New System.Windows.Forms.Button
        Me.Label_movimento = New System.Windows.Forms.Label
        Me.RientroOrdb = New System.Windows.Forms.Button
        Me.InvioTessb = New System.Windows.Forms.Button
        Me.InvioOrdb = New System.Windows.Forms.Button
        Me.Dettagliob = New System.Windows.Forms.Button
        Me.RientroTessb = New System.Windows.Forms.Button
        Me.Assegnazioneb = New System.Windows.Forms.Button
        Me.Caricob = New System.Windows.Forms.Button
        Me.Scaricob = New System.Windows.Forms.Button
        Me.Resob = New System.Windows.Forms.Button
        Me.Etichettab = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'inventariob
        '
        Me.inventariob.BackColor = System.Drawing.Color.White
        Me.inventariob.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.inventariob.ForeColor = System.Drawing.Color.OrangeRed
        Me.inventariob.Location = New System.Drawing.Point(31, 38)
        Me.inventariob.Name = "inventariob"
        Me.inventariob.Size = New System.Drawing.Size(176, 24)
        Me.inventariob.TabIndex = 23
        Me.inventariob.Text = "Inventario"
        Me.inventariob.Visible = False
        '
        'Stoccaggiob
        '
        Me.Stoccaggiob.BackColor = System.Drawing.Color.White
        Me.Stoccaggiob.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Stoccaggiob.ForeColor = System.Drawing.Color.OrangeRed
        Me.Stoccaggiob.Location = New System.Drawing.Point(31, 163)
        Me.Stoccaggiob.Name = "Stoccaggiob"
        Me.Stoccaggiob.Size = New System.Drawing.Size(176, 24)
        Me.Stoccaggiob.TabIndex = 22
        Me.Stoccaggiob.Text = "Stoccaggio"
        Me.Stoccaggiob.Visible = False
        '
        'Venditab
        '
        Me.Venditab.BackColor = System.Drawing.Color.White
        Me.Venditab.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Venditab.ForeColor = System.Drawing.Color.OrangeRed
        Me.Venditab.Location = New System.Drawing.Point(31, 73)
        Me.Venditab.Name = "Venditab"
        Me.Venditab.Size = New System.Drawing.Size(176, 24)
        Me.Venditab.TabIndex = 21
        Me.Venditab.Text = "Prelievo vendita"
        Me.Venditab.Visible = False
        '
        'Prelievob
        '
        Me.Prelievob.BackColor = System.Drawing.Color.White
        Me.Prelievob.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Prelievob.ForeColor = System.Drawing.Color.OrangeRed
        Me.Prelievob.Location = New System.Drawing.Point(31, 103)
        Me.Prelievob.Name = "Prelievob"
        Me.Prelievob.Size = New System.Drawing.Size(176, 24)
        Me.Prelievob.TabIndex = 20
        Me.Prelievob.Text = "Prelievo movimento"
        Me.Prelievob.Visible = False
        '
        'RientroMagb
        '
        Me.RientroMagb.BackColor = System.Drawing.Color.White
        Me.RientroMagb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.RientroMagb.ForeColor = System.Drawing.Color.OrangeRed
        Me.RientroMagb.Location = New System.Drawing.Point(31, 193)
        Me.RientroMagb.Name = "RientroMagb"
        Me.RientroMagb.Size = New System.Drawing.Size(176, 24)
        Me.RientroMagb.TabIndex = 26
        Me.RientroMagb.Text = "Rientro in Magazzino"
        Me.RientroMagb.Visible = False
        '
        'Inviob
        '
        Me.Inviob.BackColor = System.Drawing.Color.White
        Me.Inviob.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Inviob.ForeColor = System.Drawing.Color.OrangeRed
        Me.Inviob.Location = New System.Drawing.Point(31, 223)
        Me.Inviob.Name = "Inviob"
        Me.Inviob.Size = New System.Drawing.Size(176, 24)
        Me.Inviob.TabIndex = 27
        Me.Inviob.Text = "Invio in Lavorazione"
        Me.Inviob.Visible = False
        '
        'Tipo_operazione
        '
        Me.Tipo_operazione.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Tipo_operazione.ForeColor = System.Drawing.Color.Black
        Me.Tipo_operazione.Location = New System.Drawing.Point(141, 4)
        Me.Tipo_operazione.Name = "Tipo_operazione"
        Me.Tipo_operazione.Size = New System.Drawing.Size(96, 18)
        Me.Tipo_operazione.Text = "pezze"
        '
        'Associazioneb
        '
        Me.Associazioneb.BackColor = System.Drawing.Color.White
        Me.Associazioneb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Associazioneb.ForeColor = System.Drawing.Color.OrangeRed
        Me.Associazioneb.Location = New System.Drawing.Point(31, 241)
        Me.Associazioneb.Name = "Associazioneb"
        Me.Associazioneb.Size = New System.Drawing.Size(176, 24)
        Me.Associazioneb.TabIndex = 30
        Me.Associazioneb.Text = "Associazione"
        Me.Associazioneb.Visible = False
        '
        'Label_movimento
        '
        Me.Label_movimento.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label_movimento.ForeColor = System.Drawing.Color.Black
        Me.Label_movimento.Location = New System.Drawing.Point(12, 4)
        Me.Label_movimento.Name = "Label_movimento"
        Me.Label_movimento.Size = New System.Drawing.Size(131, 18)
        Me.Label_movimento.Text = "Movimenti per:"
        Me.Label_movimento.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RientroOrdb
        '
        Me.RientroOrdb.BackColor = System.Drawing.Color.White
        Me.RientroOrdb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.RientroOrdb.ForeColor = System.Drawing.Color.OrangeRed
        Me.RientroOrdb.Location = New System.Drawing.Point(31, 25)
        Me.RientroOrdb.Name = "RientroOrdb"
        Me.RientroOrdb.Size = New System.Drawing.Size(176, 24)
        Me.RientroOrdb.TabIndex = 31
        Me.RientroOrdb.Text = "Rientro da Orditura"
        Me.RientroOrdb.Visible = False
        '
        'InvioTessb
        '
        Me.InvioTessb.BackColor = System.Drawing.Color.White
        Me.InvioTessb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.InvioTessb.ForeColor = System.Drawing.Color.OrangeRed
        Me.InvioTessb.Location = New System.Drawing.Point(31, 133)
        Me.InvioTessb.Name = "InvioTessb"
        Me.InvioTessb.Size = New System.Drawing.Size(176, 24)
        Me.InvioTessb.TabIndex = 34
        Me.InvioTessb.Text = "Invio in tessitura"
        Me.InvioTessb.Visible = False
        '
        'InvioOrdb
        '
        Me.InvioOrdb.BackColor = System.Drawing.Color.White
        Me.InvioOrdb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.InvioOrdb.ForeColor = System.Drawing.Color.OrangeRed
        Me.InvioOrdb.Location = New System.Drawing.Point(31, 115)
        Me.InvioOrdb.Name = "InvioOrdb"
        Me.InvioOrdb.Size = New System.Drawing.Size(176, 24)
        Me.InvioOrdb.TabIndex = 37
        Me.InvioOrdb.Text = "Invio in Orditura"
        Me.InvioOrdb.Visible = False
        '
        'Dettagliob
        '
        Me.Dettagliob.BackColor = System.Drawing.Color.White
        Me.Dettagliob.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Dettagliob.ForeColor = System.Drawing.Color.OrangeRed
        Me.Dettagliob.Location = New System.Drawing.Point(31, 55)
        Me.Dettagliob.Name = "Dettagliob"
        Me.Dettagliob.Size = New System.Drawing.Size(176, 24)
        Me.Dettagliob.TabIndex = 40
        Me.Dettagliob.Text = "Dati di dettaglio"
        Me.Dettagliob.Visible = False
        '
        'RientroTessb
        '
        Me.RientroTessb.BackColor = System.Drawing.Color.White
        Me.RientroTessb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.RientroTessb.ForeColor = System.Drawing.Color.OrangeRed
        Me.RientroTessb.Location = New System.Drawing.Point(31, 177)
        Me.RientroTessb.Name = "RientroTessb"
        Me.RientroTessb.Size = New System.Drawing.Size(176, 24)
        Me.RientroTessb.TabIndex = 43
        Me.RientroTessb.Text = "Rientro in Tessitura"
        Me.RientroTessb.Visible = False
        '
        'Assegnazioneb
        '
        Me.Assegnazioneb.BackColor = System.Drawing.Color.White
        Me.Assegnazioneb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Assegnazioneb.ForeColor = System.Drawing.Color.OrangeRed
        Me.Assegnazioneb.Location = New System.Drawing.Point(31, 85)
        Me.Assegnazioneb.Name = "Assegnazioneb"
        Me.Assegnazioneb.Size = New System.Drawing.Size(176, 24)
        Me.Assegnazioneb.TabIndex = 46
        Me.Assegnazioneb.Text = "Assegnazione"
        Me.Assegnazioneb.Visible = False
        '
        'Caricob
        '
        Me.Caricob.BackColor = System.Drawing.Color.White
        Me.Caricob.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Caricob.ForeColor = System.Drawing.Color.OrangeRed
        Me.Caricob.Location = New System.Drawing.Point(31, 207)
        Me.Caricob.Name = "Caricob"
        Me.Caricob.Size = New System.Drawing.Size(176, 24)
        Me.Caricob.TabIndex = 49
        Me.Caricob.Text = "Carico"
        Me.Caricob.Visible = False
        '
        'Scaricob
        '
        Me.Scaricob.BackColor = System.Drawing.Color.White
        Me.Scaricob.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Scaricob.ForeColor = System.Drawing.Color.OrangeRed
        Me.Scaricob.Location = New System.Drawing.Point(31, 145)
        Me.Scaricob.Name = "Scaricob"
        Me.Scaricob.Size = New System.Drawing.Size(176, 24)
        Me.Scaricob.TabIndex = 50
        Me.Scaricob.Text = "Scarico"
        Me.Scaricob.Visible = False
        '
        'Resob
        '
        Me.Resob.BackColor = System.Drawing.Color.White
        Me.Resob.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Resob.ForeColor = System.Drawing.Color.OrangeRed
        Me.Resob.Location = New System.Drawing.Point(31, 193)
        Me.Resob.Name = "Resob"
        Me.Resob.Size = New System.Drawing.Size(176, 24)
        Me.Resob.TabIndex = 53
        Me.Resob.Text = "Reso"
        Me.Resob.Visible = False
        '
        'Etichettab
        '
        Me.Etichettab.BackColor = System.Drawing.Color.White
        Me.Etichettab.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Etichettab.ForeColor = System.Drawing.Color.OrangeRed
        Me.Etichettab.Location = New System.Drawing.Point(31, 237)
        Me.Etichettab.Name = "Etichettab"
        Me.Etichettab.Size = New System.Drawing.Size(176, 24)
        Me.Etichettab.TabIndex = 56
        Me.Etichettab.Text = "Etichetta"
        Me.Etichettab.Visible = False
        '
        'Frm_Menu_Movimenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Etichettab)
        Me.Controls.Add(Me.Resob)
        Me.Controls.Add(Me.Scaricob)
        Me.Controls.Add(Me.Caricob)
        Me.Controls.Add(Me.Assegnazioneb)
        Me.Controls.Add(Me.RientroTessb)
        Me.Controls.Add(Me.Dettagliob)
        Me.Controls.Add(Me.InvioOrdb)
        Me.Controls.Add(Me.InvioTessb)
        Me.Controls.Add(Me.RientroOrdb)
        Me.Controls.Add(Me.Tipo_operazione)
        Me.Controls.Add(Me.Label_movimento)
        Me.Controls.Add(Me.Associazioneb)
        Me.Controls.Add(Me.Inviob)
        Me.Controls.Add(Me.RientroMagb)
        Me.Controls.Add(Me.inventariob)
        Me.Controls.Add(Me.Stoccaggiob)
        Me.Controls.Add(Me.Venditab)
        Me.Controls.Add(Me.Prelievob)
        Me.KeyPreview = True
        Me.Name = "Frm_Menu_Movimenti"
        Me.Text = "Movimenti"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents inventariob As System.Windows.Forms.Button
    Friend WithEvents Stoccaggiob As System.Windows.Forms.Button
    Friend WithEvents Venditab As System.Windows.Forms.Button
    Friend WithEvents Prelievob As System.Windows.Forms.Button
    Friend WithEvents RientroMagb As System.Windows.Forms.Button
    Friend WithEvents Inviob As System.Windows.Forms.Button
    Friend WithEvents Tipo_operazione As System.Windows.Forms.Label
    Friend WithEvents Associazioneb As System.Windows.Forms.Button
    Friend WithEvents Label_movimento As System.Windows.Forms.Label
    Friend WithEvents RientroOrdb As System.Windows.Forms.Button
    Friend WithEvents InvioTessb As System.Windows.Forms.Button
    Friend WithEvents InvioOrdb As System.Windows.Forms.Button
    Friend WithEvents Dettagliob As System.Windows.Forms.Button
    Friend WithEvents RientroTessb As System.Windows.Forms.Button
    Friend WithEvents Assegnazioneb As System.Windows.Forms.Button
    Friend WithEvents Caricob As System.Windows.Forms.Button
    Friend WithEvents Scaricob As System.Windows.Forms.Button
    Friend WithEvents Resob As System.Windows.Forms.Button
    Friend WithEvents Etichettab As System.Windows.Forms.Button
End Class
