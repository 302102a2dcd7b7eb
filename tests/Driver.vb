<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would: every test works in a folder of its own, and a
''' dialog opened by a click is handled from a Timer while the click waits for it.
''' </summary>
Module Driver
    ''' <summary>
    ''' Makes a new empty working folder; with estart, the first-start offer counts as shown.
    ''' </summary>
    Sub NewFolder(Optional estart As Boolean = True)
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        If estart Then File.WriteAllText("ESTART.ini", """E START アプリ""" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Writes a record file in plain lines: name, date, then reading, kanji, flips, mastered per card.
    ''' </summary>
    Sub WriteRecord(fileName As String, ParamArray cards As String())
        Directory.CreateDirectory("記録")
        File.WriteAllLines("記録\" & fileName, {fileName, "2026/01/01 10:00:00"}.Concat(cards.SelectMany(Function(c) c.Split(","c))))
    End Sub

    ''' <summary>
    ''' Writes 記録\unit012.txt in the quoted format, as VB's WriteLine writes it: one card, あ / 亜,
    ''' 3 flips, mastered once.
    ''' </summary>
    Sub WriteQuotedRecord()
        Directory.CreateDirectory("記録")
        File.WriteAllText("記録\unit012.txt", """unit012.txt""" & vbCrLf & """2026/01/01 10:00:00""" & vbCrLf & """あ"",""亜"",3,1" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Holds 記録\unit012.txt open with no sharing, as another program that has it open would.
    ''' </summary>
    Function LockRecord() As FileStream
        Return New FileStream("記録/unit012.txt", FileMode.Open, FileAccess.Read, FileShare.None)
    End Function

    ''' <summary>
    ''' Opens the menu as the program does, with its file-name boxes set and the mark chosen.
    ''' </summary>
    Function OpenMenu(Optional name As String = Nothing, Optional number As String = "012", Optional mark As Integer = 0) As frm001
        Dim menu As New frm001
        menu.Show()
        If name IsNot Nothing Then
            menu.TextBox2.Text = name
            menu.TextBox3.Text = number
        End If
        If mark > 0 Then menu.ComboBox1.SelectedIndex = mark
        Return menu
    End Function

    ''' <summary>
    ''' Runs click; once a visible form of type T (of the class named name, if given) opens, act runs
    ''' on it and the form is closed unless act closed it. Returns the form's caption, or Nothing
    ''' when none opened.
    ''' </summary>
    Function OnDialog(Of T As Form)(click As Action, Optional act As Action(Of T) = Nothing, Optional name As String = Nothing) As String
        Dim caption As String = Nothing
        Dim failure As Exception = Nothing
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (name Is Nothing OrElse x.GetType().Name = name))
                                If f Is Nothing Then Return
                                tm.Stop()
                                caption = f.Text
                                Try
                                    If act IsNot Nothing Then act(f)
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                If f.Visible Then f.Close()
                            End Sub
        tm.Start()
        click()
        tm.Dispose()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return caption
    End Function

    ''' <summary>
    ''' Closes the message box that click shows and returns its caption.
    ''' </summary>
    Function OnMessage(click As Action) As String
        Return OnDialog(Of Form)(click, name:="MessageBoxForm")
    End Function

    ''' <summary>
    ''' The study card of a display slot (100 and up), from the tab that holds it.
    ''' </summary>
    Function Card(study As KanjiStudyForm, slot As Integer) As Button
        Return study.TabControl1.TabPages((slot - 100) \ 10).Controls(CStr(slot))
    End Function
End Module

''' <summary>
''' The child process of the 終了 test: opens the menu in the folder args(0), studies one card,
''' returns, renames the file and presses 終了, which ends the process.
''' </summary>
Module ExitRun
    Sub Main(args As String())
        Environment.CurrentDirectory = args(0)
        Dim menu = OpenMenu()
        OnDialog(Of KanjiStudyForm)(Sub() menu.Button4.PerformClick(),
                                    Sub(s)
                                        Card(s, 100).PerformClick()
                                        s.Button4.PerformClick()
                                    End Sub)
        menu.TextBox2.Text = "renamed"
        menu.Button2.PerformClick()
    End Sub
End Module
