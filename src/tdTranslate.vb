' Translates English interface text into Romanian through an in-memory lookup table, and writes
' translated captions onto the main and settings forms. setLanguage stores the chosen language as
' module state, and translate checks it on every call. The table is filled lazily the first time a
' non-English translation is needed. translate_main_static_ui reads the current language when
' called, so it must run again after a change.
Module tdTranslate
    ''' <summary>
    ''' Keys must match the caller's English text exactly, case included; any other spelling misses
    ''' and comes back untranslated.
    ''' </summary>
    Dim dictionaryRo As New Dictionary(Of String, String)
    ''' <summary>
    ''' Keeps initTranslationDictionary to a single run; running it again would throw on keys
    ''' already added.
    ''' </summary>
    Dim isInited As Boolean = False
    ''' <summary>
    ''' Any value other than "en_US" selects Romanian.
    ''' </summary>
    Dim currentLanguage As String = "ro_RO"

    Sub translate_main_static_ui()
        Main.Button2.Text = translate("Settings")
        Main.Button1.Text = translate("Debug")

        formSettings.Label3.Text = translate("RFID device serial number")
        formSettings.checkboxFullScreen.Text = translate("Start in full screen mode")
        formSettings.Label6.Text = translate("Language")


        formSettings.Label7.Text = translate("Change settings password:")
        formSettings.Label8.Text = translate("Verify new password:")
        formSettings.checkboxOverTaskbar.Text = translate("Start over taskbar:")

    End Sub
    ''' <summary>
    ''' For example, with "en_US", "Settings" comes back unchanged. Otherwise it becomes "Setari",
    ''' and an unlisted string such as "Hello" comes back unchanged.
    ''' </summary>
    Function translate(myString As String)
        If currentLanguage = "en_US" Then Return myString

        ' English-only sessions never build the table.
        If Not isInited Then initTranslationDictionary()

        If dictionaryRo.ContainsKey(myString) Then
            Return dictionaryRo(myString)
        End If
        Return myString
    End Function
    ''' <summary>
    ''' Captions already on screen stay as they are until they are translated again.
    ''' </summary>
    Sub setLanguage(newLanguage As String)
        currentLanguage = newLanguage
    End Sub
    Private Sub initTranslationDictionary()
        dictionaryRo.Add("Scan your RFID card", "Scaneaza cardul RFID")
        dictionaryRo.Add("Device serial number", "Serie dispozitiv ")
        dictionaryRo.Add("RFID device serial number", "Serie dispozitiv RFID:")
        dictionaryRo.Add("JalraZo PIN Client V:", "Client JalraZo PIN V:")
        dictionaryRo.Add("Device ID", "Serie dispozitiv")
        dictionaryRo.Add("Settings", "Setari")
        dictionaryRo.Add("Debug", "Diagnostic")

        dictionaryRo.Add("Start in full screen mode", "Porneste in modul Full Screen")
        dictionaryRo.Add("Language", "Limba")

        dictionaryRo.Add("RFID USB 125kHz BOX II settings", "Setari cititor RFID USB 125kHz BOX II:")
        dictionaryRo.Add("RFID Reader COM Port", "Portul serial folosit de cititor:")
        dictionaryRo.Add("Reader status", "Status cititor:")


        dictionaryRo.Add("Add a prefix when reading cards (for a better compatibility)", "Prefix cititor (pentru compatibilitatea intre diferite tipuri de cititoare):")
        ' These fragments are translated separately so callers can place a port name between them,
        ' e.g. "The App is listening on " & port & ". If no data is receive, ...".
        dictionaryRo.Add("The App is listening on ", "Aplicatia asculta pe ")
        dictionaryRo.Add(". If no data is receive, try another COM port", ". Daca nu primeste date, incercati alt port COM")

        dictionaryRo.Add("The connection on ", "Comunicarea pe ")
        dictionaryRo.Add(" stopped. Select another COM port for comunication", " oprita. Selectati alt port COM pentru comunicare.")

        ' Port errors are matched on their whole message, so only COM1 to COM5 are covered; a COM6
        ' message stays in English.
        dictionaryRo.Add("The port 'COM1' does not exist.", "Cititorul nu este conectat pe portul 'COM1'")
        dictionaryRo.Add("The port 'COM2' does not exist.", "Cititorul nu este conectat pe portul 'COM2'")
        dictionaryRo.Add("The port 'COM3' does not exist.", "Cititorul nu este conectat pe portul 'COM3'")
        dictionaryRo.Add("The port 'COM4' does not exist.", "Cititorul nu este conectat pe portul 'COM4'")
        dictionaryRo.Add("The port 'COM5' does not exist.", "Cititorul nu este conectat pe portul 'COM5'")

        dictionaryRo.Add("Please enter the settings password:", "Parola pentru setari este necesara:")
        dictionaryRo.Add("Password requiered:", "Introduceti parola:")
        dictionaryRo.Add("Wrong password", "Parola este gresita")
        dictionaryRo.Add("Passwords do not match", "Parolele nu se potrivesc")
        dictionaryRo.Add("Change settings password:", "Schimba parola setari:")
        dictionaryRo.Add("Verify new password:", "Verificare parola noua:")

        dictionaryRo.Add("USB RFID reader connected on ", "Cititorul USB RFID este conectat pe ")
        dictionaryRo.Add("Start over taskbar:", "Porneste peste taskbar:")

        dictionaryRo.Add(" - Not available anymore", " - Portul serial nu mai este conectat")

        dictionaryRo.Add("Waiting for RFID Reader", "Cititorul RFID se conecteaza, va rugam asteptati")

        isInited = True
    End Sub
End Module
