''' <summary>
''' Holds one program-wide ILanguage reference, Nothing until code assigns it.
''' </summary>
Module modMain
  Public LanguageConfig As ILanguage
End Module
