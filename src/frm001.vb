''' <summary>
''' Stores a name, a three-digit number and a four-character code in setting.ini, along with up to
''' about 200 past combinations kept in ComboBox2. It also shows the last three records and intMaxA
''' read from 学習.ini. On load both files are read, and picking a history entry splits it back into
''' the three boxes. textboxfix normalizes the boxes and records their joined text before the entry
''' or study form opens modally, with this form hidden and passed through SharedState.F1. Button2
''' writes the files back and ends the program.
''' </summary>
Public Class frm001
    Dim cngName As String
    Public strnew1 As String
    Public intold1 As String
    Public intold2 As String
    Dim intold3 As String
    Public intMaxA As String
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo err1

        Dim Filenumber As Integer
        Filenumber = FreeFile()
        ' Settings are rewritten only after a text box has changed since loading; the load routine
        ' clears this flag once the boxes are filled.
        If cngName = "変更あり" Then
            FileOpen(Filenumber, "setting.ini", OpenMode.Output)
          
            WriteLine(Filenumber, TextBox2.Text)
            WriteLine(Filenumber, TextBox3.Text)
            WriteLine(Filenumber, TextBox4.Text)
            Dim cnt As Integer
            For cnt = 0 To ComboBox2.Items.Count - 1
                WriteLine(Filenumber, ComboBox2.Items(cnt))
            Next
            FileClose(Filenumber)
        End If

        If strnew1 <> "" Then
            Filenumber = FreeFile()
            ' Shifts the records down: strnew1 becomes the first line and the old first and second
            ' follow, so the old third is dropped, while intMaxA stays fourth.
            FileOpen(Filenumber, "学習.ini", OpenMode.Output)
            WriteLine(Filenumber, strnew1)
            WriteLine(Filenumber, intold1)
            WriteLine(Filenumber, intold2)
            WriteLine(Filenumber, intMaxA)
            FileClose(Filenumber)
        End If
        End
        Exit Sub
err1:    '*エラーの時は
        ' On a file error the open handle is closed and the program still ends.
        FileClose(Filenumber)
        End
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' textboxfix runs first so the entry form sees normalized values and an updated history.
        textboxfix()
        SharedState.F1 = Me
        Dim frm3 As New KanjiEntryForm
        Me.Visible = False
        frm3.ShowDialog()
        Me.Visible = True
    End Sub
    ''' <summary>
    ''' Returns "Not" when the first value in ESTART.ini equals the marker text; otherwise it shows
    ''' the EStart dialog and returns "Install".
    ''' </summary>
    Private Function ESTARTF() As String
        Dim fn As Integer
        Dim strfn As String
        ESTARTF = ""
        fn = FreeFile()
        strfn = ""
        On Error GoTo err1
        FileOpen(fn, "ESTART.ini", OpenMode.Input)
        Input(fn, strfn)
        If strfn <> "E START アプリ" Then
            Dim frmE As New EStart
            frmE.ShowDialog()
            ESTARTF = "Install"
        Else
            ESTARTF = "Not"
        End If
        FileClose(fn)
        Exit Function
err1:
        FileClose(fn)
        Resume Next
    End Function

    Private Sub frm001_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo err1
        Dim Filenumber As Integer
        Filenumber = FreeFile()
        Dim strIn As String = ""
        Dim EstartResult As String

        EstartResult = ESTARTF()
        ComboBox1.SelectedIndex = 0
        intold1 = ""
        intold2 = ""
        intold3 = ""
        ' setting.ini holds the three box values, then one history entry per remaining line until
        ' end of file.
        FileOpen(Filenumber, "setting.ini", OpenMode.Input) '読み込み用としてのファイルオープン
        Input(Filenumber, TextBox2.Text)
        Input(Filenumber, TextBox3.Text)
        Input(Filenumber, TextBox4.Text)
        ' Cleared after the inputs above, because filling the boxes fired their TextChanged
        ' handlers and set the flag.
        cngName = ""
        Do Until EOF(Filenumber)
            Input(Filenumber, strIn)
            ComboBox2.Items.Add(strIn)
        Loop
        FileClose(Filenumber)
        FileOpen(Filenumber, "学習.ini", OpenMode.Input) '読み込み用としてのファイルオープン
        Input(Filenumber, intold1)
        Input(Filenumber, intold2)
        Input(Filenumber, intold3)
        Input(Filenumber, intMaxA)
        Label4.Text = intold1 & vbCrLf & intold2 & vbCrLf & intold3 & "  " & intMaxA
        FileClose(Filenumber)
        Exit Sub
' If a file is missing or short, the label still shows the values read before the failure, and the
' rest appear empty.
err1:    '*エラーの時は
        FileClose(Filenumber)
        Label4.Text = intold1 & vbCrLf & intold2 & vbCrLf & intold3 & "  " & intMaxA
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        cngName = "変更あり"
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        cngName = "変更あり"
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        cngName = "変更あり"
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim strIn As String
        Dim intln As Integer
        strIn = ComboBox2.SelectedItem
        ' The last seven characters are the number and code: "Taro001ABCD" has length 11, so intln
        ' is 5, giving "Taro", "001" and "ABCD".
        intln = Len(strIn) - 6
        If intln <= 0 Then
            intln = 1
        End If
        TextBox2.Text = Mid(strIn, 1, intln - 1)
        TextBox3.Text = Mid(strIn, intln, 3)
        TextBox4.Text = Mid(strIn, intln + 3, 4)
    End Sub

    Private Sub textboxfix()
        TextBox2.Text = Trim(TextBox2.Text)
        TextBox3.Text = Trim(TextBox3.Text)
        TextBox4.Text = Trim(TextBox4.Text)
        ' Out-of-range or non-numeric input becomes "000"; otherwise the value is padded, so 7
        ' becomes "007".
        If Val(TextBox3.Text) <= 0 Or Val(TextBox3.Text) > 999 Then
            TextBox3.Text = "000"
        Else
            TextBox3.Text = Format(Val(TextBox3.Text), "000")
        End If
        Dim strN As String
        strN = TextBox2.Text + TextBox3.Text + TextBox4.Text
        Dim intln As Integer
        ' FindString matches a prefix and ignores case, so text that begins an existing entry is
        ' not added again.
        intln = ComboBox2.FindString(strN)
        If intln = -1 Then
            ComboBox2.Items.Add(strN)
        End If
        ' Each call adds at most one entry, so dropping the oldest one at index 0 keeps the list
        ' at 200.
        If ComboBox2.Items.Count > 200 Then
            ComboBox2.Items.RemoveAt(0)
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        textboxfix()

        Dim inti As Integer
        ' Clears indices 0 to 200 of the shared study arrays so the study form starts empty.
        For inti = 0 To 200
            SharedState.kanji(inti) = ""
            SharedState.kana(inti) = ""
            SharedState.Acount(inti) = 0
            SharedState.endStudy(inti) = 0
            SharedState.sortA(inti) = 0
        Next
        SharedState.F1 = Me
        Dim frm4 As New KanjiStudyForm
        Me.Visible = False
        frm4.ShowDialog()
        Me.Visible = True
    End Sub
End Class
