''' <summary>
''' Keeps one ticket-cost record per route as a text file in C:/Bileti and moves its values between
''' Form1's controls, those files and Form2. zapisdata first recalculates through Calculateticket,
''' writes thirteen lines (bus number, from index, to index, TextBox1–10), then refreshes the file
''' list with BiletiView. opendata (by the current route) and ListBileti (by the selected list
''' entry) load a file into txtopend, and setgrad reads its lines back by position, so the write
''' order in zapisdata and the read order in setgrad must stay identical. Pechat builds a printable
''' summary into Form2. The module-level string fields are shared scratch values for these methods.
''' </summary>
Module Module1
    ''' <summary>
    ''' Inputs and results are held as text; CDbl converts them for arithmetic, and numeric results
    ''' turn back into text when stored here.
    ''' </summary>
    Public busPrice, fuelPrice, discount, kmPrice, fillPercent, kilometres, ticketsPrice, discountedPrice, fuelCost, difference As String
    Public red1, red2, red3, red4, red5, red6, red7, red8, red9, red10 As String
    Public carnomer, destination As String
    Public savedata As String

    Public Function BiletiView() As Integer
        ' If C:/Bileti is missing, the failing calls are skipped and the list stays empty, since
        ' Clear already ran.
        On Error Resume Next
        Form1.ListBox2.Items.Clear()
        Dim DirInfo As New System.IO.DirectoryInfo("C:/Bileti")
        Dim fileinfo As System.IO.FileInfo() = DirInfo.GetFiles("*.dat")
        Dim finfo As System.IO.FileInfo
        For Each finfo In fileinfo
            Form1.ListBox2.Items.Add(finfo)

        Next
    End Function


    Public Function ListBileti() As Integer
        ' ListBox2.Text is appended to the folder path, so an entry's text must be the bare file
        ' name for this lookup to find it.
        If IO.File.Exists("C:/Bileti/" & Form1.ListBox2.Text) Then
            Dim readtext As IO.StreamReader
            readtext = New IO.StreamReader("C:/Bileti/" & Form1.ListBox2.Text)
            Form1.txtopend.Text = readtext.ReadToEnd()
            readtext.Close()
            Form1.txtopend.Select(0, 0)
            ' setgrad sets txtfrom and txtto from the file, so the label built next names the
            ' route just loaded.
            setgrad()
            Form1.labelinfo.Text = "C:/Bileti/bileti-" & Form1.txtfrom.SelectedIndex & "-" & Form1.txtto.SelectedIndex & ".dat"
            Form1.Text = "[ " & Form1.labelinfo.Text & " ] Билети"
        Else
            MsgBox("Не съществува такъв запис", MsgBoxStyle.Exclamation, "Info")
        End If
    End Function


    Public Function zapisdata() As Integer
        ' Recalculating first makes TextBox7–10 hold current results before they are saved.
        Calculateticket()
        savedata = Form1.txtnomer.Text & vbNewLine
        savedata = savedata & Form1.txtfrom.SelectedIndex & vbNewLine
        savedata = savedata & Form1.txtto.SelectedIndex & vbNewLine

        savedata = savedata & Form1.TextBox1.Text & vbNewLine
        savedata = savedata & Form1.TextBox2.Text & vbNewLine
        savedata = savedata & Form1.TextBox3.Text & vbNewLine
        savedata = savedata & Form1.TextBox4.Text & vbNewLine
        savedata = savedata & Form1.TextBox5.Text & vbNewLine
        savedata = savedata & Form1.TextBox6.Text & vbNewLine
        savedata = savedata & Form1.TextBox7.Text & vbNewLine
        savedata = savedata & Form1.TextBox8.Text & vbNewLine
        savedata = savedata & Form1.TextBox9.Text & vbNewLine
        savedata = savedata & Form1.TextBox10.Text & vbNewLine
        If (My.Computer.FileSystem.DirectoryExists("C:/Bileti")) Then
        Else
            MkDir("C:/Bileti")
        End If

        ' The name comes from the route indexes, e.g. from 2 to 5 gives bileti-2-5.dat; saving the
        ' same pair again overwrites that file.
        Dim objWriter As New System.IO.StreamWriter("C:/Bileti/" & "bileti-" & Form1.txtfrom.SelectedIndex & "-" & Form1.txtto.SelectedIndex & ".dat")
        objWriter.WriteLine(savedata)
        objWriter.Close()
        Form1.labelinfo.Text = "C:/Bileti/bileti-" & Form1.txtfrom.SelectedIndex & "-" & Form1.txtto.SelectedIndex & ".dat"
        Form1.Text = "[ " & Form1.labelinfo.Text & " ] Билети"
        ' Refreshing the list makes a newly created file appear.
        BiletiView()
    End Function

    Public Function opendata() As Integer
        ' Unlike ListBileti, this picks the file from the current combo selections.
        If IO.File.Exists("C:/Bileti/" & "bileti-" & Form1.txtfrom.SelectedIndex & "-" & Form1.txtto.SelectedIndex & ".dat") Then
            Dim readtext As IO.StreamReader
            readtext = New IO.StreamReader("C:/Bileti/" & "bileti-" & Form1.txtfrom.SelectedIndex & "-" & Form1.txtto.SelectedIndex & ".dat")
            Form1.txtopend.Text = readtext.ReadToEnd()
            readtext.Close()
            Form1.txtopend.Select(0, 0)
            setgrad()

            Form1.labelinfo.Text = "C:/Bileti/bileti-" & Form1.txtfrom.SelectedIndex & "-" & Form1.txtto.SelectedIndex & ".dat"
            Form1.Text = "[ " & Form1.labelinfo.Text & " ] Билети"
        Else
            MsgBox("Не съществува такъв запис", MsgBoxStyle.Exclamation, "Info")
        End If
    End Function
    Public Function setgrad() As Integer
        ' Needs at least thirteen lines in txtopend, read by position; the index lines are
        ' converted to Integer for SelectedIndex.
        Form1.txtnomer.Text = Form1.txtopend.Lines(0)
        Form1.txtfrom.SelectedIndex = Form1.txtopend.Lines(1)
        Form1.txtto.SelectedIndex = Form1.txtopend.Lines(2)

        Form1.TextBox1.Text = Form1.txtopend.Lines(3)
        Form1.TextBox2.Text = Form1.txtopend.Lines(4)
        Form1.TextBox3.Text = Form1.txtopend.Lines(5)
        Form1.TextBox4.Text = Form1.txtopend.Lines(6)
        Form1.TextBox5.Text = Form1.txtopend.Lines(7)
        Form1.TextBox6.Text = Form1.txtopend.Lines(8)
        Form1.TextBox7.Text = Form1.txtopend.Lines(9)
        Form1.TextBox8.Text = Form1.txtopend.Lines(10)
        Form1.TextBox9.Text = Form1.txtopend.Lines(11)
        Form1.TextBox10.Text = Form1.txtopend.Lines(12)

    End Function


    Public Function Calculateticket() As Integer
        busPrice = Form1.TextBox1.Text
        fuelPrice = Form1.TextBox2.Text
        discount = Form1.TextBox3.Text
        kmPrice = Form1.TextBox4.Text
        fillPercent = Form1.TextBox5.Text
        kilometres = Form1.TextBox6.Text
        ' Results are cleared so that one that fails to convert is shown empty rather than keeping
        ' an old value.
        ticketsPrice = ""
        discountedPrice = ""
        fuelCost = ""
        difference = ""
        ' From here on, a field that CDbl cannot convert skips only that statement, and its result
        ' stays empty, as cleared above.
        On Error Resume Next
        ' E.g. fill 80, km price 0.5, kilometres 200 gives 0.8 * 0.5 * 200 = 80.
        ticketsPrice = (CDbl(fillPercent) / 100) * CDbl(kmPrice) * CDbl(kilometres) ' Попълнено (%) * Цена км * Километри
        ' The discount is a direct multiplier, e.g. 0.9 turns 80 into 72; if ticketsPrice stayed
        ' empty, CDbl fails and this stays empty too.
        discountedPrice = CDbl(ticketsPrice) * CDbl(discount) ' цена с намален билет
        fuelCost = CDbl(busPrice) * CDbl(fuelPrice) * CDbl(kilometres) ' цена на автобус * цена на гориво * километри
        ' E.g. bus 0.3, fuel 2.5, kilometres 200 give a fuel cost of 150, so difference is 150 -
        ' 72 = 78.
        difference = CDbl(fuelCost) - CDbl(discountedPrice)

        Form1.TextBox7.Text = ticketsPrice
        Form1.TextBox8.Text = discountedPrice
        Form1.TextBox9.Text = fuelCost
        Form1.TextBox10.Text = difference
    End Function


    Public Function Pechat() As Integer

        ' Each printed line pairs a caption with its value, using Form1's label texts as captions.
        carnomer = "Номер на автобус / рег. номер: " & Form1.txtnomer.Text
        destination = "Пътува от: " & Form1.txtfrom.Text & " до: " & Form1.txtto.Text

        red1 = Form1.Label1.Text & ":  " & Form1.TextBox1.Text
        red2 = Form1.Label2.Text & ":  " & Form1.TextBox2.Text
        red3 = Form1.Label3.Text & ":  " & Form1.TextBox3.Text
        red4 = Form1.Label4.Text & ":  " & Form1.TextBox4.Text
        red5 = Form1.Label5.Text & ":  " & Form1.TextBox5.Text
        red6 = Form1.Label6.Text & ":  " & Form1.TextBox6.Text
        red7 = Form1.Label7.Text & ":  " & Form1.TextBox7.Text
        red8 = Form1.Label8.Text & ":  " & Form1.TextBox8.Text
        red9 = Form1.Label9.Text & ":  " & Form1.TextBox9.Text
        red10 = Form1.Label10.Text & ":  " & Form1.TextBox10.Text

        ' All lines are joined, one per row, into Form2's text box.
        Form2.TextBox1.Text = carnomer & vbNewLine & destination & vbNewLine & red1 & vbNewLine & red2 & vbNewLine & red3 & vbNewLine & red4 & vbNewLine & red5 & vbNewLine & red6 & vbNewLine & red7 & vbNewLine & red8 & vbNewLine & red9 & vbNewLine & red10 & vbNewLine

    End Function



End Module
