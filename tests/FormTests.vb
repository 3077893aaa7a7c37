Imports Xunit

Public Class FormTests

    ' The main form as the program gets it, shown, with the six inputs filled in.
    Private Shared Function MainForm(ByVal ParamArray inputs() As String) As Bileti.Form1
        Dim f = Bileti.My.MyProject.Forms.Form1
        f.Show()
        Dim boxes = {f.TextBox1, f.TextBox2, f.TextBox3, f.TextBox4, f.TextBox5, f.TextBox6}
        For i = 0 To inputs.Length - 1
            boxes(i).Text = inputs(i)
        Next
        Return f
    End Function

    Private Shared Function Results(ByVal f As Bileti.Form1) As String()
        Return {f.TextBox7.Text, f.TextBox8.Text, f.TextBox9.Text, f.TextBox10.Text}
    End Function

    <Fact>
    Public Sub CalculateFillsTheResultsAndABadFieldLeavesThoseThatNeedIt()
        Dim f = MainForm("0.3", "2", "0.5", "0.1", "80", "200")
        f.Button1.PerformClick()
        Assert.Equal({"16", "8", "120", "112"}, Results(f))

        f.TextBox1.Text = "0.6"
        f.TextBox3.Text = "x"
        f.Button1.PerformClick()
        Assert.Equal({"16", "8", "240", "232"}, Results(f))
    End Sub

    <Fact>
    Public Sub PrintSheetHoldsNumberRouteAndEachLabelWithItsValue()
        Dim f = MainForm("0.3", "2", "0.5", "0.1", "80", "200")
        f.txtnomer.Text = "CA1234"
        f.txtfrom.SelectedIndex = 1
        f.txtto.SelectedIndex = 3
        f.Button1.PerformClick()
        f.Button4.PerformClick()

        Dim sheet = Bileti.My.MyProject.Forms.Form2
        Assert.True(sheet.Visible)
        Dim lines = sheet.TextBox1.Lines
        Assert.Equal("Номер на автобус / рег. номер: CA1234", lines(0))
        Assert.Equal("Пътува от: Пловдив до: Бургас", lines(1))
        Assert.Equal("Цена на автобус:  0.3", lines(2))
        Dim labels = {f.Label1, f.Label2, f.Label3, f.Label4, f.Label5, f.Label6, f.Label7, f.Label8, f.Label9, f.Label10}
        Dim boxes = {f.TextBox1, f.TextBox2, f.TextBox3, f.TextBox4, f.TextBox5, f.TextBox6, f.TextBox7, f.TextBox8, f.TextBox9, f.TextBox10}
        For i = 0 To 9
            Assert.Equal(labels(i).Text & ":  " & boxes(i).Text, lines(i + 2))
        Next
    End Sub
End Class
