''' <summary>
''' Points to the update SQL script in the application's Database folder.
''' </summary>
Public Class ConstantString
    Public Shared ReadOnly UpdateScriptFilePath$ = AppDomain.CurrentDomain.SetupInformation.ApplicationBase & "Database\"
    Public Shared ReadOnly UpdateScriptFileName$ = "UpdateScript.sql"


End Class
