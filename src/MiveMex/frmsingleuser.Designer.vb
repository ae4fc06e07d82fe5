<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsingleuser
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Name = "frmsingleuser"
        Me.Text = "Login"
        Me.ResumeLayout(False)
    End Sub
End Class
