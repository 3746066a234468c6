Imports System.Globalization

''' <summary>
''' Callers pass the German text itself as the key, so a text missing from the dictionary is still
''' shown, in German, in any culture.
''' </summary>
Module Translations

    ' English text for each German text that the program passes as a key.
    Private ReadOnly English As New Dictionary(Of String, String) From {
        {"Fehler", "Error"},
        {"Information", "Information"},
        {"Starten oder Beenden des Dienstes 'NetIO-server' fehlgeschlagen. Fehler: {0}", "Starting or stopping the service 'NetIO-server' failed. Error: {0}"},
        {"Starten oder Beenden des Dienstes 'NetIO-server' fehlgeschlagen. Fehlercode: {0}", "Starting or stopping the service 'NetIO-server' failed. Error code: {0}"},
        {"Neustart mit Administratorrechten fehlgeschlagen. Fehler: {0}", "Restarting with administrator rights failed. Error: {0}"},
        {"Bereit", "Ready"},
        {"Portabel", "Portable"},
        {"Installiert", "Installed"},
        {"Client-Modus", "Client mode"},
        {"Server-Modus", "Server mode"},
        {"Server läuft ({0} {1})", "Server running ({0} {1})"},
        {"Der Port muss eine ganze Zahl von 1 bis 65535 sein.", "The port must be a whole number from 1 to 65535."},
        {"netio konnte nicht gestartet werden ({0}): {1}", "netio could not be started ({0}): {1}"},
        {"Bitte die IP-Adresse des Gegenübers eingeben.", "Please enter the IP address of the peer."},
        {"Bitte mindestens einen Test (Ping oder NetIO) auswählen.", "Please choose at least one test (Ping or NetIO)."},
        {"Test läuft", "Test running"},
        {"fehlgeschlagen", "failed"},
        {"netio ist fehlgeschlagen: {0}", "netio failed: {0}"},
        {"Der Test ist fehlgeschlagen: {0}", "The test failed: {0}"},
        {"Noch keine Ergebnisse zum Speichern.", "There are no results to save yet."},
        {"{0} konnte nicht geöffnet werden. Fehler: {1}", "{0} could not be opened. Error: {1}"},
        {"{0} ist fehlgeschlagen. Fehlercode: {1}", "{0} failed. Error code: {1}"},
        {"{0} konnte nicht gestartet werden. Fehler: {1}", "{0} could not be started. Error: {1}"},
        {"Firewall-Regel für Ping angelegt", "Firewall rule for ping added"},
        {"Firewall-Regel für netio angelegt", "Firewall rule for netio added"},
        {"Dienst 'NetIO-server' installiert", "Service 'NetIO-server' installed"},
        {"Dienst 'NetIO-server' konfiguriert", "Service 'NetIO-server' configured"},
        {"Dienst 'NetIO-server' deinstalliert", "Service 'NetIO-server' uninstalled"},
        {"Dienst 'NetIO-server' gestartet", "Service 'NetIO-server' started"},
        {"Dienst 'NetIO-server' beendet", "Service 'NetIO-server' stopped"},
        {"Misst Ping-Zeiten und den Durchsatz mit netio zu einem Gegenüber und speichert die Ergebnisse.", "Measures ping times and the throughput with netio to a peer and stores the results."}
    }

    ''' <summary>
    ''' Returns the German text when the user interface culture is German, else its English text,
    ''' with the args filled in as String.Format does.
    ''' </summary>
    Public Function Gettranslation(str_german As String, ParamArray args() As Object) As String
        ' Starting from the key makes German the fallback for German cultures and for every key
        ' without an English entry.
        Dim str_text As String = str_german
        ' Only the two-letter language is compared, so de-DE, de-AT and de-CH all stay German,
        ' while every other culture gets English when the key is known. The dictionary uses the
        ' default string comparer, so the key must match exactly, case and spaces included.
        If CultureInfo.CurrentUICulture.TwoLetterISOLanguageName <> "de" AndAlso English.ContainsKey(str_german) Then
            str_text = English(str_german)
        End If
        ' The text always goes through String.Format, even without args. A literal brace in a key
        ' or translation must therefore be doubled, and a {0} with no args throws FormatException.
        ' Example: "{0} ist fehlgeschlagen. Fehlercode: {1}" with ("Setup", 2) in an English
        ' culture gives "Setup failed. Error code: 2".
        Return String.Format(str_text, args)
    End Function

End Module
