' Stands in for the web services MicroLog reaches, on this machine:
'   /xml/current/      QRZ's XML callbook service: login (username=;password=) and call look-up
'                      (s=<session key>;callsign=), answered from data/qrz-users.txt and
'                      data/qrz-calls.txt;
'   /text/dx25.html    the DX-spot page: a <PRE> list built from data/spots.txt;
'   /solar101pic.php   the solar-conditions picture, drawn from data/solar.txt.
' Usage: WebStandIn.exe <port> [data folder]. It listens on http://127.0.0.1:<port>/ only and reads
' its data files again for every request, so edits show on the program's next fetch.
Module WebStandIn

    Private DataDir As String

    Sub Main(ByVal Args() As String)
        Dim Port As String = If(Args.Length > 0, Args(0), "8080")
        DataDir = If(Args.Length > 1, Args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
        Dim Listener As New HttpListener()
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Console.WriteLine("listening on http://127.0.0.1:" & Port & "/ with data from " & DataDir)
        Do
            Dim Ctx As HttpListenerContext = Listener.GetContext()
            Try
                Answer(Ctx)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                Ctx.Response.StatusCode = 500
            End Try
            Ctx.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal Ctx As HttpListenerContext)
        Dim UrlPath As String = Ctx.Request.Url.AbsolutePath.ToLowerInvariant()
        Console.WriteLine(Ctx.Request.HttpMethod & " " & Ctx.Request.RawUrl)
        Dim Body() As Byte
        If UrlPath.TrimEnd("/"c).EndsWith("/xml/current") Then
            Ctx.Response.ContentType = "text/xml; charset=utf-8"
            Body = Text.Encoding.UTF8.GetBytes(Qrz(Ctx.Request.Url.Query))
        ElseIf UrlPath.EndsWith("/text/dx25.html") Then
            Ctx.Response.ContentType = "text/html; charset=utf-8"
            Body = Text.Encoding.UTF8.GetBytes(SpotPage())
        ElseIf UrlPath.EndsWith("/solar101pic.php") Then
            Ctx.Response.ContentType = "image/png"
            Body = SolarPicture()
        Else
            Ctx.Response.StatusCode = 404
            Body = Text.Encoding.UTF8.GetBytes("not found")
        End If
        Ctx.Response.ContentLength64 = Body.Length
        Ctx.Response.OutputStream.Write(Body, 0, Body.Length)
    End Sub

    ' Lines of a data file without blank lines and # comments.
    Private Function DataLines(ByVal FileName As String) As List(Of String)
        Return File.ReadAllLines(Path.Combine(DataDir, FileName)).Select(Function(L) L.Trim()) _
            .Where(Function(L) L <> "" AndAlso Not L.StartsWith("#")).ToList()
    End Function

    ' ---- QRZ XML service ----

    ' The parameters come separated by ";" (as the program sends them) or "&".
    Private Function Qrz(ByVal Query As String) As String
        Dim Args As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each Part As String In Query.TrimStart("?"c).Split(";"c, "&"c)
            Dim Eq As Integer = Part.IndexOf("="c)
            If Eq > 0 Then Args(Part.Substring(0, Eq)) = Uri.UnescapeDataString(Part.Substring(Eq + 1))
        Next
        Dim Keys As List(Of String()) = DataLines("qrz-users.txt").Select(Function(L) L.Split({" "c, vbTab}, 2, StringSplitOptions.RemoveEmptyEntries)) _
            .Where(Function(U) U.Length = 2).Select(Function(U) {U(0), U(1).Trim(), SessionKey(U(0), U(1).Trim())}).ToList()
        If Args.ContainsKey("username") Then
            Dim User As String() = Keys.FirstOrDefault(Function(U) String.Equals(U(0), Args("username"), StringComparison.OrdinalIgnoreCase) _
                AndAlso Args.ContainsKey("password") AndAlso U(1) = Args("password"))
            If User Is Nothing Then Return QrzXml("<Session><Error>Username/password incorrect</Error></Session>")
            Return QrzXml("<Session><Key>" & User(2) & "</Key><GMTime>" & Date.UtcNow.ToString("R") & "</GMTime></Session>")
        End If
        Dim S As String = If(Args.ContainsKey("s"), Args("s"), "")
        If Not Keys.Any(Function(U) U(2) = S) Then Return QrzXml("<Session><Error>Invalid session key</Error></Session>")
        Dim TheCall As String = If(Args.ContainsKey("callsign"), Args("callsign").Trim(), "")
        Dim Record As List(Of String()) = CallRecord(TheCall)
        If Record Is Nothing Then Return QrzXml("<Session><Error>Not found: " & XmlText(TheCall) & "</Error><Key>" & S & "</Key></Session>")
        Dim Fields As New Text.StringBuilder()
        For Each F As String() In Record
            Fields.Append("    <" & F(0) & ">" & XmlText(F(1)) & "</" & F(0) & ">" & vbLf)
        Next
        Return QrzXml("<Callsign>" & vbLf & Fields.ToString() & "  </Callsign>" & vbLf & "  <Session><Key>" & S & "</Key><GMTime>" & Date.UtcNow.ToString("R") & "</GMTime></Session>")
    End Function

    ' A key a login hands out for a user and password of qrz-users.txt; the same pair always gets
    ' the same key, so a key stays good while the pair stays in the file.
    Private Function SessionKey(ByVal User As String, ByVal Password As String) As String
        Using Md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Dim Hash() As Byte = Md5.ComputeHash(Text.Encoding.UTF8.GetBytes(User.ToLowerInvariant() & ":" & Password))
            Return BitConverter.ToString(Hash).Replace("-", "").ToLowerInvariant()
        End Using
    End Function

    ' qrz-calls.txt holds one record per call: lines "field value", records apart by a blank line.
    Private Function CallRecord(ByVal TheCall As String) As List(Of String())
        Dim Record As New List(Of String())
        For Each L As String In File.ReadAllLines(Path.Combine(DataDir, "qrz-calls.txt")).Concat({""})
            L = L.Trim()
            If L.StartsWith("#") Then Continue For
            If L = "" Then
                If Record.Any(Function(F) F(0) = "call" AndAlso String.Equals(F(1), TheCall, StringComparison.OrdinalIgnoreCase)) Then Return Record
                Record = New List(Of String())
                Continue For
            End If
            Dim Sp As Integer = L.IndexOfAny({" "c, ControlChars.Tab})
            If Sp < 0 Then Record.Add({L.ToLowerInvariant(), ""}) Else Record.Add({L.Substring(0, Sp).ToLowerInvariant(), L.Substring(Sp + 1).Trim()})
        Next
        Return Nothing
    End Function

    Private Function XmlText(ByVal S As String) As String
        Return S.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
    End Function

    Private Function QrzXml(ByVal Inner As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbLf &
               "<QRZDatabase version=""1.34"" xmlns=""http://xmldata.qrz.com"">" & vbLf & "  " & Inner & vbLf & "</QRZDatabase>" & vbLf
    End Function

    ' ---- DX-spot page ----

    ' spots.txt lines: spotter frequency(kHz) call time(hhmm) comment. Each spot becomes one
    ' fixed-column row: spotter 0-8, frequency 9-17 (right-aligned), call 19-28, comment 30-57,
    ' time 60-63 followed by "Z".
    Private Function SpotPage() As String
        Dim Rows As New Text.StringBuilder()
        For Each L As String In DataLines("spots.txt")
            Dim F() As String = L.Split({" "c, vbTab}, 5, StringSplitOptions.RemoveEmptyEntries)
            If F.Length < 4 Then Continue For
            Dim Comment As String = If(F.Length > 4, F(4).Trim(), "")
            Rows.Append(Cut(F(0), 9) & F(1).PadLeft(9) & " " & Cut(F(2), 10) & " " & Cut(Comment, 28) & "  " & Cut(F(3), 4) & "Z" & vbCrLf)
        Next
        Return "<HTML><HEAD><TITLE>DX spots</TITLE></HEAD><BODY>" & vbCrLf & "<PRE>" & vbCrLf & Rows.ToString() & "</PRE>" & vbCrLf & "</BODY></HTML>" & vbCrLf
    End Function

    Private Function Cut(ByVal S As String, ByVal Width As Integer) As String
        Return S.PadRight(Width).Substring(0, Width)
    End Function

    ' ---- Solar picture ----

    ' solar.txt lines: a name, then its value as the last word (e.g. "Solar Wind 412.5"), drawn as
    ' a panel of name/value pairs.
    Private Function SolarPicture() As Byte()
        Dim Pairs As List(Of String()) = DataLines("solar.txt").Select(Function(L) {L.Substring(0, Math.Max(L.LastIndexOf(" "c), 0)).Trim(), L.Substring(L.LastIndexOf(" "c) + 1)}).ToList()
        Dim Rows As Integer = (Pairs.Count + 1) \ 2
        Using Pic As New Bitmap(460, Math.Max(147, 40 + 22 * Rows)), G As Graphics = Graphics.FromImage(Pic),
              TitleFont As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold), ValueFont As New Font(FontFamily.GenericSansSerif, 10)
            G.Clear(Color.FromArgb(10, 30, 70))
            G.DrawString("Solar-Terrestrial Data  " & Date.UtcNow.ToString("dd MMM yyyy HHmm") & " GMT", TitleFont, Brushes.Gold, 8, 6)
            For i As Integer = 0 To Pairs.Count - 1
                Dim X As Integer = 10 + (i Mod 2) * 225
                Dim Y As Integer = 36 + (i \ 2) * 22
                G.DrawString(Pairs(i)(0), ValueFont, Brushes.White, X, Y)
                G.DrawString(Pairs(i)(1), ValueFont, Brushes.LightGreen, X + 110, Y)
            Next
            Using Ms As New MemoryStream()
                Pic.Save(Ms, Imaging.ImageFormat.Png)
                Return Ms.ToArray()
            End Using
        End Using
    End Function

End Module
