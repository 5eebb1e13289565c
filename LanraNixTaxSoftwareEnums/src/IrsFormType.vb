Imports System.ComponentModel


' when renaming a form update the filename prefix Const in common form
Public Enum IrsFormType
    ''' <summary>
    ''' Values are positional: None is 0, _1094B is 1 and _1097btc is 6.
    ''' </summary>
    NotSet = -1
    ''' <summary>
    ''' None has no initializer, so VB gives it NotSet plus one, which is 0. Each later member
    ''' without an initializer counts on by one, so inserting a member above _W3C renumbers every
    ''' member after it. Because 0 is also the enum's default, an unassigned IrsFormType field holds
    ''' None, not NotSet.
    ''' </summary>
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
    ''' <summary>
    ''' _1098c is 8. Like its alias Form1098c further down, it has no Description.
    ''' </summary>
    _1098c
    <Description("1098-E")>
    _1098e
    ''' <summary>
    ''' _1098q is 10. It has no Description and no alias below.
    ''' </summary>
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
    <Description("1099-K")>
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
    ''' <summary>
    ''' _1099qa is 26, between _1099q at 25 and _1099r at 27. Neither it nor its alias Form1099qa
    ''' has a label.
    ''' </summary>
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
    ''' <summary>
    ''' _5498qa is 34. It and its alias Form5498QA are the only unlabeled 5498 entries.
    ''' </summary>
    _5498qa
    <Description("5498-SA")>
    _5498sa
    ''' <summary>
    ''' _W2 is 36 and _W3C is 40. IrsFormTypeWithRecipientEnum gives the same numbers to the
    ''' same names.
    ''' </summary>
    <Description("W-2")>
    _W2
    ''' <summary>
    ''' Counting on from _W2 at 36, _W2c is 37. Its aliases below, such as W2C and FED_W2C_W3C, take
    ''' the same number.
    ''' </summary>
    <Description("W-2C")>
    _W2c
    ''' <summary>
    ''' _W2g is 38, and its four aliases below all equal 38.
    ''' </summary>
    <Description("W-2G")>
    _W2g
    ''' <summary>
    ''' _W3 is 39. W2T below also equals 39, not _W2's 36.
    ''' </summary>
    <Description("W-3")>
    _W3
    ''' <summary>
    ''' _W3C ends the run of values that must stay in step with IrsFormTypeWithRecipientEnum. Any
    ''' member added before this line moves _W3C off 40.
    ''' </summary>
    <Description("W-3C")>
    _W3C
    ''' <summary>
    ''' Forms that 012 did not list, numbered on from _W3C. None of them has a label but 1099-H.
    ''' </summary>
    <Description("1099-H")>
    Form_1099_H
    ''' <summary>
    ''' Form1094 is 42 and is a value of its own, not an alias of _1094B at 1 or _1094C at 2.
    ''' Comparing it with either gives False.
    ''' </summary>
    Form1094
    ''' <summary>
    ''' Form1098F is 43, and no member of the 1098 group above shares that value.
    ''' </summary>
    Form1098F
    ''' <summary>
    ''' Form1099csa is 44.
    ''' </summary>
    Form1099csa
    ''' <summary>
    ''' Form1099lts is 45, a separate value from _1099ltc at 20.
    ''' </summary>
    Form1099lts
    ''' <summary>
    ''' Form1100db is 46.
    ''' </summary>
    Form1100db
    ''' <summary>
    ''' Form1300 is 47.
    ''' </summary>
    Form1300
    ''' <summary>
    ''' Form109500 is 48, and Form109501 is 49.
    ''' </summary>
    Form109500
    Form109501
    ''' <summary>
    ''' Form109503 follows Form109501 as 50, because values come from position and not from the
    ''' digits in the name. Form109504 is then 51.
    ''' </summary>
    Form109503
    Form109504
    ''' <summary>
    ''' Form80396 is 52.
    ''' </summary>
    Form80396
    ''' <summary>
    ''' Form8935 is 53.
    ''' </summary>
    Form8935
    ''' <summary>
    ''' Form8955SSA is 54.
    ''' </summary>
    Form8955SSA
    ''' <summary>
    ''' IrsFiling is 55.
    ''' </summary>
    IrsFiling
    ''' <summary>
    ''' IrsFilingaca is 56, the last implicit value. Every member below takes its value from an
    ''' earlier name, so 56 stays the highest value and no alias adds a new number.
    ''' </summary>
    IrsFilingaca
    ''' <summary>
    ''' The other spellings the code uses for a form share its value and its label.
    ''' </summary>
    <Description("1094-B")> F1094B = _1094B
    ''' <summary>
    ''' Each alias is set from a named member rather than a literal, so it moves with that member if
    ''' positions shift. Form1094B, like F1094B above, is 1. Enum.GetValues returns one entry per
    ''' name, so 1 appears once for each 1094-B spelling.
    ''' </summary>
    <Description("1094-B")> Form1094B = _1094B
    <Description("1094-B")> Form_1094B = _1094B
    <Description("1094-B")> IrsForm1094B = _1094B
    <Description("1094-C")> F1094C = _1094C
    ''' <summary>
    ''' Form1094C is 2.
    ''' </summary>
    <Description("1094-C")> Form1094C = _1094C
    <Description("1094-C")> Form_1094C = _1094C
    <Description("1094-C")> IrsForm1094C = _1094C
    <Description("1095-B")> F1095B = _1095B
    ''' <summary>
    ''' VB names are case-insensitive, so a new spelling must differ from every name here by more
    ''' than letter case. Form1095B is 3.
    ''' </summary>
    <Description("1095-B")> Form1095B = _1095B
    ''' <summary>
    ''' Form_1095_B has one more underscore than Form_1094B. Both are still plain aliases, and this
    ''' one is 3.
    ''' </summary>
    <Description("1095-B")> Form_1095_B = _1095B
    <Description("1095-B")> IrsForm1095B = _1095B
    <Description("1095-C")> F1095C = _1095C
    <Description("1095-C")> Form1095C = _1095C
    <Description("1095-C")> Form_1095_C = _1095C
    ''' <summary>
    ''' Frm1095C is 4. It is the only Frm spelling among the 1094 and 1095 forms.
    ''' </summary>
    <Description("1095-C")> Frm1095C = _1095C
    <Description("1095-C")> IrsForm1095C = _1095C
    <Description("1096")> F1096 = _1096
    <Description("1096")> Form1096 = _1096
    <Description("1096")> Form_1096 = _1096
    <Description("1096")> IrsForm1096 = _1096
    ''' <summary>
    ''' FED_1096 is 5, the same value as _1096.
    ''' </summary>
    <Description("1096")> FED_1096 = _1096
    ''' <summary>
    ''' _1097 and Form1097btc both equal 6 and, like _1097btc, carry no Description. Because
    ''' _1097btc is declared first, GetFormName reports "097BTC" for any of the three.
    ''' </summary>
    _1097 = _1097btc
    Form1097btc = _1097btc
    <Description("1098")> A1098 = _1098
    <Description("1098")> F1098 = _1098
    <Description("1098")> Form1098 = _1098
    <Description("1098")> Form_1098 = _1098
    <Description("1098")> Frm1098 = _1098
    <Description("1098")> IrsForm1098 = _1098
    <Description("1098")> FED_1098 = _1098
    ''' <summary>
    ''' Form1098c is 8 and unlabeled, matching _1098c.
    ''' </summary>
    Form1098c = _1098c
    <Description("1098-E")> A1098E = _1098e
    <Description("1098-E")> F1098E = _1098e
    <Description("1098-E")> f1098_E = _1098e
    <Description("1098-E")> Fcons1098e = _1098e
    <Description("1098-E")> Form1098E = _1098e
    <Description("1098-E")> Form_1098_E = _1098e
    <Description("1098-E")> Frm1098E = _1098e
    <Description("1098-E")> IrsForm1098E = _1098e
    ''' <summary>
    ''' FED_1098ET is 9, the same value as _1098e.
    ''' </summary>
    <Description("1098-E")> FED_1098ET = _1098e
    <Description("1098-T")> A1098T = _1098t
    <Description("1098-T")> F1098T = _1098t
    <Description("1098-T")> f1098_T = _1098t
    <Description("1098-T")> Form1098T = _1098t
    <Description("1098-T")> Form_1098_T = _1098t
    <Description("1098-T")> Frm1098T = _1098t
    <Description("1098-T")> IrsForm1098T = _1098t
    <Description("1099-A")> A1099A = _1099a
    <Description("1099-A")> F1099A = _1099a
    <Description("1099-A")> Form1099A = _1099a
    ''' <summary>
    ''' Form99A keeps only the last two digits of the form number, but it is still 12.
    ''' </summary>
    <Description("1099-A")> Form99A = _1099a
    <Description("1099-A")> Form_1099_A = _1099a
    <Description("1099-A")> Frm1099A = _1099a
    <Description("1099-A")> IrsForm1099A = _1099a
    ''' <summary>
    ''' FED_1099AC is 12, the _1099a value alone; it does not equal _1099c, which is 14.
    ''' </summary>
    <Description("1099-A")> FED_1099AC = _1099a
    <Description("1099-B")> A1099B = _1099b
    <Description("1099-B")> F1099B = _1099b
    <Description("1099-B")> Form1099B = _1099b
    <Description("1099-B")> Form99B = _1099b
    <Description("1099-B")> Form_1099_B = _1099b
    <Description("1099-B")> Frm1099B = _1099b
    <Description("1099-B")> IrsForm1099B = _1099b
    <Description("1099-B")> FED_1099B = _1099b
    <Description("1099-C")> A1099C = _1099c
    <Description("1099-C")> F1099C = _1099c
    <Description("1099-C")> Form1099c = _1099c
    <Description("1099-C")> Form99C = _1099c
    <Description("1099-C")> Form_1099_C = _1099c
    <Description("1099-C")> Frm1099C = _1099c
    <Description("1099-C")> IrsForm1099C = _1099c
    <Description("1099-CAP")> A1099CAP = _1099cap
    <Description("1099-CAP")> F1099Cap = _1099cap
    <Description("1099-CAP")> f1099_CAP = _1099cap
    <Description("1099-CAP")> Form1099Cap = _1099cap
    <Description("1099-CAP")> Form99CAP = _1099cap
    <Description("1099-CAP")> Form_1099_CAP = _1099cap
    <Description("1099-CAP")> Frm1099Cap = _1099cap
    <Description("1099-CAP")> IrsForm1099Cap = _1099cap
    <Description("1099-DIV")> A1099DIV = _1099div
    <Description("1099-DIV")> F1099Div = _1099div
    <Description("1099-DIV")> f1099_DIV = _1099div
    <Description("1099-DIV")> Form1099Div = _1099div
    <Description("1099-DIV")> Form99DIV = _1099div
    <Description("1099-DIV")> Form_1099_DIV = _1099div
    <Description("1099-DIV")> Frm1099Div = _1099div
    <Description("1099-DIV")> IrsForm1099Div = _1099div
    <Description("1099-DIV")> FED_1099DIV = _1099div
    <Description("1099-G")> A1099G = _1099g
    <Description("1099-G")> F1099G = _1099g
    <Description("1099-G")> Form1099g = _1099g
    <Description("1099-G")> Form99G = _1099g
    ''' <summary>
    ''' Form_1099_G_OR_1099_G_SSMARS is a single name for the single value 17.
    ''' </summary>
    <Description("1099-G")> Form_1099_G_OR_1099_G_SSMARS = _1099g
    <Description("1099-G")> Frm1099G = _1099g
    <Description("1099-G")> IrsForm1099G = _1099g
    <Description("1099-INT")> A1099INT = _1099int
    <Description("1099-INT")> F1099Int = _1099int
    <Description("1099-INT")> Form1099int = _1099int
    <Description("1099-INT")> Form99Int = _1099int
    <Description("1099-INT")> Form_1099_INT = _1099int
    <Description("1099-INT")> Frm1099INT = _1099int
    <Description("1099-INT")> IrsForm1099Int = _1099int
    <Description("1099-INT")> FED_1099INT = _1099int
    ''' <summary>
    ''' 1099-K has only these two aliases, both equal to 19.
    ''' </summary>
    <Description("1099-K")> Form1099k = _1099k
    <Description("1099-K")> Form_1099_K = _1099k
    <Description("1099-LTC")> A1099LTC = _1099ltc
    <Description("1099-LTC")> F1099Ltc = _1099ltc
    <Description("1099-LTC")> f1099_LTC = _1099ltc
    <Description("1099-LTC")> Form1099Ltc = _1099ltc
    <Description("1099-LTC")> Form99LTC = _1099ltc
    <Description("1099-LTC")> Form_1099_LTC = _1099ltc
    <Description("1099-LTC")> Frm1099Ltc = _1099ltc
    <Description("1099-LTC")> IrsForm1099Ltc = _1099ltc
    <Description("1099-MISC")> A1099MISC = _1099misc
    <Description("1099-MISC")> F1099Misc = _1099misc
    <Description("1099-MISC")> Form1099misc = _1099misc
    <Description("1099-MISC")> Form99MISC = _1099misc
    <Description("1099-MISC")> Form_1099_MISC = _1099misc
    ''' <summary>
    ''' Form_1099 and Frm1099 have no letter suffix, yet both equal _1099misc, 21. Enum.Parse on
    ''' either name therefore gives the 1099-MISC value.
    ''' </summary>
    <Description("1099-MISC")> Form_1099 = _1099misc
    <Description("1099-MISC")> Frm1099 = _1099misc
    <Description("1099-MISC")> IrsForm1099Misc = _1099misc
    ''' <summary>
    ''' FED_MISC is also 21.
    ''' </summary>
    <Description("1099-MISC")> FED_MISC = _1099misc
    <Description("1099-NEC")> A1099NEC = _1099nec
    <Description("1099-NEC")> F1099Nec = _1099nec
    <Description("1099-NEC")> Form1099nec = _1099nec
    <Description("1099-NEC")> Form99NEC = _1099nec
    <Description("1099-NEC")> Form_1099_NEC = _1099nec
    <Description("1099-NEC")> Frm1099Nec = _1099nec
    <Description("1099-NEC")> IrsForm1099Nec = _1099nec
    <Description("1099-OID")> A1099OID = _1099oid
    <Description("1099-OID")> F1099Oid = _1099oid
    <Description("1099-OID")> Form1099Oid = _1099oid
    <Description("1099-OID")> Form99OID = _1099oid
    <Description("1099-OID")> Form_1099_OID = _1099oid
    <Description("1099-OID")> Frm1099Oid = _1099oid
    <Description("1099-OID")> IrsForm1099Oid = _1099oid
    <Description("1099-PATR")> A1099PATR = _1099patr
    <Description("1099-PATR")> F1099Patr = _1099patr
    <Description("1099-PATR")> Form1099patr = _1099patr
    <Description("1099-PATR")> Form99PATR = _1099patr
    <Description("1099-PATR")> Form_1099_PATR = _1099patr
    <Description("1099-PATR")> Frm1099Patr = _1099patr
    <Description("1099-PATR")> IrsForm1099Patr = _1099patr
    <Description("1099-Q")> A1099Q = _1099q
    <Description("1099-Q")> F1099Q = _1099q
    <Description("1099-Q")> Form1099Q = _1099q
    <Description("1099-Q")> Form99Q = _1099q
    <Description("1099-Q")> Form_1099_Q = _1099q
    <Description("1099-Q")> Frm1099Q = _1099q
    <Description("1099-Q")> IrsForm1099Q = _1099q
    ''' <summary>
    ''' Form1099qa is 26 and unlabeled, like _1099qa.
    ''' </summary>
    Form1099qa = _1099qa
    <Description("1099-R")> A1099R = _1099r
    <Description("1099-R")> F1099R = _1099r
    <Description("1099-R")> Form1099r = _1099r
    <Description("1099-R")> Form99R = _1099r
    <Description("1099-R")> Form_1099_R = _1099r
    <Description("1099-R")> Frm1099R = _1099r
    <Description("1099-R")> IrsForm1099R = _1099r
    ''' <summary>
    ''' FED_1099R_5498 is 27, the _1099r value; it does not equal _5498, which is 32.
    ''' </summary>
    <Description("1099-R")> FED_1099R_5498 = _1099r
    <Description("1099-S")> A1099S = _1099s
    <Description("1099-S")> F1099S = _1099s
    <Description("1099-S")> Form1099S = _1099s
    <Description("1099-S")> Form99S = _1099s
    <Description("1099-S")> Form_1099_S = _1099s
    <Description("1099-S")> Frm1099S = _1099s
    <Description("1099-S")> IrsForm1099S = _1099s
    <Description("1099-S")> FED_1099S = _1099s
    ''' <summary>
    ''' A1099MSA is 29, the _1099sa value.
    ''' </summary>
    <Description("1099-SA")> A1099MSA = _1099sa
    <Description("1099-SA")> F1099Sa = _1099sa
    ''' <summary>
    ''' f1099_SaMa is also 29.
    ''' </summary>
    <Description("1099-SA")> f1099_SaMa = _1099sa
    <Description("1099-SA")> Form1099sa = _1099sa
    <Description("1099-SA")> Form99SA = _1099sa
    <Description("1099-SA")> Form_1099_SA = _1099sa
    <Description("1099-SA")> Frm1099Sa = _1099sa
    <Description("1099-SA")> IrsForm1099Sa = _1099sa
    <Description("3921")> A3921 = _3921
    <Description("3921")> F3921 = _3921
    <Description("3921")> Form3921 = _3921
    <Description("3921")> Frm3921 = _3921
    <Description("3921")> IrsForm3921 = _3921
    <Description("3922")> A3922 = _3922
    <Description("3922")> F3922 = _3922
    <Description("3922")> Form3922 = _3922
    <Description("3922")> Frm3922 = _3922
    <Description("3922")> IrsForm3922 = _3922
    <Description("5498")> A5498 = _5498
    <Description("5498")> F5498 = _5498
    <Description("5498")> Form5498 = _5498
    <Description("5498")> Form_5498 = _5498
    <Description("5498")> Frm5498 = _5498
    <Description("5498")> IrsForm5498 = _5498
    <Description("5498-ESA")> A5498ESA = _5498esa
    <Description("5498-ESA")> F5498Esa = _5498esa
    <Description("5498-ESA")> f5498_ESA = _5498esa
    <Description("5498-ESA")> Form5498Esa = _5498esa
    <Description("5498-ESA")> Form_5498_ESA = _5498esa
    <Description("5498-ESA")> Frm5498Esa = _5498esa
    <Description("5498-ESA")> IrsForm5498Esa = _5498esa
    ''' <summary>
    ''' Form5498QA is 34 and has no label.
    ''' </summary>
    Form5498QA = _5498qa
    <Description("5498-SA")> A5498SA = _5498sa
    <Description("5498-SA")> F5498Sa = _5498sa
    ''' <summary>
    ''' f5498_SaMa is 35, the _5498sa value.
    ''' </summary>
    <Description("5498-SA")> f5498_SaMa = _5498sa
    <Description("5498-SA")> Form5498Sa = _5498sa
    <Description("5498-SA")> Form_5498_SA = _5498sa
    <Description("5498-SA")> Frm5498Sa = _5498sa
    <Description("5498-SA")> IrsForm5498Sa = _5498sa
    <Description("W-2")> FW2 = _W2
    <Description("W-2")> FormW2 = _W2
    <Description("W-2")> Form_W2 = _W2
    <Description("W-2")> Form_W_2 = _W2
    <Description("W-2")> FrmW2 = _W2
    <Description("W-2")> IrsFormW2 = _W2
    <Description("W-2")> W2 = _W2
    <Description("W-2")> W_2 = _W2
    ''' <summary>
    ''' FED_W2_W3 is 36, the _W2 value; _W3 is 39.
    ''' </summary>
    <Description("W-2")> FED_W2_W3 = _W2
    <Description("W-2C")> FW2C = _W2c
    <Description("W-2C")> FormW2C = _W2c
    <Description("W-2C")> IrsFormW2C = _W2c
    <Description("W-2C")> W2C = _W2c
    <Description("W-2C")> W2CForm = _W2c
    ''' <summary>
    ''' FED_W2C_W3C is 37, the _W2c value, not _W3C at 40.
    ''' </summary>
    <Description("W-2C")> FED_W2C_W3C = _W2c
    <Description("W-2G")> FormW2G = _W2g
    <Description("W-2G")> Form_W_2G = _W2g
    <Description("W-2G")> IrsFormW2G = _W2g
    <Description("W-2G")> W2G = _W2g
    <Description("W-3")> FW3 = _W3
    <Description("W-3")> FormW3 = _W3
    <Description("W-3")> Form_W3 = _W3
    <Description("W-3")> IrsFormW3 = _W3
    ''' <summary>
    ''' W2T is 39, the _W3 value, and carries the W-3 label.
    ''' </summary>
    <Description("W-3")> W2T = _W3
    <Description("W-3")> W3 = _W3
    <Description("W-3C")> FW3C = _W3C
    <Description("W-3C")> FormW3C = _W3C
    <Description("W-3C")> Form_W3C = _W3C
    <Description("W-3C")> IrsFormW3C = _W3C
    ''' <summary>
    ''' W3C is 40, the same as _W3C. The two are separate names because VB counts the leading
    ''' underscore as part of the name.
    ''' </summary>
    <Description("W-3C")> W3C = _W3C
End Enum
