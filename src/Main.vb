' The main window of the attendance terminal. A keyboard-wedge RFID reader types the tag and then
' Enter; the keys are gathered here and the tag goes to tdApiClient.autoAttendance, which shows the
' scanned person through goToUserInfo or a message through updateRfidScanStatus and goHome.
Public Class Main
    ''' <summary>
    ''' The keys typed by the reader since the last Enter.
    ''' </summary>
    Dim scannedTag As String = ""

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        readAllSettings()
        goHome()
    End Sub

    Public Sub readAllSettings()
        tdTranslate.setLanguage(My.Settings.Language)
        tdTranslate.translate_main_static_ui()
        labelRfidScanStatus.Text = translate("Scan your RFID card")
        If My.Settings.startMaximized Then
            FormBorderStyle = FormBorderStyle.None
            WindowState = FormWindowState.Maximized
        Else
            FormBorderStyle = FormBorderStyle.Sizable
            WindowState = FormWindowState.Normal
        End If
        TopMost = My.Settings.startOverTaskbar
    End Sub

    Public Sub updateRfidScanStatus(message As String, isError As Boolean)
        labelRfidScanStatus.ForeColor = If(isError, Color.Red, Color.White)
        labelRfidScanStatus.Text = message
    End Sub

    ''' <summary>
    ''' Hides the scanned person; the status line keeps its message.
    ''' </summary>
    Public Sub goHome()
        PictureBoxUser.Visible = False
        labelScannedUserFullName.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the scanned person, in red when isError, and asks for the next card.
    ''' </summary>
    Public Sub goToUserInfo(isError As Boolean)
        labelScannedUserFullName.ForeColor = If(isError, Color.Red, Color.White)
        updateRfidScanStatus(translate("Scan your RFID card"), False)
        PictureBoxUser.Visible = True
        labelScannedUserFullName.Visible = True
    End Sub

    Public Sub log(text As String)
        textBoxLog.AppendText(text & vbCrLf)
    End Sub

    Private Sub Main_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If Not Char.IsControl(e.KeyChar) Then scannedTag &= e.KeyChar
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Enter ends a tag; it is taken here so that a focused button is not clicked by it.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
        If keyData <> Keys.Enter Then Return MyBase.ProcessDialogKey(keyData)
        Dim tag = scannedTag
        scannedTag = ""
        If tag <> "" Then
            Call New tdApiClient().autoAttendance(My.Settings.clientID, tag)
        End If
        Return True
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        textBoxLog.Visible = Not textBoxLog.Visible
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not My.Settings.settingsPassword = "" Then
            If Not InputBox(translate("Please enter the settings password:"), translate("Password requiered:")) = My.Settings.settingsPassword Then
                MsgBox(translate("Wrong password"))
                Exit Sub
            End If
        End If
        formSettings.Show()
    End Sub
End Class
