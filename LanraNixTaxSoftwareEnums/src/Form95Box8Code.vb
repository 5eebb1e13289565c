' Coverage codes A to G, each Description pairing letter and label; NotSet is 0, the default.
Imports System.ComponentModel

Public Enum Form95Box8Code
    <Description("")>
    NotSet
    <Description("A. Small Business Health Options Program (SHOP)")>
    A
    <Description("B. Employer-sponsored coverage, except for an individual coverage HRA")>
    B
    <Description("C. Government-sponsored program")>
    C
    <Description("D. Individual market insurance")>
    D
    <Description("E. Multiemployer plan")>
    E
    <Description("F. Other designated minimum essential coverage")>
    F
    ''' <summary>
    ''' G covers the individual coverage HRA case that B's label excludes.
    ''' </summary>
    <Description("G. Employer-sponsored coverage that is an individual coverage HRA")>
    G
End Enum
