Partial Class IrsForm1095Buc

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Loads the first row of DtTax into the screen: void and corrected flags, recipient date of
    ''' birth, employer name, EIN and address, the origin-of-coverage code, and eighteen
    ''' covered-individual rows. Each covered row gets a joined name, the separate name parts, a
    ''' TIN, a date of birth and thirteen coverage flags. It only writes controls and two Vm ids,
    ''' and reads nothing back from the screen except the TIN text boxes.
    ''' </summary>
    Private Sub FillTaxData()
        ' Only row 0 is read, and any further rows are ignored. With no rows the method changes
        ' nothing, so every control keeps what it showed before and chkIsVoid keeps its previous
        ' enabled state.
        If ViewModel.BaseIrsFormVm.DtTax.Rows.Count > 0 Then

            ' chkIsVoid is enabled only on this path, where a saved return exists. This method
            ' never disables it.
            chkIsVoid.Enabled = True
            ' A null column yields an empty string through ToString, so text fields show blank
            ' rather than throw. A column name missing from DtTax makes the row indexer throw
            ' ArgumentException, so every name read below must exist in the table.
            txtEmployerCity.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EmployerCity").ToString.Trim
            ' CBool needs a non-null value, because DBNull throws InvalidCastException. Every flag
            ' column read this way must therefore hold a value in row 0: IsCorrected, IsVoid, and
            ' every AllMonths and month column of the eighteen rows. Numbers convert as nonzero
            ' meaning checked. The result is only ever Checked or Unchecked, never Indeterminate.
            chkIsCorrected.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            ' These two ids go to Vm rather than to a control. Both are kept as strings, and a
            ' null column stores an empty string, not Nothing. TransId is read from the ClientId
            ' column.
            Vm.RecipientId = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()
            ' ResetTaxData empties Vm.TransId, and here it takes the ClientId text instead. A null
            ' ClientId gives the same empty string that ResetTaxData leaves. With no DtTax row
            ' this assignment never runs, so TransId keeps whatever it held. Both ids are stored
            ' before IsVoid and the rest of the row are read, so an exception later in this method
            ' still leaves them updated.
            Vm.TransId = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
            ' The handler is taken off so that writing the stored IsVoid value does not run
            ' chkIsVoid_CheckedChanged as if the user had clicked the box. RemoveHandler does
            ' nothing when that handler is not attached, so this line does not throw on a first
            ' load.
            RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            ' Only chkIsVoid is shielded this way. chkIsCorrected above and every coverage box
            ' below are set without detaching any handler. CBool reads the raw column here, not
            ' its ToString form as FillData does, so a Boolean column converts directly and a
            ' numeric one by zero versus nonzero: 0 gives Unchecked, and 1 or -1 gives Checked.
            chkIsVoid.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            ' Reattaching straight after the assignment means later clicks on chkIsVoid reach the
            ' handler again. After this line the handler is attached at least once, even if it was
            ' not attached before the RemoveHandler.
            AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            ' A null column becomes an empty string through ToString, so a missing recipient date
            ' skips this block and txtRecipientDob keeps its earlier text. Any non-empty value
            ' must parse as a date, or CDate throws InvalidCastException. Whitespace alone counts
            ' as non-empty here.
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("RecipientDob").ToString()) Then
                ' The value passes through its text form before CDate, so both steps use the
                ' current culture and a DateTime column round-trips. In the format string "/" is
                ' the culture's date separator, not a literal slash. The 7th of March 1985 shows
                ' as 03/07/1985 under a culture that uses "/", and as 03.07.1985 under one that
                ' uses dots. The same applies to every covered row's date below.
                txtRecipientDob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("RecipientDob").ToString()).ToString("MM/dd/yyyy")
            End If
            ' Trim strips only leading and trailing whitespace, so otherwise the EIN appears
            ' exactly as stored. No hyphen is added or removed, and no length or digit check is
            ' made here.
            txtEmployerEin.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EmployerEin").ToString.Trim
            ' The employer name goes from one column into one box. Unlike the filer name in
            ' FillData, no second name column is appended, and unlike the covered rows, no parts
            ' are joined.
            txtEmployerName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EmployerName").ToString.Trim
            ' The bound of 2 gives three slots, but on the pipe branch Split replaces the whole
            ' array with one sized to the parts it found, so the declared size limits nothing. On
            ' the no-pipe branch arrSplit is never read.
            Dim arrSplit(2) As String
            ' EmployerPostal holds either "country|postal" or a bare postal code. With a pipe,
            ' part 0 is the country value and part 1 the postal code, so "AB|1234" gives country
            ' "AB" and postal "1234". Anything after a second pipe is dropped. "AB|" gives an
            ' empty postal code, and "|1234" gives an empty country value.
            If ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EmployerPostal").ToString.Contains("|") Then
                ' Split yields one element more than the number of pipes. Once Contains has found
                ' a pipe there are at least two elements, so index 1 always exists. A stored value
                ' of only "|" yields two empty strings, which gives an empty postal box and an
                ' empty string as the country value.
                arrSplit = Split(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EmployerPostal").ToString, "|")
                ' Each part is trimmed separately, so "AB | 1234 " shows "1234" here and passes
                ' "AB" to cboCountry on the next line.
                txtEmployerPostal.Text = arrSplit(1).Trim
                ' The country is matched by SelectedValue, not by display text. The list therefore
                ' needs a ValueMember whose values are the stored country codes.
                cboCountry.SelectedValue = arrSplit(0).Trim
            Else
                ' Without a pipe the whole value is the postal code. cboCountry is not touched, so
                ' it keeps its earlier selection.
                txtEmployerPostal.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EmployerPostal").ToString.Trim
            End If
            ' EmployerState is read from its own column and is not derived from the country part
            ' of EmployerPostal. The state box and the cboCountry selection therefore come from
            ' different columns.
            txtEmployerState.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EmployerState").ToString.Trim
            ' Once DtTax has a row, the employer boxes, names, labels, TINs and every check box
            ' are overwritten each time. Among the controls this method writes, only
            ' txtRecipientDob, cboCountry and the per-row date controls are written conditionally,
            ' and only they can keep text from an earlier load.
            txtEmployerStreet.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EmployerStreet").ToString.Trim


            ' Clearing first means a stored code with no match ends with no selection, rather than
            ' the choice left from the previous load.
            cbbCodeA.SelectedItem = Nothing
            ' FindString matches list items that start with the stored text, ignoring case, and
            ' returns the first match in list order. A stored code that is a prefix of several
            ' entries selects the earliest of them. With no match it returns -1, and SelectedIndex
            ' -1 means nothing is selected.
            cbbCodeA.SelectedIndex = cbbCodeA.FindString(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("OriginCoverage").ToString())


            ' Covered-individual rows on screen are numbered 17 to 34, but their columns carry a
            ' number six higher. Screen row 17 reads the L23_ and Is23 columns, and row 34 reads
            ' L40_ and Is40. Every block below keeps this offset of six, so changing one side
            ' without the other loads the wrong person into a row. The displayed name joins first
            ' name, middle initial and last name with single spaces and trims only the ends. A
            ' blank middle initial therefore leaves two inner spaces: "First", "", "Last" gives
            ' "First  Last". When all three parts are blank the result is an empty string.
            txtL17_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_LastName").ToString.Trim _
                ).Trim
            ' GiveEnable receives the screen row number (17 to 34), not the column number. It is
            ' called only when at least one name part is non-blank. Rows with blank names are
            ' never passed to it here, so they keep the state they already had.
            If Not String.IsNullOrEmpty(txtL17_Name.Text) Then GiveEnable(17)
            ' The labels keep the three name parts apart. The joined text above cannot be split
            ' back reliably once a part is blank or itself holds a space.
            lblL17_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_FirstName").ToString.Trim
            ' The middle-initial label gets the whole trimmed column, not its first character. A
            ' stored "AB" shows as "AB" here and inside the joined name.
            lblL17_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_MI").ToString.Trim
            ' All three labels are written whether or not the joined name is blank. A row with no
            ' name therefore ends with three empty labels instead of the previous record's parts.
            lblL17_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_LastName").ToString.Trim

            ' This must be filled before the date-of-birth test below, which reads this text box.
            txtL17_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_TIN").ToString.Trim
            ' The date of birth has three outcomes. A stored date is reformatted to MM/dd/yyyy. No
            ' stored date but a TIN present clears the control. No date and no TIN leaves the
            ' control showing whatever it held before. The TIN test reads txtL17_TIN.Text, so the
            ' TIN assignment above must run first; otherwise the test sees the text box's earlier
            ' contents. Every row below repeats this order.
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_Dob").ToString()) Then
                ' Only this row stages the formatted date in a local variable. The other seventeen
                ' rows assign the same expression directly, with the same result. Any time of day
                ' in the stored value is dropped by the format, so a value whose text carries a
                ' midnight time shows as the date alone.
                Dim strL17_Dob As String = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L23_Dob").ToString()).ToString("MM/dd/yyyy")
                ' The control receives formatted text, not a DateTime value, so it gets the
                ' culture-dependent string described for the recipient date.
                DtpL17_Dob.Text = strL17_Dob
            ElseIf txtL17_TIN.Text <> String.Empty Then
                ' The test sees the trimmed TIN, so a TIN column holding only spaces counts as no
                ' TIN. If there is also no date, this branch is skipped and the control keeps its
                ' earlier text.
                DtpL17_Dob.Text = String.Empty
            End If
            ' AllMonths and the twelve month flags load independently, and nothing here makes them
            ' agree. A row can show AllMonths checked together with any mix of months. Setting
            ' CheckState raises the CheckBox change events for each box whose state changes.
            ' Because AllMonths is set first, anything its handler does to the month boxes is
            ' overwritten by the twelve stored values that follow.
            chkIs17AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23AllMonths")), CheckState.Checked, CheckState.Unchecked)
            ' The month column names mix spellings: April, June and July are written out, and the
            ' other months use three letters. Each name must match the table exactly, and the same
            ' suffixes repeat for every row.
            chkIs17Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23Jan")), CheckState.Checked, CheckState.Unchecked)
            ' A month column that is missing or null throws here. By then the earlier boxes of
            ' this row are already set. An exception anywhere in the covered rows leaves the
            ' screen partly loaded: rows above it are filled and rows below it keep their old
            ' contents.
            chkIs17Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs17Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs17April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23April")), CheckState.Checked, CheckState.Unchecked)
            chkIs17May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23May")), CheckState.Checked, CheckState.Unchecked)
            chkIs17June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23June")), CheckState.Checked, CheckState.Unchecked)
            chkIs17July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23July")), CheckState.Checked, CheckState.Unchecked)
            chkIs17Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs17Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs17Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs17Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23Nov")), CheckState.Checked, CheckState.Unchecked)
            ' With Dec, row 17 has read its eighteen distinct columns: three name parts, the TIN,
            ' the date, AllMonths and twelve months. Each of the seventeen blocks below reads its
            ' own eighteen, so the covered rows need 324 such columns in DtTax.
            chkIs17Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is23Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 18 reads the L24_ and Is24 columns and follows the row 17 rules.
            txtL18_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_LastName").ToString.Trim _
                ).Trim
            ' If only the middle initial is filled, say L24_MI is "Q", the join gives " Q " and
            ' the outer Trim leaves "Q". That is not empty, so GiveEnable(18) runs for a row with
            ' no first or last name.
            If Not String.IsNullOrEmpty(txtL18_Name.Text) Then GiveEnable(18)
            lblL18_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_FirstName").ToString.Trim
            lblL18_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_MI").ToString.Trim
            lblL18_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_LastName").ToString.Trim

            ' Rows are independent. This TIN is read whether or not row 17 had a name, and a blank
            ' row 17 does not stop rows 18 to 34 from loading.
            txtL18_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_Dob").ToString()) Then
                ' A stored date is written even when txtL18_TIN is empty. The TIN matters only on
                ' the branch where no date is stored.
                DtpL18_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L24_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL18_TIN.Text <> String.Empty Then
                DtpL18_Dob.Text = String.Empty
            End If
            ' A Boolean column gives Checked for True and Unchecked for False. A text column must
            ' hold text that CBool accepts, such as "True", "False" or a number. Text like "Yes"
            ' throws InvalidCastException.
            chkIs18AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs18Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs18Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs18Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs18April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24April")), CheckState.Checked, CheckState.Unchecked)
            chkIs18May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24May")), CheckState.Checked, CheckState.Unchecked)
            chkIs18June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24June")), CheckState.Checked, CheckState.Unchecked)
            chkIs18July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24July")), CheckState.Checked, CheckState.Unchecked)
            chkIs18Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs18Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs18Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs18Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs18Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is24Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 19 reads the L25_ and Is25 columns.
            txtL19_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_LastName").ToString.Trim _
                ).Trim
            ' With only L25_LastName filled, say "Z", the join gives "  Z" and Trim leaves "Z".
            ' GiveEnable(19) runs, and the box shows no leading spaces.
            If Not String.IsNullOrEmpty(txtL19_Name.Text) Then GiveEnable(19)
            lblL19_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_FirstName").ToString.Trim
            lblL19_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_MI").ToString.Trim
            ' Inner spaces of a part survive, because Trim removes only the ends. A last name
            ' stored as " Y Z " shows as "Y Z" both here and inside txtL19_Name.
            lblL19_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_LastName").ToString.Trim

            txtL19_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_Dob").ToString()) Then
                ' When the column holds text rather than a DateTime, CDate parses it under the
                ' current culture. Stored text "03/07/1985" reads as the 7th of March under a
                ' month-first culture and as the 3rd of July under a day-first one, and is then
                ' shown in MM/dd/yyyy order.
                DtpL19_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L25_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL19_TIN.Text <> String.Empty Then
                ' Clearing depends only on this row's own TIN box. A TIN in another row never
                ' clears this row's date.
                DtpL19_Dob.Text = String.Empty
            End If
            chkIs19AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs19Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs19Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs19Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs19April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25April")), CheckState.Checked, CheckState.Unchecked)
            chkIs19May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25May")), CheckState.Checked, CheckState.Unchecked)
            chkIs19June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25June")), CheckState.Checked, CheckState.Unchecked)
            chkIs19July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25July")), CheckState.Checked, CheckState.Unchecked)
            chkIs19Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs19Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs19Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs19Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25Nov")), CheckState.Checked, CheckState.Unchecked)
            ' All thirteen flags of the row are written on every load that has a row, so no flag
            ' from the previous record survives in this row.
            chkIs19Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is25Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 20 reads the L26_ and Is26 columns.
            txtL20_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_LastName").ToString.Trim _
                ).Trim
            ' With L26_FirstName "A", L26_MI "B" and a blank last name, the join is "A B " and
            ' Trim gives "A B". GiveEnable(20) runs, and the trailing separator disappears.
            If Not String.IsNullOrEmpty(txtL20_Name.Text) Then GiveEnable(20)
            lblL20_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_FirstName").ToString.Trim
            lblL20_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_MI").ToString.Trim
            lblL20_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_LastName").ToString.Trim

            ' Nothing here checks the TIN's length or characters. Whatever text the column holds,
            ' letters included, is shown after Trim.
            txtL20_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_Dob").ToString()) Then
                ' A date column holding only spaces has non-empty text. The test passes and CDate
                ' throws InvalidCastException on it, so the column must be null, empty or a
                ' parseable date.
                DtpL20_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L26_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL20_TIN.Text <> String.Empty Then
                DtpL20_Dob.Text = String.Empty
            End If
            chkIs20AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs20Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs20Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26Feb")), CheckState.Checked, CheckState.Unchecked)
            ' The month boxes are written from January to December, so any change events they
            ' raise arrive in calendar order.
            chkIs20Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs20April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26April")), CheckState.Checked, CheckState.Unchecked)
            chkIs20May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26May")), CheckState.Checked, CheckState.Unchecked)
            chkIs20June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26June")), CheckState.Checked, CheckState.Unchecked)
            chkIs20July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26July")), CheckState.Checked, CheckState.Unchecked)
            chkIs20Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs20Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs20Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs20Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs20Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is26Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 21 reads the L27_ and Is27 columns.
            txtL21_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_LastName").ToString.Trim _
                ).Trim
            ' GiveEnable runs before this row's TIN, date and flags are written. Whatever it sets
            ' on those controls, the stored values assigned below are what remain.
            If Not String.IsNullOrEmpty(txtL21_Name.Text) Then GiveEnable(21)
            lblL21_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_FirstName").ToString.Trim
            lblL21_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_MI").ToString.Trim
            lblL21_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_LastName").ToString.Trim

            txtL21_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_Dob").ToString()) Then
                DtpL21_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L27_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL21_TIN.Text <> String.Empty Then
                ' The trimmed txtL21_TIN must be non-empty here. A TIN of "0" counts as present,
                ' because only the empty string is tested.
                DtpL21_Dob.Text = String.Empty
            End If
            chkIs21AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs21Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs21Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs21Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs21April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27April")), CheckState.Checked, CheckState.Unchecked)
            chkIs21May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27May")), CheckState.Checked, CheckState.Unchecked)
            chkIs21June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27June")), CheckState.Checked, CheckState.Unchecked)
            chkIs21July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27July")), CheckState.Checked, CheckState.Unchecked)
            chkIs21Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs21Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs21Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs21Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs21Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is27Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 22 reads the L28_ and Is28 columns.
            txtL22_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_LastName").ToString.Trim _
                ).Trim
            ' Suppose the previous record filled rows 17 to 22 and this one fills only row 17.
            ' GiveEnable(17) runs, and rows 18 to 22 get no call, so nothing in this method
            ' changes their state from what the earlier load left.
            If Not String.IsNullOrEmpty(txtL22_Name.Text) Then GiveEnable(22)
            lblL22_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_FirstName").ToString.Trim
            lblL22_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_MI").ToString.Trim
            lblL22_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_LastName").ToString.Trim

            txtL22_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_TIN").ToString.Trim
            ' The date text is read twice, once for this test and once for CDate. Both reads take
            ' the same column of row 0, so the test and the conversion see the same text.
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_Dob").ToString()) Then
                DtpL22_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L28_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL22_TIN.Text <> String.Empty Then
                DtpL22_Dob.Text = String.Empty
            End If
            ' A numeric flag of 2 converts like 1, to Checked, because CBool treats every nonzero
            ' number as True.
            chkIs22AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs22Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs22Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs22Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs22April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28April")), CheckState.Checked, CheckState.Unchecked)
            chkIs22May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28May")), CheckState.Checked, CheckState.Unchecked)
            chkIs22June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28June")), CheckState.Checked, CheckState.Unchecked)
            chkIs22July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28July")), CheckState.Checked, CheckState.Unchecked)
            chkIs22Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs22Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs22Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs22Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs22Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is28Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 23 reads the L29_ and Is29 columns. Column number 23 also appears above
            ' for screen row 17, so the two must not be confused.
            txtL23_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_LastName").ToString.Trim _
                ).Trim
            ' GiveEnable(23) here means screen row 23, the row that reads the L29_ columns.
            ' Passing the column number instead would address screen row 29.
            If Not String.IsNullOrEmpty(txtL23_Name.Text) Then GiveEnable(23)
            lblL23_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_FirstName").ToString.Trim
            lblL23_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_MI").ToString.Trim
            lblL23_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_LastName").ToString.Trim

            ' The TIN box is written on every load that has a row. A blank L29_TIN clears
            ' txtL23_TIN instead of leaving the previous record's TIN.
            txtL23_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_Dob").ToString()) Then
                DtpL23_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L29_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL23_TIN.Text <> String.Empty Then
                ' Because the TIN was just rewritten, this test reflects the current record. A TIN
                ' left over from the previous record cannot trigger this branch.
                DtpL23_Dob.Text = String.Empty
            End If
            ' Each box here is set through CheckState, and only to Checked or Unchecked. After
            ' this row, its Checked property is True exactly when the stored flag converted to
            ' True.
            chkIs23AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs23Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs23Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs23Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs23April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29April")), CheckState.Checked, CheckState.Unchecked)
            chkIs23May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29May")), CheckState.Checked, CheckState.Unchecked)
            chkIs23June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29June")), CheckState.Checked, CheckState.Unchecked)
            chkIs23July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29July")), CheckState.Checked, CheckState.Unchecked)
            chkIs23Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs23Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs23Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs23Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs23Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is29Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 24 reads the L30_ and Is30 columns. Column 24 belongs to screen row 18.
            txtL24_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_LastName").ToString.Trim _
                ).Trim
            ' The 24 passed here is a literal. Renumbering a row means changing its control names,
            ' its L and Is column prefixes and this number together.
            If Not String.IsNullOrEmpty(txtL24_Name.Text) Then GiveEnable(24)
            lblL24_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_FirstName").ToString.Trim
            lblL24_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_MI").ToString.Trim
            lblL24_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_LastName").ToString.Trim

            ' Any non-empty text left after Trim, even one character, counts as a TIN. With that
            ' TIN and a missing date, the date control is cleared below.
            txtL24_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_Dob").ToString()) Then
                DtpL24_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L30_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL24_TIN.Text <> String.Empty Then
                DtpL24_Dob.Text = String.Empty
            End If
            chkIs24AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs24Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs24Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs24Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs24April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30April")), CheckState.Checked, CheckState.Unchecked)
            chkIs24May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30May")), CheckState.Checked, CheckState.Unchecked)
            chkIs24June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30June")), CheckState.Checked, CheckState.Unchecked)
            chkIs24July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30July")), CheckState.Checked, CheckState.Unchecked)
            chkIs24Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs24Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs24Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs24Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs24Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is30Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 25 reads the L31_ and Is31 columns. Column 25 belongs to screen row 19.
            txtL25_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_LastName").ToString.Trim _
                ).Trim
            ' An all-blank row here does not stop rows 26 to 34 from loading. GiveEnable is called
            ' for each named row regardless of gaps, so rows 17 and 25 can be enabled while 18 to
            ' 24 are left untouched.
            If Not String.IsNullOrEmpty(txtL25_Name.Text) Then GiveEnable(25)
            lblL25_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_FirstName").ToString.Trim
            lblL25_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_MI").ToString.Trim
            lblL25_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_LastName").ToString.Trim

            txtL25_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_Dob").ToString()) Then
                DtpL25_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L31_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL25_TIN.Text <> String.Empty Then
                DtpL25_Dob.Text = String.Empty
            End If
            ' Every flag must hold a value in row 0 even for a row with no person. A blank row 25
            ' still converts all thirteen of its Is31 flags, so they need 0 or False rather than
            ' null.
            chkIs25AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs25Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs25Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs25Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs25April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31April")), CheckState.Checked, CheckState.Unchecked)
            chkIs25May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31May")), CheckState.Checked, CheckState.Unchecked)
            chkIs25June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31June")), CheckState.Checked, CheckState.Unchecked)
            chkIs25July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31July")), CheckState.Checked, CheckState.Unchecked)
            chkIs25Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs25Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs25Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs25Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs25Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is31Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 26 reads the L32_ and Is32 columns. Column 26 belongs to screen row 20.
            txtL26_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_LastName").ToString.Trim _
                ).Trim
            ' Three parts that each hold only spaces trim to empty strings. The join becomes two
            ' spaces, the outer Trim leaves an empty string, and GiveEnable(26) is skipped.
            If Not String.IsNullOrEmpty(txtL26_Name.Text) Then GiveEnable(26)
            lblL26_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_FirstName").ToString.Trim
            lblL26_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_MI").ToString.Trim
            lblL26_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_LastName").ToString.Trim

            txtL26_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_TIN").ToString.Trim
            ' An empty L32_Dob text covers both null and an empty stored string, because ToString
            ' turns DBNull into an empty string. Both lead to the TIN test.
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_Dob").ToString()) Then
                DtpL26_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L32_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL26_TIN.Text <> String.Empty Then
                DtpL26_Dob.Text = String.Empty
            End If
            ' Is32AllMonths is converted before any month of this row. If that conversion throws,
            ' none of the twelve month boxes of row 26 is touched.
            chkIs26AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs26Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs26Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs26Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs26April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32April")), CheckState.Checked, CheckState.Unchecked)
            chkIs26May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32May")), CheckState.Checked, CheckState.Unchecked)
            chkIs26June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32June")), CheckState.Checked, CheckState.Unchecked)
            chkIs26July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32July")), CheckState.Checked, CheckState.Unchecked)
            chkIs26Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs26Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs26Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs26Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs26Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is32Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 27 reads the L33_ and Is33 columns. Column 27 belongs to screen row 21.
            txtL27_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_LastName").ToString.Trim _
                ).Trim
            ' First "A" with MI "B", and first "A B" with no MI, both join to "A B". Only the
            ' labels below tell them apart.
            If Not String.IsNullOrEmpty(txtL27_Name.Text) Then GiveEnable(27)
            lblL27_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_FirstName").ToString.Trim
            lblL27_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_MI").ToString.Trim
            lblL27_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_LastName").ToString.Trim

            txtL27_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_Dob").ToString()) Then
                ' The formatted date depends only on the stored value and the current culture, not
                ' on what the control held before. A stored date that parses therefore replaces
                ' any earlier one.
                DtpL27_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L33_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL27_TIN.Text <> String.Empty Then
                DtpL27_Dob.Text = String.Empty
            End If
            chkIs27AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs27Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs27Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs27Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs27April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33April")), CheckState.Checked, CheckState.Unchecked)
            chkIs27May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33May")), CheckState.Checked, CheckState.Unchecked)
            chkIs27June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33June")), CheckState.Checked, CheckState.Unchecked)
            chkIs27July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33July")), CheckState.Checked, CheckState.Unchecked)
            chkIs27Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs27Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs27Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs27Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs27Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is33Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 28 reads the L34_ and Is34 columns. Column 28 belongs to screen row 22.
            txtL28_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_LastName").ToString.Trim _
                ).Trim
            If Not String.IsNullOrEmpty(txtL28_Name.Text) Then GiveEnable(28)
            lblL28_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_FirstName").ToString.Trim
            lblL28_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_MI").ToString.Trim
            lblL28_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_LastName").ToString.Trim

            txtL28_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_Dob").ToString()) Then
                DtpL28_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L34_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL28_TIN.Text <> String.Empty Then
                DtpL28_Dob.Text = String.Empty
            End If
            chkIs28AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs28Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs28Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs28Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs28April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34April")), CheckState.Checked, CheckState.Unchecked)
            chkIs28May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34May")), CheckState.Checked, CheckState.Unchecked)
            chkIs28June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34June")), CheckState.Checked, CheckState.Unchecked)
            chkIs28July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34July")), CheckState.Checked, CheckState.Unchecked)
            chkIs28Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs28Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs28Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs28Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs28Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is34Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 29 reads the L35_ and Is35 columns. Column 29 belongs to screen row 23.
            txtL29_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_LastName").ToString.Trim _
                ).Trim
            ' Worked row: L35_FirstName "A", L35_MI empty, L35_LastName "C", L35_TIN "X", L35_Dob
            ' null. The name box gets "A  C" and GiveEnable(29) runs. The labels get "A", "" and
            ' "C", and txtL29_TIN gets "X". Because the date is empty and the TIN is not,
            ' DtpL29_Dob is cleared.
            If Not String.IsNullOrEmpty(txtL29_Name.Text) Then GiveEnable(29)
            lblL29_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_FirstName").ToString.Trim
            lblL29_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_MI").ToString.Trim
            lblL29_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_LastName").ToString.Trim

            txtL29_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_Dob").ToString()) Then
                DtpL29_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L35_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL29_TIN.Text <> String.Empty Then
                DtpL29_Dob.Text = String.Empty
            End If
            chkIs29AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs29Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs29Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs29Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs29April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35April")), CheckState.Checked, CheckState.Unchecked)
            chkIs29May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35May")), CheckState.Checked, CheckState.Unchecked)
            chkIs29June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35June")), CheckState.Checked, CheckState.Unchecked)
            chkIs29July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35July")), CheckState.Checked, CheckState.Unchecked)
            chkIs29Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs29Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs29Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs29Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs29Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is35Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 30 reads the L36_ and Is36 columns. Column 30 belongs to screen row 24.
            txtL30_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_LastName").ToString.Trim _
                ).Trim
            ' Worked row: all three L36_ name parts, L36_TIN and L36_Dob are null. The name box,
            ' labels and TIN box become empty, and GiveEnable(30) is skipped. DtpL30_Dob keeps its
            ' earlier text, because neither date branch runs.
            If Not String.IsNullOrEmpty(txtL30_Name.Text) Then GiveEnable(30)
            lblL30_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_FirstName").ToString.Trim
            lblL30_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_MI").ToString.Trim
            lblL30_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_LastName").ToString.Trim

            txtL30_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_Dob").ToString()) Then
                DtpL30_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L36_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL30_TIN.Text <> String.Empty Then
                DtpL30_Dob.Text = String.Empty
            End If
            chkIs30AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs30Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs30Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs30Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs30April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36April")), CheckState.Checked, CheckState.Unchecked)
            chkIs30May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36May")), CheckState.Checked, CheckState.Unchecked)
            chkIs30June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36June")), CheckState.Checked, CheckState.Unchecked)
            chkIs30July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36July")), CheckState.Checked, CheckState.Unchecked)
            chkIs30Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs30Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs30Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs30Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs30Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is36Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 31 reads the L37_ and Is37 columns. Column 31 belongs to screen row 25.
            txtL31_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_LastName").ToString.Trim _
                ).Trim
            ' Worked row: only L37_TIN "X" and a valid L37_Dob are set. The name box is empty and
            ' GiveEnable(31) is skipped, yet the TIN shows "X" and the date shows formatted. A row
            ' can carry a TIN and a date without a name or a GiveEnable call.
            If Not String.IsNullOrEmpty(txtL31_Name.Text) Then GiveEnable(31)
            lblL31_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_FirstName").ToString.Trim
            lblL31_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_MI").ToString.Trim
            lblL31_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_LastName").ToString.Trim

            txtL31_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_Dob").ToString()) Then
                DtpL31_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L37_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL31_TIN.Text <> String.Empty Then
                DtpL31_Dob.Text = String.Empty
            End If
            chkIs31AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs31Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs31Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs31Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs31April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37April")), CheckState.Checked, CheckState.Unchecked)
            chkIs31May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37May")), CheckState.Checked, CheckState.Unchecked)
            chkIs31June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37June")), CheckState.Checked, CheckState.Unchecked)
            chkIs31July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37July")), CheckState.Checked, CheckState.Unchecked)
            chkIs31Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs31Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs31Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs31Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs31Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is37Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 32 reads the L38_ and Is38 columns. Column 32 belongs to screen row 26.
            txtL32_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_LastName").ToString.Trim _
                ).Trim
            ' Worked flags: Is38AllMonths 0, Is38Jan through Is38June 1, and Is38July through
            ' Is38Dec 0. AllMonths ends unchecked, January to June checked and July to December
            ' unchecked, and nothing here sets AllMonths from the months.
            If Not String.IsNullOrEmpty(txtL32_Name.Text) Then GiveEnable(32)
            lblL32_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_FirstName").ToString.Trim
            lblL32_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_MI").ToString.Trim
            lblL32_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_LastName").ToString.Trim

            ' With L38_TIN "X" and no L38_Dob, the date control is cleared below. With L38_TIN
            ' blank and no date, it is left as it was.
            txtL32_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_Dob").ToString()) Then
                DtpL32_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L38_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL32_TIN.Text <> String.Empty Then
                DtpL32_Dob.Text = String.Empty
            End If
            chkIs32AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs32Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs32Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs32Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs32April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38April")), CheckState.Checked, CheckState.Unchecked)
            chkIs32May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38May")), CheckState.Checked, CheckState.Unchecked)
            chkIs32June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38June")), CheckState.Checked, CheckState.Unchecked)
            chkIs32July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38July")), CheckState.Checked, CheckState.Unchecked)
            chkIs32Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs32Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs32Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs32Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs32Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is38Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 33 reads the L39_ and Is39 columns. Column 33 belongs to screen row 27.
            txtL33_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_LastName").ToString.Trim _
                ).Trim
            ' A first name stored as " A " trims to "A" before joining, so padding stored around
            ' any part never reaches the joined name or the labels.
            If Not String.IsNullOrEmpty(txtL33_Name.Text) Then GiveEnable(33)
            lblL33_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_FirstName").ToString.Trim
            lblL33_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_MI").ToString.Trim
            lblL33_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_LastName").ToString.Trim

            txtL33_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_Dob").ToString()) Then
                DtpL33_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L39_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL33_TIN.Text <> String.Empty Then
                DtpL33_Dob.Text = String.Empty
            End If
            ' Is39AllMonths and the month flags of row 33 are converted even when txtL33_Name is
            ' empty. The boxes of an unnamed row still mirror whatever flags are stored for it.
            chkIs33AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs33Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs33Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs33Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs33April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39April")), CheckState.Checked, CheckState.Unchecked)
            chkIs33May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39May")), CheckState.Checked, CheckState.Unchecked)
            chkIs33June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39June")), CheckState.Checked, CheckState.Unchecked)
            chkIs33July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39July")), CheckState.Checked, CheckState.Unchecked)
            chkIs33Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs33Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs33Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs33Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39Nov")), CheckState.Checked, CheckState.Unchecked)
            chkIs33Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is39Dec")), CheckState.Checked, CheckState.Unchecked)


            ' Screen row 34 reads the L40_ and Is40 columns and is the last of the eighteen rows.
            ' Column 34 belongs to screen row 28.
            txtL34_Name.Text = (ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_FirstName").ToString.Trim _
                 & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_MI").ToString.Trim _
                & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_LastName").ToString.Trim _
                ).Trim
            ' This is the last GiveEnable call. The numbers passed in this method run from 17 to
            ' 34, so GiveEnable is asked here only for screen rows in that range.
            If Not String.IsNullOrEmpty(txtL34_Name.Text) Then GiveEnable(34)
            lblL34_FirstName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_FirstName").ToString.Trim
            lblL34_MI.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_MI").ToString.Trim
            lblL34_LastName.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_LastName").ToString.Trim

            txtL34_TIN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_TIN").ToString.Trim
            If Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_Dob").ToString()) Then
                ' If CDate throws here, every row above is fully loaded, and row 34's name, labels
                ' and TIN are written. Its date and thirteen flags keep their earlier state.
                DtpL34_Dob.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("L40_Dob").ToString()).ToString("MM/dd/yyyy")
            ElseIf txtL34_TIN.Text <> String.Empty Then
                DtpL34_Dob.Text = String.Empty
            End If
            ' The Is40 flags are the highest-numbered columns this method reads. After them, no
            ' further column of DtTax is touched.
            chkIs34AllMonths.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40AllMonths")), CheckState.Checked, CheckState.Unchecked)
            chkIs34Jan.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40Jan")), CheckState.Checked, CheckState.Unchecked)
            chkIs34Feb.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40Feb")), CheckState.Checked, CheckState.Unchecked)
            chkIs34Mar.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40Mar")), CheckState.Checked, CheckState.Unchecked)
            chkIs34April.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40April")), CheckState.Checked, CheckState.Unchecked)
            chkIs34May.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40May")), CheckState.Checked, CheckState.Unchecked)
            chkIs34June.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40June")), CheckState.Checked, CheckState.Unchecked)
            chkIs34July.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40July")), CheckState.Checked, CheckState.Unchecked)
            chkIs34Aug.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40Aug")), CheckState.Checked, CheckState.Unchecked)
            chkIs34Sep.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40Sep")), CheckState.Checked, CheckState.Unchecked)
            chkIs34Oct.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40Oct")), CheckState.Checked, CheckState.Unchecked)
            chkIs34Nov.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40Nov")), CheckState.Checked, CheckState.Unchecked)
            ' The method ends with this Dec flag. It returns no value and no count of filled rows.
            ' The only trace of which rows had names is the set of GiveEnable calls made above.
            chkIs34Dec.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Is40Dec")), CheckState.Checked, CheckState.Unchecked)

        End If

    End Sub


End Class
