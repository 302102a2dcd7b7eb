Public Class ZoomForm
    ''' <summary>
    ''' Shows the card last clicked with the face its card shows: the reading while its flip count is
    ''' even, the kanji while it is odd.
    ''' </summary>
    Private Sub ZoomForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Acount(crtNumber) Mod 2 = 0 Then
            Label1.Text = kana(crtNumber)
        Else
            Label1.Text = kanji(crtNumber)
        End If
        ' The characters share the window's width, as on the cards, and stay within half its height.
        Label1.Font = New Font(Label1.Font.FontFamily, CSng(Math.Min(Me.ClientSize.Width * 0.8 / (Len(Label1.Text) + 1.2), Me.ClientSize.Height / 2)), FontStyle.Bold)
    End Sub
End Class
