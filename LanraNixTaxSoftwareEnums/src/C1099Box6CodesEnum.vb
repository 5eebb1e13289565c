' Letter codes A to H, each described by its own letter; NotSet is 0, the default.
Imports System.ComponentModel


Public Enum C1099Box6CodesEnum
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
End Enum
