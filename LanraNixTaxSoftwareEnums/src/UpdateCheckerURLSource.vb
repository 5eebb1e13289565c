''' <summary>
''' Environments numbered 0 to 2, with Production as the default.
''' </summary>
Public Enum UpdateCheckerURLSource
    Production
    QA
    Development
End Enum
