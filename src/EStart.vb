' Stand-in for the offer to install the E START app, an ad offer that is not rebuilt here. It only
' names the offer and, once closed, records in ESTART.ini that it was shown, so that frm001 shows
' it on the first start only.
Public Class EStart
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub EStart_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim Filenumber As Integer
        Filenumber = FreeFile()
        FileOpen(Filenumber, "ESTART.ini", OpenMode.Output)
        WriteLine(Filenumber, "E START アプリ")
        FileClose(Filenumber)
    End Sub
End Class
