''' <summary>
''' State of the flashing window title. The tax form screens set mintCount back to 0 when they
''' load, which stops the flashing.
''' </summary>
Module modTitleFlash
    Public mintCount As Integer
End Module
