Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives the main form through its buttons and list as a user would, then checks the calculated
''' results, the print sheet, the saved route files and the restoring of a record. The helpers fill
''' the form's default instance with Record's inputs. SavedTwice leaves two route files and a form
''' showing other values, so the open and list-click tests prove the values came back from disk.
''' </summary>
Public Class FormTests

    ' The number, route indexes, inputs and results that Filled() enters and Calculate gives.
    Private Shared ReadOnly Record As String() = {"CA1234", "1", "3", "0.3", "2", "0.5", "0.1", "80", "200", "16", "8", "120", "112"}

    ' Each test keeps its records in a new, empty working folder.
    Public Sub New()
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    End Sub

    ' The main form as the program gets it, shown, with the six inputs filled in.
    Private Shared Function MainForm(ByVal ParamArray inputs() As String) As Bileti.Form1
        ' My.Forms hands out the default instance, so every call returns the same form that the
        ' handlers and other helpers see.
        Dim f = Bileti.My.MyProject.Forms.Form1
        f.Show()
        Dim boxes = {f.TextBox1, f.TextBox2, f.TextBox3, f.TextBox4, f.TextBox5, f.TextBox6}
        For i = 0 To inputs.Length - 1
            boxes(i).Text = inputs(i)
        Next
        Return f
    End Function

    ' The main form with Record's number, route and inputs filled in.
    Private Shared Function Filled() As Bileti.Form1
        Dim f = MainForm("0.3", "2", "0.5", "0.1", "80", "200")
        f.txtnomer.Text = "CA1234"
        f.txtfrom.SelectedIndex = 1
        f.txtto.SelectedIndex = 3
        Return f
    End Function

    ''' <summary>
    ''' Reads thirteen values in Record's order: number, both route indexes, the six inputs, then
    ''' the four results.
    ''' </summary>
    Private Shared Function Fields(ByVal f As Bileti.Form1) As String()
        Return {f.txtnomer.Text, CStr(f.txtfrom.SelectedIndex), CStr(f.txtto.SelectedIndex), f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text,
                f.TextBox4.Text, f.TextBox5.Text, f.TextBox6.Text, f.TextBox7.Text, f.TextBox8.Text, f.TextBox9.Text, f.TextBox10.Text}
    End Function

    ' Record saved with Запиши, then other values saved under route 1-4, so the form no longer shows Record.
    Private Shared Function SavedTwice() As Bileti.Form1
        Dim f = Filled()
        f.Button2.PerformClick()
        ' MainForm returns that same default instance, so this overwrites f's inputs and number.
        MainForm("9", "9", "9", "9", "9", "9").txtnomer.Text = "X"
        ' A different destination gives the second save its own file, bileti-1-4.dat.
        f.txtto.SelectedIndex = 4
        f.Button2.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub CalculateFillsTheResultsAndABadFieldEmptiesThoseThatNeedIt()
        Dim f = Filled()
        f.Button1.PerformClick()
        Assert.Equal(Record, Fields(f))

        f.TextBox1.Text = "0.6"
        f.TextBox3.Text = "x"
        f.Button1.PerformClick()
        ' Skip(9) keeps the four results: with TextBox3 unreadable, TextBox8 and TextBox10 are
        ' emptied, while TextBox9 doubles to 240 with the new 0.6.
        Assert.Equal({"16", "", "240", ""}, Fields(f).Skip(9))
    End Sub

    <Fact>
    Public Sub PrintSheetHoldsNumberRouteAndEachLabelWithItsValue()
        Dim f = Filled()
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
        ' After the two header lines, each sheet line is a label's text, two spaces and its box's
        ' value, so lines(2) is the price line checked above.
        For i = 0 To 9
            Assert.Equal(labels(i).Text & ":  " & boxes(i).Text, lines(i + 2))
        Next
    End Sub

    <Fact>
    Public Sub SaveWritesTheRouteFileAndListsIt()
        Dim f = SavedTwice()
        Assert.Equal(Record, IO.File.ReadAllLines("C:/Bileti/bileti-1-3.dat").Take(13))
        ' Items are sorted by text, since the test does not rely on the list's order.
        Assert.Equal({"bileti-1-3.dat", "bileti-1-4.dat"}, f.ListBox2.Items.Cast(Of Object).Select(AddressOf f.ListBox2.GetItemText).OrderBy(Function(n) n))
        Assert.Equal("C:/Bileti/bileti-1-4.dat", f.labelinfo.Text)
        Assert.Equal("[ C:/Bileti/bileti-1-4.dat ] Билети", f.Text)
    End Sub

    <Fact>
    Public Sub OpenRestoresEveryFieldOfTheChosenRoute()
        Dim f = SavedTwice()
        ' Reselecting route 1-3 makes Open read that file rather than keep the values on screen.
        f.txtto.SelectedIndex = 3
        f.Button3.PerformClick()
        Assert.Equal(Record, Fields(f))
    End Sub

    <Fact>
    Public Sub ClickOnAListEntryRestoresThatRecord()
        Dim f = SavedTwice()
        f.ListBox2.SelectedIndex = f.ListBox2.FindStringExact("bileti-1-3.dat")
        ' Setting SelectedIndex raises no Click, so the protected OnClick is invoked to reach the
        ' form's handler.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ListBox2, {EventArgs.Empty})
        Assert.Equal(Record, Fields(f))
    End Sub
End Class
