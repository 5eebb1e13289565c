Imports System.ComponentModel


' when renaming a form update the filename prefix Const in common form
Public Enum IrsFormType
    ''' <summary>
    ''' Values are positional: None is 0, _1094B is 1 and _1097btc is 6.
    ''' </summary>
    NotSet = -1
    None
    <Description("1094-B")>
    _1094B
    <Description("1094-C")>
    _1094C
    <Description("1095-B")>
    _1095B
    <Description("1095-C")>
    _1095C
    <Description("1096")>
    _1096
    ''' <summary>
    ''' Members without a Description, such as this one, have no display label.
    ''' </summary>
    _1097btc
    <Description("1098")>
    _1098
    _1098c
    <Description("1098-E")>
    _1098e
    _1098q
    <Description("1098-T")>
    _1098t
    <Description("1099-A")>
    _1099a
    <Description("1099-B")>
    _1099b
    <Description("1099-C")>
    _1099c
    <Description("1099-CAP")>
    _1099cap
    <Description("1099-DIV")>
    _1099div
    <Description("1099-G")>
    _1099g
    <Description("1099-INT")>
    _1099int
    _1099k
    <Description("1099-LTC")>
    _1099ltc
    <Description("1099-MISC")>
    _1099misc
    <Description("1099-NEC")>
    _1099nec
    <Description("1099-OID")>
    _1099oid
    <Description("1099-PATR")>
    _1099patr
    <Description("1099-Q")>
    _1099q
    _1099qa
    <Description("1099-R")>
    _1099r
    <Description("1099-S")>
    _1099s
    <Description("1099-SA")>
    _1099sa
    <Description("3921")>
    _3921
    <Description("3922")>
    _3922
    <Description("5498")>
    _5498
    <Description("5498-ESA")>
    _5498esa
    _5498qa
    <Description("5498-SA")>
    _5498sa
    ''' <summary>
    ''' _W2 is 36 and _W3C is 40. IrsFormTypeWithRecipientEnum gives the same numbers to the
    ''' same names.
    ''' </summary>
    <Description("W-2")>
    _W2
    <Description("W-2C")>
    _W2c
    <Description("W-2G")>
    _W2g
    <Description("W-3")>
    _W3
    <Description("W-3C")>
    _W3C
End Enum
