Imports System.IO

Public Class KanjiEntryForm
    Dim userName As String
    Dim lastUpdate As String
    ''' <summary>
    ''' kanji, kana, Acount and endStudy are parallel arrays: entry i of each belongs to the same
    ''' card, and crtNumber counts the filled cards, which is also the index of the next free slot.
    ''' </summary>
    Dim kanji(100) As String
    Dim kana(100) As String
    Dim Acount(100) As Integer
    Dim endStudy(100) As Integer
    Dim crtNumber As Integer
    Private Sub KanjiEntryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0
        Dim fileNumber As Integer
        fileNumber = FreeFile()
        '****ファイルを読み込む******
        Dim Dp As StreamReader
        Dim Dpname As String
        ' The three text boxes of the shared first form, joined, name the record file under the 記録
        ' folder; Button1_Click builds the same name, so both read and write one file.
        Dpname = "記録\" & SharedState.F1.TextBox2.Text & SharedState.F1.TextBox3.Text & SharedState.F1.TextBox4.Text
        Directory.CreateDirectory("記録")
        Me.Text = "かんじとうろく。 ★ " & SharedState.F1.TextBox2.Text & SharedState.F1.TextBox3.Text & SharedState.F1.TextBox4.Text
        ' Opening in Append mode and closing at once creates an empty file when none exists, so
        ' the StreamReader below has a file to open.
        FileOpen(fileNumber, Dpname, OpenMode.Append)
        FileClose(fileNumber)
        Dp = New StreamReader(Dpname, False)
        userName = Dp.ReadLine()
        ' A first line that does not start with a double quote means the plain-line layout that
        ' Button1_Click writes: name, last update, then four lines per card (kana, kanji, count,
        ' endStudy). Any quotes inside these lines are stripped, and Val turns a non-numeric count
        ' line into 0.
        If Mid(userName, 1, 1) <> Chr(34) Then
            userName = userName.Replace(Chr(34), "")
            lastUpdate = Dp.ReadLine().Replace(Chr(34), "")
            crtNumber = 0
            Do While Dp.Peek() > -1
                kana(crtNumber) = Dp.ReadLine().Replace(Chr(34), "")
                kanji(crtNumber) = Dp.ReadLine().Replace(Chr(34), "")
                Acount(crtNumber) = Val(Dp.ReadLine())
                endStudy(crtNumber) = Val(Dp.ReadLine())
                crtNumber = crtNumber + 1
            Loop
            Dp.Close()
        Else
            ' A quoted first line means the comma-and-quote layout read by Input, so the reader is
            ' closed first and the file is opened again through the file-number functions.
            Dp.Close()
            FileOpen(fileNumber, Dpname, OpenMode.Input)
            Input(fileNumber, userName)                '名前
            Input(fileNumber, lastUpdate)              '最終更新（履歴)
            Do While (Not EOF(fileNumber))
                Input(fileNumber, kana(crtNumber))
                Input(fileNumber, kanji(crtNumber))
                Input(fileNumber, Acount(crtNumber))
                Input(fileNumber, endStudy(crtNumber))
                crtNumber = crtNumber + 1
            Loop
            FileClose(fileNumber)

        End If

        ProgressBar1.Value = crtNumber
        ' The three labels show the last three cards with 1-based numbers. With crtNumber 5,
        ' Label8 gets "3@ " and card index 2, Label9 gets "4@ " and index 3, and Label10 gets "5@
        ' " and index 4. With fewer cards, the labels for the missing cards are left unchanged.
        If crtNumber > 2 Then
            Label8.Text = crtNumber - 2 & "@ " & kana(crtNumber - 3)
            Label11.Text = kanji(crtNumber - 3)
        End If
        If crtNumber > 1 Then
            Label9.Text = crtNumber - 1 & "@ " & kana(crtNumber - 2)
            Label12.Text = kanji(crtNumber - 2)
        End If
        If crtNumber > 0 Then
            Label10.Text = crtNumber & "@ " & kana(crtNumber - 1)
            Label13.Text = kanji(crtNumber - 1)
        End If
        Exit Sub

L0:
        If Dp Is Nothing Then
            ' The record file could not be opened, so the screen closes before a save could
            ' overwrite the cards it holds.
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, Me.Text)
            Me.Close()
        Else
            ' A reader that did open is closed here, and the cards read before the error stay
            ' loaded.
            Dp.Close()
        End If
        ' This also closes the file opened in the quoted-layout branch if the error jumped here
        ' while it was open.
        FileClose(fileNumber)

    End Sub

    ''' <summary>
    ''' Saving a card rewrites the whole record file rather than appending to it. The first line
    ''' comes from the first form's boxes and the second line is the current time. Every stored card
    ''' follows, then the new one with both counts set to zero.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        On Error GoTo L0
        Dim Dpname As String
        Dpname = "記録\" & SharedState.F1.TextBox2.Text & SharedState.F1.TextBox3.Text & SharedState.F1.TextBox4.Text
        kana(crtNumber) = Trim(TextBox1.Text)
        kanji(crtNumber) = Trim(TextBox2.Text)
        ' Two empty boxes save nothing. A single empty box takes the other box's text, so the card
        ' has the same text in both fields.
        If kana(crtNumber) = "" And kanji(crtNumber) = "" Then
        Else
            If kana(crtNumber) = "" Then
                kana(crtNumber) = kanji(crtNumber)
            ElseIf kanji(crtNumber) = "" Then
                kanji(crtNumber) = kana(crtNumber)
            End If

            '****ファイルに保存************************************************************************************
            Directory.CreateDirectory("記録")
            Dim Dp As StreamWriter
            Dp = New StreamWriter(Dpname, False)
            ' atari runs before the header is written, so its message box waits for OK while the
            ' file is already open for writing.
            atari(kanji(crtNumber))
            Dp.Write(SharedState.F1.TextBox2.Text & SharedState.F1.TextBox3.Text & SharedState.F1.TextBox4.Text & vbNewLine)
            Dp.Write(Format(Now, "yyyy/MM/dd HH:mm:ss") & vbNewLine)
            For i = 0 To crtNumber - 1
                Dp.Write(kana(i) & vbNewLine)
                Dp.Write(kanji(i) & vbNewLine)
                Dp.Write(Acount(i) & vbNewLine)
                Dp.Write(endStudy(i) & vbNewLine)
            Next
            ' The new card fills slot crtNumber, and the count then rises so that the labels and
            ' progress bar include it.
            If crtNumber < 100 Then
                Acount(crtNumber) = 0
                endStudy(crtNumber) = 0
                Dp.Write(kana(crtNumber) & vbNewLine)
                Dp.Write(kanji(crtNumber) & vbNewLine)
                Dp.Write(Acount(crtNumber) & vbNewLine)
                Dp.Write(endStudy(crtNumber) & vbNewLine)
                crtNumber = crtNumber + 1
            End If
            ' At 100 cards the first form's ID box goes up by one as a three-digit number, for
            ' example "007" becoming "008", and this form closes.
            If crtNumber >= 100 Then
                SharedState.F1.TextBox3.Text = Format(Val(SharedState.F1.TextBox3.Text) + 1, "000")     'ついでにユーザーＩＤもアップ
                Dp.Close()
                Me.Close()
            End If
            If crtNumber > 2 Then
                Label8.Text = crtNumber - 2 & "@ " & kana(crtNumber - 3)
                Label11.Text = kanji(crtNumber - 3)
            End If
            If crtNumber > 1 Then
                Label9.Text = crtNumber - 1 & "@ " & kana(crtNumber - 2)
                Label12.Text = kanji(crtNumber - 2)
            End If
            If crtNumber > 0 Then
                Label10.Text = crtNumber & "@ " & kana(crtNumber - 1)
                Label13.Text = kanji(crtNumber - 1)
            End If
            Dp.Close()
        End If
        ' The boxes are cleared and focus returns to the kana box, so the next card can be typed
        ' at once, including after an empty click.
        TextBox1.Text = ""
        TextBox2.Text = ""
        ProgressBar1.Value = crtNumber
        TextBox1.Focus()
        Exit Sub
L0:
        ' A failed save is shown and ends the click, so the card is not counted and stays in the
        ' boxes.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, Me.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
    End Sub

    ''' <summary>
    ''' Enter moves focus from the kana box to the kanji box, and from there to the save button,
    ''' where a further Enter presses it.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyValue = Keys.Enter Then TextBox2.Focus()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyValue = Keys.Enter Then Button1.Focus()

    End Sub

    ''' <summary>
    ''' Only the trimmed kanji text is checked. A match with one of two fixed words shows a message
    ''' box, and any other text shows nothing.
    ''' </summary>
    Private Sub atari(ByVal MSG As String)
        Dim message As String
        message = ""
        Select Case Trim(MSG)
            Case "pinghost001"
                message = "ご購入有難う御座います。"
            Case "メニュー"
                message = "最初のメニュー画面で終了ボタンを押さずに×ボタンを押すと"
                message = message & vbNewLine & "今回のメニューはセーブされません。"
        End Select
        If message <> "" Then MsgBox(message, MsgBoxStyle.OkOnly, "あたり(^^♪")
    End Sub
End Class
