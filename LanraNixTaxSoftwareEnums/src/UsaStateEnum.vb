' Places keyed by two-letter code, with the full name as Description; NotSet is -1 and the rest
' count up from 0 in listing order, AL through WY giving 0 to 55, so inserting or moving a line
' renumbers everything after it.
Imports System.ComponentModel

Public Enum UsaStateEnum
    <Description("")>
    NotSet = -1
    ''' <summary>
    ''' AL holds 0, so a field never assigned reads as Alabama rather than NotSet.
    ''' </summary>
    <Description("Alabama")>
    AL
    <Description("Alaska")>
    AK
    <Description("Arkansas")>
    AR
    ''' <summary>
    ''' Brackets let a Visual Basic keyword serve as a member name; ToString still gives AS.
    ''' </summary>
    <Description("American Samoa")>
    [AS]
    <Description("Arizona")>
    AZ
    <Description("California")>
    CA
    <Description("Colorado")>
    CO
    <Description("Connecticut")>
    CT
    <Description("District of Columbia")>
    DC
    <Description("Delaware")>
    DE
    <Description("Florida")>
    FL
    <Description("Georgia")>
    GA
    <Description("Guam")>
    GU
    <Description("Hawaii")>
    HI
    <Description("Iowa")>
    IA
    <Description("Idaho")>
    ID
    <Description("Illinois")>
    IL
    <Description("Indiana")>
    [IN]
    <Description("Kansas")>
    KS
    <Description("Kentucky")>
    KY
    <Description("Louisiana")>
    LA
    <Description("Massachusetts")>
    MA
    <Description("Maryland")>
    MD
    <Description("Maine")>
    [ME]
    <Description("Michigan")>
    MI
    <Description("Minnesota")>
    MN
    <Description("Missouri")>
    MO
    <Description("Nothern Mariana Islands")>
    MP
    <Description("Mississippi")>
    MS
    <Description("Montana")>
    MT
    <Description("North Carolina")>
    NC
    <Description("North Dakota")>
    ND
    <Description("Nebraska")>
    [NE]
    <Description("New Hampshire")>
    NH
    <Description("New Jersey")>
    NJ
    <Description("New Mexico")>
    NM
    <Description("Nevada")>
    NV
    <Description("New York")>
    NY
    ''' <summary>
    ''' OK (38) comes before OH (39) and RI (42) before PR (43), so values do not follow
    ''' alphabetical code order.
    ''' </summary>
    <Description("Oklahoma")>
    OK
    <Description("Ohio")>
    OH
    <Description("Oregon")>
    [OR]
    <Description("Pennsylvania")>
    PA
    <Description("Rhode Island")>
    RI
    <Description("Puerto Rico")>
    PR
    <Description("South Carolina")>
    SC
    <Description("South Dakota")>
    SD
    <Description("Tennessee")>
    TN
    <Description("Texas")>
    TX
    <Description("Utah")>
    UT
    <Description("Virginia")>
    VA
    <Description("Virgin Islands")>
    VI
    <Description("Vermont")>
    VT
    <Description("Washington")>
    WA
    <Description("Wisconsin")>
    WI
    <Description("West Virginia")>
    WV
    <Description("Wyoming")>
    WY
End Enum
