' Runs a flash-card drill over kana/kanji pairs read from a per-user record file in the 記録 folder,
' named from three text boxes on F1. On load the records fill the shared arrays from slot 0 in
' file order, one of five sorts copies them into slots from 100 in display order, and makeButton
' puts ten buttons per tab onto up to ten tabs, each button named after its slot. btn_Click flips
' a card between kana and kanji and raises its counter, while Button1 and Button2 mark or clear it
' as learned; all three apply the same change to the display slot and to the file-order slot that
' sortA points to. Button3 saves the file-order slots in the line format the load reads back, and
' Button4 hands the action count back to F1 before closing.
Imports System.IO

Public Class KanjiStudyForm
    ''' <summary>
    ''' Indexed by slot number, so only entries from 100 up are filled; Button1 and Button2 rely on
    ''' crtNumber holding such a button slot.
    ''' </summary>
    Dim btn(200) As Button
    Dim userName As String
    Dim lastUpdate As String
    ''' <summary>
    ''' Set to "on" only while makeButton builds buttons, so the btn_Click calls it makes to draw
    ''' each face neither count as actions nor feed anGou.
    ''' </summary>
    Dim onMakeBtn As String
    ''' <summary>
    ''' Holds the last digit of each of the last four clicked slots; Button3 writes the extra CSV
    ''' only when it equals the string tested there, and Button1, Button2 and a completed save clear
    ''' it.
    ''' </summary>
    Dim anGou As String

    Private Sub KanjiStudyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo endKanjiStudyForm_Load

        Dim readFile As Integer = FreeFile()
        Dim i, j, jj As Integer
        ' Button3 builds the same path, so the two must change together; the folder is relative to
        ' the working directory.
        Dim filePath As String = "記録\" & F1.TextBox2.Text & F1.TextBox3.Text & F1.TextBox4.Text

        ' Sizes the tab control before makeButton reads tab page sizes for the button layout.
        KanjiStudyForm_Resize(sender, e)

        ' crtNumber counts words as they are read and is set to the first display slot at the end.
        crtNumber = 0
        maxNumber = 0
        ' Continues the action count shown on F1: a strnew1 of "★ 12" gives Mid from position 2 =
        ' " 12", which Val reads as 12.
        intNew1to1 = Val(Mid(F1.strnew1, 2))
        Me.Text = "かんじをおぼえる。(^o^)丿 ★ " & F1.TextBox2.Text & F1.TextBox3.Text & F1.TextBox4.Text & " :Mark: " & F1.ComboBox1.Text

        ' Opening for Append and closing at once creates an empty record file when none exists, so
        ' the reader below has a file to open on a first run.
        FileOpen(readFile, filePath, OpenMode.Append)
        FileClose(readFile)

        Dim sr As New StreamReader(filePath, False)
        userName = sr.ReadLine
        ' A first line not starting with a quote is the plain format Button3 writes: one value per
        ' line, quotes stripped, four lines per word (kana, kanji, flip counter, learned count).
        ' Otherwise the file is in the quoted, comma-delimited form read with Input.
        If Mid(userName, 1, 1) <> """" Then
            Me.Label3.Text = userName.Replace("""", "")
            lastUpdate = sr.ReadLine.Replace("""", "")
            Me.Label2.Text = lastUpdate
            Do While sr.Peek() > -1
                kana(crtNumber) = sr.ReadLine.Replace("""", "")
                kanji(crtNumber) = sr.ReadLine.Replace("""", "")
                Acount(crtNumber) = Val(sr.ReadLine)
                endStudy(crtNumber) = Val(sr.ReadLine)
                crtNumber = crtNumber + 1
            Loop
            sr.Close()
        Else
            sr.Close()

            ' Reopened with the file-number functions because Input parses the quoted fields and
            ' removes the quotes itself.
            FileOpen(readFile, filePath, OpenMode.Input)
            Input(readFile, userName)
            Me.Label3.Text = userName
            Input(readFile, lastUpdate)
            Me.Label2.Text = lastUpdate
            Do While EOF(readFile) = False
                Input(readFile, kana(crtNumber))
                Input(readFile, kanji(crtNumber))
                Input(readFile, Acount(crtNumber))
                Input(readFile, endStudy(crtNumber))
                crtNumber = crtNumber + 1
            Loop
            FileClose(readFile)
        End If

        ' maxNumber is the number of words read; every later loop runs from 0 to maxNumber - 1.
        maxNumber = crtNumber

        i = 0
        j = 0
        ' Each sort copies the words into slots 100 and up in display order and moves i to 100. An
        ' unmatched mark takes file order, as スペード does.
        Select Case F1.ComboBox1.Text
            Case "スペード♠"
                sortSPADE(i)
            Case "ハート♥"
                sortHEART(i)
            Case "ダイヤ♦"
                sortDIAMOND(i)
            Case "クラブ♣"
                sortCLUB(i)
            Case "JOKER"
                sortJOKER(i)
            Case Else
                sortSPADE(i)
        End Select
        ' jj keeps the first display slot (100), because makeButton moves i on by ten per tab and
        ' each of its btn_Click calls overwrites crtNumber.
        jj = i

        ' One tab of ten buttons per started block of ten words, up to ten tabs: 23 words pass the
        ' first three tests and give tabs 0 to 2 with slots 100 to 129. A tab always gets ten
        ' buttons, so here the last seven show whatever slots 123 to 129 hold.
        If (maxNumber > 0) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 10) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 20) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 30) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 40) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 50) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 60) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 70) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 80) Then
            makeButton(i, j)
            j = j + 1
        End If
        If (maxNumber > 90) Then
            makeButton(i, j)
        End If
        ' Button1 and Button2 act on crtNumber, so it points at the first card until a click
        ' changes it.
        crtNumber = jj
        Exit Sub

' Any error while opening or reading lands here: the readers are closed, the words read so far are
' kept in maxNumber, and no tabs or buttons are made.
endKanjiStudyForm_Load:
        If sr IsNot Nothing Then sr.Close()
        FileClose(readFile)
        maxNumber = crtNumber
    End Sub

    ''' <summary>
    ''' Keeps file order: display slot 100 + i copies word i, and sortA(100 + i) = i lets the click
    ''' handlers reach the file-order copy. aa moves from 0 to 100 so the caller starts making
    ''' buttons at the first display slot.
    ''' </summary>
    Private Sub sortSPADE(ByRef aa As Integer)
        Dim i As Integer

        aa = aa + 100
        For i = 0 To maxNumber - 1
            sortA(i) = i + 100
            sortA(i + 100) = i
            kana(i + 100) = kana(i)
            kanji(i + 100) = kanji(i)
            Acount(i + 100) = Acount(i)
            endStudy(i + 100) = endStudy(i)
        Next i
    End Sub

    ''' <summary>
    ''' Selection sort by ascending flip counter. 65535 in sortA(j) marks word j as not yet placed
    ''' and is also the starting minimum, so counters must stay below it. Scanning j downwards with
    ''' &gt;= lets the lowest index win ties, keeping file order among equals: counters 3, 1, 1
    ''' display as word 1, word 2, word 0. Each pick is copied to slot 100 + i and sortA(100 + i)
    ''' records its file index.
    ''' </summary>
    Private Sub sortHEART(ByRef aa As Integer)
        Dim i, j As Integer
        Dim bkana, bkanji As String
        bkana = kana(0)
        bkanji = kanji(0)
        Dim bAcount As Integer = Acount(0)
        Dim bfew As Integer = endStudy(0)
        Dim bsort As Integer

        aa = aa + 100

        For i = 0 To maxNumber - 1
            sortA(i) = 65535
        Next i
        For i = 0 To maxNumber - 1
            bAcount = 65535
            For j = maxNumber - 1 To 0 Step -1
                If (bAcount >= Acount(j) And sortA(j) = 65535) Then
                    bkana = kana(j)
                    bkanji = kanji(j)
                    bAcount = Acount(j)
                    bfew = endStudy(j)
                    bsort = j
                End If
            Next j
            sortA(bsort) = i
            sortA(i + 100) = bsort
            kana(i + 100) = bkana
            kanji(i + 100) = bkanji
            Acount(i + 100) = bAcount
            endStudy(i + 100) = bfew
        Next i
    End Sub

    ''' <summary>
    ''' Same selection as sortHEART but keyed on the learned count alone, so unlearned words come
    ''' first and ties keep file order.
    ''' </summary>
    Private Sub sortDIAMOND(ByRef aa As Integer)
        Dim i, j As Integer
        Dim bkana, bkanji As String
        bkana = kana(0)
        bkanji = kanji(0)
        Dim bAcount As Integer = Acount(0)
        Dim bFew As Integer = endStudy(0)
        Dim bsort As Integer

        aa = aa + 100

        For i = 0 To maxNumber - 1
            sortA(i) = 65535
        Next i
        For i = 0 To maxNumber - 1
            bFew = 65535
            For j = maxNumber - 1 To 0 Step -1
                If (bFew >= endStudy(j) And sortA(j) = 65535) Then
                    bkana = kana(j)
                    bkanji = kanji(j)
                    bAcount = Acount(j)
                    bFew = endStudy(j)
                    bsort = j
                End If
            Next j
            sortA(bsort) = i
            sortA(i + 100) = bsort
            kana(i + 100) = bkana
            kanji(i + 100) = bkanji
            Acount(i + 100) = bAcount
            endStudy(i + 100) = bFew
        Next i
    End Sub

    ''' <summary>
    ''' Orders by learned count ascending, then flip counter ascending, then file order. The outer
    ''' test drops any candidate with a higher learned count; the inner test takes the first
    ''' candidate seen (bFew still 65535), a zero-count candidate over a learned best, and otherwise
    ''' a smaller learned count or an equal one with no larger counter. Pairs (learned, counter) of
    ''' (1,0), (0,5), (0,2) in file order display as word 2, word 1, word 0.
    ''' </summary>
    Private Sub sortCLUB(ByRef aa As Integer)
        Dim i, j As Integer
        Dim bkana, bkanji As String
        bkana = kana(0)
        bkanji = kanji(0)
        Dim bAcount As Integer = Acount(0)
        Dim bFew As Integer = endStudy(0)
        Dim bsort As Integer

        aa = aa + 100

        For i = 0 To maxNumber - 1
            sortA(i) = 65535
        Next i
        For i = 0 To maxNumber - 1
            bAcount = 65535
            bFew = 65535
            For j = maxNumber - 1 To 0 Step -1
                If (bFew >= endStudy(j) And sortA(j) = 65535) Then
                    If (bFew = 0 And endStudy(j) = 0 And bAcount >= Acount(j)) Or _
                    bFew = 65535 Or _
                    (bFew > 0 And endStudy(j) = 0) Or _
                    (bFew > 0 And endStudy(j) > 0 And (bFew > endStudy(j) Or (bFew = endStudy(j) And bAcount >= Acount(j)))) Then
                        bkana = kana(j)
                        bkanji = kanji(j)
                        bAcount = Acount(j)
                        bFew = endStudy(j)
                        bsort = j
                    End If
                End If
            Next j
            sortA(bsort) = i
            sortA(i + 100) = bsort
            kana(i + 100) = bkana
            kanji(i + 100) = bkanji
            Acount(i + 100) = bAcount
            endStudy(i + 100) = bFew
        Next i

    End Sub

    ''' <summary>
    ''' Words with a learned count of 0 always come first: once such a word is held, no
    ''' positive-count word passes the outer test, and a zero-count candidate always displaces a
    ''' positive one. Among them the highest flip counter comes first, ties going to the lower file
    ''' index because of the downward scan with &lt;=.
    ''' </summary>
    Private Sub sortJOKER(ByRef aa As Integer)
        Dim i, j As Integer
        Dim bkana, bkanji As String
        bkana = kana(0)
        bkanji = kanji(0)
        Dim bAcount As Integer = Acount(0)
        Dim bFew As Integer = endStudy(0)
        Dim bsort As Integer

        aa = aa + 100

        For i = 0 To maxNumber - 1
            sortA(i) = 65535
        Next i
        For i = 0 To maxNumber - 1
            bAcount = 0
            bFew = 65535
            For j = maxNumber - 1 To 0 Step -1
                If (bFew >= endStudy(j) And sortA(j) = 65535) Then
                    If (bFew = 0 And endStudy(j) = 0 And bAcount <= Acount(j)) Or _
                    bFew = 65535 Or _
                    (bFew > 0 And endStudy(j) = 0) Or _
                    (bFew > 0 And endStudy(j) > 0 And (bFew < endStudy(j) Or (bFew = endStudy(j) And bAcount <= Acount(j)))) Then
                        bkana = kana(j)
                        bkanji = kanji(j)
                        bAcount = Acount(j)
                        bFew = endStudy(j)
                        bsort = j
                    End If
                End If
            Next j
            sortA(bsort) = i
            sortA(i + 100) = bsort
            kana(i + 100) = bkana
            kanji(i + 100) = bkanji
            Acount(i + 100) = bAcount
            endStudy(i + 100) = bFew
        Next i
    End Sub

    ''' <summary>
    ''' Adds tab page b, titled with its number, and fills it with ten buttons for slots a to a + 9
    ''' in rows of three, four and three, 30 pixels apart and centred on the page. Because a is
    ''' ByRef it leaves pointing at the next unused slot, which the caller's next call relies on.
    ''' </summary>
    Private Sub makeButton(ByRef a As Integer, ByRef b As Integer)
        onMakeBtn = "on"

        TabControl1.TabPages.Add(New TabPage(b))

        '開始
        ' ボタン１
        btn(a) = New Button
        With btn(a)
            ' The slot number stored as the name is how btn_Click finds the word behind the
            ' button.
            .Name = a
            ' For a 400-pixel-high page: height 400 / 3 - 35 rounds to 98, the top row starts at
            ' 200 - (3 × 98 + 60) / 2 = 23, the middle row at 200 - 49 = 151 and the bottom row at
            ' 200 + 49 + 30 = 279, leaving 30 pixels between rows.
            .Height = TabControl1.TabPages(b).Height / 3 - 35
            .Width = TabControl1.TabPages(b).Width / 4 - 35
            .Top = TabControl1.TabPages(b).Height / 2 - (.Height * 3 + 60) / 2
            ' The top row's left edge centres three widths plus two 30-pixel gaps.
            .Left = TabControl1.TabPages(b).Left + TabControl1.TabPages(b).Width / 2 - (.Width * 3 + 60) / 2
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        ' Draws the initial face: with the text still empty, btn_Click shows kana or kanji by the
        ' counter's parity without changing any counter.
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン2
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            .Top = btn(a - 1).Top
            ' Each further button in a row sits one width plus 30 pixels to the right of the
            ' previous one.
            .Left = TabControl1.TabPages(b).Left + btn(a - 1).Left + btn(a - 1).Width + 30
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン3
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            .Top = btn(a - 1).Top
            .Left = TabControl1.TabPages(b).Left + btn(a - 1).Left + btn(a - 1).Width + 30
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン4
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            .Top = TabControl1.TabPages(b).Height / 2 - .Height / 2
            ' The middle row holds four buttons, so it is centred on four widths plus three gaps
            ' and sits at the page's vertical centre.
            .Left = TabControl1.TabPages(b).Left + TabControl1.TabPages(b).Width / 2 - (.Width * 4 + 90) / 2
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン5
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            .Top = btn(a - 1).Top
            .Left = TabControl1.TabPages(b).Left + btn(a - 1).Left + btn(a - 1).Width + 30
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン6
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            .Top = btn(a - 1).Top
            .Left = TabControl1.TabPages(b).Left + btn(a - 1).Left + btn(a - 1).Width + 30
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン7
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            .Top = btn(a - 1).Top
            .Left = TabControl1.TabPages(b).Left + btn(a - 1).Left + btn(a - 1).Width + 30
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン8
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            ' The bottom row starts 30 pixels below the middle row and is centred like the top
            ' row.
            .Top = TabControl1.TabPages(b).Height / 2 + .Height / 2 + 30
            .Left = TabControl1.TabPages(b).Left + TabControl1.TabPages(b).Width / 2 - (.Width * 3 + 60) / 2
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン9
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            .Top = btn(a - 1).Top
            .Left = TabControl1.TabPages(b).Left + btn(a - 1).Left + btn(a - 1).Width + 30
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' ボタン10
        a = a + 1
        btn(a) = New Button
        With btn(a)
            .Name = a
            .Height = btn(a - 1).Height
            .Width = btn(a - 1).Width
            .Top = btn(a - 1).Top
            .Left = TabControl1.TabPages(b).Left + btn(a - 1).Left + btn(a - 1).Width + 30
            .Text = ""
            .BackColor = Color.Black
        End With
        TabControl1.TabPages(b).Controls.Add(btn(a))
        AddHandler btn(a).Click, AddressOf btn_Click
        btn_Click(btn(a), EventArgs.Empty)

        ' カーソル位置を増加させる。
        a = a + 1
        onMakeBtn = "off"
    End Sub

    ''' <summary>
    ''' Serves both the drawing calls from makeButton and real clicks. It finds the word from the
    ''' button's name, fits a font size to the text length, turns the card over, maps the counter to
    ''' a fore colour, and after 142 flips counts the word as learned once more and restarts its
    ''' counter.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ボタンクリック時の処理
        Dim cBtn As Button = DirectCast(sender, Button)
        Dim ichi As Integer = Val(cBtn.Name)
        Dim lenA, lenB As Integer
        ' Only a real click counts as an action and feeds anGou.
        If onMakeBtn <> "on" Then
            intNew1to1 = intNew1to1 + 1
            If Len(anGou) >= 4 Then
                anGou = Mid(anGou, 2, 3)
            End If
            ' Len of an Integer is its size in bytes, 4, so this takes the fourth character of the
            ' four-digit form, the slot's last digit: slot 112 gives "0112" and appends "2". The
            ' trim above keeps at most three earlier digits, so anGou stays at four characters.
            anGou = anGou & Mid(Format(ichi, "0000"), Len(ichi), 1)
        End If

        ' Later Button1 and Button2 presses act on the last clicked card.
        crtNumber = ichi

        'キャラクタの文字の太さを４バイトより長くしている物については、その割合の文字の太さにする。
        '１、最大文字数の求める。
        lenA = Len(kana(ichi))
        lenB = Len(kanji(ichi))
        '2013/10/13[文字数は４０が最大だと思うので、文字数パタンを複数にする。_]
        'コマンドボタンの大きさは全数令により、一律とする。
        If lenA > 9 Then
            ' Long text divides the width by the length over a step factor that grows with length;
            ' for a 120-pixel button, kana of length 12 gives 120 / (12 / 1.2) = 12.
            lenA = cBtn.Width / (lenA / IIf(lenA < 20, 1.2, IIf(lenA < 40, 1.5, IIf(lenA < 80, 2.5, 4))))
        Else
            ' Short text uses 80 percent of the width: kana of length 4 gives 120 × 0.8 / 5.4 ≈
            ' 17.8, stored as 18.
            lenA = cBtn.Width * 0.8 / (lenA + 1.4)
        End If
        If lenB > 9 Then
            lenB = cBtn.Width / (lenB / IIf(lenB < 20, 1.2, IIf(lenB < 40, 1.5, IIf(lenB < 80, 2.5, 4))))
        Else
            ' Kanji use 1.2 instead of 1.4 here, so the same length gets a slightly larger size.
            lenB = cBtn.Width * 0.8 / (lenB + 1.2)
        End If

        ' An empty text means the first drawing from makeButton: an even counter shows kana and an
        ' odd one kanji, and the counter is left alone.
        If cBtn.Text = "" Then
            If Acount(ichi) Mod 2 = 0 Then
                cBtn.Font = New Font("HG丸ｺﾞｼｯｸM-PRO", lenA, FontStyle.Bold)
                cBtn.Text = kana(ichi)
            Else
                cBtn.Font = New Font("ＭＳ Ｐ明朝", lenB, FontStyle.Bold)
                cBtn.Text = kanji(ichi)
            End If
        Else
            ' On a click the face turns over and the counter goes up, so afterwards an even
            ' counter still means kana is showing and an odd one kanji; the file-order copy at
            ' sortA(ichi) gets the same increment so Button3 saves it.
            If Acount(ichi) Mod 2 = 1 Then
                cBtn.Font = New Font("HG丸ｺﾞｼｯｸM-PRO", lenA, FontStyle.Bold)
                cBtn.Text = kana(ichi)
                Acount(ichi) = Acount(ichi) + 1
                Acount(sortA(ichi)) = Acount(sortA(ichi)) + 1
            Else
                cBtn.Font = New Font("ＭＳ Ｐ明朝", lenB, FontStyle.Bold)
                cBtn.Text = kanji(ichi)
                Acount(ichi) = Acount(ichi) + 1
                Acount(sortA(ichi)) = Acount(sortA(ichi)) + 1
            End If
        End If

        ' Counters 0 to 141 each pick a fore colour.
        Select Case Acount(ichi)
            Case 0
                cBtn.ForeColor = Color.White
            Case 1
                cBtn.ForeColor = Color.AliceBlue
            Case 2
                cBtn.ForeColor = Color.AntiqueWhite
            Case 3
                cBtn.ForeColor = Color.Aqua
            Case 4
                cBtn.ForeColor = Color.Aquamarine
            Case 5
                cBtn.ForeColor = Color.Azure
            Case 6
                cBtn.ForeColor = Color.Beige
            Case 7
                cBtn.ForeColor = Color.Bisque
            Case 8
                cBtn.ForeColor = Color.Aqua
            Case 9
                cBtn.ForeColor = Color.BlanchedAlmond
            Case 10
                cBtn.ForeColor = Color.Blue
            Case 11
                cBtn.ForeColor = Color.BlueViolet
            Case 12
                cBtn.ForeColor = Color.Brown
            Case 13
                cBtn.ForeColor = Color.BurlyWood
            Case 14
                cBtn.ForeColor = Color.CadetBlue
            Case 15
                cBtn.ForeColor = Color.Chartreuse
            Case 16
                cBtn.ForeColor = Color.Chocolate
            Case 17
                cBtn.ForeColor = Color.Coral
            Case 18
                cBtn.ForeColor = Color.CornflowerBlue
            Case 19
                cBtn.ForeColor = Color.Cornsilk
            Case 20
                cBtn.ForeColor = Color.Crimson
            Case 21
                cBtn.ForeColor = Color.Cyan
            Case 22
                cBtn.ForeColor = Color.DarkBlue
            Case 23
                cBtn.ForeColor = Color.DarkCyan
            Case 24
                cBtn.ForeColor = Color.DarkGoldenrod
            Case 25
                cBtn.ForeColor = Color.DarkGray
            Case 26
                cBtn.ForeColor = Color.DarkGreen
            Case 27
                cBtn.ForeColor = Color.DarkKhaki
            Case 28
                cBtn.ForeColor = Color.DarkMagenta
            Case 29
                cBtn.ForeColor = Color.DarkOliveGreen
            Case 30
                cBtn.ForeColor = Color.DarkOrange
            Case 31
                cBtn.ForeColor = Color.DarkOrchid
            Case 32
                cBtn.ForeColor = Color.DarkRed
            Case 33
                cBtn.ForeColor = Color.DarkSalmon
            Case 34
                cBtn.ForeColor = Color.DarkSeaGreen
            Case 35
                cBtn.ForeColor = Color.DarkSlateBlue
            Case 36
                cBtn.ForeColor = Color.DarkSlateGray
            Case 37
                cBtn.ForeColor = Color.DarkTurquoise
            Case 38
                cBtn.ForeColor = Color.DarkViolet
            Case 39
                cBtn.ForeColor = Color.DeepPink
            Case 40
                cBtn.ForeColor = Color.DeepSkyBlue
            Case 41
                cBtn.ForeColor = Color.DimGray
            Case 42
                cBtn.ForeColor = Color.DodgerBlue
            Case 43
                cBtn.ForeColor = Color.Firebrick
            Case 44
                cBtn.ForeColor = Color.FloralWhite
            Case 45
                cBtn.ForeColor = Color.ForestGreen
            Case 46
                cBtn.ForeColor = Color.Fuchsia
            Case 47
                cBtn.ForeColor = Color.Gainsboro
            Case 48
                cBtn.ForeColor = Color.GhostWhite
            Case 49
                cBtn.ForeColor = Color.Gold
            Case 50
                cBtn.ForeColor = Color.Goldenrod
            Case 51
                cBtn.ForeColor = Color.Gray
            Case 52
                cBtn.ForeColor = Color.Green
            Case 53
                cBtn.ForeColor = Color.GreenYellow
            Case 54
                cBtn.ForeColor = Color.Honeydew
            Case 55
                cBtn.ForeColor = Color.HotPink
            Case 56
                cBtn.ForeColor = Color.IndianRed
            Case 57
                cBtn.ForeColor = Color.Indigo
            Case 58
                cBtn.ForeColor = Color.Ivory
            Case 59
                cBtn.ForeColor = Color.Khaki
            Case 60
                cBtn.ForeColor = Color.Lavender
            Case 61
                cBtn.ForeColor = Color.LavenderBlush
            Case 62
                cBtn.ForeColor = Color.LawnGreen
            Case 63
                cBtn.ForeColor = Color.LemonChiffon
            Case 64
                cBtn.ForeColor = Color.LightBlue
            Case 65
                cBtn.ForeColor = Color.LightCoral
            Case 66
                cBtn.ForeColor = Color.LightCyan
            Case 67
                cBtn.ForeColor = Color.LightGoldenrodYellow
            Case 68
                cBtn.ForeColor = Color.LightGray
            Case 69
                cBtn.ForeColor = Color.LightGreen
            Case 70
                cBtn.ForeColor = Color.LightPink
            Case 71
                cBtn.ForeColor = Color.LightSalmon
            Case 72
                cBtn.ForeColor = Color.LightSeaGreen
            Case 73
                cBtn.ForeColor = Color.LightSkyBlue
            Case 74
                cBtn.ForeColor = Color.LightSlateGray
            Case 75
                cBtn.ForeColor = Color.LightSteelBlue
            Case 76
                cBtn.ForeColor = Color.LightYellow
            Case 77
                cBtn.ForeColor = Color.Lime
            Case 78
                cBtn.ForeColor = Color.LimeGreen
            Case 79
                cBtn.ForeColor = Color.Linen
            Case 80
                cBtn.ForeColor = Color.Magenta
            Case 81
                cBtn.ForeColor = Color.Maroon
            Case 82
                cBtn.ForeColor = Color.MediumAquamarine
            Case 83
                cBtn.ForeColor = Color.MediumBlue
            Case 84
                cBtn.ForeColor = Color.MediumOrchid
            Case 85
                cBtn.ForeColor = Color.MediumPurple
            Case 86
                cBtn.ForeColor = Color.MediumSeaGreen
            Case 87
                cBtn.ForeColor = Color.MediumSlateBlue
            Case 88
                cBtn.ForeColor = Color.MediumSpringGreen
            Case 89
                cBtn.ForeColor = Color.MediumTurquoise
            Case 90
                cBtn.ForeColor = Color.MediumVioletRed
            Case 91
                cBtn.ForeColor = Color.MidnightBlue
            Case 92
                cBtn.ForeColor = Color.MintCream
            Case 93
                cBtn.ForeColor = Color.MistyRose
            Case 94
                cBtn.ForeColor = Color.Moccasin
            Case 95
                cBtn.ForeColor = Color.NavajoWhite
            Case 96
                cBtn.ForeColor = Color.Navy
            Case 97
                cBtn.ForeColor = Color.OldLace
            Case 98
                cBtn.ForeColor = Color.Olive
            Case 99
                cBtn.ForeColor = Color.OliveDrab
            Case 100
                cBtn.ForeColor = Color.Orange
            Case 101
                cBtn.ForeColor = Color.OrangeRed
            Case 102
                cBtn.ForeColor = Color.Orchid
            Case 103
                cBtn.ForeColor = Color.PaleGoldenrod
            Case 104
                cBtn.ForeColor = Color.PaleGreen
            Case 105
                cBtn.ForeColor = Color.PaleTurquoise
            Case 106
                cBtn.ForeColor = Color.PaleVioletRed
            Case 107
                cBtn.ForeColor = Color.PapayaWhip
            Case 108
                cBtn.ForeColor = Color.PeachPuff
            Case 109
                cBtn.ForeColor = Color.Peru
            Case 110
                cBtn.ForeColor = Color.Pink
            Case 111
                cBtn.ForeColor = Color.Plum
            Case 112
                cBtn.ForeColor = Color.PowderBlue
            Case 113
                cBtn.ForeColor = Color.Purple
            Case 114
                cBtn.ForeColor = Color.Red
            Case 115
                cBtn.ForeColor = Color.RosyBrown
            Case 116
                cBtn.ForeColor = Color.RoyalBlue
            Case 117
                cBtn.ForeColor = Color.SaddleBrown
            Case 118
                cBtn.ForeColor = Color.Salmon
            Case 119
                cBtn.ForeColor = Color.SandyBrown
            Case 120
                cBtn.ForeColor = Color.SeaGreen
            Case 121
                cBtn.ForeColor = Color.SeaShell
            Case 122
                cBtn.ForeColor = Color.Sienna
            Case 123
                cBtn.ForeColor = Color.Silver
            Case 124
                cBtn.ForeColor = Color.SkyBlue
            Case 125
                cBtn.ForeColor = Color.SlateBlue
            Case 126
                cBtn.ForeColor = Color.SlateGray
            Case 127
                cBtn.ForeColor = Color.Snow
            Case 128
                cBtn.ForeColor = Color.SpringGreen
            Case 129
                cBtn.ForeColor = Color.SteelBlue
            Case 130
                cBtn.ForeColor = Color.Tan
            Case 131
                cBtn.ForeColor = Color.Teal
            Case 132
                cBtn.ForeColor = Color.Thistle
            Case 133
                cBtn.ForeColor = Color.Tomato
            Case 134
                cBtn.ForeColor = Color.Transparent
            Case 135
                cBtn.ForeColor = Color.Turquoise
            Case 136
                cBtn.ForeColor = Color.Violet
            Case 137
                cBtn.ForeColor = Color.Wheat
            Case 138
                cBtn.ForeColor = Color.White
            Case 139
                cBtn.ForeColor = Color.WhiteSmoke
            Case 140
                cBtn.ForeColor = Color.Yellow
            Case 141
                cBtn.ForeColor = Color.YellowGreen
            ' Any other counter, in normal use the 142nd flip, adds one to the learned count and
            ' restarts the counter at 0 on both copies, leaving the fore colour as it was.
            Case Else
                endStudy(ichi) = endStudy(ichi) + 1
                endStudy(sortA(ichi)) = endStudy(sortA(ichi)) + 1
                Acount(ichi) = 0
                Acount(sortA(ichi)) = 0
        End Select
        ' A learned card is shown gold whatever its counter, overriding the colour chosen above.
        If endStudy(ichi) > 0 Then
            cBtn.ForeColor = Color.Empty
            cBtn.BackColor = Color.Gold
        End If
    End Sub

    ''' <summary>
    ''' Publishes the action count to F1 before closing. Mid from position 6 skips the five
    ''' characters "(MAX)" and keeps the space and number: "(MAX) 37" gives Val(" 37") = 37, so a
    ''' count of 40 replaces it with "(MAX) 40". A count of 0 leaves F1 untouched.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' An error while updating F1 is passed over so the form still closes.
        On Error Resume Next
        If intNew1to1 <> 0 Then
            F1.strnew1 = "★ " & intNew1to1
            If intNew1to1 > Val(Mid(F1.intMaxA, 6)) Then
                F1.intMaxA = "(MAX) " & intNew1to1
            End If
            F1.Label4.Text = F1.strnew1 & vbCrLf & F1.intold1 & vbCrLf & F1.intold2 & "  " & F1.intMaxA
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks the current card as learned once more on both copies and shows it gold; it also counts
    ''' as an action and breaks the anGou sequence.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        intNew1to1 = intNew1to1 + 1
        endStudy(crtNumber) = endStudy(crtNumber) + 1
        endStudy(sortA(crtNumber)) = endStudy(sortA(crtNumber)) + 1
        btn(crtNumber).ForeColor = Color.Black
        btn(crtNumber).BackColor = Color.Gold
        anGou = ""
    End Sub

    ''' <summary>
    ''' Clears the current card's learned count on both copies and restores the black face, leaving
    ''' the flip counter as it is.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next

        intNew1to1 = intNew1to1 + 1
        endStudy(crtNumber) = 0
        endStudy(sortA(crtNumber)) = 0
        btn(crtNumber).ForeColor = Color.White
        btn(crtNumber).BackColor = Color.Black
        anGou = ""
    End Sub

    ''' <summary>
    ''' Saves slots 0 to maxNumber - 1 in the plain line format Load reads first: name, timestamp,
    ''' then kana, kanji, counter and learned count per word. Writing the file-order slots rather
    ''' than the display slots is why every counter change is mirrored through sortA.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo endButton3_Click
        Dim kakikomi As String
        Dim i As Integer
        Dim writeFile As Integer = FreeFile()

        Dim filePath As String = "記録\" & F1.TextBox2.Text & F1.TextBox3.Text & F1.TextBox4.Text

        intNew1to1 = intNew1to1 + 1

        ' Directoryの有無を調べる
        Directory.CreateDirectory("記録")

        ' False overwrites the whole file on each save.
        Dim sw As New StreamWriter(filePath, False)
        sw.Write(F1.TextBox2.Text & F1.TextBox3.Text & F1.TextBox4.Text & vbCrLf)

        kakikomi = Format(Now, "yyyy/MM/dd HH:mm:ss")
        sw.Write(kakikomi & vbCrLf)        'Date of Generation

        For i = 0 To maxNumber - 1
            sw.Write(kana(i) & vbCrLf)
            sw.Write(kanji(i) & vbCrLf)
            sw.Write(Acount(i) & vbCrLf)
            sw.Write(endStudy(i) & vbCrLf)
        Next i
        sw.Close()

        ' Only when the last four clicked digits match this string is the extra CSV written; it
        ' lists, in display order, each word whose learned count is 0 as one quoted kana, kanji
        ' pair per line.
        If anGou = "5241" Then
            ' The CSV name leaves out the third text box, so it is shared by every record file
            ' with the same first two parts.
            filePath = "記録\" & F1.TextBox2.Text & F1.TextBox3.Text & "印刷.csv"
            FileOpen(writeFile, filePath, OpenMode.Output)
            WriteLine(writeFile, F1.TextBox2.Text & F1.TextBox3.Text & "印刷.csv")
            kakikomi = Format(Now, "yyyy/MM/dd HH:mm:ss")
            WriteLine(writeFile, kakikomi)        'Date of Generation
            For i = 0 To maxNumber - 1
                If endStudy(i + 100) = 0 Then
                    ' Appending "" turns a Nothing entry into an empty field.
                    WriteLine(writeFile, kana(i + 100) & "", kanji(i + 100) & "")
                End If
            Next i
            FileClose(writeFile)
            ' anGou is reused to prefix the message box text.
            anGou = "印刷.csv セーブ完了 " & vbCrLf
        Else
            anGou = ""
        End If

        MsgBox(anGou & "セーブ完了。　　" & kakikomi, MsgBoxStyle.OkOnly, "漢字学習")
        Me.Label3.Text = F1.TextBox2.Text & F1.TextBox3.Text & F1.TextBox4.Text
        Me.Label2.Text = kakikomi
        ' Cleared so the next CSV needs a fresh click sequence.
        anGou = ""
        Exit Sub

' A write error is shown in place of the save message, and the labels keep the last save.
endButton3_Click:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "漢字学習")
        If sw IsNot Nothing Then sw.Close()
        FileClose(writeFile)
    End Sub

    ''' <summary>
    ''' Lays out the bottom bar from the form size; Load calls it first so the tab control has its
    ''' height before buttons are placed. A 1000 × 600 form gives buttons 70 high, a tab control 600
    ''' - 70 - 60 = 470 high, and widths 190, 165, 150 and 150 with 15-pixel gaps.
    ''' </summary>
    Private Sub KanjiStudyForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Button1.Height = Me.Height / 10 + 10
        Button2.Height = Button1.Height
        Button3.Height = Button1.Height
        Button4.Height = Button1.Height
        TabControl1.Height = Me.Height - Button1.Height - 60

        Button1.Width = Me.Width / 5 - 10
        Button2.Width = Button1.Width - 25
        Button2.Left = Button1.Left + Button1.Width + 15
        Button3.Width = Button1.Width - 40
        Button3.Left = Button2.Left + Button2.Width + 15
        Button4.Width = Button1.Width - 40
        Button4.Left = Button3.Left + Button3.Width + 15

        Label3.Left = Button4.Left + Button4.Width + 20
        Label1.Left = Label3.Left - 10
        Label2.Left = Label1.Left + Label1.Width
        Button5.Left = Me.Width - Button5.Width - 20
    End Sub

    ''' <summary>
    ''' Hides this form while the zoom form is open modally and shows it again when that closes.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim zoom As New ZoomForm
        Me.Visible = False
        zoom.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

    End Sub

End Class
