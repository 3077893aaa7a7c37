''' <summary>
''' Wires the main window's events to its routines: load runs one setup routine, the four buttons
''' calculate, save, open and print, and a click on the saved-files list restores that record.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BiletiView()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Calculateticket()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        zapisdata()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        opendata()
    End Sub

    ' Click, not SelectedIndexChanged: the list's refresh after each save clears the selection.
    Private Sub ListBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        ListBileti()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Pechat()
        ' Show runs after Pechat, so the default Form2 appears already filled.
        Form2.Show()
    End Sub
End Class
