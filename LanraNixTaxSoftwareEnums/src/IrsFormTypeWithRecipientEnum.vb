''' <summary>
''' Form kinds numbered with gaps: no member holds 1 to 5 or 22.
''' </summary>
Public Enum IrsFormTypeWithRecipientEnum
    NotSet = -1
    NONE
    _1097btc = 6
    _1098
    _1098c
    _1098e
    _1098q
    _1098t
    _1099a
    _1099b
    _1099c
    _1099cap
    _1099div
    _1099g
    _1099int
    _1099k
    _1099ltc
    _1099misc
    ''' <summary>
    ''' Pinned to 23, after _1099misc at 21; _W3C ends at 40.
    ''' </summary>
    _1099oid = 23
    _1099patr
    _1099q
    _1099qa
    _1099r
    _1099s
    _1099sa
    _3921
    _3922
    _5498
    _5498esa
    _5498qa
    _5498sa
    _W2
    _W2c
    _W2g
    _W3
    _W3C
End Enum
