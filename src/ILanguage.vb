''' <summary>
''' Contract for refreshing language; UTabControl implements it to update its hidden tab pages.
''' </summary>
Public Interface ILanguage

    Sub UpdateLanguage()

End Interface
