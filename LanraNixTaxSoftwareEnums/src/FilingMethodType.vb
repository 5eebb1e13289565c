' NotSet is -1, so the default value 0 is _A, labeled All.
Imports System.ComponentModel

Public Enum FilingMethodType
    <Description("")>
    NotSet = -1
    <Description("All")>
    _A
    <Description("E-File")>
    _E
    <Description("Paper")>
    _P
End Enum
