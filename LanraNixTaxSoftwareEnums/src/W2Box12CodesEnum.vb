Imports System.ComponentModel


''' <summary>
''' NotSet is 0, so A is 1. Each label equals its member name.
''' </summary>
Public Enum W2Box12CodesEnum
    ''' <summary>
    ''' NotSet is 0, the default, and has an empty label. A box 12 field never assigned therefore
    ''' holds NotSet.
    ''' </summary>
    <Description("")>
    NotSet
    <Description("A")>
    A
    <Description("B")>
    B
    <Description("C")>
    C
    <Description("D")>
    D
    <Description("E")>
    E
    <Description("F")>
    F
    <Description("G")>
    G
    <Description("H")>
    H
    <Description("J")>
    J
    <Description("K")>
    K
    <Description("L")>
    L
    <Description("M")>
    M
    <Description("N")>
    N
    <Description("P")>
    P
    <Description("Q")>
    Q
    <Description("R")>
    R
    <Description("S")>
    S
    <Description("T")>
    T
    <Description("V")>
    V
    <Description("W")>
    W
    <Description("Y")>
    Y
    <Description("Z")>
    Z
    ''' <summary>
    ''' AA is 23, continuing from Z at 22.
    ''' </summary>
    <Description("AA")>
    AA
    <Description("BB")>
    BB
    ''' <summary>
    ''' There is no CC member, so DD is 25, straight after BB at 24. The enum ends with HH at 29.
    ''' </summary>
    <Description("DD")>
    DD
    <Description("EE")>
    EE
    <Description("FF")>
    FF
    <Description("GG")>
    GG
    <Description("HH")>
    HH
End Enum
