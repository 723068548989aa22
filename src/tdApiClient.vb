' Records an attendance event for one scanned RFID tag by calling the HR web service, then shows
' the result on the main form. autoAttendance clears the previous photo, sends a GET with the tag
' and reads the JSON reply through a chain of fallbacks. It tries a scan message first, then the
' user and event fields, then an API error array, and finally a generic error. Each failure path
' logs or sets the status and returns early.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Public Class tdApiClient
    Private ReadOnly _httpClient As HttpClient = New HttpClient()

    ''' <summary>
    ''' Async Sub cannot be awaited, so callers cannot tell when handling ends; exceptions are
    ''' caught inside.
    ''' </summary>
    Public Async Sub autoAttendance(accessToken As String, rfidTag As String)
        Dim url As String, jsonString As String, root As JObject

        ' Cleared first so the previous person's photo is not shown during or after this request.
        Main.PictureBoxUser.Image = Nothing
        Main.PictureBoxUser.ImageLocation = ""

        ' The clientID setting is sent as access_token, and the tag is appended unencoded.
        url = My.Settings.apiURL & "/rfid_devices/auto_attendance?access_token=" & My.Settings.clientID & "&rfid_tag=" & rfidTag & "&api_language=ro_RO"

        Main.log("URL: " & url)

        Try
            jsonString = Await _httpClient.GetStringAsync(url)
            Main.log("-------server reply------")
            Main.log(jsonString)
            Main.log("-------end server reply------")
        Catch ex As Exception
            Main.updateRfidScanStatus("Error connection to JalraZo server", True)
            Main.log("Error connection to JalraZo server")
            Main.log("Error message: " + ex.Message)

            Exit Sub
        End Try

        Try
            root = JObject.Parse(jsonString)
        Catch ex As Exception
            ' Only logged; the status text is left as it was.
            Main.log("Error parsing json data")
            Main.log("Error message: " + ex.Message)

            Exit Sub
        End Try

        Dim scanMessage As String
        Try
            ' A missing scan_msg converts to Nothing, and in Visual Basic Nothing = "" is True, so
            ' a missing message and an empty one both go on to the user data.
            scanMessage = root("api_reply")("scan_msg")

            If Not scanMessage = "" Then
                Main.updateRfidScanStatus(scanMessage, False)
                Main.goHome()
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Dim scannedAvatarUrl As String
        Dim userFullName As String
        Dim eventType As String
        ' A missing user object or event list throws here; a missing field inside user comes back
        ' as Nothing instead.
        Try
            scannedAvatarUrl = root("api_reply")("user")("avatar_url")
            userFullName = root("api_reply")("user")("full_name")
            eventType = root("api_reply")("event")(0)("event_type")
        Catch ex As Exception

            ' check if server reply an api error
            Try
                Dim errorMessage As String = root("api_reply")("error")(0)("message")
                Main.updateRfidScanStatus(errorMessage, True)
                Main.goHome()
                Exit Sub
            Catch ex2 As Exception
                Main.log("Error processing API Error reply :)")

            End Try

            Dim errorMsg = "Missing data in json, the json is valid but it has missing keys"
            Main.log(errorMsg)
            Main.updateRfidScanStatus(errorMsg, True)
            Main.log("Error message: " + ex.Message)
            Exit Sub
        End Try

        Dim eventTypeFullName As String
        ' These labels are fixed Romanian text whatever the chosen language; other event types
        ' show only the name.
        If eventType = "check_out" Then
            eventTypeFullName = "Ieșire înregistrată"
        ElseIf eventType = "check_in" Then
            eventTypeFullName = "Intrare înregistrată"
        Else
            eventTypeFullName = ""
        End If

        Main.labelScannedUserFullName.Text = userFullName & vbCrLf & eventTypeFullName

        ' A non-gravatar value such as "a.png" is loaded from the thumbnail base (the apiThumbURL
        ' setting) followed by "a.png".
        If scannedAvatarUrl = "" Then
            ' No avatar_url in the reply: the photo stays cleared.
        ElseIf (scannedAvatarUrl.IndexOf("gravatar") = -1) Then
            Main.PictureBoxUser.LoadAsync(My.Settings.apiThumbURL & scannedAvatarUrl)
        Else
            Main.PictureBoxUser.LoadAsync(scannedAvatarUrl)
        End If


        Main.goToUserInfo(False)

    End Sub
End Class
