' Letters A, B, D, E and X are numbered 1 to 5 in listing order, so D is 3.
Imports System.ComponentModel


Public Enum _99BCodesEnum
    <Description("")>
    NotSet
    <Description("A")>
    A
    <Description("B")>
    B
    <Description("D")>
    D
    <Description("E")>
    E
    <Description("X")>
    X
End Enum
