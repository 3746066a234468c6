Imports System.Globalization

Module Translations

    ' English text for each German text that the program passes as a key.
    Private ReadOnly English As New Dictionary(Of String, String) From {
        {"Fehler", "Error"},
        {"Information", "Information"},
        {"Starten oder Beenden des Dienstes 'NetIO-server' fehlgeschlagen. Fehler: {0}", "Starting or stopping the service 'NetIO-server' failed. Error: {0}"},
        {"Starten oder Beenden des Dienstes 'NetIO-server' fehlgeschlagen. Fehlercode: {0}", "Starting or stopping the service 'NetIO-server' failed. Error code: {0}"},
        {"Neustart mit Administratorrechten fehlgeschlagen. Fehler: {0}", "Restarting with administrator rights failed. Error: {0}"}
    }

    ''' <summary>
    ''' Returns the German text when the user interface culture is German, else its English text,
    ''' with the args filled in as String.Format does.
    ''' </summary>
    Public Function Gettranslation(str_german As String, ParamArray args() As Object) As String
        Dim str_text As String = str_german
        If CultureInfo.CurrentUICulture.TwoLetterISOLanguageName <> "de" AndAlso English.ContainsKey(str_german) Then
            str_text = English(str_german)
        End If
        Return String.Format(str_text, args)
    End Function

End Module
