' Each member's value equals the number its Description starts with, e.g. Keno is 5 and reads "5 -
' Keno", because NotSet takes 0.
Imports System.ComponentModel


Public Enum W2GBox3CodesEnum
    <Description("")>
    NotSet
    <Description("1 - Horse racing")>
    Horse
    <Description("2 - Dog racing")>
    Dog
    <Description("3 - Jai-Alai")>
    Jai
    <Description("4 - State-conducted lottery")>
    State
    <Description("5 - Keno")>
    Keno
    <Description("6 - Bingo")>
    Bingo
    <Description("7 - Slot machines")>
    Slot
    <Description("8 - Poker winnings")>
    Poker
    <Description("9 - Other winnings")>
    Other
End Enum
