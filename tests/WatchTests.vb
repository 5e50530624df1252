''' <summary>
''' Tests the watch cycle against a local copy of the cluster page, and the parsing helpers one at a
''' time. The page tests point the active cluster at the folder's spots.html, let the browser load
''' it, and compare the list or the spoken lines with the spots that pass both filters. The helper
''' tests call country lookup, layout analysis, band lookup and the filter checks directly.
''' </summary>
Public Class WatchTests

    ' Of the shipped page's spots, these pass the shipped DX and reporter filters, newest on top.
    Private ReadOnly Reported As String() = {"28500.0 VK2XYZ JA1ABC", "21025.0 DL1XYZ G3ABC", "14025.0 DL2XYZ W1AW", "14025.0 JA1XYZ DL1ABC"}

    <Fact>
    Public Sub FirstLoadListsTheSpotsThatPassBothFilters()
        RunInFolder(
            Sub(folder)
                PointAtPage(folder)
                ' A line too short for a frequency, a ">" in a comment and a tag around a call.
                Dim page As String = Path.Combine(folder, "spots.html")
                File.WriteAllText(page, File.ReadAllText(page).Replace("Time" & vbCrLf, "Time" & vbCrLf & "DX de" & vbCrLf).
                                  Replace("CQ DX", "CQ > EU").Replace("DL2XYZ", "<b>DL2XYZ</b>"))
                Dim browser = Forms.frmBrowser
                ' The list must match the unedited result, so none of the three edits adds, drops
                ' or changes a spot.
                Assert.Equal(Reported, ListLines())
            End Sub)
    End Sub

    <Fact>
    Public Sub FirstLoadSpeaksTheSpotsThatPassBothFilters()
        Dim spoken As New StringWriter
        Dim consoleOut As TextWriter = Console.Out
        Console.SetOut(spoken)
        Try
            RunInFolder(
                Sub(folder)
                    PointAtPage(folder)
                    Dim browser = Forms.frmBrowser
                End Sub)
            ' An empty format speaks nothing, and an empty call is spoken as nothing.
            Misc.SpeechSpot("", 0, 1, 2, 3, 4, 5, 6, "W1AW", "", "14025.0", "", "", "", "")
            Misc.SpeechSpot("%s%f", 0, 1, 2, 3, 4, 5, 6, "W1AW", "", "14025.0", "", "", "", "")
        Finally
            Console.SetOut(consoleOut)
        End Try
        ' Spots are spoken oldest first, call then frequency. Calls are spelled letter by letter,
        ' with Z as "Zed"; for 14025.0 the MHz part is said whole, then the other digits one by
        ' one: "14 0 2 5 .0". The last two lines come from the direct calls.
        Assert.Equal({"Speak: J A 1 X Y Zed ", "Speak: 14 0 2 5 .0", "Speak: D L 2 X Y Zed ", "Speak: 14 0 2 5 .0",
                      "Speak: D L 1 X Y Zed ", "Speak: 21 0 2 5 .0", "Speak: V K 2 X Y Zed ", "Speak: 28 5 0 0 .0",
                      "Speak: ", "Speak: 14 0 2 5 .0"},
                     spoken.ToString().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    <Fact>
    Public Sub RefreshReportsOnlyTheLineAddedSinceTheLastLoad()
        RunInFolder(
            Sub(folder)
                PointAtPage(folder)
                Dim browser = Forms.frmBrowser
                browser.RefreshToolStripMenuItem.PerformClick()
                Assert.Equal(Reported, ListLines())
                Dim page As String = Path.Combine(folder, "spots.html")
                File.WriteAllText(page, File.ReadAllText(page).Replace("<pre>" & vbCrLf, "<pre>" & vbCrLf & "W1AW      7015.0   JA2XYZ      CQ                            1235Z" & vbCrLf))
                browser.RefreshToolStripMenuItem.PerformClick()
                ' The second refresh finds nothing new, so exactly one line is added on top.
                browser.RefreshToolStripMenuItem.PerformClick()
                Assert.Equal({"7015.0 JA2XYZ W1AW"}.Concat(Reported), ListLines())
            End Sub)
    End Sub

    <Fact>
    Public Sub CountryLookupTakesExactCallsThenTheLongestPrefix()
        Dim table(400, 4) As String
        Global.DXwatchdog.CTY.ReadCTYdat(ShippedFile("cty.dat"), table)
        Dim country = Function(callsign As String) table(Global.DXwatchdog.CTY.GetCountry(callsign, table), 0)
        Assert.Equal("EA8", table(2, 2))
        Assert.Equal("Canary Islands", country("EA8ABC"))
        Assert.Equal("Spain", country("EA1ABC"))
        Assert.Equal("United States", country("KL7ABC"))
        ' A whole call in the table is matched before prefixes, so KL7ABC and KL7AB resolve
        ' differently.
        Assert.Equal("Alaska", country("KL7AB"))
        Assert.Equal(0, Global.DXwatchdog.CTY.GetCountry("", table))
        Assert.Equal("Alaska", country("KL7XYZ"))
        Assert.Equal("Hawaii", country("KH6ABC"))
        ' A prefix before a slash decides the country, and a suffix such as /P is ignored.
        Assert.Equal("France", country("F/DL1ABC"))
        Assert.Equal("Germany", country("DL1ABC/P"))
    End Sub

    <Fact>
    Public Sub SpotLayoutGivesEachLetterItsIndexAndWidth()
        Dim orders(6) As Integer
        Dim widths(6) As Integer
        ' The unknown x still takes position 1 and width 9, so the later fields keep positions 2
        ' to 4. The last field gets 99, and unused slots stay 0.
        Assert.Equal(5, Misc.AnalyzeSpotOrder("%r10%x9%s12%m30%t", orders(0), orders(1), orders(2), orders(3), orders(4), orders(5), orders(6), widths))
        Assert.Equal({0, 2, 0, 3, 0, 4, 0}, orders)
        Assert.Equal({10, 9, 12, 30, 99, 0, 0}, widths)
    End Sub

    <Fact>
    Public Sub BandLookupFindsTheBandBetweenItsEdges()
        Dim band(2, 50) As Single
        Dim last As Integer = Misc.ReadBand(ShippedFile("band.dat"), band)
        Assert.Equal(8, last)
        Assert.Equal(" 14", Misc.GetMHz("14025.0", band, last))
        Assert.Equal(" 1.8", Misc.GetMHz("1850.0", band, last))
        Assert.Equal(" 28", Misc.GetMHz("29600.0", band, last))
        ' A frequency on a band's lower edge or outside every band gives "0".
        Assert.Equal("0", Misc.GetMHz("14000.0", band, last))
        Assert.Equal("0", Misc.GetMHz("5357.0", band, last))
    End Sub

    <Fact>
    Public Sub DXFilterPassesByContinentAndBandOrByPrefix()
        RunInFolder(
            Sub(folder)
                Dim browser = Forms.frmBrowser
                ' AS with no band passes every band, while EU passes only 14 and 21. A bare prefix
                ' passes any band; PY passes only 14 and 28.
                browser.DXfilter = {"AS  EU   14   21", "VK", "PY 14 28", ""}
                browser.CntDXfilter = 4
                Dim passes = Function(callsign As String, freq As String) PassesDXFilter(browser, callsign, freq)
                Assert.True(passes("JA1ABC", "3505.0"))
                Assert.True(passes("DL1ABC", "14025.0"))
                Assert.True(passes("DL1ABC", "21025.0"))
                Assert.False(passes("DL1ABC", "7025.0"))
                Assert.True(passes("VK2ABC", "1850.0"))
                Assert.True(passes("PY2ABC", "28500.0"))
                Assert.False(passes("PY2ABC", "21025.0"))
                Assert.False(passes("LU1ABC", "14025.0"))
                ' A filter file of line 0 alone, as ReadFilter reads it.
                browser.DXfilter = {" EU ", Nothing, Nothing}
                browser.CntDXfilter = 1
                Assert.False(passes("JA1ABC", "14025.0"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReporterFilterPassesByContinentOrByPrefix()
        RunInFolder(
            Sub(folder)
                Dim browser = Forms.frmBrowser
                Dim passes = Function(callsign As String) browser.ChkRepFilter(Global.DXwatchdog.CTY.GetCountry(callsign, browser.CTY))
                Assert.True(passes("DL1ABC"))
                Assert.True(passes("W1AW"))
                Assert.True(passes("JA1ABC"))
                Assert.False(passes("VU2ABC"))
                Assert.False(passes("ZL1ABC"))
                browser.RepFilter = {"EU ", Nothing, Nothing}
                browser.CntRepFilter = 1
                Assert.False(passes("JA1ABC"))
            End Sub)
    End Sub

End Class
