' Clears the eighteen covered-individual rows, L17 through L34, of the IrsForm1095Buc user
' control, and puts a date-format hint back into the date-of-birth boxes. ResetCoveredData works
' through the rows one after another. For each row it empties the name box, the four name-part
' labels, the TIN box and the date box, and it unchecks the all-months box and the twelve month
' boxes. ResetL17L34Date writes a gray MM/DD/YYYY hint into the recipient's date box and into each
' row's date box. Both methods write to the same row date controls, so the order of the calls
' decides what those boxes show.
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Xml.Serialization
Imports System.Data.SQLite
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.MultiState
Imports LanraNix.ErrorLogging


Partial Public Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reset covered individuals data
    ''' </summary>
    Private Sub ResetCoveredData()
        ' reset covered individual details
        Me.txtL17_Name.Text = String.Empty
        ' The four name-part labels are cleared together with the name box above. Without this,
        ' first, middle, last or suffix text from an earlier entry could stay on screen next to an
        ' empty name.
        Me.lblL17_FirstName.Text = String.Empty
        Me.lblL17_MI.Text = String.Empty
        Me.lblL17_LastName.Text = String.Empty
        Me.lblL17_Suffix.Text = String.Empty
        ' The TIN is emptied with a plain String.Empty assignment. Nothing here checks or formats
        ' it, so after the reset the box simply holds no characters.
        Me.txtL17_TIN.Text = String.Empty
        ' The date box ends up with empty text here, not the MM/DD/YYYY hint, and its ForeColor is
        ' left as it was. For example, if ResetL17L34Date ran first, this line replaces the gray
        ' hint with a blank box that is still gray. Calling ResetL17L34Date after this method is
        ' the order that leaves the hint showing.
        Me.DtpL17_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs17AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' The all-months box is cleared before the twelve month boxes. A CheckedChanged or
        ' CheckStateChanged handler on it may change the month boxes, but the lines that follow
        ' still write Unchecked into each of them afterwards.
        Me.chkIs17Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Assigning CheckState.Unchecked also makes Checked False and clears an Indeterminate
        ' state. Windows Forms raises the change events only when the state actually differs, so a
        ' box that was already clear runs no handler.
        Me.chkIs17Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs17Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' The month box names mix short and long forms: Jan, Feb and Mar sit beside April, June
        ' and July. A search or rename based on three-letter month names misses those three in
        ' every row.
        Me.chkIs17April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs17May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs17June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs17July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs17Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs17Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs17Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs17Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' December is the last of the thirteen check boxes in the row. Together with the seven
        ' text fields above, each row takes twenty assignments.
        Me.chkIs17Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL18_Name.Text = String.Empty
        ' Row 18 repeats row 17 field for field. No loop or collection ties the rows together, so
        ' a field added to one block must be added to every block from 17 to 34.
        Me.lblL18_FirstName.Text = String.Empty
        Me.lblL18_MI.Text = String.Empty
        Me.lblL18_LastName.Text = String.Empty
        Me.lblL18_Suffix.Text = String.Empty
        Me.txtL18_TIN.Text = String.Empty
        ' As in row 17, the date text becomes empty and the control keeps whatever fore color it
        ' had.
        Me.DtpL18_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs18AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' After this block, rows 17 and 18 each hold thirteen unchecked boxes. Whether the
        ' all-months box was ticked beforehand does not matter, because every month is written one
        ' by one.
        Me.chkIs18Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs18Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL19_Name.Text = String.Empty
        ' Every control is reached through a field of the class by name. If a control is renamed
        ' or removed in the designer, this line fails at compile time instead of being skipped at
        ' run time.
        Me.lblL19_FirstName.Text = String.Empty
        Me.lblL19_MI.Text = String.Empty
        Me.lblL19_LastName.Text = String.Empty
        Me.lblL19_Suffix.Text = String.Empty
        Me.txtL19_TIN.Text = String.Empty
        Me.DtpL19_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs19AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' All thirteen boxes in row 19 are written unconditionally. The method never reads their
        ' current state, and a row that was already empty costs the same thirteen assignments.
        Me.chkIs19Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs19Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL20_Name.Text = String.Empty
        ' Row 20 is the fourth block (20 − 17 + 1 = 4), so its statements run after 3 × 20 = 60
        ' earlier assignments.
        Me.lblL20_FirstName.Text = String.Empty
        Me.lblL20_MI.Text = String.Empty
        Me.lblL20_LastName.Text = String.Empty
        Me.lblL20_Suffix.Text = String.Empty
        Me.txtL20_TIN.Text = String.Empty
        ' Setting Text on a Windows Forms control raises TextChanged only when the value changes.
        ' A date box that is already empty fires nothing here.
        Me.DtpL20_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs20AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs20Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL21_Name.Text = String.Empty
        ' Every control name in a block carries that block's row number. A copied line that keeps
        ' the wrong number clears another row's control twice and leaves this row's control
        ' untouched.
        Me.lblL21_FirstName.Text = String.Empty
        Me.lblL21_MI.Text = String.Empty
        Me.lblL21_LastName.Text = String.Empty
        Me.lblL21_Suffix.Text = String.Empty
        Me.txtL21_TIN.Text = String.Empty
        Me.DtpL21_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs21AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Month boxes are written in calendar order, January to December. Each assignment is
        ' independent, so their order matters only to handlers that react to the others.
        Me.chkIs21Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs21Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL22_Name.Text = String.Empty
        Me.lblL22_FirstName.Text = String.Empty
        Me.lblL22_MI.Text = String.Empty
        Me.lblL22_LastName.Text = String.Empty
        Me.lblL22_Suffix.Text = String.Empty
        Me.txtL22_TIN.Text = String.Empty
        ' Row 22's date box is also emptied rather than given the gray hint. Only ResetL17L34Date
        ' writes the hint.
        Me.DtpL22_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs22AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' The all-months box for row 22 is cleared first, for the same reason as in row 17: the
        ' month boxes written after it are what set their final state.
        Me.chkIs22Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs22Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL23_Name.Text = String.Empty
        ' Label text assignments raise TextChanged. An AutoSize label resizes to its new, empty
        ' content.
        Me.lblL23_FirstName.Text = String.Empty
        Me.lblL23_MI.Text = String.Empty
        Me.lblL23_LastName.Text = String.Empty
        Me.lblL23_Suffix.Text = String.Empty
        Me.txtL23_TIN.Text = String.Empty
        Me.DtpL23_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs23AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Row 23's thirteen boxes end unchecked whatever handlers on them do in between, because
        ' no later line in the method sets them again.
        Me.chkIs23Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs23Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL24_Name.Text = String.Empty
        Me.lblL24_FirstName.Text = String.Empty
        Me.lblL24_MI.Text = String.Empty
        Me.lblL24_LastName.Text = String.Empty
        Me.lblL24_Suffix.Text = String.Empty
        Me.txtL24_TIN.Text = String.Empty
        ' Across the eighteen rows, the date boxes receive 18 empty-text assignments and no color
        ' changes.
        Me.DtpL24_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs24AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' A second call to ResetCoveredData right after the first changes no control state. Every
        ' value it writes is already there, so it raises no change events.
        Me.chkIs24Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs24Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL25_Name.Text = String.Empty
        ' Row 25 is the ninth block. The first eight rows have taken 8 × 20 = 160 assignments
        ' before it.
        Me.lblL25_FirstName.Text = String.Empty
        Me.lblL25_MI.Text = String.Empty
        Me.lblL25_LastName.Text = String.Empty
        Me.lblL25_Suffix.Text = String.Empty
        Me.txtL25_TIN.Text = String.Empty
        Me.DtpL25_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs25AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' The thirteen check boxes per row across eighteen rows make 13 × 18 = 234 CheckState
        ' writes in total.
        Me.chkIs25Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs25Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL26_Name.Text = String.Empty
        Me.lblL26_FirstName.Text = String.Empty
        Me.lblL26_MI.Text = String.Empty
        Me.lblL26_LastName.Text = String.Empty
        Me.lblL26_Suffix.Text = String.Empty
        Me.txtL26_TIN.Text = String.Empty
        ' Row 26's date box ends empty here, and its text is not the hint string.
        Me.DtpL26_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs26AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' The recipient's own controls are not part of this method. Only controls numbered 17 to
        ' 34 are written.
        Me.chkIs26Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs26Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL27_Name.Text = String.Empty
        ' The name box and the four labels make five of the seven text assignments in each row.
        ' The TIN and date boxes are the other two, so 7 × 18 = 126 text writes in total.
        Me.lblL27_FirstName.Text = String.Empty
        Me.lblL27_MI.Text = String.Empty
        Me.lblL27_LastName.Text = String.Empty
        Me.lblL27_Suffix.Text = String.Empty
        Me.txtL27_TIN.Text = String.Empty
        Me.DtpL27_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs27AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Row 27's month boxes mirror those of the other rows. The long month names April, June
        ' and July appear here too.
        Me.chkIs27Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs27Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL28_Name.Text = String.Empty
        Me.lblL28_FirstName.Text = String.Empty
        Me.lblL28_MI.Text = String.Empty
        Me.lblL28_LastName.Text = String.Empty
        Me.lblL28_Suffix.Text = String.Empty
        Me.txtL28_TIN.Text = String.Empty
        ' Row 28's date box is cleared the same way as the others, and its gray or black color
        ' stays as it was.
        Me.DtpL28_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs28AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' The all-months box comes before the months in row 28 as well, keeping the final month
        ' states independent of its handler.
        Me.chkIs28Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs28Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL29_Name.Text = String.Empty
        ' Row 29 starts the twelfth block. Eleven rows have been cleared before it.
        Me.lblL29_FirstName.Text = String.Empty
        Me.lblL29_MI.Text = String.Empty
        Me.lblL29_LastName.Text = String.Empty
        Me.lblL29_Suffix.Text = String.Empty
        Me.txtL29_TIN.Text = String.Empty
        Me.DtpL29_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs29AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' If any handler on row 29's boxes is already running, it sees the boxes change one at a
        ' time, in the order written here.
        Me.chkIs29Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs29Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL30_Name.Text = String.Empty
        Me.lblL30_FirstName.Text = String.Empty
        Me.lblL30_MI.Text = String.Empty
        Me.lblL30_LastName.Text = String.Empty
        Me.lblL30_Suffix.Text = String.Empty
        Me.txtL30_TIN.Text = String.Empty
        ' Row 30's date box is emptied, the thirteenth of eighteen date boxes written by this
        ' method.
        Me.DtpL30_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs30AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Row 30's all-months box is cleared before its months, as in every row.
        Me.chkIs30Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs30Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL31_Name.Text = String.Empty
        ' Row 31's name, labels and TIN are emptied in the same order as the other rows. No
        ' control in one row depends on another row's values.
        Me.lblL31_FirstName.Text = String.Empty
        Me.lblL31_MI.Text = String.Empty
        Me.lblL31_LastName.Text = String.Empty
        Me.lblL31_Suffix.Text = String.Empty
        Me.txtL31_TIN.Text = String.Empty
        Me.DtpL31_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs31AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Row 31's month boxes are each set to Unchecked, including any left Indeterminate.
        Me.chkIs31Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs31Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL32_Name.Text = String.Empty
        Me.lblL32_FirstName.Text = String.Empty
        Me.lblL32_MI.Text = String.Empty
        Me.lblL32_LastName.Text = String.Empty
        Me.lblL32_Suffix.Text = String.Empty
        Me.txtL32_TIN.Text = String.Empty
        ' Row 32's date box is emptied. ResetL17L34Date is what restores the gray hint here.
        Me.DtpL32_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs32AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Row 32's all-months box is cleared first, and then the twelve months below it.
        Me.chkIs32Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs32Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL33_Name.Text = String.Empty
        ' Row 33 is the seventeenth block, so 16 × 20 = 320 assignments have already run.
        Me.lblL33_FirstName.Text = String.Empty
        Me.lblL33_MI.Text = String.Empty
        Me.lblL33_LastName.Text = String.Empty
        Me.lblL33_Suffix.Text = String.Empty
        Me.txtL33_TIN.Text = String.Empty
        Me.DtpL33_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs33AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Row 33's thirteen boxes receive Unchecked in the same order as the other rows.
        Me.chkIs33Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs33Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' reset covered individual details
        Me.txtL34_Name.Text = String.Empty
        ' Row 34 is the final block, and its twenty assignments bring the total to 18 × 20 = 360.
        Me.lblL34_FirstName.Text = String.Empty
        Me.lblL34_MI.Text = String.Empty
        Me.lblL34_LastName.Text = String.Empty
        Me.lblL34_Suffix.Text = String.Empty
        Me.txtL34_TIN.Text = String.Empty
        ' Row 34's date box is the last to be emptied, and its fore color is left unchanged like
        ' the others.
        Me.DtpL34_Dob.Text = String.Empty
        ' reset covered individual months check box
        Me.chkIs34AllMonths.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Row 34's all-months box is cleared before its months. After the December line below,
        ' every row from 17 to 34 holds empty text and thirteen unchecked boxes.
        Me.chkIs34Jan.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34Feb.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34Mar.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34April.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34May.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34June.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34July.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34Aug.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34Sep.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34Oct.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIs34Nov.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' The method ends here with no return value and no state read. The controls themselves are
        ' the only record of the reset.
        Me.chkIs34Dec.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    ''' <summary>
    '''  Reset recipient date of birth and covered individual (L17-L34) dates
    ''' </summary>
    Private Sub ResetL17L34Date()
        ' The recipient's date box gets the same hint as the row boxes. ResetCoveredData never
        ' writes it, so it is reset only here.
        txtRecipientDob.Text = "MM/DD/YYYY"
        ' Gray marks the hint as separate from a real date. This method only ever writes Gray and
        ' never sets the color back.
        txtRecipientDob.ForeColor = System.Drawing.Color.Gray
        ' Whatever ResetCoveredData left in row 17's date box, it now holds the literal
        ' MM/DD/YYYY. Code that reads Text afterwards sees that string, not an empty one.
        DtpL17_Dob.Text = "MM/DD/YYYY"
        DtpL17_Dob.ForeColor = System.Drawing.Color.Gray
        ' Each date box takes two independent assignments, text then color. Swapping the two in
        ' any pair gives the same end state.
        DtpL18_Dob.Text = "MM/DD/YYYY"
        DtpL18_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL19_Dob.Text = "MM/DD/YYYY"
        DtpL19_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL20_Dob.Text = "MM/DD/YYYY"
        DtpL20_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL21_Dob.Text = "MM/DD/YYYY"
        DtpL21_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL22_Dob.Text = "MM/DD/YYYY"
        DtpL22_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL23_Dob.Text = "MM/DD/YYYY"
        DtpL23_Dob.ForeColor = System.Drawing.Color.Gray
        ' Row 24 is the eighth row box here, after the recipient and rows 17 to 23.
        DtpL24_Dob.Text = "MM/DD/YYYY"
        DtpL24_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL25_Dob.Text = "MM/DD/YYYY"
        DtpL25_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL26_Dob.Text = "MM/DD/YYYY"
        DtpL26_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL27_Dob.Text = "MM/DD/YYYY"
        DtpL27_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL28_Dob.Text = "MM/DD/YYYY"
        DtpL28_Dob.ForeColor = System.Drawing.Color.Gray
        ' The boxes are written one at a time. A TextChanged handler on one box runs while later
        ' boxes still hold their old text.
        DtpL29_Dob.Text = "MM/DD/YYYY"
        DtpL29_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL30_Dob.Text = "MM/DD/YYYY"
        DtpL30_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL31_Dob.Text = "MM/DD/YYYY"
        DtpL31_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL32_Dob.Text = "MM/DD/YYYY"
        DtpL32_Dob.ForeColor = System.Drawing.Color.Gray
        DtpL33_Dob.Text = "MM/DD/YYYY"
        DtpL33_Dob.ForeColor = System.Drawing.Color.Gray
        ' Row 34 is the last box. The row boxes here match the eighteen date boxes that
        ' ResetCoveredData empties, one for one.
        DtpL34_Dob.Text = "MM/DD/YYYY"
        ' Nineteen controls with two assignments each give 38 statements. Running the method twice
        ' leaves the same state, and the second run raises no TextChanged.
        DtpL34_Dob.ForeColor = System.Drawing.Color.Gray
    End Sub

End Class
