''' <summary>
''' NotSet is -1 and NONE is 0. Reordering the later members changes their stored numbers.
''' </summary>
Public Enum ApplicationPermissionEnum
    NotSet = -1
    NONE
    AcaBasic
    LaserLinkBasic
    TfpBasic
End Enum
