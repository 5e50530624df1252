''' <summary>
''' Text-handling helpers built on the classic VB string functions. The Cut functions take the first
''' tab-, space- or line-delimited piece off a ByRef buffer and return it, so repeated calls walk
''' through a record. Other functions strip HTML tags, count substrings, and check or respell
''' frequencies and callsigns. AnalyzeSpotOrder turns a %-format string into column indexes that
''' SpeechSpot then uses to pick spot fields to read aloud through SAPI. ReadBand loads the table
''' that GetMHz searches, and ReadFilter and WriteFilter load and save a CRLF-separated list.
''' </summary>
Module Misc

    ''' <summary>
    ''' Constants such as TdTag stop before the closing bracket, so they also match tags with
    ''' attributes like &lt;td width=2&gt;; constants ending in "&gt;" match only the bare tag.
    ''' </summary>
    Const TagEnd = ">"
    Const TagBegin = "<"
    Const AEndTag = "</a"
    Const TableTag = "<table"
    Const TableEndTag = "/table>"
    Const TableEndTagBegin = "</table"
    Const ItlTag = "<i"
    Const ItlEndTag = "</i"
    Const TrTag = "<tr"
    Const TrEndTag = "</tr"
    Const TdTag = "<td"
    Const TdEndTag = "</td"
    Const ThTag = "<th"
    Const ThEndTag = "</th"
    Const BrTag = "<br"
    Const PTag = "<p"
    Const PEndTag = "</p"
    Const ScriptTag = "<script"
    Const ScriptEndTag = "</script>"
    Const HtmlTag = "<html>"
    Const HtmlEndTag = "</html>"
    Const HttpEquivTag = "<meta http-equiv="
    Const ContentTypeTag = "Content-Type"
    Const ContentTag = " content="
    Const TextHtmlTag = "text/html; charset=Shift_JIS"
    Const CharsetPar = "charset"
    Const HeadTag = "<head>"
    Const HeadEndTag = "</head>"
    Const CharsetJ = "iso-2022-jp euc-jp shift_jis x -sjis utf-8 "

    Function CutInside(ByVal msg As String, _
                       ByVal starttag As String, _
                       ByVal endtag As String) As String
        CutInside = ""

        If InStr(msg, starttag) > 0 Then
            If InStr(msg, endtag) > (InStr(msg, starttag) + Len(starttag)) Then
                ' Both tags are found by their first occurrence in the whole string. For
                ' "<b>hi</b>" with "<b>" and "</b>", the text starts at 4 and the end tag is at 6,
                ' so Mid takes 6-1-3 = 2 characters, "hi".
                CutInside = Mid(msg, InStr(msg, starttag) + Len(starttag), (InStr(msg, endtag) - InStr(msg, starttag) - Len(starttag)))
            End If
        End If
        ' A missing tag, an end tag not after the start tag, or nothing between the tags all
        ' return msg unchanged.
        If Len(CutInside) = 0 Then CutInside = msg
    End Function

    Function CutAllTags(ByVal bulk As String)
        CutAllTags = ""

        If InStr(bulk, "<") > 0 Then
            If InStr(InStr(bulk, "<"), bulk, ">") > 0 Then

                ' Each pass cuts the first "<" through the first ">" after it. For "a<b>c" this
                ' keeps Left 1 = "a" and the last 5-4 = 1 characters, "c". A final "<" with no ">"
                ' after it survives.
                Do
                    bulk = Left(bulk, (InStr(bulk, "<") - 1)) + Right(bulk, Len(bulk) - InStr(InStr(bulk, "<"), bulk, ">"))
                Loop Until InStr(bulk, "<") = 0 OrElse InStr(InStr(bulk, "<"), bulk, ">") = 0
                CutAllTags = bulk
            End If
        End If
        If Len(CutAllTags) = 0 Then CutAllTags = bulk
    End Function

    ''' <summary>
    ''' Matches on a lower-cased copy, so tag1 and tag2 must be lower case, while the kept text
    ''' keeps its case.
    ''' </summary>
    Private Function RemoveTags(ByVal bulk As String, ByVal tag1 As String, ByVal tag2 As String) As String
        Dim lowerBulk As String
        lowerBulk = LCase(bulk)
        Do
            If InStr(lowerBulk, tag1) Then
                If InStr(InStr(lowerBulk, tag1), lowerBulk, tag2) Then
                    ' For "x<script>y</script>z", tag1 is at 2 and tag2 at 11, so this keeps "x"
                    ' plus Right(20-11-9+1) = "z", giving "xz".
                    bulk = Left(bulk, (InStr(lowerBulk, tag1) - 1)) + Right(bulk, Len(lowerBulk) - InStr(InStr(lowerBulk, tag1), lowerBulk, tag2) - Len(tag2) + 1)
                    lowerBulk = LCase(bulk) 'converted to lower case
                Else
                    ' tag1 is left without a tag2 after it, so nothing more can be cut.
                    Exit Do
                End If
            End If
        Loop Until InStr(lowerBulk, tag1) = 0
        RemoveTags = bulk
    End Function

    ''' <summary>
    ''' Without a tab, the whole trimmed text is returned and Inp becomes empty, so a caller can
    ''' loop until Inp is empty. After a cut, Inp is left untrimmed.
    ''' </summary>
    Function CutTab(ByRef Inp As String) As String

        If InStr(Inp, vbTab) > 0 Then
            CutTab = Trim(Left(Inp, (InStr(Inp, vbTab) - 1)))
            Inp = Right(Inp, Len(Inp) - InStr(Inp, vbTab))
        Else
            CutTab = Trim(Inp)
            Inp = ""
        End If
    End Function

    Function CutSpc(ByRef Inp As String) As String

        ' Trimming before and after makes a run of spaces act as one separator: "ab  cd" returns
        ' "ab" and leaves "cd".
        Inp = Trim(Inp)
        If InStr(Inp, " ") > 0 Then
            CutSpc = Trim(Left(Inp, (InStr(Inp, " ") - 1)))
            Inp = Right(Inp, Len(Inp) - InStr(Inp, " "))
        Else
            CutSpc = Trim(Inp)
            Inp = ""
        End If
        Inp = Trim(Inp)
    End Function

    Function CutOneLine(ByRef Inp As String) As String

        If InStr(Inp, vbLf) > 0 Then
            CutOneLine = Trim(Left(Inp, (InStr(Inp, vbLf) - 1)))
            Inp = Right(Inp, Len(Inp) - InStr(Inp, vbLf))
        Else
            CutOneLine = Trim(Inp)
            Inp = ""
        End If

        ' Trim removes spaces but not CR, so with CRLF endings the line still ends in CR until
        ' these checks strip one CR or LF from each end.
        If Left(CutOneLine, 1) = vbCr Then CutOneLine = Right(CutOneLine, Len(CutOneLine) - 1)
        If Left(CutOneLine, 1) = vbLf Then CutOneLine = Right(CutOneLine, Len(CutOneLine) - 1)
        If Right(CutOneLine, 1) = vbCr Then CutOneLine = Left(CutOneLine, Len(CutOneLine) - 1)
        If Right(CutOneLine, 1) = vbLf Then CutOneLine = Left(CutOneLine, Len(CutOneLine) - 1)

    End Function

    ''' <summary>
    ''' Each %letter is one column, numbered from 0 in order of appearance, and the digits before
    ''' the next % give its width. For "%r10%s12%f", reporder becomes 0 with width 10, dxorder 1
    ''' with width 12, freqorder 2, and the function returns 3.
    ''' </summary>
    Function AnalyzeSpotOrder(ByVal configstr As String, ByRef reporder As Integer, ByRef dxorder As Integer, _
                              ByRef freqorder As Integer, ByRef memoorder As Integer, _
                              ByRef dateorder As Integer, ByRef timeorder As Integer, _
                              ByRef countryorder As Integer, _
                              ByVal ParamArray fieldlen() As Integer) As Integer
        Dim i As Integer = 0
        Dim letter, widthText As String
        If InStr(configstr, "%") > 0 Then
            configstr = Trim(configstr)
            Do
                If Left(configstr, 1) = "%" Then
                    letter = Mid(configstr, 2, 1)
                    ' Unknown letters still take a column number. Order variables whose letter is
                    ' absent keep the values passed in.
                    If letter = "r" Then reporder = i
                    If letter = "s" Then dxorder = i
                    If letter = "f" Then freqorder = i
                    If letter = "t" Then timeorder = i
                    If letter = "d" Then dateorder = i
                    If letter = "m" Then memoorder = i
                    If letter = "e" Then countryorder = i
                    If InStr(2, configstr, "%") > 0 Then
                        widthText = Mid(configstr, 3, InStr(2, configstr, "%") - 3)
                        ' fieldlen needs at least one element per field. Val gives 0 for a width
                        ' with no digits.
                        fieldlen(i) = Val(widthText)
                        configstr = Right(configstr, Len(configstr) - InStr(2, configstr, "%") + 1)
                    Else
                        ' The last field never gets a parsed width and is set to 99.
                        fieldlen(i) = 99
                        configstr = ""
                    End If
                    i = i + 1
                Else
                    configstr = Right(configstr, Len(configstr) - 1)
                End If

            Loop Until InStr(configstr, "%") <= 0
        End If

        Return i

    End Function

    ''' <summary>
    ''' Counts matches in lower-cased text, so word must be lower case. Each hit drops text only
    ''' through its first character, so overlapping matches count: "aa" is found twice in "aaa".
    ''' </summary>
    Function WordCount(ByVal bulk As String, ByVal word As String) As Long

        Dim lowerBulk As String
        lowerBulk = LCase(bulk)
        WordCount = 0
        If InStr(lowerBulk, word) = 0 Then Exit Function

        Do
            If InStr(lowerBulk, word) > 0 Then
                WordCount = WordCount + 1
                lowerBulk = Right(lowerBulk, Len(lowerBulk) - InStr(lowerBulk, word))
            End If
        Loop Until InStr(lowerBulk, word) = 0 Or Len(lowerBulk) = 0
    End Function

    ''' <summary>
    ''' Uses the column indexes from AnalyzeSpotOrder to pick entries of spotinfo. Nothing is spoken
    ''' unless the frequency entry passes ChkFreq.
    ''' </summary>
    Function SpeechSpot(ByVal SpeechFormat As String, _
                        ByRef reporder As Integer, ByRef dxorder As Integer, ByRef freqorder As Integer, _
                        ByRef memoorder As Integer, ByRef dateorder As Integer, ByRef timeorder As Integer, _
                        ByRef countryorder As Integer, _
                        ByVal ParamArray spotinfo() As String) As Integer
        Dim SpeechObj As Object = CreateObject("sapi.spvoice")
        Dim letter As String
        SpeechFormat = Trim(SpeechFormat)
        If ChkFreq(spotinfo(freqorder)) Then
            Do While Len(SpeechFormat) > 0
                ' Every character other than % is tested. So r, s, f, m, d, t or e speaks its
                ' field whether or not a % comes before it, and other characters are skipped.
                If Left(SpeechFormat, 1) <> "%" Then
                    letter = Left(SpeechFormat, 1)
                    If letter = "r" Then
                        SpeechObj.Speak(FormCallsign(spotinfo(reporder)))
                    ElseIf letter = "s" Then
                        SpeechObj.Speak(FormCallsign(spotinfo(dxorder)))
                    ElseIf letter = "f" Then
                        SpeechObj.Speak(FormFreq(spotinfo(freqorder)))
                    ElseIf letter = "m" Then
                        SpeechObj.Speak(spotinfo(memoorder))
                    ElseIf letter = "d" Then
                        SpeechObj.Speak(spotinfo(dateorder))
                    ElseIf letter = "t" Then
                        SpeechObj.Speak(spotinfo(timeorder))
                    ElseIf letter = "e" Then
                        SpeechObj.Speak(spotinfo(countryorder))
                    End If
                End If
                SpeechFormat = Right(SpeechFormat, Len(SpeechFormat) - 1)
            Loop
        End If
        SpeechSpot = 0
        ' Always returns 0. DoEvents lets the form handle pending messages after speaking.
        System.Windows.Forms.Application.DoEvents()
    End Function

    Function FormCallsign(ByVal callsign As String) As String
        callsign = Trim(callsign)
        FormCallsign = ""
        ' Spaces out each character and adds "ee" after P and "ed" after Z, so those are voiced as
        ' letter names: "JA1ZP" becomes "J A 1 Zed Pee ". Only capitals change.
        Do While Len(callsign) > 0
            FormCallsign = FormCallsign + Left(callsign, 1)
            If Left(callsign, 1) = "P" Then FormCallsign = FormCallsign + "ee"
            If Left(callsign, 1) = "Z" Then FormCallsign = FormCallsign + "ed"
            FormCallsign = FormCallsign + " "
            callsign = Right(callsign, Len(callsign) - 1)
        Loop
    End Function

    Function FormFreq(ByVal freq As String) As String
        freq = Trim(freq)
        ' "14025.0" gives "14 0 2 5 .0". With fewer than five characters, Left gets a negative
        ' length, which raises an exception.
        FormFreq = Left(freq, Len(freq) - 5) + " " + Mid(freq, Len(freq) - 4, 1) + " " + Mid(freq, Len(freq) - 3, 1) + " " + Mid(freq, Len(freq) - 2, 1) + " " + Right(freq, 2)
    End Function

    Function ChkFreq(ByVal freq As String) As Boolean
        Dim character As String
        If Len(freq) = 0 Then Return False
        ChkFreq = True
        Do
            character = Left(freq, 1)
            freq = Right(freq, Len(freq) - 1)
            ' Under binary comparison, "." to "9" covers the period, the slash and the digits. So
            ' a frequency passes only if it is non-empty and uses only those characters.
            If (character < ".") Or (character > "9") Then
                ChkFreq = False
                freq = ""
            End If


        Loop Until Len(freq) <= 0

    End Function

    ''' <summary>
    ''' Band must already be large enough for every line. GetMHz returns column 0 and uses columns 1
    ''' and 2 as the bounds.
    ''' </summary>
    Function ReadBand(ByRef BandPath As String, ByRef Band(,) As Single) As Integer
        Dim bandText As String
        Dim cntBand As Integer
        Dim reader As System.IO.StreamReader
        reader = New System.IO.StreamReader(BandPath)
        bandText = reader.ReadToEnd
        reader.Close()
        cntBand = 0
        Dim line As String
        Do
            If InStr(bandText, vbCrLf) > 0 Then
                line = Trim(Left(bandText, InStr(bandText, vbCrLf) - 1))
                If line <> "" Then
                    ' CutTab shortens line on each call. So "7<tab>7000<tab>7300" fills 7, 7000
                    ' and 7300, and the third value is whatever remains.
                    Band(0, cntBand) = Val(CutTab(line))
                    Band(1, cntBand) = Val(CutTab(line))
                    Band(2, cntBand) = Val(Trim(line))
                    cntBand = cntBand + 1
                End If
                ' InStr points at the CR, so subtracting one more drops both CR and LF. Text after
                ' the last CRLF is never read.
                bandText = Trim(Right(bandText, Len(bandText) - InStr(bandText, vbCrLf) - 1))
            End If
        Loop Until InStr(bandText, vbCrLf) = 0
        ' Returns the last filled index, so an empty file gives -1. GetMHz treats this as an
        ' inclusive upper bound.
        cntBand = cntBand - 1
        Return cntBand
    End Function

    Function ReadFilter(ByRef Filterpath As String, ByRef Filter() As String) As Integer
        Dim filterText As String
        Dim cntFilter As Integer
        Dim reader As System.IO.StreamReader
        reader = New System.IO.StreamReader(Filterpath)
        filterText = reader.ReadToEnd
        reader.Close()
        ' Makes one slot per CR plus spare, so every CRLF-ended line fits.
        ReDim Filter(WordCount(filterText, vbCr) + 1)

        cntFilter = 0
        Do
            If InStr(filterText, vbCrLf) > 0 Then
                Filter(cntFilter) = Trim(Left(filterText, InStr(filterText, vbCrLf) - 1))
                filterText = Trim(Right(filterText, Len(filterText) - InStr(filterText, vbCrLf) - 1))
                cntFilter = cntFilter + 1
            End If
        Loop Until InStr(filterText, vbCrLf) = 0
        ' Blank lines come back as empty entries, because Trim does not remove CR or LF. Unlike
        ' ReadBand, this returns a count.
        Return cntFilter
    End Function

    Function WriteFilter(ByRef Filterpath As String, ByRef Filter() As String, ByVal cntFilter As Integer) As Integer
        Dim filterText As String = ""
        Dim writer As System.IO.StreamWriter
        ' cntFilter is the last index written, inclusive. Entries that are empty or only spaces
        ' are skipped; the others are written untrimmed.
        For i = 0 To cntFilter
            If Trim(Filter(i)) <> "" Then
                filterText = filterText + Filter(i) + vbCrLf
            End If
        Next
        ' False overwrites the file instead of appending.
        writer = My.Computer.FileSystem.OpenTextFileWriter(Filterpath, False)
        ' One more CRLF ends the file with an empty line. ReadFilter reads that
        ' back as an empty entry, and the blank check above drops it on the next save.
        writer.Write(filterText & vbCrLf)
        writer.Close()
        ' Nothing converts to 0 for the Integer result.
        Return Nothing
    End Function

    Function GetMHz(ByVal freq As String, ByVal band(,) As Single, _
                    ByVal cntband As Integer) As String
        Dim i As Integer
        Dim frequency As Single
        GetMHz = "0"
        frequency = Val(Trim(freq))
        ' i starts at its default of 0. The first band whose open interval holds the frequency
        ' wins, and exact bounds don't match. For a row (7, 7000, 7300), "7025.0" returns " 7",
        ' since Str puts a space before positive numbers. No match returns "0".
        Do
            If band(1, i) < frequency And frequency < band(2, i) Then
                GetMHz = Str(band(0, i))
            End If
            i = i + 1
        Loop Until (i > cntband) Or GetMHz <> "0"

    End Function

    Function CutCrLf(ByRef buffer As String)
        ' The buffer must hold a CRLF: with none, InStr gives 0 and Left gets -1, which raises an
        ' exception. The text after the CRLF stays in buffer, trimmed.
        CutCrLf = Trim(Left(buffer, InStr(buffer, vbCrLf) - 1))
        buffer = Trim(Right(buffer, Len(buffer) - InStr(buffer, vbCrLf) - 1))
    End Function

    Public Function LeftOne(ByVal text As String) As String
        ' An empty text returns an empty string.
        LeftOne = Left(text, 1)
    End Function

End Module
