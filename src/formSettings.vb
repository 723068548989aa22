' Loads the stored settings into the dialog when it opens. On Apply it checks the password pair
' and the device serial, writes every value back with My.Settings.Save, and then has Main reload
' them. The isFormLoading flag makes saveSettings do nothing until Load has filled the controls.
Public Class formSettings
    ''' <summary>
    ''' Stays True until Load has copied the stored values into the controls, so an early save
    ''' cannot overwrite the settings with blank fields.
    ''' </summary>
    Dim isFormLoading = True
    Private Sub formSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        If My.Settings.startMaximized = True Then
            Me.TopMost = True
        End If
        checkboxFullScreen.Checked = My.Settings.startMaximized
        checkboxOverTaskbar.Checked = My.Settings.startOverTaskbar
        textApiUrl.Text = My.Settings.apiURL
        textBoxDeviceTokenNo.Text = My.Settings.clientID

        isFormLoading = False

        ' Any stored language other than ro_RO is shown as English.
        If My.Settings.Language = "ro_RO" Then
            ComboBoxLanguage.Text = "Romanian"
        Else
            ComboBoxLanguage.Text = "English"
        End If
    End Sub
    Private Sub saveSettings()
        If isFormLoading Then
            Exit Sub
        End If
        My.Settings.apiURL = textApiUrl.Text
        My.Settings.startMaximized = checkboxFullScreen.Checked
        My.Settings.startOverTaskbar = checkboxOverTaskbar.Checked
        My.Settings.clientID = textBoxDeviceTokenNo.Text
        If ComboBoxLanguage.Text = "Romanian" Then
            My.Settings.Language = "ro_RO"
        Else
            My.Settings.Language = "en_US"
        End If
        My.Settings.Save()

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' An empty first box leaves the stored password unchanged; otherwise both boxes must
        ' match.
        If Not textPassword.Text = "" Then
            If Not textPassword.Text = textPassword2.Text Then
                MsgBox(tdTranslate.translate("Passwords do not match"))
                Exit Sub
            End If
            My.Settings.settingsPassword = textPassword.Text

        End If

        If textBoxDeviceTokenNo.Text = "" Then
            MsgBox("Client ID cannot be empty")
            Exit Sub

        End If
        ' Saving first means readAllSettings sees the new values.
        saveSettings()
        Main.readAllSettings()
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' This only fills the box; nothing is stored until Apply.
        textApiUrl.Text = "https://app.example/api"
    End Sub

    Private Sub textBoxDeviceTokenNo_TextChanged(sender As Object, e As EventArgs) Handles textBoxDeviceTokenNo.TextChanged

    End Sub
End Class
