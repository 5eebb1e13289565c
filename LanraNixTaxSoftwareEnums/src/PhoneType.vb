''' <summary>
''' Phone kinds numbered 0 to 3, with Home as the default.
''' </summary>
Public Enum PhoneType
    Home
    Mobile
    Fax
    Pager
End Enum
