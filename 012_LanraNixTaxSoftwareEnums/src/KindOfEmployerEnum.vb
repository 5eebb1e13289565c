Imports System.ComponentModel
''' <summary>
''' Unlike the -1 enums, NotSet here is 0, the default value.
''' </summary>
Public Enum KindOfEmployerEnum
    <Description("")>
    NotSet
    <Description("None Apply")>
    NoneApply
    <Description("501c non-govt.")>
    NonGovt_501c
    <Description("State/local 501c")>
    StateOrLocal_501c
    <Description("State/local non-501c")>
    StateOrLocal_Non501c
    <Description("Federal govt.")>
    FederalGovt
End Enum
