' Loads a colon- and comma-delimited country table into a caller-supplied two-dimensional string
' array and resolves call signs against it. ReadCTYdat fills rows from 1 upward. Columns 0 to 2
' get fields of each header line, column 3 the comma-wrapped prefixes and column 4 the "=CALL,"
' exact-call entries from the lines that follow. GetCountry first matches the whole call against
' column 4. It then reduces the call with GetPx, which uses ChkMobile to set aside suffix-style
' parts, and matches ever shorter prefixes against column 3. The array must be loaded before
' lookup and needs at least five columns and 400 rows, since lookups index up to row 399.
Imports System.IO

Module CTY

    ''=========================================================
    '' Read country file "cty.dat"
    ''=========================================================
    Function ReadCTYdat(ByVal ctypath As String, ByRef cty(,) As String) As Integer
        On Error GoTo ErrorHandler
        Dim ctydat As String
        Dim line As String
        Dim entry As String
        Dim ptr As Integer
        Dim fileIN As StreamReader = New StreamReader(ctypath)

        ctydat = fileIN.ReadToEnd
        fileIN.Close()

        ptr = 0
        While InStr(ctydat, vbCrLf) > 0
            ' Left up to the CRLF position keeps the carriage return, and Trim removes only
            ' spaces, so the CR is stripped separately below; only CRLF-terminated lines are
            ' parsed.
            line = Trim(Left(ctydat, InStr(ctydat, vbCrLf)))
            ctydat = Trim(Right(ctydat, Len(ctydat) - InStr(ctydat, vbCrLf) - 1))
            If Right(line, 1) = vbCr Then line = Left(line, Len(line) - 1)
            ' A line ending in a colon starts a new row; rows begin at 1, so this reader fills row
            ' 0 only with entry lines that come before any header.
            If Right(line, 1) = ":" Then
                ptr = ptr + 1
                ' CutColon returns each field with its colon, which the Left call drops; the
                ' discarded calls skip fields, so columns 0, 1 and 2 get the first, fourth and
                ' eighth fields.
                cty(ptr, 0) = Trim(CutColon(line))
                cty(ptr, 0) = Left(cty(ptr, 0), Len(cty(ptr, 0)) - 1)
                CutColon(line)
                CutColon(line)
                cty(ptr, 1) = Trim(CutColon(line))
                cty(ptr, 1) = Left(cty(ptr, 1), Len(cty(ptr, 1)) - 1)
                CutColon(line)
                CutColon(line)
                CutColon(line)
                cty(ptr, 2) = Trim(CutColon(line))
                cty(ptr, 2) = Left(cty(ptr, 2), Len(cty(ptr, 2)) - 1)
                ' A leading asterisk on the eighth field is removed before storing.
                If Left(cty(ptr, 2), 1) = "*" Then
                    cty(ptr, 2) = Right(cty(ptr, 2), Len(cty(ptr, 2)) - 1)
                End If
            Else
                ' Other lines list entries for the current row separated by commas, with a
                ' semicolon after the last one; entries are split off in turn until the line is
                ' empty.
                line = Trim(line)
                If Right(line, 1) = ";" Then line = Left(line, Len(line) - 1)
Cty_loop1:      If InStr(line, ",") > 0 Then
                    entry = Left(line, InStr(line, ",") - 1)
                    line = Right(line, Len(line) - InStr(line, ","))
                Else
                    entry = line
                    line = ""
                End If

                ' Entries starting with = are exact calls kept for column 4. Others go to column
                ' 3, wrapped in commas: adding DL then DA gives ",,DL,DA,", so a search for ",DA,"
                ' matches only a whole entry.
                If Left(entry, 1) = "=" Then
                    cty(ptr, 4) = cty(ptr, 4) & entry & ","
                Else
                    cty(ptr, 3) = "," & cty(ptr, 3) & entry & ","
                End If
                If Len(line) Then GoTo Cty_loop1
            End If
        End While
        Return 0
        Exit Function
ErrorHandler:
        ' Resume Next continues at the statement after the failing one, so the function returns 0
        ' whether or not an error occurred.
        MsgBox("Error occur on reading CTY file:" & ctypath & " " & Err.Description)
        Resume Next
    End Function

    ''=========================================================
    '' Cut the leading field up to and including the colon
    ''=========================================================
    Public Function CutColon(ByRef temp As String) As String
        Dim field As String

        field = ""
        ' Cuts the text up to and including the first colon out of temp in place and returns it;
        ' with no colon, temp is unchanged and an empty string is returned.
        If InStr(temp, ":") > 0 Then
            field = Left(temp, InStr(temp, ":"))
            temp = Right(temp, Len(temp) - InStr(temp, ":"))
        End If
        Return field
    End Function

    ''=========================================================
    '' Get country table information
    ''=========================================================
    Public Function GetCountry(ByVal callsign As String, ByRef cty(,) As String) As Integer
        Dim ctyptr As Integer
        Dim firstChar As String
        GetCountry = 0
        callsign = Trim(callsign)

        Do
            firstChar = Left(callsign, 1)
            ' Leading characters outside printable ASCII 33 to 126 are dropped one at a time; Trim
            ' removes only spaces.
            If firstChar <> "" AndAlso (Asc(firstChar) < 33 Or Asc(firstChar) > 126) Then
                callsign = Right(callsign, Len(callsign) - 1)
            End If
        Loop While callsign <> "" AndAlso Not (Asc(firstChar) >= 33 And Asc(firstChar) <= 126)

        ' A call that is empty after cleanup returns 0 without a message.
        If callsign = "" Then
            Exit Function
        End If

        '' check if the full call sign is specified in the table
        Do
            ' Looks for the whole call among the "=CALL," entries, starting at row 0.
            If InStr(cty(ctyptr, 4), "=" & callsign & ",") > 0 Then GetCountry = ctyptr
            ctyptr = ctyptr + 1
        Loop Until ctyptr = 400 Or GetCountry > 0

        '' try with decreasing number of characters
        If GetCountry = 0 Then
            callsign = GetPx(callsign)
            ' Shortens the prefix one character at a time. For example, DL1ABC is tried as DL1ABC,
            ' DL1AB and so on down to D. An empty prefix, as from DL1ABC/, is not looked up.
            Do Until GetCountry > 0 Or Len(callsign) = 0
                ctyptr = 1
                Do
                    ' Rows 1 to 399 are scanned, and the first row holding the prefix wins.
                    If InStr(cty(ctyptr, 3), "," & callsign & ",") > 0 Then GetCountry = ctyptr
                    ctyptr = ctyptr + 1
                Loop Until ctyptr = 400 Or GetCountry > 0
                callsign = Left(callsign, Len(callsign) - 1)
            Loop
        End If

        ' A result of 0 means no row matched; callsign here is the shortened value, empty once
        ' every length was tried.
        If GetCountry = 0 Then MsgBox("Error on get country :" & callsign)
    End Function

    ''=========================================================
    '' Convert call sign to Px call
    ''=========================================================
    Public Function GetPx(ByVal callsign As String) As String
        Dim beforeSlash As String
        Dim afterSlash As String

        ' Only the first slash splits the call, and the shorter part becomes the prefix. For
        ' example, F/DL1ABC gives F, and DL1ABC/P gives DL1ABC because ChkMobile turns P into a
        ' 26-letter string.
        If InStr(callsign, "/") > 0 Then
            beforeSlash = Left(callsign, InStr(callsign, "/") - 1)
            afterSlash = Right(callsign, Len(callsign) - InStr(callsign, "/"))
            afterSlash = ChkMobile(afterSlash)    ' translate mobile

            If Len(beforeSlash) > Len(afterSlash) Then
                Return afterSlash
            ElseIf Len(beforeSlash) < Len(afterSlash) Then
                Return beforeSlash
            Else                    ' if length of two parts is equal give the second part
                Return afterSlash
            End If
        Else
            Return callsign
        End If
    End Function

    ''=========================================================
    '' Check mobile countries
    ''=========================================================
    Public Function ChkMobile(ByVal prefix As String) As String
        Dim result1 As String
        ' Each listed suffix, compared case-insensitively, becomes a 26-letter string, so GetPx
        ' keeps the part before the slash whenever that part is shorter than 26 characters; any
        ' other input comes back trimmed but otherwise unchanged.
        result1 = Trim(prefix)
        If LCase(result1) = "p" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "m" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "b" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "a" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "mm" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "am" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "qrp" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "1" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "2" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "3" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "4" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "5" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "6" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "7" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "8" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "9" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If LCase(result1) = "0" Then result1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Return result1
    End Function

End Module
