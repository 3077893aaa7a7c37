<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientSize = New System.Drawing.Size(420, 260)
        Me.Controls.Add(Me.TextBox1)
        Me.Text = "Печат"
    End Sub

    Friend WithEvents TextBox1 As New System.Windows.Forms.TextBox
End Class
