' Copies what is on screen into the view model Vm and then calls CopyDataToList. The copy runs in
' a fixed order: the filer and employer header fields first, then the corrected and void flags,
' then eighteen numbered rows from 17 through 34. Most text is trimmed, the state is upper-cased,
' and the postal code is cleaned up and joined to the selected country. In each row the name parts
' come from labels, the TIN from a text box and the date of birth from a date picker's text. Each
' row's thirteen coverage checkboxes are copied as raw check states.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities
Imports LanraNix.Utilities.Constants

Partial Public Class IrsForm1095Buc
    Inherits UserControl

    ''' <summary>
    ''' Reads only from controls and the _payerId field and never reads Vm back. Every listed Vm
    ''' property is overwritten on each call, and a blank control stores an empty string.
    ''' CopyDataToList is the final step.
    ''' </summary>
    Private Sub CopyViewToVm()
        ' The filer id comes from the _payerId field rather than from a control, so Vm gets
        ' whatever that field holds when this runs.
        Vm.CurrFilerId = _payerId
        ' Unlike the fields around it, the recipient date of birth is copied without Trim, so any
        ' spaces around it reach Vm unchanged.
        Vm.RecipientDob = txtRecipientDob.Text
        Vm.FilerTelephone = txtFilerPhone.Text.Trim
        Vm.EmployerName = txtEmployerName.Text.Trim
        Vm.EmployerStreet = txtEmployerStreet.Text.Trim
        Vm.EmployerEin = txtEmployerEin.Text.Trim
        Vm.EmployerCity = txtEmployerCity.Text.Trim
        ' Trimmed and then upper-cased, so an entry of " ny " is stored as "NY".
        Vm.EmployerState = txtEmployerState.Text.Trim.ToUpper
        ' Hyphens are removed only when the trimmed text is exactly six characters. "12345-"
        ' becomes "12345", while "12345-6789" has ten characters and keeps its hyphen. A
        ' six-character value with no hyphen, such as "K1A0B6", passes through unchanged.
        If txtEmployerPostal.Text.Trim.Length = 6 Then
            Vm.Postal = txtEmployerPostal.Text.Trim.Replace("-", String.Empty)
        Else
            Vm.Postal = txtEmployerPostal.Text.Trim
        End If
        ' Country stores the combo's SelectedValue, which follows the combo's value binding rather
        ' than its display text.
        Vm.Country = cboCountry.SelectedValue
        ' Joins the country value and the cleaned postal code with a pipe, so country "US" and
        ' postal "12345-" give "US|12345". The blank test uses the trimmed box text, not
        ' Vm.Postal, so an empty box yields an empty string whatever country is chosen. IIf
        ' evaluates both branches, so the concatenation runs even when the result is empty.
        Vm.EmployerPostal = IIf(String.IsNullOrEmpty(txtEmployerPostal.Text.Trim), "", cboCountry.SelectedValue + "|" + Vm.Postal)
        ' Mid with start 1 and length 1 keeps only the first character of the combo text, so
        ' "A..." gives "A". Empty text gives an empty string instead of raising an error.
        Vm.OriginCoverage = Mid(cbbCodeA.Text.Trim, 1, 1)

        ' IsCorrected takes the checkbox's Checked Boolean directly.
        Vm.IsCorrected = chkIsCorrected.Checked
        ' IsVoid converts CheckState instead. Unchecked (0) gives False, while both Checked (1)
        ' and Indeterminate (2) give True, so an indeterminate mark counts as void.
        Vm.IsVoid = CBool(chkIsVoid.CheckState)


        'part 3
        Vm.L17FirstName = lblL17_FirstName.Text.Trim
        ' Row 17's name parts are read from labels, not text boxes, so they record whatever those
        ' labels currently display. The MI label feeds the Midname property.
        Vm.L17Midname = lblL17_MI.Text.Trim
        Vm.L17LastName = lblL17_LastName.Text.Trim
        Vm.L17Suffix = lblL17_Suffix.Text.Trim
        ' The TIN is only trimmed. Hyphens or spaces inside the value are kept as typed.
        Vm.L17Tin = txtL17_TIN.Text.Trim
        ' The date of birth is taken from the date picker's Text, so the stored string follows the
        ' picker's display format rather than a fixed one.
        Vm.L17Dob = DtpL17_Dob.Text.Trim
        ' The all-months flag and the twelve monthly flags are copied independently. Nothing here
        ' checks them against each other, so Vm can hold all-months checked next to unchecked
        ' months.
        Vm.Is17AllMonths = chkIs17AllMonths.CheckState
        ' Each month flag takes the raw CheckState value, not a Boolean conversion like IsVoid, so
        ' an indeterminate box passes through as its own state.
        Vm.Is17Jan = chkIs17Jan.CheckState
        Vm.Is17Feb = chkIs17Feb.CheckState
        Vm.Is17Mar = chkIs17Mar.CheckState
        Vm.Is17April = chkIs17April.CheckState
        Vm.Is17May = chkIs17May.CheckState
        Vm.Is17June = chkIs17June.CheckState
        Vm.Is17July = chkIs17July.CheckState
        Vm.Is17Aug = chkIs17Aug.CheckState
        Vm.Is17Sep = chkIs17Sep.CheckState
        Vm.Is17Oct = chkIs17Oct.CheckState
        Vm.Is17Nov = chkIs17Nov.CheckState
        Vm.Is17Dec = chkIs17Dec.CheckState
        ' Row 18 repeats row 17's pattern. Every control name carries the row number, and the
        ' matching Vm properties must use the same number or the values land on another row.
        Vm.L18FirstName = lblL18_FirstName.Text.Trim
        Vm.L18Midname = lblL18_MI.Text.Trim
        Vm.L18LastName = lblL18_LastName.Text.Trim
        Vm.L18Suffix = lblL18_Suffix.Text.Trim
        Vm.L18Tin = txtL18_TIN.Text.Trim
        Vm.L18Dob = DtpL18_Dob.Text.Trim
        Vm.Is18AllMonths = chkIs18AllMonths.CheckState
        Vm.Is18Jan = chkIs18Jan.CheckState
        Vm.Is18Feb = chkIs18Feb.CheckState
        Vm.Is18Mar = chkIs18Mar.CheckState
        Vm.Is18April = chkIs18April.CheckState
        Vm.Is18May = chkIs18May.CheckState
        Vm.Is18June = chkIs18June.CheckState
        Vm.Is18July = chkIs18July.CheckState
        Vm.Is18Aug = chkIs18Aug.CheckState
        Vm.Is18Sep = chkIs18Sep.CheckState
        Vm.Is18Oct = chkIs18Oct.CheckState
        Vm.Is18Nov = chkIs18Nov.CheckState
        Vm.Is18Dec = chkIs18Dec.CheckState
        ' In row 19, a blank label or TIN box is stored as an empty string, because trimming empty
        ' text leaves it empty.
        Vm.L19FirstName = lblL19_FirstName.Text.Trim
        Vm.L19Midname = lblL19_MI.Text.Trim
        Vm.L19LastName = lblL19_LastName.Text.Trim
        Vm.L19Suffix = lblL19_Suffix.Text.Trim
        Vm.L19Tin = txtL19_TIN.Text.Trim
        Vm.L19Dob = DtpL19_Dob.Text.Trim
        Vm.Is19AllMonths = chkIs19AllMonths.CheckState
        Vm.Is19Jan = chkIs19Jan.CheckState
        Vm.Is19Feb = chkIs19Feb.CheckState
        Vm.Is19Mar = chkIs19Mar.CheckState
        Vm.Is19April = chkIs19April.CheckState
        Vm.Is19May = chkIs19May.CheckState
        Vm.Is19June = chkIs19June.CheckState
        Vm.Is19July = chkIs19July.CheckState
        Vm.Is19Aug = chkIs19Aug.CheckState
        Vm.Is19Sep = chkIs19Sep.CheckState
        Vm.Is19Oct = chkIs19Oct.CheckState
        Vm.Is19Nov = chkIs19Nov.CheckState
        Vm.Is19Dec = chkIs19Dec.CheckState
        ' In row 20, the month flags run January to December in calendar order. April, June and
        ' July are spelled out in both the checkbox and property names, while the other months are
        ' abbreviated.
        Vm.L20FirstName = lblL20_FirstName.Text.Trim
        Vm.L20Midname = lblL20_MI.Text.Trim
        Vm.L20LastName = lblL20_LastName.Text.Trim
        Vm.L20Suffix = lblL20_Suffix.Text.Trim
        Vm.L20Tin = txtL20_TIN.Text.Trim
        Vm.L20Dob = DtpL20_Dob.Text.Trim
        Vm.Is20AllMonths = chkIs20AllMonths.CheckState
        Vm.Is20Jan = chkIs20Jan.CheckState
        Vm.Is20Feb = chkIs20Feb.CheckState
        Vm.Is20Mar = chkIs20Mar.CheckState
        Vm.Is20April = chkIs20April.CheckState
        Vm.Is20May = chkIs20May.CheckState
        Vm.Is20June = chkIs20June.CheckState
        Vm.Is20July = chkIs20July.CheckState
        Vm.Is20Aug = chkIs20Aug.CheckState
        Vm.Is20Sep = chkIs20Sep.CheckState
        Vm.Is20Oct = chkIs20Oct.CheckState
        Vm.Is20Nov = chkIs20Nov.CheckState
        Vm.Is20Dec = chkIs20Dec.CheckState

        ' In row 21, only the TIN and the date of birth come from editable controls. The names
        ' come from labels, so typing into the row changes just those two values here.
        Vm.L21FirstName = lblL21_FirstName.Text.Trim
        Vm.L21Midname = lblL21_MI.Text.Trim
        Vm.L21LastName = lblL21_LastName.Text.Trim
        Vm.L21Suffix = lblL21_Suffix.Text.Trim
        Vm.L21Tin = txtL21_TIN.Text.Trim
        Vm.L21Dob = DtpL21_Dob.Text.Trim
        Vm.Is21AllMonths = chkIs21AllMonths.CheckState
        Vm.Is21Jan = chkIs21Jan.CheckState
        Vm.Is21Feb = chkIs21Feb.CheckState
        Vm.Is21Mar = chkIs21Mar.CheckState
        Vm.Is21April = chkIs21April.CheckState
        Vm.Is21May = chkIs21May.CheckState
        Vm.Is21June = chkIs21June.CheckState
        Vm.Is21July = chkIs21July.CheckState
        Vm.Is21Aug = chkIs21Aug.CheckState
        Vm.Is21Sep = chkIs21Sep.CheckState
        Vm.Is21Oct = chkIs21Oct.CheckState
        Vm.Is21Nov = chkIs21Nov.CheckState
        Vm.Is21Dec = chkIs21Dec.CheckState
        ' In row 22, trimming removes leading and trailing spaces from the TIN box, but spaces
        ' inside the value stay.
        Vm.L22FirstName = lblL22_FirstName.Text.Trim
        Vm.L22Midname = lblL22_MI.Text.Trim
        Vm.L22LastName = lblL22_LastName.Text.Trim
        Vm.L22Suffix = lblL22_Suffix.Text.Trim
        Vm.L22Tin = txtL22_TIN.Text.Trim
        Vm.L22Dob = DtpL22_Dob.Text.Trim
        Vm.Is22AllMonths = chkIs22AllMonths.CheckState
        Vm.Is22Jan = chkIs22Jan.CheckState
        Vm.Is22Feb = chkIs22Feb.CheckState
        Vm.Is22Mar = chkIs22Mar.CheckState
        Vm.Is22April = chkIs22April.CheckState
        Vm.Is22May = chkIs22May.CheckState
        Vm.Is22June = chkIs22June.CheckState
        Vm.Is22July = chkIs22July.CheckState
        Vm.Is22Aug = chkIs22Aug.CheckState
        Vm.Is22Sep = chkIs22Sep.CheckState
        Vm.Is22Oct = chkIs22Oct.CheckState
        Vm.Is22Nov = chkIs22Nov.CheckState
        Vm.Is22Dec = chkIs22Dec.CheckState
        ' In row 23, the suffix is copied even when its label is empty, so clearing that label
        ' clears Vm's suffix as well.
        Vm.L23FirstName = lblL23_FirstName.Text.Trim
        Vm.L23Midname = lblL23_MI.Text.Trim
        Vm.L23LastName = lblL23_LastName.Text.Trim
        Vm.L23Suffix = lblL23_Suffix.Text.Trim
        Vm.L23Tin = txtL23_TIN.Text.Trim
        Vm.L23Dob = DtpL23_Dob.Text.Trim
        Vm.Is23AllMonths = chkIs23AllMonths.CheckState
        Vm.Is23Jan = chkIs23Jan.CheckState
        Vm.Is23Feb = chkIs23Feb.CheckState
        Vm.Is23Mar = chkIs23Mar.CheckState
        Vm.Is23April = chkIs23April.CheckState
        Vm.Is23May = chkIs23May.CheckState
        Vm.Is23June = chkIs23June.CheckState
        Vm.Is23July = chkIs23July.CheckState
        Vm.Is23Aug = chkIs23Aug.CheckState
        Vm.Is23Sep = chkIs23Sep.CheckState
        Vm.Is23Oct = chkIs23Oct.CheckState
        Vm.Is23Nov = chkIs23Nov.CheckState
        Vm.Is23Dec = chkIs23Dec.CheckState
        ' Each row copies thirteen checkbox states, so across rows 17 to 34 this method writes 234
        ' coverage flags.
        Vm.L24FirstName = lblL24_FirstName.Text.Trim
        Vm.L24Midname = lblL24_MI.Text.Trim
        Vm.L24LastName = lblL24_LastName.Text.Trim
        Vm.L24Suffix = lblL24_Suffix.Text.Trim
        Vm.L24Tin = txtL24_TIN.Text.Trim
        Vm.L24Dob = DtpL24_Dob.Text.Trim
        Vm.Is24AllMonths = chkIs24AllMonths.CheckState
        Vm.Is24Jan = chkIs24Jan.CheckState
        Vm.Is24Feb = chkIs24Feb.CheckState
        Vm.Is24Mar = chkIs24Mar.CheckState
        Vm.Is24April = chkIs24April.CheckState
        Vm.Is24May = chkIs24May.CheckState
        Vm.Is24June = chkIs24June.CheckState
        Vm.Is24July = chkIs24July.CheckState
        Vm.Is24Aug = chkIs24Aug.CheckState
        Vm.Is24Sep = chkIs24Sep.CheckState
        Vm.Is24Oct = chkIs24Oct.CheckState
        Vm.Is24Nov = chkIs24Nov.CheckState
        Vm.Is24Dec = chkIs24Dec.CheckState
        ' No row is skipped, so in row 25 an empty name still overwrites Vm with empty strings and
        ' copies all thirteen check states.
        Vm.L25FirstName = lblL25_FirstName.Text.Trim
        Vm.L25Midname = lblL25_MI.Text.Trim
        Vm.L25LastName = lblL25_LastName.Text.Trim
        Vm.L25Suffix = lblL25_Suffix.Text.Trim
        Vm.L25Tin = txtL25_TIN.Text.Trim
        Vm.L25Dob = DtpL25_Dob.Text.Trim
        Vm.Is25AllMonths = chkIs25AllMonths.CheckState
        Vm.Is25Jan = chkIs25Jan.CheckState
        Vm.Is25Feb = chkIs25Feb.CheckState
        Vm.Is25Mar = chkIs25Mar.CheckState
        Vm.Is25April = chkIs25April.CheckState
        Vm.Is25May = chkIs25May.CheckState
        Vm.Is25June = chkIs25June.CheckState
        Vm.Is25July = chkIs25July.CheckState
        Vm.Is25Aug = chkIs25Aug.CheckState
        Vm.Is25Sep = chkIs25Sep.CheckState
        Vm.Is25Oct = chkIs25Oct.CheckState
        Vm.Is25Nov = chkIs25Nov.CheckState
        Vm.Is25Dec = chkIs25Dec.CheckState

        ' From row 26 the same pattern continues through row 34. Adding a row means a new set of
        ' controls plus matching Vm properties, because nothing here loops over rows.
        Vm.L26FirstName = lblL26_FirstName.Text.Trim
        Vm.L26Midname = lblL26_MI.Text.Trim
        Vm.L26LastName = lblL26_LastName.Text.Trim
        Vm.L26Suffix = lblL26_Suffix.Text.Trim
        Vm.L26Tin = txtL26_TIN.Text.Trim
        Vm.L26Dob = DtpL26_Dob.Text.Trim
        Vm.Is26AllMonths = chkIs26AllMonths.CheckState
        Vm.Is26Jan = chkIs26Jan.CheckState
        Vm.Is26Feb = chkIs26Feb.CheckState
        Vm.Is26Mar = chkIs26Mar.CheckState
        Vm.Is26April = chkIs26April.CheckState
        Vm.Is26May = chkIs26May.CheckState
        Vm.Is26June = chkIs26June.CheckState
        Vm.Is26July = chkIs26July.CheckState
        Vm.Is26Aug = chkIs26Aug.CheckState
        Vm.Is26Sep = chkIs26Sep.CheckState
        Vm.Is26Oct = chkIs26Oct.CheckState
        Vm.Is26Nov = chkIs26Nov.CheckState
        Vm.Is26Dec = chkIs26Dec.CheckState
        Vm.L27FirstName = lblL27_FirstName.Text.Trim
        Vm.L27Midname = lblL27_MI.Text.Trim
        Vm.L27LastName = lblL27_LastName.Text.Trim
        Vm.L27Suffix = lblL27_Suffix.Text.Trim
        Vm.L27Tin = txtL27_TIN.Text.Trim
        Vm.L27Dob = DtpL27_Dob.Text.Trim
        Vm.Is27AllMonths = chkIs27AllMonths.CheckState
        Vm.Is27Jan = chkIs27Jan.CheckState
        Vm.Is27Feb = chkIs27Feb.CheckState
        Vm.Is27Mar = chkIs27Mar.CheckState
        Vm.Is27April = chkIs27April.CheckState
        Vm.Is27May = chkIs27May.CheckState
        Vm.Is27June = chkIs27June.CheckState
        Vm.Is27July = chkIs27July.CheckState
        Vm.Is27Aug = chkIs27Aug.CheckState
        Vm.Is27Sep = chkIs27Sep.CheckState
        Vm.Is27Oct = chkIs27Oct.CheckState
        Vm.Is27Nov = chkIs27Nov.CheckState
        Vm.Is27Dec = chkIs27Dec.CheckState
        ' In row 28, all six text values are trimmed, including the date picker text, so padding
        ' around the displayed date is dropped the same way.
        Vm.L28FirstName = lblL28_FirstName.Text.Trim
        Vm.L28Midname = lblL28_MI.Text.Trim
        Vm.L28LastName = lblL28_LastName.Text.Trim
        Vm.L28Suffix = lblL28_Suffix.Text.Trim
        Vm.L28Tin = txtL28_TIN.Text.Trim
        Vm.L28Dob = DtpL28_Dob.Text.Trim
        Vm.Is28AllMonths = chkIs28AllMonths.CheckState
        Vm.Is28Jan = chkIs28Jan.CheckState
        Vm.Is28Feb = chkIs28Feb.CheckState
        Vm.Is28Mar = chkIs28Mar.CheckState
        Vm.Is28April = chkIs28April.CheckState
        Vm.Is28May = chkIs28May.CheckState
        Vm.Is28June = chkIs28June.CheckState
        Vm.Is28July = chkIs28July.CheckState
        Vm.Is28Aug = chkIs28Aug.CheckState
        Vm.Is28Sep = chkIs28Sep.CheckState
        Vm.Is28Oct = chkIs28Oct.CheckState
        Vm.Is28Nov = chkIs28Nov.CheckState
        Vm.Is28Dec = chkIs28Dec.CheckState
        Vm.L29FirstName = lblL29_FirstName.Text.Trim
        Vm.L29Midname = lblL29_MI.Text.Trim
        Vm.L29LastName = lblL29_LastName.Text.Trim
        Vm.L29Suffix = lblL29_Suffix.Text.Trim
        Vm.L29Tin = txtL29_TIN.Text.Trim
        Vm.L29Dob = DtpL29_Dob.Text.Trim
        Vm.Is29AllMonths = chkIs29AllMonths.CheckState
        Vm.Is29Jan = chkIs29Jan.CheckState
        Vm.Is29Feb = chkIs29Feb.CheckState
        Vm.Is29Mar = chkIs29Mar.CheckState
        Vm.Is29April = chkIs29April.CheckState
        Vm.Is29May = chkIs29May.CheckState
        Vm.Is29June = chkIs29June.CheckState
        Vm.Is29July = chkIs29July.CheckState
        Vm.Is29Aug = chkIs29Aug.CheckState
        Vm.Is29Sep = chkIs29Sep.CheckState
        Vm.Is29Oct = chkIs29Oct.CheckState
        Vm.Is29Nov = chkIs29Nov.CheckState
        Vm.Is29Dec = chkIs29Dec.CheckState
        ' Row 30 writes nineteen Vm properties, like every row: four name parts, the TIN, the date
        ' of birth and thirteen coverage states.
        Vm.L30FirstName = lblL30_FirstName.Text.Trim
        Vm.L30Midname = lblL30_MI.Text.Trim
        Vm.L30LastName = lblL30_LastName.Text.Trim
        Vm.L30Suffix = lblL30_Suffix.Text.Trim
        Vm.L30Tin = txtL30_TIN.Text.Trim
        Vm.L30Dob = DtpL30_Dob.Text.Trim
        Vm.Is30AllMonths = chkIs30AllMonths.CheckState
        Vm.Is30Jan = chkIs30Jan.CheckState
        Vm.Is30Feb = chkIs30Feb.CheckState
        Vm.Is30Mar = chkIs30Mar.CheckState
        Vm.Is30April = chkIs30April.CheckState
        Vm.Is30May = chkIs30May.CheckState
        Vm.Is30June = chkIs30June.CheckState
        Vm.Is30July = chkIs30July.CheckState
        Vm.Is30Aug = chkIs30Aug.CheckState
        Vm.Is30Sep = chkIs30Sep.CheckState
        Vm.Is30Oct = chkIs30Oct.CheckState
        Vm.Is30Nov = chkIs30Nov.CheckState
        Vm.Is30Dec = chkIs30Dec.CheckState
        Vm.L31FirstName = lblL31_FirstName.Text.Trim
        Vm.L31Midname = lblL31_MI.Text.Trim
        Vm.L31LastName = lblL31_LastName.Text.Trim
        Vm.L31Suffix = lblL31_Suffix.Text.Trim
        Vm.L31Tin = txtL31_TIN.Text.Trim
        Vm.L31Dob = DtpL31_Dob.Text.Trim
        Vm.Is31AllMonths = chkIs31AllMonths.CheckState
        Vm.Is31Jan = chkIs31Jan.CheckState
        Vm.Is31Feb = chkIs31Feb.CheckState
        Vm.Is31Mar = chkIs31Mar.CheckState
        Vm.Is31April = chkIs31April.CheckState
        Vm.Is31May = chkIs31May.CheckState
        Vm.Is31June = chkIs31June.CheckState
        Vm.Is31July = chkIs31July.CheckState
        Vm.Is31Aug = chkIs31Aug.CheckState
        Vm.Is31Sep = chkIs31Sep.CheckState
        Vm.Is31Oct = chkIs31Oct.CheckState
        Vm.Is31Nov = chkIs31Nov.CheckState
        Vm.Is31Dec = chkIs31Dec.CheckState
        Vm.L32FirstName = lblL32_FirstName.Text.Trim
        Vm.L32Midname = lblL32_MI.Text.Trim
        Vm.L32LastName = lblL32_LastName.Text.Trim
        Vm.L32Suffix = lblL32_Suffix.Text.Trim
        Vm.L32Tin = txtL32_TIN.Text.Trim
        Vm.L32Dob = DtpL32_Dob.Text.Trim
        Vm.Is32AllMonths = chkIs32AllMonths.CheckState
        Vm.Is32Jan = chkIs32Jan.CheckState
        Vm.Is32Feb = chkIs32Feb.CheckState
        Vm.Is32Mar = chkIs32Mar.CheckState
        Vm.Is32April = chkIs32April.CheckState
        Vm.Is32May = chkIs32May.CheckState
        Vm.Is32June = chkIs32June.CheckState
        Vm.Is32July = chkIs32July.CheckState
        Vm.Is32Aug = chkIs32Aug.CheckState
        Vm.Is32Sep = chkIs32Sep.CheckState
        Vm.Is32Oct = chkIs32Oct.CheckState
        Vm.Is32Nov = chkIs32Nov.CheckState
        Vm.Is32Dec = chkIs32Dec.CheckState
        Vm.L33FirstName = lblL33_FirstName.Text.Trim
        Vm.L33Midname = lblL33_MI.Text.Trim
        Vm.L33LastName = lblL33_LastName.Text.Trim
        Vm.L33Suffix = lblL33_Suffix.Text.Trim
        Vm.L33Tin = txtL33_TIN.Text.Trim
        Vm.L33Dob = DtpL33_Dob.Text.Trim
        Vm.Is33AllMonths = chkIs33AllMonths.CheckState
        Vm.Is33Jan = chkIs33Jan.CheckState
        Vm.Is33Feb = chkIs33Feb.CheckState
        Vm.Is33Mar = chkIs33Mar.CheckState
        Vm.Is33April = chkIs33April.CheckState
        Vm.Is33May = chkIs33May.CheckState
        Vm.Is33June = chkIs33June.CheckState
        Vm.Is33July = chkIs33July.CheckState
        Vm.Is33Aug = chkIs33Aug.CheckState
        Vm.Is33Sep = chkIs33Sep.CheckState
        Vm.Is33Oct = chkIs33Oct.CheckState
        Vm.Is33Nov = chkIs33Nov.CheckState
        Vm.Is33Dec = chkIs33Dec.CheckState
        ' Row 34 is the last row this method copies.
        Vm.L34FirstName = lblL34_FirstName.Text.Trim
        Vm.L34Midname = lblL34_MI.Text.Trim
        Vm.L34LastName = lblL34_LastName.Text.Trim
        Vm.L34Suffix = lblL34_Suffix.Text.Trim
        Vm.L34Tin = txtL34_TIN.Text.Trim
        Vm.L34Dob = DtpL34_Dob.Text.Trim
        Vm.Is34AllMonths = chkIs34AllMonths.CheckState
        Vm.Is34Jan = chkIs34Jan.CheckState
        Vm.Is34Feb = chkIs34Feb.CheckState
        Vm.Is34Mar = chkIs34Mar.CheckState
        Vm.Is34April = chkIs34April.CheckState
        Vm.Is34May = chkIs34May.CheckState
        Vm.Is34June = chkIs34June.CheckState
        Vm.Is34July = chkIs34July.CheckState
        Vm.Is34Aug = chkIs34Aug.CheckState
        Vm.Is34Sep = chkIs34Sep.CheckState
        Vm.Is34Oct = chkIs34Oct.CheckState
        Vm.Is34Nov = chkIs34Nov.CheckState
        Vm.Is34Dec = chkIs34Dec.CheckState

        ' Called last, once every Vm property above has been assigned. Moving it earlier would run
        ' it before the header, the flags and some of the rows are copied.
        CopyDataToList()
    End Sub

End Class
