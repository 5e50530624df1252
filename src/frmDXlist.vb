Public Class frmDXlist

    Sub Reflesh(ByVal time As String, ByVal freq As String, ByVal dx As String, ByVal country As String)

        freq = Trim(freq)
        Dim len0 As Integer = 11 - Len(freq)
        ' Runs len0 + 1 times, so "7025.0" (6 chars) gets 6 spaces and becomes 12 wide.
        For i = 0 To len0
            freq = " " + freq
        Next

        dx = Trim(dx)
        len0 = 14 - Len(dx)
        For i = 0 To len0
            dx = dx + " "
        Next

        ' Prepending keeps the newest spot on top.
        DispText.Text = freq + vbTab + dx + vbTab + country + vbCrLf + DispText.Text
        DispText.Refresh()

    End Sub

End Class
