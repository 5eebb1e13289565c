Imports System.ComponentModel
''' <summary>
''' Unlike the -1 enums, NotSet here is 0, the default value.
''' </summary>
Public Enum KindOfEmployerEnum
    ''' <summary>
    ''' NotSet is 0 and has an empty Description.
    ''' </summary>
    <Description("")>
    NotSet
    ''' <summary>
    ''' NoneApply is 1. The None alias below equals it, so here None means 1, while IrsFormType.None
    ''' is 0.
    ''' </summary>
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
    ''' <summary>
    ''' The other names the code uses for a kind share its value and its label.
    ''' </summary>
    <Description("None Apply")> None = NoneApply
    ''' <summary>
    ''' Form501, Form501c, IsForm501c and t501c all equal NonGovt_501c, which is 2.
    ''' </summary>
    <Description("501c non-govt.")> Form501 = NonGovt_501c
    <Description("501c non-govt.")> Form501c = NonGovt_501c
    <Description("501c non-govt.")> IsForm501c = NonGovt_501c
    <Description("501c non-govt.")> t501c = NonGovt_501c
    ''' <summary>
    ''' StateOrLocalnonsect401c equals StateOrLocal_Non501c, which is 4.
    ''' </summary>
    <Description("State/local non-501c")> StateOrLocalnonsect401c = StateOrLocal_Non501c
    <Description("State/local non-501c")> StateLocalNon501c = StateOrLocal_Non501c
    <Description("State/local non-501c")> IsStateNon501c = StateOrLocal_Non501c
    <Description("State/local non-501c")> tStateLocalNon501c = StateOrLocal_Non501c
    ''' <summary>
    ''' The bare StateOrLocal equals StateOrLocal_501c at 3, not StateOrLocal_Non501c at 4.
    ''' </summary>
    <Description("State/local 501c")> StateOrLocal = StateOrLocal_501c
    <Description("State/local 501c")> StateLocal501c = StateOrLocal_501c
    <Description("State/local 501c")> IsState501c = StateOrLocal_501c
    <Description("State/local 501c")> tStateLocal501c = StateOrLocal_501c
    ''' <summary>
    ''' Federal, IsFederal and tFederal all equal FederalGovt, which is 5.
    ''' </summary>
    <Description("Federal govt.")> Federal = FederalGovt
    <Description("Federal govt.")> IsFederal = FederalGovt
    <Description("Federal govt.")> tFederal = FederalGovt
End Enum
