''' <summary>
''' Rig control: the reply layouts ModSubs.9.vb reads for each radio family, and FormRigI's polling
''' round over a pty pair (socat) against the stand-in radio of stubs/rig.
''' </summary>
Public Class RigTests
    Implements IDisposable

    ''' <summary>
    ''' A separate folder for each test instance. It holds the two pty links and, in the exit test,
    ''' copies of the program files. Dispose deletes it.
    ''' </summary>
    Private ReadOnly LineDir As String = Path.Combine(Path.GetTempPath(), "microlog-rig-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Every process that Start launches, so that Dispose can kill it and wait for it.
    ''' </summary>
    Private ReadOnly Started As New List(Of Process)
    ''' <summary>
    ''' Captured at construction because StartLine makes LineDir the current directory. Dispose puts
    ''' this back before deleting LineDir.
    ''' </summary>
    Private ReadOnly OldDir As String = Environment.CurrentDirectory

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test reads the band and mode tables from
    ''' its own fresh copy of OthS.
    ''' </summary>
    Public Sub New()
        ' The band and mode tables the replies are looked up in.
        FullNameOfDocDirOthS = Path.Combine(ScratchDirWith("OthS"), "OthS")
        FillStateNameEtcArrays()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the port a polling round may have opened on COM7 and swaps in a new unopened one,
        ' so the next test does not start with an open port.
        RcCommPort.Close()
        RcCommPort.Dispose()
        RcCommPort = New IO.Ports.SerialPort
        Environment.CurrentDirectory = OldDir
        ' Only live processes are killed. Waiting for each exit lets socat remove its links before
        ' the folder is deleted.
        For Each P As Process In Started
            If Not P.HasExited Then P.Kill()
            P.WaitForExit()
        Next
        If Directory.Exists(LineDir) Then Directory.Delete(LineDir, True)
        ' Clears the main window, the return marker and the enabled flag that the exit test leaves
        ' behind.
        MicroLog.My.MyProject.Forms.FormMm = Nothing
        ReturningToFormMmFrom = ""
        RigContEnabledYn = "N"
    End Sub

    ''' <summary>
    ''' Puts a reply into the input buffer as the polling loops leave it: "AA BB .." is hex bytes,
    ''' anything else is text with "\r" for a carriage return.
    ''' </summary>
    Private Shared Sub Received(ByVal Reply As String)
        Dim Bytes() As Byte
        ' Only uppercase two-digit hex pairs separated by single spaces count as bytes. "FE FE E0
        ' 94 04 03 01 FD" takes this path, while "MD2;" and "FA00003573000;" are taken as text.
        If Text.RegularExpressions.Regex.IsMatch(Reply, "^[0-9A-F]{2}( [0-9A-F]{2})*$") Then
            Bytes = Reply.Split(" "c).Select(Function(B) Convert.ToByte(B, 16)).ToArray
        Else
            ' In a VB literal "\r" is two characters, a backslash and an r, so it is swapped here
            ' for a real carriage return.
            Bytes = Text.Encoding.ASCII.GetBytes(Reply.Replace("\r", vbCr))
        End If
        ' Every one of the 2000 slots is written and slots past the reply get 255. For example,
        ' "MD2;" fills slots 0 to 3 and leaves 4 to 1999 at 255, so nothing from an earlier reply
        ' lingers. The buffer must hold at least 2000 bytes.
        For I As Integer = 0 To 1999
            RigContCommPortInputByteArr(I) = If(I < Bytes.Length, Bytes(I), CByte(255))
        Next
        RigContNumBytesRcvdFromRadio = Bytes.Length
    End Sub

    ''' <summary>
    ''' The band is checked twice, once as the returned name and once through the returned index
    ''' into ArrBands, so the two must agree. An empty expected mode marks rows whose frequency
    ''' reply gives no mode.
    ''' </summary>
    <Theory>
    <InlineData("Icom", "FE FE E0 94 03 00 50 03 14 00 FD", "14.035.000", "20 m", "")>
    <InlineData("Icom", "FE FE E0 94 03 00 00 10 04 23 FD", "2304.100.000", "other", "")>
    <InlineData("Kenwood", "FA00003573000;", "3.573.000", "80 m", "")>
    <InlineData("TenTec Orion", "@AF07030000\r", "7.030.000", "40 m", "")>
    <InlineData("Yaesu  FT-897-D", "01 40 35 00 02", "14,035,000", "20 m", "cw")>
    <InlineData("Yaesu  FT-1000-MP", "00 00 55 73 00 00 00 00 00 00 00 00 00 00 00 00 00", "3,500,000", "80 m", "phone")>
    <InlineData("Yaesu  FTdx-101", "IF001021074000+000000C00000;", "21.074.000", "15 m", "packet")>
    <InlineData("Yaesu  FTdx-5000", "IF00107030000+000000300000;", "7.030.000", "40 m", "cw")>
    Public Sub FrequencyReplyOfEachRadioGivesFrequencyAndBand(RigType As String, Reply As String, Freq As String, Band As String, Mode As String)
        RigContRigType = RigType
        Received(Reply)
        Dim RcFreq As String = "", RcMode As String = "", RcBand As String = "", RcBandIndex As Integer = -1
        RigContExtractFreqFromCpData(RcFreq, RcMode, RcBand, RcBandIndex)
        Assert.Equal(Freq, RcFreq)
        Assert.Equal(Band, RcBand)
        Assert.Equal(Band, ArrBands(RcBandIndex))
        Assert.Equal(Mode, RcMode)
    End Sub

    ''' <summary>
    ''' The last Orion row is written as hex, so it goes through the byte path of Received and ends
    ''' in CR LF.
    ''' </summary>
    <Theory>
    <InlineData("Icom", "FE FE E0 94 04 03 01 FD", "cw")>
    <InlineData("Kenwood", "MD2;", "phone")>
    <InlineData("TenTec Orion", "@RMM5\r", "fm")>
    <InlineData("TenTec Orion", "40 52 4D 4D 30 31 30 30 30 32 0D 0A", "phone")>
    Public Sub ModeReplyGivesTheLogsMode(RigType As String, Reply As String, Mode As String)
        RigContRigType = RigType
        Received(Reply)
        Dim RcMode As String = "", RcModeIndex As Integer = -1
        RigContExtractModeFromCpData(RcMode, RcModeIndex)
        Assert.Equal(Mode, RcMode)
        Assert.Equal(Mode, ArrModes(RcModeIndex))
    End Sub

    <Fact>
    Public Sub ReplyOutsideTheRadiosRangeLeavesBandAlone()
        ' The Orion covers 1 to 30 MHz only.
        RigContRigType = "TenTec Orion"
        Received("@AF50100000\r")
        ' The non-empty frequency and the preset band and index let the test see that the
        ' frequency is cleared while the band and index are left untouched.
        Dim RcFreq As String = "x", RcMode As String = "", RcBand As String = "40 m", RcBandIndex As Integer = 5
        RigContExtractFreqFromCpData(RcFreq, RcMode, RcBand, RcBandIndex)
        Assert.Equal("", RcFreq)
        Assert.Equal("40 m", RcBand)
        Assert.Equal(5, RcBandIndex)
    End Sub

    <Fact>
    Public Sub RigSettingsComeBackFromTheLogButDisabled()
        Dim Log As String = Path.Combine(ScratchDirWith("SkelLog"), "SkelLog")
        LatestVersionOfTheProgram = "4.1"
        ReadTheLogDefaultsRecord(Log)
        ' Tilde-separated fields in the order the assert below reads them back, with the enabled
        ' flag last and saved as Y.
        LogDefRigContFields = "~Icom~COM3~9600~None~8~1~94~Y"
        UpdateTheLogDefaultsTable(Log)
        ' Blanks the globals and sets enabled to Y, so the second read must refill each one. The
        ' flag still comes back N even though Y was saved.
        RigContRigType = "" : RigContCommPort = "" : RigContRigAddr = "" : RigContEnabledYn = "Y"
        ReadTheLogDefaultsRecord(Log)
        Assert.Equal({"Icom", "COM3", "9600", "None", "8", "1", "94"},
                     {RigContRigType, RigContCommPort, RigContBaudRate, RigContParity, RigContDataBits, RigContStopBits, RigContRigAddr})
        Assert.Equal("N", RigContEnabledYn)
    End Sub

    ''' <summary>
    ''' A socat pty pair with one end linked as COM7 in a folder made the current directory; with
    ''' RadioArgs, the stand-in radio plays on the other end.
    ''' </summary>
    Private Sub StartLine(ByVal RadioArgs As String)
        Directory.CreateDirectory(LineDir)
        Dim Com As String = Path.Combine(LineDir, "COM7"), Radio As String = Path.Combine(LineDir, "radio")
        ' Makes two connected ptys in raw mode with echo off, so bytes pass through unchanged.
        ' Their links are named COM7 and radio.
        Start("socat", "pty,raw,echo=0,link=" & Com & " pty,raw,echo=0,link=" & Radio)
        ' Waits up to 10 seconds for both links, then goes on whether or not they appeared.
        Dim Until As Date = Now.AddSeconds(10)
        Do Until File.Exists(Com) And File.Exists(Radio) Or Now > Until
            Threading.Thread.Sleep(50)
        Loop
        ' With Nothing, no program answers on the radio end. The no-response test relies on this.
        If RadioArgs IsNot Nothing Then
            Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RigStandIn.exe")
            ' Its first line says it has the line open.
            Start("mono", Exe & " " & Radio & " " & RadioArgs).StandardOutput.ReadLine()
        End If
        ' The tests use the bare port name COM7, which reaches the link only while this folder is
        ' current.
        Environment.CurrentDirectory = LineDir
    End Sub

    Private Function Start(ByVal Program As String, ByVal Args As String) As Process
        ' No shell is used and standard output is redirected, so a caller can wait for the first
        ' line the process prints.
        Dim Info As New ProcessStartInfo(Program, Args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim P As Process = Process.Start(Info)
        Started.Add(P)
        Return P
    End Function

    ''' <summary>
    ''' Sets every port setting and ticks the enabled option, then runs the private one-second timer
    ''' handler once through reflection. This gives one synchronous polling round without waiting
    ''' for the timer. The caller owns the returned form and must dispose it.
    ''' </summary>
    Private Shared Function PollOnce(ByVal RigType As String, ByVal Addr As String) As FormRigI
        RigContRigType = RigType
        RigContCommPort = "COM7"
        RigContBaudRate = "9600"
        RigContParity = "None"
        RigContDataBits = "8"
        RigContStopBits = "1"
        RigContRigAddr = Addr
        Dim Form As New FormRigI
        Form.RadButEnable.Checked = True
        GetType(FormRigI).GetMethod("TimerOneSec_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {Nothing, EventArgs.Empty})
        Return Form
    End Function

    ''' <summary>
    ''' The radio arguments set what the radio program reports. The Icom row gives address 5E, which
    ''' matches Addr. The Kenwood "lsb" and FTdx-101 "usb" are both expected to show as "phone", and
    ''' the frequency label carries the band in parentheses.
    ''' </summary>
    <Theory>
    <InlineData("Icom", "5E", "icom:5E 14035000 cw", "14.035.000  (20 m)", "cw")>
    <InlineData("Kenwood", "", "kenwood 7030000 lsb", "7.030.000  (40 m)", "phone")>
    <InlineData("Yaesu  FTdx-101", "", "ftdx101 21074000 usb", "21.074.000  (15 m)", "phone")>
    Public Sub RigInterfaceTestShowsTheRadiosFrequencyAndMode(RigType As String, Addr As String, RadioArgs As String, Freq As String, Mode As String)
        StartLine(RadioArgs)
        Using Form As FormRigI = PollOnce(RigType, Addr)
            Assert.Equal(Freq, Form.LabFreq.Text)
            Assert.Equal(Mode, Form.LabMode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RigInterfaceTestWithNoRadioOnThePortSaysNoResponse()
        StartLine(Nothing)
        Using Form As FormRigI = PollOnce("Kenwood", "")
            ' The port opens because the pty exists, yet nothing answers, so both labels read "no
            ' response".
            Assert.True(RcCommPort.IsOpen)
            Assert.Equal("no response", Form.LabFreq.Text)
            Assert.Equal("no response", Form.LabMode.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The rig window opened from the started program (other stuff, rig interface) on an Icom
    ''' setting saved as enabled, then left with its exit button once both boxes show what the
    ''' radio (answering at 5E only) said.
    ''' </summary>
    <Theory>
    <InlineData("5E", "Y")>
    <InlineData("70", "N")>
    Public Sub ExitKeepsTheInterfaceEnabledOnlyWhenTheRadioAnswered(Addr As String, Saved As String)
        ' The program folder is the current directory, where the line's COM7 is too.
        StartLine("icom:5E 14035000 cw")
        ' Uses the module's ScratchProgramDir, the databases plus the manual and every jpg, so the
        ' program starts from LineDir.
        For Each F As String In Directory.GetFiles(ScratchProgramDir())
            File.Copy(F, Path.Combine(LineDir, Path.GetFileName(F)))
        Next
        ' The timer ticks on the UI thread while DoEvents runs below. Each tick presses Cancel on
        ' every open FormMesB and counts it.
        Dim Notes As Integer = 0
        Using Answerer As New Timer With {.Interval = 100, .Enabled = True}
            AddHandler Answerer.Tick, Sub()
                                          For Each Box As FormMesB In Application.OpenForms.OfType(Of FormMesB)().ToList
                                              Notes += 1
                                              Box.ButtonCancel.PerformClick()
                                          Next
                                      End Sub
            ' The empty log's start note.
            MicroLog.My.MyProject.Forms.FormMm.Show()
            ' Drops the count from the start note, so Notes holds only boxes raised after this
            ' point.
            Notes = 0
            RigContRigType = "Icom" : RigContCommPort = "COM7" : RigContBaudRate = "9600" : RigContParity = "None"
            ' The radio answers only at 5E, so address 70 goes unanswered.
            RigContDataBits = "8" : RigContStopBits = "1" : RigContRigAddr = Addr : RigContEnabledYn = "Y"
            MicroLog.My.MyProject.Forms.FormMm.ButtonOther.PerformClick()
            MicroLog.My.MyProject.Forms.FormOthr.ButtonRigI.PerformClick()
            Dim Rig As FormRigI = MicroLog.My.MyProject.Forms.FormRigI
            ' Pumps messages for up to 8 seconds so the rig window's own timer and the Answerer
            ' can run, until both labels show something.
            Dim Until As Date = Now.AddSeconds(8)
            Do Until Rig.LabFreq.Text <> "" And Rig.LabMode.Text <> "" Or Now > Until
                Application.DoEvents()
            Loop
            Rig.ButtonExit.PerformClick()
        End Using
        ' The settings are saved with the rig details and the address used. The flag is Y only for
        ' the address that answered; 70 is saved as N.
        Assert.Equal("~Icom~COM7~9600~None~8~1~" & Addr & "~" & Saved, DbValue(FullNameOfCurrentLogOpen, "SELECT LogDefRigContFields FROM LogDefaultsTable"))
        ' One box appears when the radio answered and none when it did not.
        Assert.Equal(If(Saved = "Y", 1, 0), Notes)
    End Sub

End Class
