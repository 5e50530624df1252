' Polls a cluster web page on a timer, cuts the spot table out of the loaded HTML, splits each
' line not seen on the previous page into fixed-width fields, and announces the lines that pass
' the frequency, DX and reporter filters. The constructor loads the ini settings first. It then
' loads the country table, bands and filter lists, and derives the field layout from the active
' cluster's spot pattern before the first navigation. Each timer tick or Refresh click calls
' Reflesh, the browser's DocumentCompleted event hands the page to AnalyzeSpots, and InformSpot
' sends accepted spots to speech and to the list window. WriteIni writes the settings back in the
' same line order that ReadIni expects.
Option Explicit On

Imports System
Imports System.IO

Public Class frmBrowser
    Public strUrladdress As String
    ''' <summary>
    ''' Text marking the start and end of the spot table in the page; AnalyzeSpots keeps only what
    ''' lies between them.
    ''' </summary>
    Public tagSpotstart, tagSpotend As String
    ''' <summary>
    ''' SpotConfig is the active cluster's spot pattern, and its count of "%" marks sets NoField.
    ''' </summary>
    Public SpotConfig, SpeechConfig, MailConfig, ScreenConfig As String
    Public strClusterName As String
    ''' <summary>
    ''' Milliseconds: ReadIni multiplies the ini value in seconds by 1000, and WriteIni divides it
    ''' back.
    ''' </summary>
    Public RefreshRate As Integer
    ''' <summary>
    ''' Index of each column within a spot's field array, filled from SpotConfig by
    ''' Misc.AnalyzeSpotOrder.
    ''' </summary>
    Public RepOrder, DXOrder, FreqOrder, MemoOrder, DateOrder, TimeOrder As Integer
    ''' <summary>
    ''' NoField is the highest field index, so a spot has NoField + 1 fields, numbered 0 to NoField.
    ''' </summary>
    Public CountryOrder, NoField As Integer
    Public FieldLen() As Integer
    Public SpotBuffer() As String
    ''' <summary>
    ''' CntSpotBuffer ends one past the last line stored from the current page; CntValidSpot counts
    ''' the new lines parsed into SpotInfo.
    ''' </summary>
    Public CntSpotBuffer, CntOldSpotBuffer, CntValidSpot As Integer
    ''' <summary>
    ''' Lines of the previous page, compared with each incoming line so that spots already announced
    ''' are skipped.
    ''' </summary>
    Public OldSpotBuffer() As String
    Public SpotInfo(,) As String
    Public CTYpath As String
    ''' <summary>
    ''' Rows are indexed by the value GetCountry returns. Column 1 is matched against filter row 0,
    ''' and column 2 against the later rows.
    ''' </summary>
    Public CTY(400, 4) As String
    Public flgSpeech, flgMail, flgScreen As Boolean
    Public DXfilter(), RepFilter() As String
    Public CntDXfilter, CntRepFilter As Integer
    Public DXfilterPath As String
    Public RepFilterpath As String
    Public cntBand As Integer
    Public Band(2, 50) As Single
    Public nBand As Integer
    ''' <summary>
    ''' One row per cluster line of the ini file. Column 0 is "A" or "I", and columns 1 to 5 hold
    ''' the name, URL, start tag, end tag and spot pattern. Rows 0 to 10 allow at most 11 clusters.
    ''' </summary>
    Public ClusterInfo(10, 5) As String
    Public Const inipath As String = "dxwatchdog.ini"
    Public Const BandPath As String = "band.dat"
    ''' <summary>
    ''' A cluster line that starts with this character is read as inactive, and WriteIni puts it
    ''' back in front of inactive names.
    ''' </summary>
    Public Const ChrInactive = "_"
    Public Continent() As String = {"AF", "AS", "EU", "OC", "NA", "SA"}


    ''' <summary>
    ''' Settings must be read first: the timer interval, the active cluster's URL and tags, and the
    ''' spot layout all come from the ini file. A Windows Forms timer also rejects an interval of
    ''' zero or less, so RefreshRate must be positive.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' この呼び出しの後で初期化コードを追加します。
        ' Without its settings the program cannot run, so it ends after ReadIni's message.
        If ReadIni(inipath) <> 0 Then End
        Timer.Interval = RefreshRate
        Timer.Enabled = True
        ' The country table and filters must be loaded before the first page arrives, because
        ' InformSpot uses both.
        DXwatchdog.CTY.ReadCTYdat(CTYpath, CTY)
        cntBand = Misc.ReadBand(BandPath, Band)
        CntDXfilter = Misc.ReadFilter(DXfilterPath, DXfilter)
        CntRepFilter = Misc.ReadFilter(RepFilterpath, RepFilter)
        frmDXlist.Show()
        frmDXlist.Location = New Point(900, 90)
        Me.Location = New Point(0, 0)
        '30%15    5           11     5      5     5     6   %*$###!E$$$$$9  $$$$$$*    *$$$$$$%$$$$$$$$$$$%$$$$$$$ %   %$$$$$$$$$
        NoField = Misc.WordCount(SpotConfig, "%")
        ReDim FieldLen(NoField)
        Misc.AnalyzeSpotOrder(SpotConfig, RepOrder, DXOrder, FreqOrder, MemoOrder, DateOrder, TimeOrder, CountryOrder, FieldLen)
        ' Both counts are still zero here, so each buffer starts with one empty slot, and on the
        ' first page every non-empty line counts as new.
        ReDim SpotBuffer(CntSpotBuffer)
        ReDim OldSpotBuffer(CntOldSpotBuffer)
        ' The first navigation happens now instead of after a full timer interval.
        Me.Reflesh()
    End Sub

    Public Sub Reflesh()
        ToolStripStatusLabel1.Text = strUrladdress
        WebBrowser1.Navigate(strUrladdress)
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' Any error while reading or parsing the page abandons it without a message; the next tick
        ' or menu refresh tries again.
        On Error Resume Next
        AnalyzeSpots(WebBrowser1.Document.Body.OuterHtml)
    End Sub

    Public Function AnalyzeSpots(ByVal body) As Integer
        Dim restOfLine As String
        Dim spot() As String
        Dim flgOldspot As Boolean
        Dim i, j As Integer

        ' Only the text between the two tags is kept, and all HTML tags are then stripped, leaving
        ' one spot per line.
        body = Misc.CutInside(body, tagSpotstart, tagSpotend)
        body = Misc.CutAllTags(body)
        ' Both arrays are sized from the number of carriage returns plus a margin of 10, so every
        ' line has a row.
        ReDim SpotBuffer(Misc.WordCount(body, vbCr) + 10)
        ReDim SpotInfo(Misc.WordCount(body, vbCr) + 10, NoField)
        CntSpotBuffer = 0
        CntValidSpot = 0
        ' Misc.CutOneLine must remove the returned line from body, since the loop ends only when
        ' body is empty. The body runs at least once, so an empty table still yields one empty
        ' line.
        Do
            SpotBuffer(CntSpotBuffer) = Trim(Misc.CutOneLine(body))
            flgOldspot = True
            ' A line is old if it equals any stored line of the previous page; flgOldspot stays
            ' True only for a new line.
            For i = 0 To CntOldSpotBuffer
                If SpotBuffer(CntSpotBuffer) = OldSpotBuffer(i) Then
                    flgOldspot = False
                End If
            Next i
            If flgOldspot = True Then
                '  新しいスポット
                restOfLine = SpotBuffer(CntSpotBuffer)
                ' Fields are cut from the left by width. With FieldLen(0) = 3 and FieldLen(1) = 10
                ' on "ABCDEFG", field 0 is "ABC". Then 4 characters remain, fewer than 10, so
                ' field 1 takes "DEFG" and any later fields are empty.
                For j = 0 To NoField
                    If Len(restOfLine) >= FieldLen(j) Then
                        SpotInfo(CntValidSpot, j) = Trim(Mid(restOfLine, 1, FieldLen(j)))
                        restOfLine = Mid(restOfLine, FieldLen(j) + 1, Len(restOfLine) - FieldLen(j))
                    Else
                        SpotInfo(CntValidSpot, j) = Trim(restOfLine)
                        restOfLine = ""
                    End If
                Next j
                CntValidSpot = CntValidSpot + 1
            End If
            CntSpotBuffer = CntSpotBuffer + 1
        Loop While Len(body) > 0
        ' The whole current page becomes the comparison set for the next call, so a line that
        ' disappears and later reappears is announced again.
        ReDim OldSpotBuffer(CntSpotBuffer)
        For i = 0 To CntSpotBuffer
            OldSpotBuffer(i) = SpotBuffer(i)
        Next i
        CntOldSpotBuffer = CntSpotBuffer
        ReDim spot(NoField)
        For i = 0 To CntValidSpot - 1

            For j = 0 To NoField
                spot(j) = SpotInfo(i, j)
            Next j
            ' Spots whose frequency text fails Misc.ChkFreq are dropped before any filter is
            ' applied.
            If Misc.ChkFreq(spot(FreqOrder)) = True Then
                InformSpot(spot, flgSpeech, flgMail, flgScreen)
            End If
        Next i
        Return 0
    End Function

    ''' <summary>
    ''' A spot is announced only if the DX station's country passes together with its band and the
    ''' reporter's country also passes. VB's And evaluates both checks even when the first fails.
    ''' </summary>
    Private Function InformSpot(ByRef spot() As String, ByRef flgspeech As Boolean, ByRef flgmail As Boolean, ByRef flgscreen As Boolean) As Integer
        If ChkDXFilter(DXwatchdog.CTY.GetCountry(spot(DXOrder), CTY), Misc.GetMHz(spot(FreqOrder), Band, cntBand)) And ChkRepFilter(DXwatchdog.CTY.GetCountry(spot(RepOrder), CTY)) Then
            If flgspeech = True Then
                Misc.SpeechSpot(SpeechConfig, RepOrder, DXOrder, FreqOrder, MemoOrder, DateOrder, TimeOrder, CountryOrder, spot)
            End If
            If flgscreen = True Then
                ' The list window receives only the time, frequency, DX call and reporter.
                frmDXlist.Reflesh(spot(TimeOrder), spot(FreqOrder), spot(DXOrder), spot(RepOrder))
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' DXfilter(0) holds continent entries, and rows 1 to CntDXfilter-1 hold prefix entries. An
    ''' entry written as a bare name accepts every band. Otherwise, freq must appear in the text
    ''' that follows the name.
    ''' </summary>
    Public Function ChkDXFilter(ByVal country As Integer, ByVal freq As String) As Boolean


        Dim entry As String
        Dim i As Integer
        Dim result As Boolean

        result = False


        ' Looks for the country's column-1 value anywhere in row 0.
        If InStr(DXfilter(0), CTY(country, 1)) > 0 Then
            ' get country name   1>"
            entry = CTY(country, 1)
            ' Adding 2 steps past a two-character value, such as a continent code, to the text
            ' that follows it.
            i = InStr(DXfilter(0), CTY(country, 1)) + 2
            Do
                ' Characters up to "9" are collected, and the first character above "9" ends the
                ' list.
                If Mid(DXfilter(0), i, 1) <= "9" Then
                    entry = entry & Mid(DXfilter(0), i, 1)
                End If
                i = i + 1
            Loop Until i > Len(DXfilter(0)) Or Mid(DXfilter(0), i, 1) > "9"
            ' With row 0 "AF EU 14 21 NA" and value "EU", the scan starts at the space after EU
            ' and stops at "N", giving "EU 14 21". That differs from "EU", so freq "21" is
            ' searched for and found. With row 0 "AF EU NA", the result is just "EU" and every
            ' band passes.
            entry = Trim(entry)
            If Trim(CTY(country, 1)) = entry Then
                result = True
            Else
                If InStr(entry, freq) > 0 Then
                    result = True
                End If
            End If
        End If
        If result = False Then
            ' get country continent 2>"
            i = 1
            ' The loop runs from row 1, stopping at the first match or at CntDXfilter.
            Do While (result = False) And i < CntDXfilter
                ' Each later row is checked as a whole: a row that is exactly the column-2 value
                ' accepts every band, and otherwise freq must occur somewhere in the row.
                If InStr(DXfilter(i), CTY(country, 2)) > 0 Then
                    If Trim(CTY(country, 2)) = Trim(DXfilter(i)) Then
                        result = True
                    Else
                        If InStr(DXfilter(i), freq) > 0 Then
                            result = True
                        End If
                    End If
                End If
                i = i + 1
            Loop
        End If
        Return result
    End Function

    ''' <summary>
    ''' Uses the same layout as the DX filter but checks no band: the reporter passes if its
    ''' column-1 value occurs in row 0 or its column-2 value occurs in any of rows 1 to CntRepFilter
    ''' - 1.
    ''' </summary>
    Public Function ChkRepFilter(ByVal country As Integer) As Boolean

        Dim i As Integer
        Dim result As Boolean

        result = False

        If InStr(RepFilter(0), CTY(country, 1)) > 0 Then
            result = True
        End If

        If result = False Then
            ' get country continent 2>"
            i = 1
            Do While (result = False) And i < CntRepFilter
                If InStr(RepFilter(i), CTY(country, 2)) > 0 Then
                    result = True
                End If
                i = i + 1
            Loop
        End If
        Return result
    End Function

    Public Function ReadIni(ByVal IniPath As String) As Integer
        ' Any exception, such as a file that cannot be opened, also goes to the error label.
        On Error GoTo ErrReadIni
        Dim reader As IO.StreamReader
        Dim Buff As String
        Dim i, j As Integer
        Dim line As String

        reader = New System.IO.StreamReader(IniPath)
        Buff = reader.ReadToEnd
        reader.Close()
        ' Each step needs another CRLF in what remains, and Misc.CutCrLf takes the first line off
        ' Buff. Sections must come in this order: country file, DX filter file, reporter filter
        ' file, refresh seconds, output flags, the speech, screen and mail patterns, then cluster
        ' lines.
        If InStr(Buff, vbCrLf) > 0 Then
            CTYpath = Trim(Misc.CutCrLf(Buff))
        Else
            GoTo ErrReadIni
        End If
        If InStr(Buff, vbCrLf) > 0 Then
            DXfilterPath = Trim(Misc.CutCrLf(Buff))
        Else
            GoTo ErrReadIni
        End If
        If InStr(Buff, vbCrLf) > 0 Then
            RepFilterpath = Trim(Misc.CutCrLf(Buff))
        Else
            GoTo ErrReadIni
        End If
        If InStr(Buff, vbCrLf) > 0 Then
            line = Misc.CutCrLf(Buff)
            ' Seconds become milliseconds, so "30" gives 30000; Val reads only a leading number,
            ' so a non-numeric line gives 0.
            RefreshRate = Val(Trim(line)) * 1000
        Else
            GoTo ErrReadIni
        End If
        If InStr(Buff, vbCrLf) > 0 Then
            line = Misc.CutCrLf(Buff)
            ' These are case-insensitive substring tests, and a flag is only ever set here, never
            ' cleared.
            If InStr(LCase(line), "speech") Then
                flgSpeech = True
            End If
            If InStr(LCase(line), "mail") Then
                flgMail = True
            End If
            If InStr(LCase(line), "screen") Then
                flgScreen = True
            End If
        Else
            GoTo ErrReadIni
        End If
        If InStr(Buff, vbCrLf) > 0 Then
            SpeechConfig = Misc.CutCrLf(Buff)
        Else
            GoTo ErrReadIni
        End If
        If InStr(Buff, vbCrLf) > 0 Then
            ScreenConfig = Misc.CutCrLf(Buff)
        Else
            GoTo ErrReadIni
        End If
        If InStr(Buff, vbCrLf) > 0 Then
            MailConfig = Misc.CutCrLf(Buff)
        Else
            GoTo ErrReadIni
        End If
        ' ReadClusterList
        If InStr(Buff, vbCrLf) > 0 Then
            i = 0
            ' Each remaining line is one cluster with five tab-separated fields, taken in order by
            ' Misc.CutTab. A twelfth line would exceed ClusterInfo's rows and jump to the error
            ' label.
            Do
                line = Misc.CutCrLf(Buff)
                ClusterInfo(i, 1) = Misc.CutTab(line)
                ClusterInfo(i, 2) = Misc.CutTab(line)
                ClusterInfo(i, 3) = Misc.CutTab(line)
                ClusterInfo(i, 4) = Misc.CutTab(line)
                ClusterInfo(i, 5) = Misc.CutTab(line)
                ' For example, "_Name" is stored as "Name" and marked "I".
                If Misc.LeftOne(ClusterInfo(i, 1)) = ChrInactive Then
                    ClusterInfo(i, 0) = "I"
                    ClusterInfo(i, 1) = Microsoft.VisualBasic.Right(ClusterInfo(i, 1), Len(ClusterInfo(i, 1)) - 1)
                Else
                    ClusterInfo(i, 0) = "A"
                End If
                i = i + 1
            Loop While Len(Buff) <> 0
            ' find active cluster

            j = i
            ' The first active row wins. If none is active, strClusterName stays empty and the
            ' URL, tags and pattern keep their earlier values.
            i = 0
            strClusterName = ""
            Do
                If ClusterInfo(i, 0) = "A" Then
                    strClusterName = ClusterInfo(i, 1)
                    strUrladdress = ClusterInfo(i, 2)
                    tagSpotstart = ClusterInfo(i, 3)
                    tagSpotend = ClusterInfo(i, 4)
                    SpotConfig = ClusterInfo(i, 5)
                End If
                i = i + 1
            Loop Until (i = j) Or Not strClusterName = ""


        Else
            GoTo ErrReadIni
        End If

        ReadIni = 0
        Exit Function
ErrReadIni:
        ' After the message, the reading stops and -1 tells the caller that it failed.
        MsgBox("Error occured on reading ini file: " & IniPath & " " & Err.Description)
        Return -1
    End Function

    Public Function WriteIni(ByVal IniPath As String) As Integer
        Dim iniText As String
        Dim i As Integer

        On Error GoTo ErrWriteIni
        ' Lines are written in the order ReadIni reads them, so the file can be read back.
        iniText = Trim(CTYpath) & vbCrLf
        iniText = iniText & Trim(DXfilterPath) & vbCrLf
        iniText = iniText & Trim(RepFilterpath) & vbCrLf
        ' Milliseconds back to seconds, so 30000 becomes "30".
        iniText = iniText & Trim(RefreshRate / 1000) & vbCrLf
        ' All flags share one line separated by tabs; ReadIni only looks for the words, so neither
        ' order nor separator matters.
        If flgSpeech = True Then
            iniText = iniText & "speech" & vbTab
        End If
        If flgMail = True Then
            iniText = iniText & "mail" & vbTab
        End If
        If flgScreen = True Then
            iniText = iniText & "screen" & vbTab
        End If

        iniText = iniText & vbCrLf
        iniText = iniText & Trim(SpeechConfig) & vbCrLf
        iniText = iniText & Trim(ScreenConfig) & vbCrLf
        iniText = iniText & Trim(MailConfig) & vbCrLf

        i = 0
        Do
            ' Rows with no name are skipped, and inactive rows get the leading marker back.
            If Not ClusterInfo(i, 1) = "" Then
                If ClusterInfo(i, 0) = "I" Then
                    iniText = iniText & ChrInactive
                End If
                iniText = iniText & ClusterInfo(i, 1) & vbTab & ClusterInfo(i, 2) & vbTab & ClusterInfo(i, 3) & vbTab & _
                ClusterInfo(i, 4) & vbTab & ClusterInfo(i, 5) & vbCrLf
            End If
            i = i + 1
        Loop While i <= UBound(ClusterInfo) AndAlso Not ClusterInfo(i, 0) = ""
        Dim writer As StreamWriter
        ' Append is False, so any existing file is replaced.
        writer = My.Computer.FileSystem.OpenTextFileWriter(IniPath, False)
        writer.Write(iniText)
        writer.Close()

        Return 0

ErrWriteIni:
        MsgBox("Error occured on writing ini file")
        ' This path returns 0 too, so failure shows only in the message box.
        Return 0

    End Function


    Public Function WriteRepFilter() As Integer
        ' Writes the in-memory list back to the file named in the ini, using the stored count.
        Return Misc.WriteFilter(RepFilterpath, RepFilter, CntRepFilter)
    End Function

    Public Function WriteDXFilter() As Integer
        Return Misc.WriteFilter(DXfilterPath, DXfilter, CntDXfilter)
    End Function


    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        Me.Reflesh()
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Each tick only reloads the page; parsing follows in DocumentCompleted.
        Me.Reflesh()
    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.Show()
    End Sub

    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub GeneralToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralToolStripMenuItem.Click
        frmConfigGeneral.Show()
    End Sub

    Private Sub FilterDXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterDXToolStripMenuItem.Click
        frmDXFilter.Show()
    End Sub

    Private Sub FilterReporterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterReporterToolStripMenuItem.Click
        frmRepFilter.Show()
    End Sub

    Private Sub FoldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoldToolStripMenuItem.Click
        ' Folding shrinks the window to a small strip; Unfold restores the full size.
        Me.Size = New Size(300, 80)
    End Sub

    Private Sub UnfoldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnfoldToolStripMenuItem.Click
        Me.Size = New Size(1032, 834)
    End Sub

End Class
