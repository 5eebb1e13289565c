' Codes 1 to 6 have values that match their digits, because NotSet takes 0.
Imports System.ComponentModel


Public Enum _99QCodesEnum
    <Description("")>
    NotSet
    <Description("1")>
    _1
    <Description("2")>
    _2
    <Description("3")>
    _3
    <Description("4")>
    _4
    <Description("5")>
    _5
    <Description("6")>
    _6
End Enum
