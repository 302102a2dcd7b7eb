''' <summary>
''' Drives the registration screen through the menu, each test in a fresh folder, and checks the
''' record file that registering writes. The record file is read back by Cards, which drops its name
''' and time lines. The tests cover how the file name is normalized and kept in the history, blank
''' boxes, quoted input, the hundredth card, special words, Enter moving the focus, and a locked
''' record file.
''' </summary>
Public Class EntryTests
    ''' <summary>
    ''' Opens the registration screen from the menu, types each "reading,kanji" card, pressing
    ''' とうろく。 after each, and leaves with 戻る。. Returns the screen, closed.
    ''' </summary>
    Private Shared Function Register(menu As frm001, ParamArray cards As String()) As KanjiEntryForm
        ' The screen is captured inside the callback so that the caller can still read its labels
        ' after OnDialog has closed it.
        Dim screen As KanjiEntryForm = Nothing
        OnDialog(Of KanjiEntryForm)(Sub() menu.Button3.PerformClick(),
                                    Sub(f)
                                        screen = f
                                        ' Every card string must contain a comma, since element 1
                                        ' of the split is read; "," splits into two empty strings.
                                        For Each c In cards
                                            f.TextBox1.Text = c.Split(","c)(0)
                                            f.TextBox2.Text = c.Split(","c)(1)
                                            f.Button1.PerformClick()
                                        Next
                                        ' Button2 leaves the screen itself, so OnDialog finds it
                                        ' hidden and does not close it again.
                                        f.Button2.PerformClick()
                                    End Sub)
        Return screen
    End Function

    Private Shared Function Cards() As String()
        Return File.ReadAllLines("記録\unit012.txt").Skip(2).ToArray()
    End Function

    <Fact>
    Sub Registered_cards_go_to_the_record_file_and_the_last_three_show()
        NewFolder()
        ' The number "12" is typed as it is, and the assertions below expect it padded to three
        ' digits in unit012.txt.
        Dim menu = OpenMenu("unit", "12")
        Dim f = Register(menu, "いち,一", "に,二", "さん,三", "し,四")
        Dim shown = String.Join("|", f.Label8.Text, f.Label11.Text, f.Label9.Text, f.Label12.Text, f.Label10.Text, f.Label13.Text, f.ProgressBar1.Value)
        ' Only the last three cards show, each numbered by its position with "@ ", so いち, card 1,
        ' has scrolled out; the progress bar holds the card count, 4.
        Assert.Equal("2@ に|二|3@ さん|三|4@ し|四|4", shown)
        Dim lines = File.ReadAllLines("記録\unit012.txt")
        Assert.Equal("unit012.txt", lines(0))
        Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d$", lines(1))
        ' Each new card is stored as four lines, with its flip and mastered counts starting at 0.
        Assert.Equal({"いち", "一", "0", "0", "に", "二", "0", "0", "さん", "三", "0", "0", "し", "四", "0", "0"}, Cards())
        Assert.True(menu.Visible)
        menu.Close()
    End Sub

    <Fact>
    Sub File_name_is_normalized_and_kept_in_the_history()
        NewFolder()
        ' The history holds 200 names, old001.txt to old200.txt, after the name, number and
        ' extension lines.
        File.WriteAllLines("setting.ini", {"""x""", """1""", """.txt"""}.Concat(Enumerable.Range(1, 200).Select(Function(n) """old" & Format(n, "000") & ".txt""")))
        Dim menu = OpenMenu(" unit ", "7")
        OnDialog(Of KanjiEntryForm)(Sub() menu.Button3.PerformClick())
        Assert.Equal({"unit", "007"}, {menu.TextBox2.Text, menu.TextBox3.Text})
        Assert.Equal(200, menu.ComboBox2.Items.Count)
        ' The history stays at 200: old001.txt drops off the front and unit007.txt is added at
        ' index 199.
        Assert.Equal({"old002.txt", "unit007.txt"}, {menu.ComboBox2.Items(0), menu.ComboBox2.Items(199)})
        menu.TextBox3.Text = "abc"
        OnDialog(Of KanjiEntryForm)(Sub() menu.Button3.PerformClick())
        ' A number that is not numeric becomes 000, and opening the screen creates the record file
        ' under that name.
        Assert.Equal("000", menu.TextBox3.Text)
        Assert.True(File.Exists("記録/unit000.txt"))
        menu.Close()
    End Sub

    <Fact>
    Sub A_blank_box_takes_the_other_and_two_blanks_save_nothing()
        NewFolder()
        Dim menu = OpenMenu("unit")
        Register(menu, "かな,", ",漢", ",")
        ' "かな," and ",漢" each copy the filled box into the blank one, while "," saves nothing, so
        ' only two cards (8 lines) remain.
        Assert.Equal({"かな", "かな", "0", "0", "漢", "漢", "0", "0"}, Cards())
        menu.Close()
    End Sub

    <Fact>
    Sub Quoted_record_file_is_read_and_rewritten_in_plain_lines()
        NewFolder()
        WriteQuotedRecord()
        Dim menu = OpenMenu("unit")
        Register(menu, "い,伊")
        ' The quoted card is read back with its counts 3 and 1 kept, and the whole file is
        ' rewritten in plain lines with the new card after it.
        Assert.Equal({"あ", "亜", "3", "1", "い", "伊", "0", "0"}, Cards())
        menu.Close()
    End Sub

    <Fact>
    Sub The_hundredth_card_raises_the_number_and_closes_the_screen()
        NewFolder()
        WriteRecord("unit012.txt", Enumerable.Range(1, 99).Select(Function(n) "k" & n & ",K" & n & ",0,0").ToArray())
        Dim menu = OpenMenu("unit")
        Dim closed As Boolean
        OnDialog(Of KanjiEntryForm)(Sub() menu.Button3.PerformClick(),
                                    Sub(f)
                                        ' Only the reading is typed; the blank kanji box takes the
                                        ' reading.
                                        f.TextBox1.Text = "last"
                                        f.Button1.PerformClick()
                                        closed = Not f.Visible
                                    End Sub)
        Assert.True(closed)
        Assert.Equal("013", menu.TextBox3.Text)
        Assert.Equal(400, Cards().Length)
        Assert.Equal("last", Cards()(396))
        menu.Close()
    End Sub

    <Fact>
    Sub The_two_lucky_words_show_the_atari_message()
        NewFolder()
        Dim menu = OpenMenu("unit")
        Dim captions As New List(Of String)
        OnDialog(Of KanjiEntryForm)(Sub() menu.Button3.PerformClick(),
                                    Sub(f)
                                        For Each word In {"pinghost001", "メニュー", "山"}
                                            f.TextBox2.Text = word
                                            captions.Add(OnMessage(Sub() f.Button1.PerformClick()))
                                        Next
                                    End Sub)
        ' Both special words raise a message with the same caption, while 山 raises none; 12 lines
        ' means all three words were still saved as cards.
        Assert.Equal({"あたり(^^♪", "あたり(^^♪", Nothing}, captions)
        Assert.Equal(12, Cards().Length)
        menu.Close()
    End Sub

    <Fact>
    Sub Enter_moves_from_the_reading_to_the_kanji_and_on_to_the_button()
        NewFolder()
        Dim menu = OpenMenu("unit")
        Dim moved As New List(Of Boolean)
        OnDialog(Of KanjiEntryForm)(Sub() menu.Button3.PerformClick(),
                                    Sub(f)
                                        ' OnKeyDown is protected, so it is called through
                                        ' reflection on each text box to press Enter without a
                                        ' real keyboard.
                                        Dim keyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        keyDown.Invoke(f.TextBox1, {New KeyEventArgs(Keys.Enter)})
                                        moved.Add(f.ActiveControl Is f.TextBox2)
                                        keyDown.Invoke(f.TextBox2, {New KeyEventArgs(Keys.Enter)})
                                        moved.Add(f.ActiveControl Is f.Button1)
                                    End Sub)
        Assert.Equal({True, True}, moved)
        menu.Close()
    End Sub

    <Fact>
    Sub A_record_file_that_cannot_be_opened_is_reported_and_nothing_is_counted()
        NewFolder()
        WriteRecord("unit012.txt", "あ,亜,0,0")
        Dim menu = OpenMenu("unit")
        Dim seen As New List(Of String)
        Using lock = LockRecord()
            ' While the file is held with no sharing, opening the screen shows a message whose
            ' caption is the screen's title and the file name.
            seen.Add(OnMessage(Sub() menu.Button3.PerformClick()))
        End Using
        ' The failed open leaves the record file as it was.
        seen.Add(String.Join(" ", Cards()))
        OnDialog(Of KanjiEntryForm)(Sub() menu.Button3.PerformClick(),
                                    Sub(f)
                                        f.TextBox1.Text = "い"
                                        Using lock = LockRecord()
                                            seen.Add(OnMessage(Sub() f.Button1.PerformClick()))
                                        End Using
                                        ' After the failed save, the progress bar still counts
                                        ' only the one card read earlier, and the reading box
                                        ' keeps い so it can be saved again.
                                        seen.Add(f.ProgressBar1.Value & " " & f.TextBox1.Text)
                                    End Sub)
        Assert.Equal({"かんじとうろく。 ★ unit012.txt", "あ 亜 0 0", "かんじとうろく。 ★ unit012.txt", "1 い"}, seen)
        menu.Close()
    End Sub
End Class
