<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.txtnomer.Location = New System.Drawing.Point(12, 12)
        Me.txtnomer.Size = New System.Drawing.Size(120, 20)
        Me.txtfrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtfrom.Items.AddRange(New Object() {"София", "Пловдив", "Варна", "Бургас", "Русе", "Стара Загора"})
        Me.txtfrom.Location = New System.Drawing.Point(140, 12)
        Me.txtto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtto.Items.AddRange(New Object() {"София", "Пловдив", "Варна", "Бургас", "Русе", "Стара Загора"})
        Me.txtto.Location = New System.Drawing.Point(268, 12)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Text = "Цена на автобус"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 71)
        Me.Label2.Text = "Цена на гориво"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 97)
        Me.Label3.Text = "Намален билет"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 123)
        Me.Label4.Text = "Цена км"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 149)
        Me.Label5.Text = "Попълнено (%)"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 175)
        Me.Label6.Text = "Километри"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 201)
        Me.Label7.Text = "Цена на билети"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 227)
        Me.Label8.Text = "Цена с намален билет"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 253)
        Me.Label9.Text = "Разход за гориво"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 279)
        Me.Label10.Text = "Разлика"
        Me.TextBox1.Location = New System.Drawing.Point(170, 42)
        Me.TextBox2.Location = New System.Drawing.Point(170, 68)
        Me.TextBox3.Location = New System.Drawing.Point(170, 94)
        Me.TextBox4.Location = New System.Drawing.Point(170, 120)
        Me.TextBox5.Location = New System.Drawing.Point(170, 146)
        Me.TextBox6.Location = New System.Drawing.Point(170, 172)
        Me.TextBox7.Location = New System.Drawing.Point(170, 198)
        Me.TextBox8.Location = New System.Drawing.Point(170, 224)
        Me.TextBox9.Location = New System.Drawing.Point(170, 250)
        Me.TextBox10.Location = New System.Drawing.Point(170, 276)
        Me.ListBox2.DisplayMember = "Name"
        Me.ListBox2.Location = New System.Drawing.Point(300, 42)
        Me.ListBox2.Size = New System.Drawing.Size(250, 134)
        Me.txtopend.Multiline = True
        Me.txtopend.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtopend.Location = New System.Drawing.Point(300, 182)
        Me.txtopend.Size = New System.Drawing.Size(250, 120)
        Me.Button1.Location = New System.Drawing.Point(12, 312)
        Me.Button1.Text = "Изчисли"
        Me.Button2.Location = New System.Drawing.Point(98, 312)
        Me.Button2.Text = "Запиши"
        Me.Button3.Location = New System.Drawing.Point(184, 312)
        Me.Button3.Text = "Отвори"
        Me.Button4.Location = New System.Drawing.Point(270, 312)
        Me.Button4.Text = "Печат"
        Me.labelinfo.AutoSize = True
        Me.labelinfo.Location = New System.Drawing.Point(12, 345)
        Me.ClientSize = New System.Drawing.Size(564, 370)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtnomer, Me.txtfrom, Me.txtto, _
            Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, _
            Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, _
            Me.ListBox2, Me.txtopend, Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.labelinfo})
        Me.Text = "Билети"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtnomer, txtopend, TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10 As New System.Windows.Forms.TextBox
    Friend WithEvents txtfrom, txtto As New System.Windows.Forms.ComboBox
    Friend WithEvents Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10, labelinfo As New System.Windows.Forms.Label
    Friend WithEvents ListBox2 As New System.Windows.Forms.ListBox
    Friend WithEvents Button1, Button2, Button3, Button4 As New System.Windows.Forms.Button
End Class
