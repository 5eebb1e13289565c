''' <summary>
''' Two identifier kinds: Ssn at 0, the default, and TaxId at 1.
''' </summary>
Public Enum TaxIdentificationType
    Ssn
    TaxId
End Enum
