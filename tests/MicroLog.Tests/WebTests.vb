' The web stand-in (stubs/web), started as its own process on a free port of 127.0.0.1 with data
' files of the tests; the address settings point at it.
Public Class WebStandInFixture
    Implements IDisposable

    Private ReadOnly StandIn As Process

    Public Sub New()
        ' A fresh data folder for the web server process, made once for each test class.
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "microlog-web-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Dir)
        ' Each line of qrz-calls.txt is a field name and value for the one known call. The
        ' lowercase values let the lookup tests check case handling.
        File.WriteAllText(Path.Combine(Dir, "qrz-users.txt"), "K9TST secret99" & vbLf)
        File.WriteAllText(Path.Combine(Dir, "qrz-calls.txt"),
            "call KA1XYZ" & vbLf & "fname ANNA" & vbLf & "name PETERSEN" & vbLf & "addr2 SPRINGFIELD" & vbLf & "state ma" & vbLf & "grid fn32qc" & vbLf & "class G" & vbLf)
        File.WriteAllText(Path.Combine(Dir, "spots.txt"),
            "K1TTT 14074.0 ZS6AAA 1152 ft8 -12" & vbLf & "DL7XX 7155.5 VK2ZZ 1158 usb 59" & vbLf & "OH2BBB 14025.0 JA1ABC 1203 cq up 1" & vbLf & "G4AAA 21025.0 UA3ABC 1149 cw" & vbLf)
        File.WriteAllText(Path.Combine(Dir, "solar.txt"), "SFI 152" & vbLf & "K-Index 2" & vbLf)
        ' Binding port 0 lets the OS pick a free loopback port. The listener is stopped so the
        ' process can bind that port.
        Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As String = CType(Probe.LocalEndpoint, Net.IPEndPoint).Port.ToString()
        Probe.Stop()
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebStandIn.exe")
        ' The exe path and the data folder are quoted in case either contains spaces.
        StandIn = Process.Start(New ProcessStartInfo("mono", """" & Exe & """ " & Port & " """ & Dir & """") With
            {.UseShellExecute = False, .RedirectStandardOutput = True})
        StandIn.StandardOutput.ReadLine() ' "listening on ..." once it answers
        Dim Url As String = "http://127.0.0.1:" & Port & "/"
        ' Changes the default settings in memory, so every program path that reads these addresses
        ' reaches the local server.
        Dim Settings As Global.MicroLog.My.MySettings = Global.MicroLog.My.MySettings.Default
        Settings("QrzXmlHttpsUrl") = Url & "xml/current/"
        Settings("QrzXmlHttpUrl") = Url & "xml/current/"
        Settings("DxSpotUrl") = Url & "text/dx25.html"
        Settings("SolarImageUrl") = Url & "solar101pic.php"
        Settings("PingHost") = "127.0.0.1"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is killed when the class's tests are done.
        StandIn.Kill()
    End Sub

End Class

' The program's web jobs against the web stand-in.
Public Class WebTests
    Implements IClassFixture(Of WebStandInFixture)

    ''' <summary>
    ''' Taking the fixture makes xUnit create one shared web server for all tests of the class. The
    ''' constructor does not use it.
    ''' </summary>
    Public Sub New(ByVal StandIn As WebStandInFixture)
    End Sub

    Private Shared Sub CallPrivate(ByVal Obj As Object, ByVal Name As String, ByVal ParamArray Args() As Object)
        ' Finds a private instance method by name and calls it. A renamed handler makes GetMethod
        ' return Nothing, and the call then fails.
        Obj.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Obj, Args)
    End Sub

    ' Logs in through FormRac with the account of the stand-in's data, the program defaults kept in
    ' a scratch copy of OthS.
    Private Shared Sub LogInToQrz(ByVal Password As String, ByVal Check As Action(Of FormRac))
        FullNameOfDocDirOthS = Path.Combine(ScratchDirWith("OthS"), "OthS")
        Using Frm As New FormRac()
            Frm.TbLoginUn.Text = "K9TST"
            Frm.TbLoginPw.Text = Password
            ' The click handler runs to completion here, so Check sees the login's outcome.
            CallPrivate(Frm, "ButtonLoginLogin_Click", Nothing, EventArgs.Empty)
            Check(Frm)
        End Using
    End Sub

    <Fact>
    Public Sub QrzLoginKeepsTheSessionKeyAndAWrongPasswordShowsQrzsErrorText()
        LogInToQrz("wrong", Sub(Frm)
                                Assert.Equal("Username/password incorrect", Frm.LabLoginHd.Text)
                                ' Leaving the password box shows QRZ's address without the password.
                                CallPrivate(Frm, "TbLoginUn_GotFocus", Frm.TbLoginPw, EventArgs.Empty)
                                CallPrivate(Frm, "TbLoginPw_LostFocus", Frm.TbLoginPw, EventArgs.Empty)
                                Assert.Equal(Global.MicroLog.My.MySettings.Default.QrzXmlHttpsUrl, Frm.LabLoginHd.Text)
                            End Sub)
        LogInToQrz("secret99", Sub(Frm) Assert.False(Frm.PanelLogin.Visible))
        ' Clears the session key, then rereads the defaults. PathToQrzDb holds user, password and
        ' key joined by tildes, and the key is restored from it.
        Dim Key As String = QrzWebSessionKey
        Assert.NotEqual("", Key)
        QrzWebSessionKey = ""
        GetProgramDefaultsFromOthDb()
        Assert.Equal("K9TST~secret99~" & Key, PathToQrzDb)
        Assert.Equal(Key, QrzWebSessionKey)
    End Sub

    <Fact>
    Public Sub MainWindowLooksUpACallAtQrzAndAnUnknownCallShowsQrzsTextWithEmptyFields()
        ' Only the session key set by the login matters here, so the check does nothing.
        LogInToQrz("secret99", Sub(Frm) Return)
        Using Frm As New FormMm()
            CallPrivate(Frm, "GetHamsRecFromQrzWebsite", "KA1XYZ")
            Assert.Equal("Y", RecInQrzDbYn)
            Assert.Equal("KA1XYZ", QrzDbFieldArray(1))
            ' The data holds "ANNA", "SPRINGFIELD", "ma" and "fn32qc", so these asserts show first
            ' name and city in title case and state and grid in upper case.
            Assert.Equal("Anna", QrzDbFieldArray(4))
            Assert.Equal("Springfield", QrzDbFieldArray(7))
            Assert.Equal("MA", QrzDbFieldArray(8))
            Assert.Equal("FN32QC", QrzDbFieldArray(14))
            Assert.Equal("G", QrzDbFieldArray(21))
            ' An unknown call puts QRZ's text in the notes box and blanks the fields filled by the
            ' previous lookup.
            CallPrivate(Frm, "GetHamsRecFromQrzWebsite", "N0NE")
            Assert.Equal("N", RecInQrzDbYn)
            Assert.Equal("Not found: N0NE", Frm.TbNotes.Text)
            Assert.Equal("", QrzDbFieldArray(1) & QrzDbFieldArray(4))
        End Using
    End Sub

    <Fact>
    Public Sub FieldDayLooksUpACallAndAnUnknownCallLeavesTheFieldsEmpty()
        LogInToQrz("secret99", Sub(Frm) Return)
        Using Frm As New FormFd()
            CallPrivate(Frm, "GetHamsRecFromQrzWebsite", "KA1XYZ")
            Assert.Equal("Y", RecInQrzDbYn)
            Assert.Equal("Petersen", QrzDbFieldArray(5))
            Assert.Equal("G", QrzDbFieldArray(21))
            CallPrivate(Frm, "GetHamsRecFromQrzWebsite", "N0NE")
            Assert.Equal("N", RecInQrzDbYn)
            Assert.Equal("Not found: N0NE", QrzErrorMessage)
            Assert.Equal("", QrzDbFieldArray(1) & QrzDbFieldArray(5))
            ' A key the server does not know gives the invalid-session message instead of a
            ' record.
            QrzWebSessionKey = "stale"
            CallPrivate(Frm, "GetHamsRecFromQrzWebsite", "KA1XYZ")
            Assert.Equal("Your QRZ session key was invalid - you may need to logon to QRZ again", QrzErrorMessage)
        End Using
    End Sub

    <Fact>
    Public Sub SpotPaneListsTheSpotsOfTheDefaultBandLatestFirstAndSortsOnAColumnClick()
        ' With filter B and default band 20 m, only the two 14 MHz spots of the four are listed.
        ' The 1203 spot comes before the 1152 one.
        LogDefMmLeftBlowupImage = "Spots" : LogDefMmSpotFilter = "B" : DefBand = "20 m" : RigContEnabledYn = "N"
        Using Frm As New FormMm()
            ' Reading Handle creates the list view's window before the pane is filled.
            Dim Handle As IntPtr = Frm.ListViewLeftDxSpots.Handle
            CallPrivate(Frm, "DispDxSpots", "L")
            Dim Calls As Func(Of String) = Function() String.Join(" ", Frm.ListViewLeftDxSpots.Items.Cast(Of ListViewItem).Select(Function(I) I.Text))
            Assert.Equal("JA1ABC ZS6AAA", Calls())
            ' For the first row, column 1 shows 14025.0 as "14025", column 4 shows the spotter and
            ' column 5 shows "cq" from the comment "cq up 1".
            Assert.Equal({"14025", "1203", "OH2BBB", "cq"}, {1, 2, 4, 5}.Select(Function(C) Frm.ListViewLeftDxSpots.Items(0).SubItems(C).Text))
            ' Clicking the spotter column sorts on it. K1TTT comes before OH2BBB, so ZS6AAA moves
            ' ahead of JA1ABC.
            CallPrivate(Frm, "ListViewLeftDxSpots_ColumnClick", Frm.ListViewLeftDxSpots, New ColumnClickEventArgs(4))
            Assert.Equal("ZS6AAA JA1ABC", Calls())
        End Using
    End Sub

    <Fact>
    Public Sub SolarPaneShowsThePictureOfTheStandIn()
        ' The defaults, the log and the tables are set up before the form is built.
        FullNameOfDocDirOthS = Path.Combine(ScratchDirWith("OthS"), "OthS")
        FullNameOfCurrentLogOpen = Path.Combine(ScratchDirWith("SkelLog"), "SkelLog")
        LatestVersionOfTheProgram = "4.1"
        FillStateNameEtcArrays()
        ReadTheLogDefaultsRecord(FullNameOfCurrentLogOpen)
        Using Frm As New FormMm()
            CallPrivate(Frm, "DispSolarMapOnForm", "L")
            ' 460 by 147 is the size of the picture the web server returns.
            Assert.Equal(New Size(460, 147), Frm.PicBoxLeftBlowUpInside.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub CallbookLinkHandsItsAddressToTheBrowser()
        Dim Log As String = Path.Combine(Path.GetTempPath(), "microlog-browser-" & Guid.NewGuid().ToString("N") & ".log")
        Dim Stubs As String = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the build folder until it finds a folder holding stubs/xdg-open.
        Do Until File.Exists(Path.Combine(Stubs, "stubs", "xdg-open"))
            Stubs = Path.GetDirectoryName(Stubs.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        ' Putting the stubs folder first on PATH makes its xdg-open the one that gets run.
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Stubs, "stubs") & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        ' Tells that script which file to write the address it receives to.
        Environment.SetEnvironmentVariable("BROWSER_STANDIN_LOG", Log)
        Using Frm As New FormRac()
            CallPrivate(Frm, "LinkLabRac_LinkClicked", Frm.LinkLabQrz, Nothing)
        End Using
        ' The browser opens in a separate process, so this polls up to 50 times at 100 ms, about 5
        ' seconds, for the log to appear.
        For Try1 As Integer = 1 To 50
            If File.Exists(Log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://www.qrz.com", File.ReadAllText(Log).Trim())
    End Sub

End Class
