' One test a job of the terminal, through the program's own Main, formSettings, tdApiClient,
' tdTranslate and My.Settings, then the rules and error paths those jobs rest on.
Imports System.Net
Imports System.Reflection
Imports TorteDor

''' <summary>
''' Runs on an STA thread, as the WinForms forms and the modal dialogs opened by these tests expect.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class TorteDorTests
    ''' <summary>The attendance stand-in from stubs/, on a free port, with a 1 s repeat window.</summary>
    Shared ReadOnly serverUrl As String = startServer()
    ''' <summary>
    ''' The tests change the shared default settings in place; showMain sets the fields they change
    ''' again before each test, so one test's values do not carry into the next.
    ''' </summary>
    ReadOnly settings As Global.TorteDor.My.MySettings = Global.TorteDor.My.MySettings.Default

    ReadOnly Property main As Global.TorteDor.Main
        Get
            ' The default form instance, so every test drives the same Main.
            Return Global.TorteDor.My.MyProject.Forms.Main
        End Get
    End Property

    Shared Function startServer() As String
        ' Port 0 lets the system pick a free port; the probe is stopped so the server can bind
        ' that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' The server's Main never returns, so it runs on a background thread that does not keep
        ' the process alive. The "1" makes the repeat window one second, which the 1.1 s wait in
        ' scanShowsCheckInThenCheckOutWithPhoto relies on.
        Call New Threading.Thread(Sub() AttendanceServer.AttendanceServer.Main({port.ToString(), "1"})) With {.IsBackground = True}.Start()
        ' Gives the listener time to start before the first request.
        Threading.Thread.Sleep(1000)
        Return "http://localhost:" & port
    End Function

    ''' <summary>
    ''' Keeps the message loop running so queued UI work and posted continuations can run, checking
    ''' condition every 20 ms for up to 10 s. The result is checked once more at the end, so a
    ''' condition that turns true at the deadline still passes.
    ''' </summary>
    Shared Function pump(condition As Func(Of Boolean)) As Boolean
        Dim until = DateTime.Now.AddSeconds(10)
        While Not condition() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condition()
    End Function

    ''' <summary>Types the tag and Enter into Main as the keyboard-wedge reader does.</summary>
    Sub scan(tag As String)
        ' OnKeyPress is protected, so it is called through reflection; it raises KeyPress, which
        ' reaches Main_KeyPress as a typed key would.
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each c In tag
            onKeyPress.Invoke(main, {New KeyPressEventArgs(c)})
        Next
        ' Enter goes through PreProcessMessage rather than KeyPress, so it reaches
        ' ProcessDialogKey, where Main sends the gathered tag.
        main.PreProcessMessage(Message.Create(main.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))
    End Sub

    ''' <summary>Runs action while each modal dialog it opens is answered: its text boxes get
    ''' answer, then OK. Returns the captions of the dialogs' labels and the dialogs seen.</summary>
    Shared Function answerDialogs(answer As String, action As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' A modal dialog blocks action until it closes. The ticks of this WinForms timer still
        ' fire inside the dialog's own message loop, which is where the dialog gets answered.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms
                                       ' Forms from the program's own assembly, such as Main and
                                       ' formSettings, are passed over, so only dialogs from other
                                       ' assemblies are answered.
                                       If dialog.GetType().Assembly Is GetType(Global.TorteDor.Main).Assembly Then Continue For
                                       seen.Add(dialog.Text)
                                       For Each c As Control In dialog.Controls
                                           If TypeOf c Is Label Then seen.Add(c.Text)
                                           If TypeOf c Is TextBox Then c.Text = answer
                                       Next
                                       If dialog.AcceptButton IsNot Nothing Then dialog.AcceptButton.PerformClick() Else dialog.Close()
                                       ' At most one dialog is answered per tick; a following one
                                       ' is found 200 ms later.
                                       Exit For
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return seen
    End Function

    ''' <summary>
    ''' Runs before every test.
    ''' </summary>
    <SetUp> Sub showMain()
        ' As Application.Run does, so that autoAttendance goes on on this thread after its request.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        settings.Language = "en_US"
        settings.startMaximized = False
        settings.startOverTaskbar = False
        settings.settingsPassword = ""
        settings.apiURL = serverUrl & "/api"
        settings.apiThumbURL = serverUrl & "/api_thumb/"
        settings.clientID = "DEV-1001"
        ' Calling readAllSettings again puts the settings just set into effect, because Main may
        ' already have been shown by an earlier test.
        main.Show()
        main.readAllSettings()
        Application.DoEvents()
    End Sub

    <Test> Sub startAppliesLanguageAndWindowSettings()
        Assert.AreEqual({"Settings", "Debug", "Scan your RFID card"}, {main.Button2.Text, main.Button1.Text, main.labelRfidScanStatus.Text})
        Assert.AreEqual({FormBorderStyle.Sizable, False}, {main.FormBorderStyle, main.TopMost})
        settings.Language = "ro_RO"
        settings.startMaximized = True
        settings.startOverTaskbar = True
        main.readAllSettings()
        Assert.AreEqual({"Setari", "Diagnostic", "Scaneaza cardul RFID"}, {main.Button2.Text, main.Button1.Text, main.labelRfidScanStatus.Text})
        Assert.AreEqual({FormBorderStyle.None, True}, {main.FormBorderStyle, main.TopMost})
        ' The settings form's label is checked too: applying the language on Main changes it as
        ' well.
        Assert.AreEqual("Limba", Global.TorteDor.My.MyProject.Forms.formSettings.Label6.Text)
    End Sub

    ''' <summary>
    ''' The 1 s window decides the steps. The first scan of Ana has no earlier event, so it gives
    ''' check_in. The repeat within 1 s gets only a scan_msg, shown on the status line with the
    ''' person hidden. After 1.1 s the last recorded event is check_in, so the next scan gives
    ''' check_out.
    ''' </summary>
    <Test> Sub scanShowsCheckInThenCheckOutWithPhoto()
        scan("0004512345")
        Assert.IsTrue(pump(Function() main.labelScannedUserFullName.Text = "Ana Popescu" & vbCrLf & "Intrare înregistrată"), main.textBoxLog.Text)
        Assert.IsTrue(pump(Function() main.PictureBoxUser.Image IsNot Nothing), "gravatar photo")
        Assert.IsTrue(main.labelScannedUserFullName.Visible)
        ' The request URL is apiURL plus the path, with clientID as access_token and the tag as
        ' rfid_tag.
        StringAssert.Contains("URL: " & serverUrl & "/api/rfid_devices/auto_attendance?access_token=DEV-1001&rfid_tag=0004512345", main.textBoxLog.Text)

        scan("0004512345")
        Assert.IsTrue(pump(Function() main.labelRfidScanStatus.Text.StartsWith("Ana Popescu: card already scanned")), main.textBoxLog.Text)
        Assert.IsFalse(main.labelScannedUserFullName.Visible)

        scan("0004500000")
        Assert.IsTrue(pump(Function() main.labelScannedUserFullName.Visible), "a reply with no avatar_url: " & main.textBoxLog.Text)
        ' An empty ImageLocation shows that no picture load was started.
        Assert.AreEqual("", main.PictureBoxUser.ImageLocation, "no photo is asked for")

        Threading.Thread.Sleep(1100)
        scan("0004512345")
        Assert.IsTrue(pump(Function() main.labelScannedUserFullName.Text = "Ana Popescu" & vbCrLf & "Ieșire înregistrată"), main.textBoxLog.Text)

        scan("0004567890")
        Assert.IsTrue(pump(Function() main.labelScannedUserFullName.Text.StartsWith("Ion Ionescu")), main.textBoxLog.Text)
        ' Going by the assertion messages, Ana's photo comes from the gravatar path and Ion's from
        ' the thumbnail path, so both kinds are exercised.
        Assert.IsTrue(pump(Function() main.PictureBoxUser.Image IsNot Nothing), "thumbnail photo")
    End Sub

    <Test> Sub scanErrorsAreShownOrLogged()
        ' An empty tag is never sent, so the status keeps its prompt without pumping.
        scan("")
        Assert.AreEqual("Scan your RFID card", main.labelRfidScanStatus.Text, "an empty tag sends nothing")

        scan("999")
        Assert.IsTrue(pump(Function() main.labelRfidScanStatus.Text = "Unknown RFID card: 999"), main.textBoxLog.Text)
        Assert.AreEqual(Color.Red, main.labelRfidScanStatus.ForeColor)
        Assert.IsFalse(main.labelScannedUserFullName.Visible)

        ' The stand-in answers a picture, not JSON, for a URL that names one.
        settings.apiURL = serverUrl & "/avatars/ana.png?"
        scan("0004512345")
        ' Because apiURL ends in "?", the appended path falls into the query string. The server
        ' then sees the path /avatars/ana.png and returns PNG bytes where JSON is expected.
        Assert.IsTrue(pump(Function() main.textBoxLog.Text.Contains("Error parsing json data")))

        ' Nothing listens on port 1, so the request cannot connect and the connection error is
        ' shown.
        settings.apiURL = "http://localhost:1"
        scan("0004512345")
        Assert.IsTrue(pump(Function() main.labelRfidScanStatus.Text = "Error connection to JalraZo server"), main.textBoxLog.Text)
    End Sub

    <Test> Sub settingsButtonAsksForThePassword()
        settings.settingsPassword = "1234"
        Dim seen = answerDialogs("wrong", Sub() main.Button2.PerformClick())
        CollectionAssert.Contains(seen, "Please enter the settings password:")
        Assert.IsFalse(Global.TorteDor.My.MyProject.Forms.formSettings.Visible)
        ' Counts two dialogs by caption: the password box, then the message box, whose caption is
        ' taken to be the application title.
        Assert.AreEqual(2, seen.Where(Function(t) t = "Password requiered:" OrElse t = "TorteDor").Count(), "the password box, then the wrong password message")

        answerDialogs("1234", Sub() main.Button2.PerformClick())
        Assert.IsTrue(Global.TorteDor.My.MyProject.Forms.formSettings.Visible)
        ' Closed so that later tests begin with the settings form hidden.
        Global.TorteDor.My.MyProject.Forms.formSettings.Close()
    End Sub

    <Test> Sub settingsDialogChecksSavesAndReloadsMain()
        Dim dialog = Global.TorteDor.My.MyProject.Forms.formSettings
        ' No password prompt appears, because showMain cleared the password.
        main.Button2.PerformClick()
        Assert.AreEqual(serverUrl & "/api", dialog.textApiUrl.Text)
        dialog.textApiUrl.Text = "http://changed"
        dialog.textPassword.Text = "a"
        dialog.textPassword2.Text = "b"
        Assert.AreEqual(1, answerDialogs("", Sub() dialog.Button2.PerformClick()).Count, "passwords do not match")
        dialog.textPassword.Text = ""
        dialog.textBoxDeviceTokenNo.Text = ""
        Assert.AreEqual(1, answerDialogs("", Sub() dialog.Button2.PerformClick()).Count, "empty client ID")
        Assert.AreEqual({serverUrl & "/api", "", "DEV-1001"}, {settings.apiURL, settings.settingsPassword, settings.clientID})
        Assert.IsTrue(dialog.Visible)

        ' Button3 fills the fields with the settings' default values.
        dialog.Button3.PerformClick()
        Assert.AreEqual(settings.Properties("apiURL").DefaultValue, dialog.textApiUrl.Text)
        dialog.textBoxDeviceTokenNo.Text = "DEV-2002"
        dialog.ComboBoxLanguage.Text = "Romanian"
        dialog.textPassword.Text = "pw"
        dialog.textPassword2.Text = "pw"
        dialog.checkboxFullScreen.Checked = True
        ' No dialog means the input was accepted. "Romanian" is then stored as ro_RO, and Main
        ' takes on the new language and full-screen border.
        Assert.AreEqual(0, answerDialogs("", Sub() dialog.Button2.PerformClick()).Count)
        Assert.AreEqual({"https://app.example/api", "DEV-2002", "ro_RO", "pw"}, {settings.apiURL, settings.clientID, settings.Language, settings.settingsPassword})
        Assert.AreEqual({"Setari", FormBorderStyle.None}, {main.Button2.Text, main.FormBorderStyle})
        ' After saving, the form is disposed, so the next use of My.Forms.formSettings gets a new
        ' instance.
        Assert.IsTrue(dialog.IsDisposed)
    End Sub

    <Test> Sub translateLooksUpRomanianOnly()
        tdTranslate.setLanguage("en_US")
        Assert.AreEqual("Settings", tdTranslate.translate("Settings"))
        tdTranslate.setLanguage("ro_RO")
        ' Under ro_RO a text with no translation, such as "Hello", comes back unchanged.
        Assert.AreEqual({"Setari", "Hello"}, {tdTranslate.translate("Settings"), tdTranslate.translate("Hello")})
    End Sub

    <Test> Sub debugButtonShowsTheLog()
        ' Lines are logged even while the log box is hidden; Button1 only toggles whether it is
        ' visible.
        main.log("a logged line")
        main.Button1.PerformClick()
        Assert.IsTrue(main.textBoxLog.Visible)
        StringAssert.Contains("a logged line", main.textBoxLog.Text)
        main.Button1.PerformClick()
        Assert.IsFalse(main.textBoxLog.Visible)
    End Sub
End Class
