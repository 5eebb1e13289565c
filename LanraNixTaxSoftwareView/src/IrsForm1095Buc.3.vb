Imports LanraNix.Utilities
Imports LanraNix.Constants


Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Wires every entry control's change event to one of three shared handlers. AddHandler adds a
    ''' new subscription each time it runs, so calling this more than once makes each handler fire
    ''' that many times per change; call it once per control instance.
    ''' </summary>
    Private Sub SetEventHandlers()

        ' The combo box is the only control routed to ComboBox_SelectedValueChanged.
        ' SelectedValueChanged fires both for user picks and for code that sets the value.
        AddHandler cbbCodeA.SelectedValueChanged, New System.EventHandler(AddressOf Me.ComboBox_SelectedValueChanged)

        '' Employer information block
        AddHandler txtEmployerName.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' Employer fields share TextBox_TextChanged with the person rows, so that handler can tell
        ' fields apart only through sender.
        AddHandler txtEmployerEin.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' Each keystroke changes Text and so raises TextChanged. Typing a ten-character street
        ' therefore calls TextBox_TextChanged ten times, once per character, and anything the
        ' handler computes is repeated on each of those calls.
        AddHandler txtEmployerStreet.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' System.EventHandler passes only sender and an EventArgs that carries no old or new
        ' value. TextBox_TextChanged has to read the text back from the control itself to learn
        ' what the city now holds.
        AddHandler txtEmployerCity.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' Text assigned from code, for example by a load or reset routine, raises this same event
        ' as typing does. The arguments carry nothing that tells the two apart, so the handler
        ' treats both kinds of change alike.
        AddHandler txtEmployerState.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' The postal field is the sixth employer subscription. With the combo box, seven
        ' subscriptions come before the first person row, and the employer block has no check
        ' boxes of its own.
        AddHandler txtEmployerPostal.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        '' End of employer info block
        '' Start of Combined info
        AddHandler txtL17_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' TextChanged is raised after the new text is already in the box. The shared handler
        ' therefore always sees the edited value and cannot refuse or undo the edit through the
        ' event arguments.
        AddHandler txtL17_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' The birth-date control is hooked through TextChanged, not a value-changed event, and
        ' shares the text box handler, so its changes take the same path as typed text.
        AddHandler DtpL17_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' The all-months box and the twelve month boxes share one handler. Nothing in this wiring
        ' links the all-months box to the months.
        AddHandler chkIs17AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        ' CheckedChanged is raised on checking, on unchecking, and when code assigns Checked. The
        ' handler runs on every flip of a month box whatever caused it, and it has to read Checked
        ' to know which way the box went.
        AddHandler chkIs17Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        ' The month boxes keep their declared names exactly, with April, June and July written out
        ' beside three-letter names such as Mar and Aug. A new block must reuse the same
        ' spellings, because a name that matches no declared control will not compile.
        AddHandler chkIs17April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs17Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        ' With the all-months box, this gives the row thirteen CheckedChanged subscriptions. Add
        ' the three TextChanged ones for name, TIN and birth date, and the row has sixteen.
        AddHandler chkIs17Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)


        ' Rows 17 through 34 each repeat the same sixteen subscriptions: name, TIN, birth date,
        ' all months and twelve months. A new row or field needs its lines in every block, or the
        ' handlers never see edits to it.
        AddHandler txtL18_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' Rows 18 through 34 add 17 × 16 = 272 subscriptions. With row 17's 16, the employer
        ' block's 6 and the combo box's 1, one call of this method makes 295, and a second call
        ' would double every one of them.
        AddHandler txtL18_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL18_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' Suppose CheckBox_CheckedChanged reacts to the all-months box by setting the twelve month
        ' boxes from code. Each of those assignments raises CheckedChanged again and re-enters the
        ' same handler before the outer call returns, giving up to twelve nested calls per click.
        AddHandler chkIs18AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs18Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        ' Each row wires its month boxes from Jan to Dec in calendar order. Comparing any two
        ' blocks line by line then shows at once whether a month was dropped or duplicated.
        AddHandler chkIs18Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' Each control here has only its own event and one subscription, so the order of the
        ' AddHandler calls sets no order among handlers. Blocks and lines can be moved without
        ' changing behavior.
        AddHandler txtL19_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL19_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL19_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs19AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs19Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' Nothing in this method removes a subscription. Each one keeps a reference from the
        ' control to this instance, so the handlers stay attached for as long as the controls
        ' live.
        AddHandler txtL20_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL20_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL20_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs20AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs20Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' A block copied for a new row that keeps one old number still compiles, for example
        ' txtL20_TIN left inside the L21 block. It leaves the L21 control unwired and gives the
        ' L20 control two subscriptions, so edits there run the handler twice.
        AddHandler txtL21_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL21_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL21_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs21AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs21Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' AddressOf binds to the method on Me, so the controls of every row call the same three
        ' methods on this one instance. Any state those methods keep in fields is shared by all
        ' eighteen rows.
        AddHandler txtL22_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL22_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL22_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs22AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs22Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' New System.EventHandler wraps each method in the delegate type that TextChanged and
        ' CheckedChanged expect. The three handlers must keep a signature compatible with (Object,
        ' EventArgs); changing one to an incompatible signature stops every line that names it
        ' from compiling.
        AddHandler txtL23_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL23_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        ' The event arguments carry no date. Whatever the shared handler does with a birth date,
        ' it must take from the control at the time of the call.
        AddHandler DtpL23_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs23AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs23Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)


        ' Rows are reached only through these field names, and nothing here loops over them. The
        ' number of person rows is fixed by the number of blocks written out, eighteen from 17 to
        ' 34.
        AddHandler txtL24_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL24_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL24_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs24AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs24Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' Each AddHandler builds a new delegate, but delegates compare equal by target and method.
        ' A later RemoveHandler with a fresh delegate for the same handler on the same control
        ' would still detach this one.
        AddHandler txtL25_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL25_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL25_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs25AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs25Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' Handlers run synchronously inside the Text or Checked assignment that raised them. Code
        ' that sets one of these fields does not go on until TextBox_TextChanged or
        ' CheckBox_CheckedChanged has returned.
        AddHandler txtL26_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL26_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL26_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs26AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs26Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' An exception thrown in a shared handler comes out of whatever raised the event, such as
        ' a keystroke or an assignment. A failure for one row's control can therefore stop a reset
        ' routine partway through setting later rows.
        AddHandler txtL27_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL27_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL27_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs27AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs27Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' WinForms raises these events on the thread that owns the controls. The handlers can read
        ' and set other controls on this control directly, without marshalling.
        AddHandler txtL28_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL28_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL28_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs28AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs28Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)


        AddHandler txtL29_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL29_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL29_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs29AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs29Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' Every block lists name, TIN and birth date first and the check boxes after. Keeping that
        ' shape in a new block makes a count of sixteen lines per row a quick check that each
        ' field was wired once.
        AddHandler txtL30_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL30_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL30_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs30AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs30Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        AddHandler txtL31_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL31_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL31_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs31AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs31Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' Disabling the control, as ResetWithoutRecipient does, stops user input but leaves every
        ' subscription made here attached. Re-enabling the control needs no rewiring.
        AddHandler txtL32_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL32_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL32_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs32AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs32Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        AddHandler txtL33_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL33_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL33_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs33AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs33Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

        ' Row 34 is the last block, and the method returns after its Dec box. It only attaches
        ' handlers and sets no control value, so running it raises none of the events it wires.
        AddHandler txtL34_Name.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler txtL34_TIN.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler DtpL34_Dob.TextChanged, New System.EventHandler(AddressOf TextBox_TextChanged)
        AddHandler chkIs34AllMonths.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34Jan.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34Feb.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34Mar.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34April.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34May.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34June.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34July.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34Aug.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34Sep.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34Oct.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34Nov.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)
        AddHandler chkIs34Dec.CheckedChanged, New System.EventHandler(AddressOf CheckBox_CheckedChanged)

    End Sub
    ''' <summary>
    ''' The parameter is KeyPressEventArgs, so this fits only a KeyPress event despite its name.
    ''' Setting e.Handled there stops the character from being inserted.
    ''' </summary>
    Private Sub IrsForm1095CUC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Only digits, Backspace and '.' get through; '-', ',' and space are dropped, so typed
        ' amounts are unsigned and ungrouped. Char.IsNumber accepts any Unicode numeric character,
        ' not only 0 to 9.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) AndAlso Not e.KeyChar = "."c Then
            ' Do not pass key to TextBox
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Formats an amount string for display. Blank or whitespace input gives "", anything else
    ''' gives two decimals with thousands grouping. The argument must not be Nothing, because Trim
    ''' is called on it before the empty test.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        ' Every branch below assigns this variable, so the function never returns Nothing. Callers
        ' get either "" or a formatted amount.
        Dim displayName As String

        ' Trim drops only leading and trailing white space. "   " counts as blank here, while "1
        ' 234" keeps its inner space. The else branch then works on the untrimmed argument, not on
        ' the trimmed copy.
        If String.IsNullOrEmpty(dbDataNum.Trim()) Then
            ' Blank input stays blank rather than becoming "0.00". An amount that was never
            ' entered still shows differently from an entered zero.
            displayName = ""
        Else
            ' Strips grouping commas so that text this function already produced, such as
            ' "1,234.50", parses again on a later pass.
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            ' Examples: "1234.5" gives "1,234.50", "0" gives "0.00", "-7" gives "-7.00", and
            ' "2.345" rounds to "2.35". Grouping continues past the pattern's width, so
            ' "1234567890123" gives "1,234,567,890,123.00". CDec parses with the current culture
            ' and throws for non-numeric text such as "abc", and the output separators also follow
            ' that culture.
            displayName = CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If

        ' If CDec throws, control leaves the function before this line. A caller receives either a
        ' finished string or an exception, never a half-formatted value.
        Return displayName
    End Function

    ''' <summary>
    ''' Blanks the payer, recipient and tax fields and leaves the control disabled. Nothing here
    ''' turns it back on.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        ' Disabling blocks user input but not events raised by code, so any field changes made by
        ' the resets below still fire the handlers wired in SetEventHandlers.
        Me.Enabled = False
        ' Both resets run while Enabled is False, so any handler they set off finds the control
        ' already disabled for the whole reset.
        ResetPayerAndRecipientData()
        ' ResetTaxData runs second. If either reset throws, the method stops there, leaving
        ' Enabled at False and BChange unchanged.
        ResetTaxData()
        ' This is cleared last so that the resets, and any handlers they trigger, do not leave the
        ' control marked as changed. Moving it above them could let it be set again.
        BChange = False
    End Sub

End Class
