Imports System.Diagnostics

Public Class MenuTests
    Private Shared Sub WriteSettings()
        ' setting.ini holds the name, number and extension, then the history; 学習.ini holds three
        ' click counts, then the max.
        File.WriteAllLines("setting.ini", {"""unit""", """012""", """.txt""", """unit012.txt""", """abc001.txt"""})
        File.WriteAllLines("学習.ini", {"""★ 12""", """★ 30""", """★ 5""", """(MAX) 40"""})
    End Sub

    <Fact>
    Sub Menu_fills_its_boxes_and_the_click_counts_from_the_ini_files()
        NewFolder()
        WriteSettings()
        Dim menu As frm001 = Nothing
        ' NewFolder has already written ESTART.ini, so no offer opens and OnDialog returns
        ' Nothing.
        Assert.Null(OnDialog(Of EStart)(Sub() menu = OpenMenu()))
        Assert.Equal({"unit", "012", ".txt", "スペード♠"}, {menu.TextBox2.Text, menu.TextBox3.Text, menu.TextBox4.Text, menu.ComboBox1.Text})
        Assert.Equal({"unit012.txt", "abc001.txt"}, menu.ComboBox2.Items.Cast(Of String)().ToArray())
        ' The first three counts are joined by line breaks and the max by two spaces; with no
        ' files, only those separators are left.
        Assert.Equal("★ 12" & vbCrLf & "★ 30" & vbCrLf & "★ 5  (MAX) 40", menu.Label4.Text)
        menu.Close()
    End Sub

    <Fact>
    Sub Menu_opens_empty_without_the_ini_files()
        NewFolder()
        Dim menu = OpenMenu()
        Assert.Equal("", menu.TextBox2.Text & menu.TextBox3.Text)
        Assert.Equal(0, menu.ComboBox2.Items.Count)
        Assert.Equal(vbCrLf & vbCrLf & "  ", menu.Label4.Text)
        menu.Close()
    End Sub

    <Fact>
    Sub First_start_shows_the_EStart_offer_once()
        NewFolder(estart:=False)
        Dim menu As frm001 = Nothing
        ' Without ESTART.ini the offer opens, and closing it writes the file, so the second menu
        ' opens without it.
        Assert.NotNull(OnDialog(Of EStart)(Sub() menu = OpenMenu(), Sub(f) f.Button1.PerformClick()))
        Assert.True(menu.Visible)
        menu.Close()
        Assert.Equal("""E START アプリ""", File.ReadAllLines("ESTART.ini")(0))
        Assert.Null(OnDialog(Of EStart)(Sub() menu = OpenMenu()))
        menu.Close()
    End Sub

    <Fact>
    Sub Choosing_a_past_file_name_splits_it_into_the_boxes()
        NewFolder()
        WriteSettings()
        Dim menu = OpenMenu()
        menu.ComboBox2.SelectedItem = "abc001.txt"
        Assert.Equal({"abc", "001", ".txt"}, {menu.TextBox2.Text, menu.TextBox3.Text, menu.TextBox4.Text})
        menu.Close()
    End Sub

    <Fact>
    Sub Exit_rewrites_the_settings_and_puts_the_new_count_first()
        NewFolder()
        WriteSettings()
        WriteRecord("unit012.txt", "あ,亜,0,0")
        ' Pressing 終了 ends the process, so ExitRun runs in a child process under mono with this
        ' folder as its argument, and the test waits up to 60 seconds for it.
        Dim exe = New Uri(GetType(MenuTests).Assembly.CodeBase).LocalPath
        Using child = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & Environment.CurrentDirectory & """") With {.UseShellExecute = False})
            Assert.True(child.WaitForExit(60000))
        End Using
        Assert.Equal({"""renamed""", """012""", """.txt""", """unit012.txt""", """abc001.txt"""}, File.ReadAllLines("setting.ini"))
        ' The new count, 1 from one click, goes first, the old counts shift down and ★ 5 drops
        ' off; (MAX) 40 stays, since 1 does not beat it.
        Assert.Equal({"""★ 1""", """★ 12""", """★ 30""", """(MAX) 40"""}, File.ReadAllLines("学習.ini"))
    End Sub
End Class
