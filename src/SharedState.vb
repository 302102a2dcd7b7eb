''' <summary>
''' The study data that the menu, the study screen and the zoom window share. The menu sets F1 and
''' clears the arrays before the study screen opens; slots 0 to 99 hold the words in file order
''' and slots 100 and up the sorted copy shown on the cards.
''' </summary>
Module SharedState
    Public F1 As frm001
    Public kanji(200) As String
    Public kana(200) As String
    Public Acount(200) As Integer
    Public endStudy(200) As Integer
    Public sortA(200) As Integer
    Public crtNumber As Integer
    Public maxNumber As Integer
    Public intNew1to1 As Integer
End Module
