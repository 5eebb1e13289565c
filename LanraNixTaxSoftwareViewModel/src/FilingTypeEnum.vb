''' <summary>
''' Filing method passed to the summary forms' SetViewModel, numbered as DataList's
''' GetFillingMethod numbers them (0 E-file, 1 Paper, 2 All). ForceRepaint redraws with every form.
''' </summary>
Public Enum FilingTypeEnum
    ForceRepaint = 2
End Enum
