''' <summary>
''' Prepends one line per call to the display text box, so the newest entry sits on top.
''' </summary>
Public Class frmDXlist

    Sub Reflesh(ByVal time As String, ByVal freq As String, ByVal dx As String, ByVal country As String)

        freq = Trim(freq)
        Dim padding As Integer = 11 - Len(freq)
        ' Runs padding + 1 times, so "7025.0" (6 chars) gets 6 spaces and becomes 12 wide.
        For i = 0 To padding
            freq = " " + freq
        Next

        dx = Trim(dx)
        ' Pads dx on the right to 15 characters, e.g. a 6-character call gets 9 spaces; 15 or more
        ' characters get none.
        padding = 14 - Len(dx)
        For i = 0 To padding
            dx = dx + " "
        Next

        DispText.Text = freq + vbTab + dx + vbTab + country + vbCrLf + DispText.Text
        DispText.Refresh()

    End Sub

End Class
