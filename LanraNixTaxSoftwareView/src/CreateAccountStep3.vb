''' <summary>
''' Declares a class whose body here defines no members, fields or logic.
''' </summary>
Public Class CreateAccountStep3

End Class
