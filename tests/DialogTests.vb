Imports System.Reflection

Public Class DialogTests

    Private Shared Function Lines(ByVal file As String) As String()
        ' Splits on CRLF only and keeps empty entries, so a file ending in CRLF gives a last empty
        ' string: "a" & vbCrLf & "b" & vbCrLf becomes {"a", "b", ""}. That is why the expected
        ' arrays below end with "".
        Return IO.File.ReadAllText(file).Split({vbCrLf}, StringSplitOptions.None)
    End Function

    ' The check boxes that the filter dialogs build in code are private arrays.
    Private Shared Function Boxes(ByVal form As Form, ByVal name As String) As CheckBox()
        ' GetField needs the exact field name and Instance plus NonPublic to reach a private
        ' instance field. With a wrong name it returns Nothing and GetValue fails. The Object
        ' result is narrowed to CheckBox() late bound.
        Return form.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function

    ' Starts the program again in the same folder.
    Private Shared Function Restart() As Global.DXwatchdog.frmBrowser
        ' Clearing the My.Forms default instances makes the next access build new windows. Values
        ' asserted after a restart therefore come from the files written earlier, not from the old
        ' forms.
        Forms.frmBrowser = Nothing
        Forms.frmDXlist = Nothing
        Forms.frmBrowser.Show()
        Return Forms.frmBrowser
    End Function

    <Fact>
    Public Sub GeneralOKWritesTheIniThatTheNextStartReads()
        RunInFolder(
            Sub(folder)
                Forms.frmBrowser.Show()
                Forms.frmBrowser.GeneralToolStripMenuItem.PerformClick()
                Dim general = Forms.frmConfigGeneral
                ' The shipped refresh rate shows with a leading space as " 60"; it is in seconds.
                Assert.Equal(" 60", general.txtRefreshRate.Text)
                Assert.Equal("Local cluster", general.cboDXcluster.Text)
                general.txtRefreshRate.Text = "30"
                general.chkSpeech.Checked = False
                general.txtSpeechConfig.Text = "%r%s"
                general.btnSave.PerformClick()
                ' Expected ini lines in order: three data file names, the refresh rate, the output
                ' modes (only "screen" and a tab once speech is off), three formats (the edited
                ' speech one first), a tab-separated cluster line (name, address, start tag, end
                ' tag, spot layout), and the empty string after the final CRLF.
                Assert.Equal({"cty.dat", "dxfilter.dat", "repfilter.dat", "30", "screen" & vbTab, "%r%s", "%f%s%r", "%s%f%r%t",
                              "Local cluster" & vbTab & "http://127.0.0.1:8000/spots.html" & vbTab & "<pre>" & vbTab & "</pre>" & vbTab & "%r10%f9%s12%m30%t", ""},
                             Lines("dxwatchdog.ini"))
                Dim browser = Restart()
                ' 30 seconds in the file come back as 30000 ms in the browser.
                Assert.Equal(30000, browser.RefreshRate)
                ' Unticking speech clears only flgSpeech; screen output stays on.
                Assert.False(browser.flgSpeech)
                Assert.True(browser.flgScreen)
                Assert.Equal("%r%s", browser.SpeechConfig)
                Assert.Equal("http://127.0.0.1:8000/spots.html", browser.strUrladdress)
            End Sub)
    End Sub

    <Fact>
    Public Sub GeneralOKWithNoActiveClusterStillWritesTheIni()
        RunInFolder(
            Sub(folder)
                ' An underscore before the only cluster's name leaves no active cluster.
                IO.File.WriteAllText("dxwatchdog.ini", IO.File.ReadAllText("dxwatchdog.ini").Replace("Local cluster", "_Local cluster"))
                Forms.frmBrowser.GeneralToolStripMenuItem.PerformClick()
                Forms.frmConfigGeneral.txtRefreshRate.Text = "30"
                Forms.frmConfigGeneral.btnSave.PerformClick()
                ' Index 3 is the refresh rate and index 8 the first cluster line, whose name ends
                ' at the first tab. The save must write the new rate and keep the underscore.
                Assert.Equal({"30", "_Local cluster"}, {Lines("dxwatchdog.ini")(3), Lines("dxwatchdog.ini")(8).Split(vbTab(0))(0)})
            End Sub)
    End Sub

    <Fact>
    Public Sub AddedClusterIsListedAfterARestartAndAddNewClusterStillWorks()
        RunInFolder(
            Sub(folder)
                Forms.frmBrowser.Show()
                Forms.frmBrowser.GeneralToolStripMenuItem.PerformClick()
                Forms.frmConfigGeneral.btnAddCluster.PerformClick()
                Dim cluster = Forms.frmConfigCluster
                cluster.txtClusterName.Text = "Second"
                cluster.txtClusterURL.Text = "http://127.0.0.1:8001/dx.html"
                cluster.txtTagSpotStart.Text = "<pre>"
                cluster.txtTagSpotEnd.Text = "</pre>"
                cluster.txtSpotConfig.Text = "%r10%f9%s12%m30%t"
                cluster.btnSave.PerformClick()
                ' Adding a cluster appends its name and selects it, index 1 here.
                Assert.Equal({"Local cluster", "Second"}, Forms.frmConfigGeneral.cboDXcluster.Items.Cast(Of String))
                Assert.Equal(1, Forms.frmConfigGeneral.cboDXcluster.SelectedIndex)
                Forms.frmConfigGeneral.btnSave.PerformClick()
                ' Skip(8) starts at the cluster lines. Saving with "Second" selected writes the
                ' former cluster with an underscore, so only the chosen cluster lacks it.
                Assert.Equal({"_Local cluster" & vbTab & "http://127.0.0.1:8000/spots.html" & vbTab & "<pre>" & vbTab & "</pre>" & vbTab & "%r10%f9%s12%m30%t",
                              "Second" & vbTab & "http://127.0.0.1:8001/dx.html" & vbTab & "<pre>" & vbTab & "</pre>" & vbTab & "%r10%f9%s12%m30%t", ""},
                             Lines("dxwatchdog.ini").Skip(8))

                Dim browser = Restart()
                Assert.Equal("http://127.0.0.1:8001/dx.html", browser.strUrladdress)
                ' Column 0 of ClusterInfo is "I" for an inactive cluster and "A" for the active
                ' one; the row after the last cluster stays Nothing.
                Assert.Equal({"I", "A", Nothing}, {browser.ClusterInfo(0, 0), browser.ClusterInfo(1, 0), browser.ClusterInfo(2, 0)})
                browser.GeneralToolStripMenuItem.PerformClick()
                Dim general = Forms.frmConfigGeneral
                Assert.Equal({"Local cluster", "Second"}, general.cboDXcluster.Items.Cast(Of String))
                general.cboDXcluster.SelectedIndex = 0
                general.btnEditCluster.PerformClick()
                Assert.Equal("http://127.0.0.1:8000/spots.html", Forms.frmConfigCluster.txtClusterURL.Text)
                Forms.frmConfigCluster.txtClusterName.Text = "First"
                Forms.frmConfigCluster.btnSave.PerformClick()
                ' Saving the edit renames row 0 of ClusterInfo at once, before any General save.
                Assert.Equal("First", browser.ClusterInfo(0, 1))
                general.btnAddCluster.PerformClick()
                ' After clusters are read back from disk, Add still selects the next index (2) and
                ' opens the cluster form with an empty name.
                Assert.Equal(2, general.cboDXcluster.SelectedIndex)
                Assert.Equal("", Forms.frmConfigCluster.txtClusterName.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DXFilterOKWritesLineZeroThatIsInForceAndTickedAgain()
        RunInFolder(
            Sub(folder)
                ' A band with the digit 9 in it.
                IO.File.WriteAllText("band.dat", IO.File.ReadAllText("band.dat").Replace("1.8", "1.9"))
                Dim browser = Forms.frmBrowser
                browser.Show()
                browser.FilterDXToolStripMenuItem.PerformClick()
                Dim filter = Forms.frmDXFilter
                Assert.True(Boxes(filter, "chkAS")(0).Checked)
                Assert.True(Boxes(filter, "chkEU")(7).Checked)
                Boxes(filter, "chkAS")(0).Checked = False
                Boxes(filter, "chkEU")(1).Checked = True
                Boxes(filter, "chkNA")(3).Checked = True
                filter.btnSave.PerformClick()
                Assert.Equal(" EU   1.9   14   21  NA   7 ", Lines("dxfilter.dat")(0))
                Dim passes = Function(callsign As String, freq As String) PassesDXFilter(browser, callsign, freq)
                ' W1ABC passes through NA on 7 MHz, and JA1ABC fails now that AS is gone. DL1ABC
                ' on 1850 kHz passes because the band label there is now 1.9.
                Assert.True(passes("W1ABC", "7025.0"))
                Assert.False(passes("JA1ABC", "7025.0"))
                Assert.True(passes("DL1ABC", "1850.0"))

                browser = Restart()
                browser.FilterDXToolStripMenuItem.PerformClick()
                filter = Forms.frmDXFilter
                Assert.Equal({False, True, False, False, False, True, False, True, False, False}, Boxes(filter, "chkEU").Select(Function(box) box.Checked))
                Assert.True(Boxes(filter, "chkNA")(3).Checked)
                Assert.False(Boxes(filter, "chkAS")(0).Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub CountryListEditsAndSavesTheDXFiltersPrefixLines()
        RunInFolder(
            Sub(folder)
                Dim browser = Forms.frmBrowser
                browser.Show()
                browser.FilterDXToolStripMenuItem.PerformClick()
                Forms.frmDXFilter.btnCtryLst.PerformClick()
                Dim list = Forms.frmDXFliterCtryLst
                Dim bands = Boxes(list, "chkBand")
                Assert.Equal({"VK", "PY 14 28"}, list.lstDXfilter.Items.Cast(Of String))

                list.CtrySrch.Text = ""
                list.btnSearch.PerformClick()
                ' An empty search lists nothing, and Select with no candidate chosen leaves the
                ' edit box empty.
                Assert.Empty(list.lstCandidates.Items)
                list.btnSelect.PerformClick()
                Assert.Equal("", list.CtryEdit.Text)
                list.CtrySrch.Text = "germany"
                list.btnSearch.PerformClick()
                ' The search matches a country name regardless of case and lists its prefix; the
                ' next search matches a typed prefix.
                Assert.Equal({"DL"}, list.lstCandidates.Items.Cast(Of String))
                list.CtrySrch.Text = "ZL"
                list.btnSearch.PerformClick()
                Assert.Equal({"ZL"}, list.lstCandidates.Items.Cast(Of String))

                list.lstCandidates.SelectedIndex = 0
                list.btnSelect.PerformClick()
                Assert.Equal("ZL", list.CtryEdit.Text)
                bands(0).Checked = True
                ' With only box 0 ticked, the line is the bare prefix.
                list.btnAddFilter.PerformClick()
                list.CtrySrch.Text = "germany"
                list.btnSearch.PerformClick()
                list.lstCandidates.SelectedIndex = 0
                list.btnSelect.PerformClick()
                bands(0).Checked = False
                bands(5).Checked = True
                bands(7).Checked = True
                list.btnAddFilter.PerformClick()
                Assert.Equal({"VK", "PY 14 28", "ZL", "DL 14 21"}, list.lstDXfilter.Items.Cast(Of String))

                list.lstDXfilter.SelectedIndex = 1
                ' Modify loads the selected line's prefix but leaves its band boxes unticked. Only
                ' bands ticked afterwards are kept, so the line returns at the end as "PY 28",
                ' without 14.
                list.btnModify.PerformClick()
                Assert.Equal("PY", list.CtryEdit.Text)
                Assert.False(bands(9).Checked)
                bands(9).Checked = True
                list.btnAddFilter.PerformClick()
                Assert.Equal({"VK", "ZL", "DL 14 21", "PY 28"}, list.lstDXfilter.Items.Cast(Of String))
                For Each gone As String In {"VK", "DL 14 21", "PY 28"}
                    list.lstDXfilter.SelectedItem = gone
                    list.btnDelete.PerformClick()
                Next
                Assert.Equal({"ZL"}, list.lstDXfilter.Items.Cast(Of String))

                list.btnSave.PerformClick()
                Assert.Equal({"EU   14   21  AS", "ZL", "", ""}, Lines("dxfilter.dat"))
                Dim passes = Function(callsign As String, freq As String) PassesDXFilter(browser, callsign, freq)
                ' ZL passes on 7 MHz by its bare prefix; PY and VK, no longer listed, fail.
                Assert.True(passes("ZL1ABC", "7025.0"))
                Assert.False(passes("PY2ABC", "14025.0"))
                Assert.False(passes("VK2ABC", "14025.0"))

                ' Add and Save on an emptied list, and the list opens again.
                Forms.frmDXFilter.btnCtryLst.PerformClick()
                list = Forms.frmDXFliterCtryLst
                list.lstDXfilter.SelectedItem = "ZL"
                list.btnDelete.PerformClick()
                list.CtryEdit.Text = "VK"
                Boxes(list, "chkBand")(0).Checked = True
                list.btnAddFilter.PerformClick()
                Assert.Equal({"VK"}, list.lstDXfilter.Items.Cast(Of String))
                list.lstDXfilter.SelectedItem = "VK"
                list.btnDelete.PerformClick()
                list.btnSave.PerformClick()
                Assert.Equal({"EU   14   21  AS", "", ""}, Lines("dxfilter.dat"))
                Forms.frmDXFilter.btnCtryLst.PerformClick()
                Assert.Equal({""}, Forms.frmDXFliterCtryLst.lstDXfilter.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReporterFilterOKWritesLineZero()
        RunInFolder(
            Sub(folder)
                Forms.frmBrowser.Show()
                Forms.frmBrowser.FilterReporterToolStripMenuItem.PerformClick()
                Dim filter = Forms.frmRepFilter
                Assert.Equal({False, False, True, False, True, False}, {filter.chkAF.Checked, filter.chkAS.Checked, filter.chkEU.Checked, filter.chkOC.Checked, filter.chkNA.Checked, filter.chkSA.Checked})
                filter.chkOC.Checked = True
                filter.chkNA.Checked = False
                filter.btnSave.PerformClick()
                Assert.Equal({"EU OC ", "JA", "", ""}, Lines("repfilter.dat"))
                ' ZL1ABC is in OC, now ticked, so a spot it reports passes.
                Assert.True(Forms.frmBrowser.ChkRepFilter(Global.DXwatchdog.CTY.GetCountry("ZL1ABC", Forms.frmBrowser.CTY)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReporterCountryListTicksTheFiltersPrefixesAndAppendsNewOnes()
        RunInFolder(
            Sub(folder)
                Dim browser = Forms.frmBrowser
                browser.Show()
                browser.FilterReporterToolStripMenuItem.PerformClick()
                Forms.frmRepFilter.btnCtryLst.PerformClick()
                Dim countries = Forms.frmRepFilterCtry
                countries.cboContinent.SelectedItem = "AS"
                Dim shown = Boxes(countries, "chkCtry").Where(Function(box) box.Visible).ToArray()
                ' Choosing AS shows only that continent's prefixes; JA is ticked because the file
                ' lists it.
                Assert.Equal({"JA", "BY", "VU", "UA9"}, shown.Select(Function(box) box.Text))
                Assert.Equal({True, False, False, False}, shown.Select(Function(box) box.Checked))
                shown(2).Checked = True
                countries.btnSave.PerformClick()
                ' The newly ticked VU is added after the existing lines, the empty one included,
                ' and the file ends with an empty line.
                Assert.Equal({"EU NA ", "JA", "", "VU", ""}, Lines("repfilter.dat"))
                Assert.True(browser.ChkRepFilter(Global.DXwatchdog.CTY.GetCountry("VU2ABC", browser.CTY)))
            End Sub)
    End Sub

    <Fact>
    Public Sub IniRoundTripKeepsAnInactiveCluster()
        RunInFolder(
            Sub(folder)
                Dim ini As String = IO.File.ReadAllText("dxwatchdog.ini")
                ini = ini.Replace("Local cluster", "_Old cluster" & vbTab & "http://127.0.0.1:8002/old.html" & vbTab & "<pre>" & vbTab & "</pre>" & vbTab & "%s10%f" & vbCrLf & "Local cluster")
                IO.File.WriteAllText("dxwatchdog.ini", ini)
                Dim browser = Forms.frmBrowser
                ' Row 0 holds the inactive cluster, named without its underscore; strClusterName
                ' holds the active cluster.
                Assert.Equal({"I", "Old cluster"}, {browser.ClusterInfo(0, 0), browser.ClusterInfo(0, 1)})
                Assert.Equal("Local cluster", browser.strClusterName)
                browser.WriteIni("dxwatchdog.ini")
                ' WriteIni must reproduce the file exactly, underscore and line order included.
                Assert.Equal(ini, IO.File.ReadAllText("dxwatchdog.ini"))
            End Sub)
    End Sub

    <Fact>
    Public Sub FilterRoundTripEndsWithAnEmptyLine()
        RunInFolder(
            Sub(folder)
                Dim filter As String() = {" AF ", "", "DL 14", Nothing}
                ' With a count of 3, the empty entry is left out and the file ends with an empty
                ' line.
                Misc.WriteFilter("test.dat", filter, 3)
                Assert.Equal(" AF " & vbCrLf & "DL 14" & vbCrLf & vbCrLf, IO.File.ReadAllText("test.dat"))
                Dim back As String() = Nothing
                ' ReadFilter counts all three lines, the last empty one included, and trims " AF "
                ' to "AF".
                Assert.Equal(3, Misc.ReadFilter("test.dat", back))
                Assert.Equal({"AF", "DL 14", ""}, back.Take(3))
            End Sub)
    End Sub

End Class
