''' <summary>
''' The view imports this module by name (IrsForm1099NecUc); no screen calls an extension of it
''' yet, so it holds none.
''' </summary>
Public Module ExtensionMethods
End Module
