''' <summary>
''' The spell checker a language's texts are checked with (MessageLanguages.lng_SpellerLanguage).
''' </summary>
Public Enum SpellerLanguages
    None = 0
    Rapidspell = 1
End Enum
