Module CaptionBoxNames

    ' Captions of the program's message boxes, in the user's language.
    Public ReadOnly Property Error_Box As String
        Get
            Return Translations.Gettranslation("Fehler")
        End Get
    End Property

    Public ReadOnly Property Info_Box As String
        Get
            Return Translations.Gettranslation("Information")
        End Get
    End Property

End Module
