' Stands in for the radio at the far end of MicroLog's serial line (FormRigI's test, and the rig
' polling of FormMm and FormFd). It plays one radio family the program polls, answering the
' frequency and mode requests of ModSubs.8.vb in the reply layouts ModSubs.9.vb reads, from a
' frequency and mode it is given:
'
'   mono RigStandIn.exe DEVICE TYPE FREQ-HZ MODE [FILE]
'
' DEVICE is the radio end of a socat pty pair whose other end is linked as COMn in the program
' folder. TYPE is icom[:address] (hex, default 94), kenwood, orion, ft897, ft1000mp, ftdx101 or
' ftdx5000. MODE is one of the names in ModeCodes that the radio has (lsb, usb, cw, am, fm, ...).
' FILE, when it exists, is read again before each answer: a line "FREQ-HZ MODE" there turns the
' dial while the program runs.

Module RigStandIn

    Dim RigType As String
    Dim IcomAddr As Byte = &H94
    Dim FreqHz As Long
    Dim ModeName As String
    Dim StateFile As String = ""

    ''' <summary>
    ''' The mode numbers each family sends, by mode name.
    ''' </summary>
    Function ModeCodes() As Dictionary(Of String, Integer)
        Dim Pairs() As Object = {}
        Select Case RigType
            Case "icom" : Pairs = {"lsb", 0, "usb", 1, "am", 2, "cw", 3, "rtty", 4, "fm", 5, "cwr", 7, "rttyr", 8}
            Case "kenwood" : Pairs = {"lsb", 1, "usb", 2, "cw", 3, "fm", 4, "am", 5, "rtty", 6, "cwr", 7, "rttyr", 9}
            Case "orion" : Pairs = {"usb", 0, "lsb", 1, "cw", 2, "cwr", 3, "am", 4, "fm", 5, "rtty", 6}
            Case "ft897" : Pairs = {"lsb", 0, "usb", 1, "cw", 2, "cwr", 3, "am", 4, "fm", 8, "data", &HA, "pkt", &HC}
            Case "ft1000mp" : Pairs = {"lsb", 0, "usb", 1, "cw", 2, "am", 3, "fm", 4, "rtty", 5, "pkt", 6}
            Case "ftdx101", "ftdx5000"
                Pairs = {"lsb", 1, "usb", 2, "cw", 3, "fm", 4, "am", 5, "rtty", 6, "cwr", 7, "rttyr", 9, "pkt", &HA, "data", &HC}
        End Select
        Dim Codes As New Dictionary(Of String, Integer)
        For I As Integer = 0 To Pairs.Length - 1 Step 2
            Codes(CStr(Pairs(I))) = CInt(Pairs(I + 1))
        Next
        Return Codes
    End Function

    Function Main(ByVal Args() As String) As Integer
        If Args.Length < 4 Then
            Console.Error.WriteLine("usage: RigStandIn.exe DEVICE icom[:addr]|kenwood|orion|ft897|ft1000mp|ftdx101|ftdx5000 FREQ-HZ MODE [FILE]")
            Return 2
        End If
        RigType = Args(1).ToLower
        If RigType.StartsWith("icom:") Then
            IcomAddr = Convert.ToByte(RigType.Substring(5), 16)
            RigType = "icom"
        End If
        If ModeCodes().Count = 0 Then
            Console.Error.WriteLine("unknown radio type: " & Args(1))
            Return 2
        End If
        If Args.Length > 4 Then StateFile = Args(4)
        If Not SetDial(Args(2), Args(3)) Then
            Console.Error.WriteLine("this radio has no frequency/mode " & Args(2) & " " & Args(3) & "; modes: " & String.Join(" ", ModeCodes().Keys))
            Return 2
        End If

        Using Port As New FileStream(Args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Dim Buf(255) As Byte
            Dim Pending As New List(Of Byte)
            Dim LastByteAt As Date = Date.MinValue
            Console.WriteLine("{0} on {1}: {2} Hz {3}", Args(1), Args(0), FreqHz, ModeName)
            Do
                Dim N As Integer
                Try
                    N = Port.Read(Buf, 0, Buf.Length)
                Catch ex As IOException
                    N = 0                           ' the other end of the pair has gone
                End Try
                If N <= 0 Then Exit Do
                ' The binary Yaesu commands have no end mark: like the radio, take a pause as the
                ' start of a new command.
                If (Now - LastByteAt).TotalMilliseconds > 100 Then Pending.Clear()
                LastByteAt = Now
                Pending.AddRange(Buf.Take(N))
                Do
                    Dim Reply() As Byte = Answer(Pending)
                    If Reply Is Nothing Then Exit Do
                    If Reply.Length > 0 Then
                        ' A radio needs a few milliseconds to turn a command round.
                        Threading.Thread.Sleep(30)
                        Port.Write(Reply, 0, Reply.Length)
                        Port.Flush()
                    End If
                Loop
            Loop
        End Using
        Return 0
    End Function

    ''' <summary>
    ''' Sets the dial from text; False (and no change) when it does not fit this radio.
    ''' </summary>
    Function SetDial(ByVal FreqText As String, ByVal ModeText As String) As Boolean
        Dim Hz As Long
        If Not Long.TryParse(FreqText, Hz) OrElse Hz <= 0 Then Return False
        If Not ModeCodes().ContainsKey(ModeText.ToLower) Then Return False
        If FreqHz > 0 And (Hz <> FreqHz Or ModeText.ToLower <> ModeName) Then Console.WriteLine("dial: {0} Hz {1}", Hz, ModeText.ToLower)
        FreqHz = Hz
        ModeName = ModeText.ToLower
        Return True
    End Function

    Sub ReadStateFile()
        If StateFile = "" OrElse Not File.Exists(StateFile) Then Exit Sub
        Dim Parts() As String = File.ReadAllText(StateFile).Split({" "c, vbTab, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        If Parts.Length >= 2 Then SetDial(Parts(0), Parts(1))
    End Sub

    ''' <summary>
    ''' Takes one complete command off the front of Pending and returns the radio's reply to it
    ''' (empty when the radio says nothing), or Nothing while no complete command is there.
    ''' </summary>
    Function Answer(ByVal Pending As List(Of Byte)) As Byte()
        Dim Cmd() As Byte
        Select Case RigType
            Case "icom" : Cmd = TakeThrough(Pending, &HFD)
            Case "orion" : Cmd = TakeThrough(Pending, 13)
            Case "ft897", "ft1000mp"
                If Pending.Count < 5 Then Return Nothing
                Cmd = Pending.Take(5).ToArray
                Pending.RemoveRange(0, 5)
            Case Else : Cmd = TakeThrough(Pending, AscW(";"c))
        End Select
        If Cmd Is Nothing Then Return Nothing
        ReadStateFile()
        Dim Mode As Integer = ModeCodes()(ModeName)
        Dim Req As String
        Select Case RigType
            Case "icom"
                ' FE FE <to> <from> <command> FD; the radio answers only frames sent to its address.
                Dim Start As Integer = Array.FindIndex(Cmd, Function(B) B <> &HFE)
                If Start < 2 OrElse Cmd.Length - Start < 4 OrElse Cmd(Start) <> IcomAddr Then Return {}
                Dim Head() As Byte = {&HFE, &HFE, Cmd(Start + 1), IcomAddr, Cmd(Start + 2)}
                Select Case Cmd(Start + 2)
                    Case &H3 : Return Head.Concat(Bcd(FreqHz, 5).Reverse).Concat({CByte(&HFD)}).ToArray
                    Case &H4 : Return Head.Concat({CByte(Mode), CByte(1), CByte(&HFD)}).ToArray
                    Case Else : Return {&HFE, &HFE, Cmd(Start + 1), IcomAddr, &HFA, &HFD}
                End Select
            Case "orion"
                Req = AsText(Cmd)
                If Req = "?AF" Then Return Ascii("@AF" & Format(FreqHz, "00000000") & vbCr)
                If Req = "?RMM" Then Return Ascii("@RMM" & Mode & vbCr)
                Return {}
            Case "ft897"
                ' 4 BCD bytes of the frequency in tens of hertz, then the mode
                If Cmd(4) <> &H3 Then Return {}
                Return Bcd(FreqHz \ 10, 4).Concat({CByte(Mode)}).ToArray
            Case "ft1000mp"
                ' Status update: a 16-byte record per VFO (P1 = 3: VFO-A and VFO-B), the frequency
                ' at bytes 1-4 as a count of 0.625 Hz steps, the mode at byte 7.
                If Cmd(4) <> &H10 Then Return {}
                Dim Rec(15) As Byte
                Dim Count As Long = FreqHz * 16 \ 10
                For I As Integer = 0 To 3
                    Rec(4 - I) = CByte((Count >> (8 * I)) And &HFF)
                Next
                Rec(7) = CByte(Mode)
                Return If(Cmd(3) = 3, Rec.Concat(Rec).ToArray, Rec)
            Case Else
                ' Kenwood-style ASCII commands ending in ";" (the program also sends CR LF)
                Req = AsText(Cmd).TrimEnd(";"c).ToUpper
                Select Case RigType & " " & Req
                    Case "kenwood FA" : Return Ascii("FA" & Format(FreqHz, "00000000000") & ";")
                    Case "kenwood MD" : Return Ascii("MD" & Mode & ";")
                    Case "ftdx101 IF" : Return Ascii("IF001" & Format(FreqHz, "000000000") & "+000000" & Hex(Mode) & "00000;")
                    Case "ftdx5000 IF" : Return Ascii("IF001" & Format(FreqHz, "00000000") & "+000000" & Hex(Mode) & "00000;")
                    Case Else : Return If(Req = "", {}, Ascii("?;"))
                End Select
        End Select
    End Function

    Function TakeThrough(ByVal Pending As List(Of Byte), ByVal EndByte As Byte) As Byte()
        Dim At As Integer = Pending.IndexOf(EndByte)
        If At < 0 Then Return Nothing
        Dim Cmd() As Byte = Pending.Take(At + 1).ToArray
        Pending.RemoveRange(0, At + 1)
        Return Cmd
    End Function

    ''' <summary>
    ''' The value's decimal digits two to a byte, most significant byte first.
    ''' </summary>
    Function Bcd(ByVal Value As Long, ByVal NumBytes As Integer) As Byte()
        Dim Digits As String = Format(Value, New String("0"c, 2 * NumBytes))
        Return Enumerable.Range(0, NumBytes).Select(Function(I) Convert.ToByte(Digits.Substring(2 * I, 2), 16)).ToArray
    End Function

    Function AsText(ByVal Cmd() As Byte) As String
        Return Text.Encoding.ASCII.GetString(Cmd).Replace(vbCr, "").Replace(vbLf, "").Trim
    End Function

    Function Ascii(ByVal S As String) As Byte()
        Return Text.Encoding.ASCII.GetBytes(S)
    End Function

End Module
