''' <summary>
''' Opens the study screen from the menu with record files of known cards and checks the cards,
''' their flips and marks, the order each mark gives, saving, the zoom window, and what returns to
''' the menu. SharedState is read directly, so each check pairs a display slot (100 and up) with the
''' word slot that has the same card. Words builds cards with zero counts, and Study hands the open
''' screen to a callback, which OnDialog closes afterwards.
''' </summary>
Public Class StudyTests
    ''' <summary>
    ''' Opens the study screen from the menu and runs act on it.
    ''' </summary>
    Private Shared Sub Study(menu As frm001, act As Action(Of KanjiStudyForm))
        OnDialog(Of KanjiStudyForm)(Sub() menu.Button4.PerformClick(), act)
    End Sub

    Private Shared Function Words(count As Integer) As String()
        ' Words(3) gives k0/K0, k1/K1 and k2/K2, each with 0 flips and 0 mastered.
        Return Enumerable.Range(0, count).Select(Function(n) "k" & n & ",K" & n & ",0,0").ToArray()
    End Function

    <Fact>
    Sub Cards_show_on_tabs_of_ten_and_flip_when_clicked()
        NewFolder()
        WriteRecord("unit012.txt", Words(12))
        Dim menu = OpenMenu("unit")
        Dim seen As New List(Of String)
        Study(menu, Sub(s)
                        ' Twelve cards take two tabs of ten, and slot 111 is found on tab (111 −
                        ' 100) \ 10 = 1; a card first shows its reading.
                        seen.Add(s.TabControl1.TabPages.Count & " " & Card(s, 100).Text & " " & Card(s, 111).Text)
                        For flip = 1 To 2
                            Card(s, 101).PerformClick()
                            ' The first flip shows K1, with the count 1 in both slot 101 and word
                            ' slot 1; the second flip shows k1 again, with the count 2.
                            seen.Add(Card(s, 101).Text & " " & SharedState.Acount(101) & " " & SharedState.Acount(1))
                        Next
                        seen.Add(Card(s, 101).ForeColor.Name)
                    End Sub)
        Assert.Equal({"2 k0 k11", "K1 1 1", "k1 2 2", "AntiqueWhite"}, seen)
        menu.Close()
    End Sub

    <Fact>
    Sub Each_mark_orders_the_cards()
        NewFolder()
        WriteRecord("unit012.txt", "a,A,3,0", "b,B,0,1", "c,C,3,0", "d,D,1,1", "e,E,0,0")
        Dim orders As New List(Of String)
        For mark = 0 To 4
            Dim menu = OpenMenu("unit", mark:=mark)
            ' Slots 100 to 104 hold the display order. The expected strings follow from this data:
            ' no mark keeps file order, ハート sorts by flips ascending (b e d a c), ダイヤ puts
            ' unmastered before mastered, クラブ does that with flips ascending inside each group,
            ' and JOKER does it with flips descending.
            Study(menu, Sub(s) orders.Add(String.Join("", SharedState.kana.Skip(100).Take(5))))
            menu.Close()
        Next
        ' スペード, ハート, ダイヤ, クラブ, JOKER
        Assert.Equal({"abcde", "bedac", "acebd", "eacbd", "acedb"}, orders)
    End Sub

    <Fact>
    Sub Without_a_mark_the_cards_keep_file_order_and_a_flip_counts_once()
        NewFolder()
        WriteRecord("unit012.txt", Words(3))
        Dim menu = OpenMenu("unit", mark:=1)
        ' Studying with ハート first leaves each word's position in sortA, where a flip with no mark
        ' must not reach.
        Study(menu, Nothing)
        ' An index of -1 leaves no mark chosen.
        menu.ComboBox1.SelectedIndex = -1
        Study(menu, Sub(s)
                        ' The second control on the first tab is clicked; the record below shows
                        ' the flip landing on k1 alone.
                        DirectCast(s.TabControl1.TabPages(0).Controls(1), Button).PerformClick()
                        OnMessage(Sub() s.Button3.PerformClick())
                    End Sub)
        Assert.Equal({"k0", "K0", "0", "0", "k1", "K1", "1", "0", "k2", "K2", "0", "0"}, File.ReadAllLines("記録\unit012.txt").Skip(2))
        menu.Close()
    End Sub

    <Fact>
    Sub Before_any_card_is_registered_the_screen_opens_empty()
        NewFolder()
        Dim menu = OpenMenu("unit")
        Dim tabs = -1
        ' tabs starts at -1, so a screen that never opened cannot pass as one with no tabs.
        Study(menu, Sub(s) tabs = s.TabControl1.TabPages.Count)
        Assert.Equal(0, tabs)
        menu.Close()
    End Sub

    <Fact>
    Sub Quoted_record_file_is_read()
        NewFolder()
        WriteQuotedRecord()
        Dim menu = OpenMenu("unit")
        Dim seen As String = Nothing
        Study(menu, Sub(s) seen = String.Join("|", s.Label3.Text, s.Label2.Text, Card(s, 100).Text, SharedState.endStudy(100)))
        ' The card shows 亜 because its flip count, 3, is odd, and its mastered count 1 is copied
        ' into slot 100.
        Assert.Equal("unit012.txt|2026/01/01 10:00:00|亜|1", seen)
        menu.Close()
    End Sub

    <Fact>
    Sub A_flip_past_141_counts_as_mastered_once_more()
        NewFolder()
        WriteRecord("unit012.txt", "あ,亜,141,2")
        Dim menu = OpenMenu("unit")
        Dim seen As String = Nothing
        Study(menu, Sub(s)
                        Card(s, 100).PerformClick()
                        seen = String.Join("|", Card(s, 100).Text, SharedState.Acount(100), SharedState.Acount(0), SharedState.endStudy(100), SharedState.endStudy(0), Card(s, 100).BackColor.Name)
                    End Sub)
        ' One click takes 141 flips back to 0, which shows the reading again, raises mastered from
        ' 2 to 3 in both slots and turns the card Gold.
        Assert.Equal("あ|0|0|3|3|Gold", seen)
        menu.Close()
    End Sub

    <Fact>
    Sub Mastered_and_forgotten_mark_the_card_last_clicked()
        NewFolder()
        WriteRecord("unit012.txt", "x,X,2,0", "y,Y,0,0", "z,Z,1,0")
        Dim menu = OpenMenu("unit", mark:=1)
        Dim seen As New List(Of String)
        Study(menu, Sub(s)
                        ' With ハート the order is y (0), z (1), x (2), so slot 101 is z, whose word
                        ' slot is 2.
                        Card(s, 101).PerformClick()
                        s.Button1.PerformClick()
                        seen.Add(Card(s, 101).BackColor.Name & " " & SharedState.endStudy(101) & " " & SharedState.endStudy(2))
                        s.Button2.PerformClick()
                        seen.Add(Card(s, 101).BackColor.Name & " " & SharedState.endStudy(101) & " " & SharedState.endStudy(2))
                    End Sub)
        ' 既習 marks the card last clicked Gold with 1 in both slots; forgetting it resets both to 0
        ' and turns it Black.
        Assert.Equal({"Gold 1 1", "Black 0 0"}, seen)
        menu.Close()
    End Sub

    <Fact>
    Sub Save_rewrites_the_record_and_5241_also_writes_the_print_list()
        NewFolder()
        WriteRecord("unit012.txt", "k0,K0,0,0", "k1,K1,0,0", "k2,K2,0,0", "k3,K3,0,1", "k4,K4,0,0", "k5,K5,0,0")
        Dim menu = OpenMenu("unit")
        Dim captions As New List(Of String)
        Dim printed As New List(Of Boolean)
        Study(menu, Sub(s)
                        Card(s, 101).PerformClick()
                        captions.Add(OnMessage(Sub() s.Button3.PerformClick()))
                        printed.Add(File.Exists("記録/unit012印刷.csv"))
                        ' This click order, 5 2 4 1, gives the test its name; only after it does a
                        ' save write the print list.
                        For Each slot In {105, 102, 104, 101}
                            Card(s, slot).PerformClick()
                        Next
                        captions.Add(OnMessage(Sub() s.Button3.PerformClick()))
                        printed.Add(File.Exists("記録/unit012印刷.csv"))
                        captions.Add(s.Label2.Text)
                    End Sub)
        Assert.Equal({"漢字学習", "漢字学習"}, captions.Take(2))
        Assert.Equal({False, True}, printed)
        Dim record = File.ReadAllLines("記録\unit012.txt")
        Assert.NotEqual("2026/01/01 10:00:00", record(1))
        Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d$", captions(2))
        ' The save keeps each card's flip count, so k1 has 2 from its two clicks and k2, k4 and k5
        ' have 1 each.
        Assert.Equal({"k0", "K0", "0", "0", "k1", "K1", "2", "0", "k2", "K2", "1", "0", "k3", "K3", "0", "1", "k4", "K4", "1", "0", "k5", "K5", "1", "0"}, record.Skip(2))
        Dim print = File.ReadAllLines("記録\unit012印刷.csv")
        Assert.Equal("""unit012印刷.csv""", print(0))
        ' The print list is quoted, starts with its own name, and lists every card that is not
        ' mastered, leaving out k3.
        Assert.Equal({"""k0"",""K0""", """k1"",""K1""", """k2"",""K2""", """k4"",""K4""", """k5"",""K5"""}, print.Skip(2))
        menu.Close()
    End Sub

    <Fact>
    Sub A_save_that_fails_is_reported_and_not_shown_as_done()
        NewFolder()
        WriteRecord("unit012.txt", Words(1))
        Dim menu = OpenMenu("unit")
        Dim seen As New List(Of String)
        Study(menu, Sub(s)
                        Using lock = LockRecord()
                            seen.Add(OnMessage(Sub() s.Button3.PerformClick()))
                        End Using
                        ' After the failed save, Label2 still shows the time read from the file,
                        ' and it is not replaced by a new one.
                        seen.Add(s.Label2.Text)
                    End Sub)
        Assert.Equal({"漢字学習", "2026/01/01 10:00:00"}, seen)
        menu.Close()
    End Sub

    <Fact>
    Sub Zoom_shows_the_current_face_while_the_study_screen_is_hidden()
        NewFolder()
        WriteRecord("unit012.txt", Words(3))
        Dim menu = OpenMenu("unit")
        Dim seen As New List(Of String)
        Study(menu, Sub(s)
                        Card(s, 102).PerformClick()
                        ' One click leaves card 102 showing K2; the zoom window shows that face
                        ' while the study screen is hidden, and the screen shows again once the
                        ' window closes.
                        OnDialog(Of ZoomForm)(Sub() s.Button5.PerformClick(), Sub(z) seen.Add(z.Label1.Text & " " & s.Visible))
                        seen.Add(s.Visible)
                    End Sub)
        Assert.Equal({"K2 False", "True"}, seen)
        menu.Close()
    End Sub

    <Fact>
    Sub Back_hands_the_click_count_and_a_beaten_max_to_the_menu()
        NewFolder()
        File.WriteAllLines("setting.ini", {"""unit""", """012""", """.txt"""})
        ' The counts are 5, 4 and 3, and the max is 2.
        File.WriteAllLines("学習.ini", {"""★ 5""", """★ 4""", """★ 3""", """(MAX) 2"""})
        WriteRecord("unit012.txt", Words(3))
        Dim menu = OpenMenu()
        Study(menu, Sub(s)
                        For Each slot In {100, 101, 102}
                            Card(s, slot).PerformClick()
                        Next
                        s.Button4.PerformClick()
                    End Sub)
        ' Three clicks give the count 3, which goes first, pushes ★ 3 off the end and beats the
        ' max of 2, so (MAX) becomes 3.
        Assert.Equal("★ 3" & vbCrLf & "★ 5" & vbCrLf & "★ 4  (MAX) 3", menu.Label4.Text)
        menu.Close()
    End Sub
End Class
