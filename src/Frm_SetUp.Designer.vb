<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Frm_SetUp
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Name = "Frm_SetUp"
        Me.ResumeLayout(False)
    End Sub
End Class
