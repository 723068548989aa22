' Stand-in for the HR attendance web service that tdApiClient.autoAttendance calls; the real
' service cannot be had here. It answers GET .../rfid_devices/auto_attendance with the JSON that
' tdApiClient reads, from the device tokens and people in people.json, and serves the pictures in
' avatars/ under any path that ends in their file name.
' Start: mono AttendanceServer.exe [port, default 8085] [repeat window in seconds, default 60]
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq

Public Module AttendanceServer
    ReadOnly folder As String = Path.GetDirectoryName(GetType(AttendanceServer).Assembly.Location)
    ReadOnly data As JObject = JObject.Parse(File.ReadAllText(Path.Combine(folder, "people.json")))
    ''' <summary>The last event type recorded for each RFID tag.</summary>
    ReadOnly lastEvent As New Dictionary(Of String, String)
    ReadOnly lastScan As New Dictionary(Of String, DateTime)
    Dim repeatWindow As TimeSpan

    Public Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), "8085")
        repeatWindow = TimeSpan.FromSeconds(If(args.Length > 1, CDbl(args(1)), 60))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Attendance stand-in listening on http://localhost:" & port & "/")
        Do
            Dim context = listener.GetContext()
            Try
                answer(context)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub answer(context As HttpListenerContext)
        Dim request = context.Request
        Dim body As Byte()
        Dim fileName = Path.Combine(folder, "avatars", Path.GetFileName(request.Url.AbsolutePath))
        If request.Url.AbsolutePath.EndsWith("/rfid_devices/auto_attendance") Then
            Dim reply = autoAttendance(request.QueryString("access_token"), request.QueryString("rfid_tag"), request.Url.GetLeftPart(UriPartial.Authority))
            context.Response.ContentType = "application/json; charset=utf-8"
            body = Encoding.UTF8.GetBytes(New JObject(New JProperty("api_reply", reply)).ToString())
        ElseIf File.Exists(fileName) Then
            context.Response.ContentType = "image/png"
            body = File.ReadAllBytes(fileName)
        Else
            context.Response.StatusCode = 404
            body = Encoding.UTF8.GetBytes("Not found")
        End If
        context.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    ''' <summary>
    ''' Checks the device token and the tag, refuses a repeat scan inside the window, and otherwise
    ''' records the next event for the person: check_in after none or a check_out, else check_out.
    ''' </summary>
    Function autoAttendance(accessToken As String, rfidTag As String, server As String) As JObject
        If Not data("device_tokens").Values(Of String)().Contains(accessToken) Then
            Return apiError("Unknown device token: " & accessToken)
        End If
        Dim person = data("people").FirstOrDefault(Function(p) CStr(p("rfid_tag")) = rfidTag)
        If person Is Nothing Then Return apiError("Unknown RFID card: " & rfidTag)

        Dim now = DateTime.Now
        If lastScan.ContainsKey(rfidTag) AndAlso now - lastScan(rfidTag) < repeatWindow Then
            Return New JObject(New JProperty("scan_msg", CStr(person("full_name")) & ": card already scanned " & CInt((now - lastScan(rfidTag)).TotalSeconds) & " s ago"))
        End If
        lastScan(rfidTag) = now
        Dim eventType = If(lastEvent.ContainsKey(rfidTag) AndAlso lastEvent(rfidTag) = "check_in", "check_out", "check_in")
        lastEvent(rfidTag) = eventType
        Console.WriteLine(now.ToString("s") & " " & rfidTag & " " & eventType)

        Dim avatarUrl = CStr(person("avatar"))
        If CBool(person("gravatar")) Then avatarUrl = server & "/gravatar/" & avatarUrl
        Return New JObject(
            New JProperty("user", New JObject(New JProperty("full_name", person("full_name")), New JProperty("avatar_url", avatarUrl))),
            New JProperty("event", New JArray(New JObject(New JProperty("event_type", eventType), New JProperty("created_at", now.ToString("s"))))))
    End Function

    Private Function apiError(message As String) As JObject
        Return New JObject(New JProperty("error", New JArray(New JObject(New JProperty("message", message)))))
    End Function
End Module
