' Runs each test on a thread of its own, so that My.Forms' default instances (kept per thread)
' start anew, in a folder that holds copies of the shipped settings files, as the program's
' current folder.
Module Shipped

    Public ReadOnly Property Forms As Global.DXwatchdog.My.MyProject.MyForms
        Get
            Return Global.DXwatchdog.My.MyProject.Forms
        End Get
    End Property

    Public Sub RunInFolder(ByVal body As Action(Of String))
        Dim failure As Exception = Nothing
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For Each name As String In {"dxwatchdog.ini", "band.dat", "cty.dat", "dxfilter.dat", "repfilter.dat", "spots.html"}
            File.Copy(ShippedFile(name), Path.Combine(folder, name))
        Next
        Dim worker As New Threading.Thread(
            Sub()
                Environment.CurrentDirectory = folder
                Try
                    body(folder)
                Catch ex As Exception
                    failure = ex
                End Try
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    open.Dispose()
                Next
            End Sub)
        worker.SetApartmentState(Threading.ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' A settings file as the build ships it, beside the tests.
    Public Function ShippedFile(ByVal name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
    End Function

    ' Points the active cluster at the folder's copy of the cluster page.
    Public Sub PointAtPage(ByVal folder As String)
        Dim ini As String = Path.Combine(folder, "dxwatchdog.ini")
        File.WriteAllText(ini, File.ReadAllText(ini).Replace("http://127.0.0.1:8000/spots.html", New Uri(Path.Combine(folder, "spots.html")).AbsoluteUri))
    End Sub

    ' Whether the DX filter in force reports a spot of this call on this frequency.
    Public Function PassesDXFilter(ByVal browser As Global.DXwatchdog.frmBrowser, ByVal callsign As String, ByVal freq As String) As Boolean
        Return browser.ChkDXFilter(Global.DXwatchdog.CTY.GetCountry(callsign, browser.CTY), Misc.GetMHz(freq, browser.Band, browser.cntBand))
    End Function

    ' The list window's lines, newest first, each as "frequency call reporter".
    Public Function ListLines() As String()
        Return Forms.frmDXlist.DispText.Text.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Select(Function(line) String.Join(" ", line.Split({" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries))).ToArray()
    End Function

End Module
