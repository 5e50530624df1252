<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainWindowTests

    <Fact>
    Public Sub StartReadsTheShippedSettingsAndShowsTheListWindow()
        RunInFolder(
            Sub(folder)
                Dim browser = Forms.frmBrowser
                Assert.Equal("http://127.0.0.1:8000/spots.html", browser.strUrladdress)
                Assert.Equal({"<pre>", "</pre>"}, {browser.tagSpotstart, browser.tagSpotend})
                ' The shipped layout %r10%f9%s12%m30%t puts reporter, frequency, call, memo and
                ' time at positions 0 to 4.
                Assert.Equal({0, 1, 2, 3, 4}, {browser.RepOrder, browser.FreqOrder, browser.DXOrder, browser.MemoOrder, browser.TimeOrder})
                ' The last field has no width and gets 99.
                Assert.Equal({10, 9, 12, 30, 99}, browser.FieldLen.Take(5))
                ' A country row holds name, continent and prefix in columns 0 to 2.
                Assert.Equal({"Germany", "EU", "DL"}, {browser.CTY(11, 0), browser.CTY(11, 1), browser.CTY(11, 2)})
                Assert.Equal(8, browser.cntBand)
                ' cntBand is the highest band index. Band 4 is 14 MHz, with edges at 14000 and
                ' 14350 kHz.
                Assert.Equal({14.0F, 14000.0F, 14350.0F}, {browser.Band(0, 4), browser.Band(1, 4), browser.Band(2, 4)})
                ' The ini's 60 seconds become a 60000 ms timer that is already running after load.
                Assert.Equal(60000, browser.Timer.Interval)
                Assert.True(browser.Timer.Enabled)
                Assert.True(Forms.frmDXlist.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub WebScreenFoldsAndUnfoldsTheMainWindow()
        RunInFolder(
            Sub(folder)
                Dim browser = Forms.frmBrowser
                browser.Show()
                browser.FoldToolStripMenuItem.PerformClick()
                ' Fold shrinks the window to 300 by 80, and Unfold restores 1032 by 834.
                Assert.Equal(New Size(300, 80), browser.Size)
                browser.UnfoldToolStripMenuItem.PerformClick()
                Assert.Equal(New Size(1032, 834), browser.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndClosesWithOK()
        RunInFolder(
            Sub(folder)
                Forms.frmBrowser.Show()
                Forms.frmBrowser.AboutToolStripMenuItem.PerformClick()
                Dim about = Forms.AboutBox
                Assert.True(about.Visible)
                Assert.Equal("DXwatchdog", about.lblProductName.Text)
                Assert.Equal("Version 1.0.0.0", about.lblVersion.Text)
                about.btnOK.PerformClick()
                ' Closing a form shown modelessly disposes it.
                Assert.True(about.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        RunInFolder(
            Sub(folder)
                Dim browser = Forms.frmBrowser
                browser.Show()
                browser.ExitToolStripMenuItem.PerformClick()
                Assert.True(browser.IsDisposed)
            End Sub)
    End Sub

End Class
