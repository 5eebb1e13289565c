''' <summary>
''' The 1095-C form of one recipient, stored in IrsFormData1095C. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1095CVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Builds the view model for one recipient. When the recipient is omitted, Nothing goes to the
    ''' base constructor unchanged, together with the model type IrsFormData1095C and the column
    ''' map. The constructor holds the only code in this class, and everything else is a property
    ''' named in that map.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        ' Unlike the 1095-B map, this one has only bare names separated by semicolons, with no "="
        ' pairs. It lists all 383 properties declared below, in declaration order: StartMonth, 13
        ' contribution fields, 18 rows of a Dob plus 13 flags (252), IsCOVERAGE, 13 coverage
        ' fields, 13 Section4980h fields, then 18 rows of five name and TIN fields (90). A
        ' property added below without its name added here is not part of the map the base
        ' receives.
        MyBase.New(recipient, GetType(Model.IrsFormData1095C),
            "StartMonth;ContributionAllMonths;ContributionJan;ContributionFeb;ContributionMar;" &
            "ContributionApril;ContributionMay;ContributionJune;ContributionJuly;ContributionAug;" &
            "ContributionSep;ContributionOct;ContributionNov;ContributionDec;L17_Dob;Is17AllMonths;" &
            "Is17Jan;Is17Feb;Is17Mar;Is17April;Is17May;Is17June;Is17July;Is17Aug;Is17Sep;Is17Oct;" &
            "Is17Nov;Is17Dec;L18_Dob;Is18AllMonths;Is18Jan;Is18Feb;Is18Mar;Is18April;Is18May;Is18June;" &
            "Is18July;Is18Aug;Is18Sep;Is18Oct;Is18Nov;Is18Dec;L19_Dob;Is19AllMonths;Is19Jan;Is19Feb;" &
            "Is19Mar;Is19April;Is19May;Is19June;Is19July;Is19Aug;Is19Sep;Is19Oct;Is19Nov;Is19Dec;" &
            "L20_Dob;Is20AllMonths;Is20Jan;Is20Feb;Is20Mar;Is20April;Is20May;Is20June;Is20July;Is20Aug;" &
            "Is20Sep;Is20Oct;Is20Nov;Is20Dec;L21_Dob;Is21AllMonths;Is21Jan;Is21Feb;Is21Mar;Is21April;" &
            "Is21May;Is21June;Is21July;Is21Aug;Is21Sep;Is21Oct;Is21Nov;Is21Dec;L22_Dob;Is22AllMonths;" &
            "Is22Jan;Is22Feb;Is22Mar;Is22April;Is22May;Is22June;Is22July;Is22Aug;Is22Sep;Is22Oct;" &
            "Is22Nov;Is22Dec;L23_Dob;Is23AllMonths;Is23Jan;Is23Feb;Is23Mar;Is23April;Is23May;Is23June;" &
            "Is23July;Is23Aug;Is23Sep;Is23Oct;Is23Nov;Is23Dec;L24_Dob;Is24AllMonths;Is24Jan;Is24Feb;" &
            "Is24Mar;Is24April;Is24May;Is24June;Is24July;Is24Aug;Is24Sep;Is24Oct;Is24Nov;Is24Dec;" &
            "L25_Dob;Is25AllMonths;Is25Jan;Is25Feb;Is25Mar;Is25April;Is25May;Is25June;Is25July;Is25Aug;" &
            "Is25Sep;Is25Oct;Is25Nov;Is25Dec;L26_Dob;Is26AllMonths;Is26Jan;Is26Feb;Is26Mar;Is26April;" &
            "Is26May;Is26June;Is26July;Is26Aug;Is26Sep;Is26Oct;Is26Nov;Is26Dec;L27_Dob;Is27AllMonths;" &
            "Is27Jan;Is27Feb;Is27Mar;Is27April;Is27May;Is27June;Is27July;Is27Aug;Is27Sep;Is27Oct;" &
            "Is27Nov;Is27Dec;L28_Dob;Is28AllMonths;Is28Jan;Is28Feb;Is28Mar;Is28April;Is28May;Is28June;" &
            "Is28July;Is28Aug;Is28Sep;Is28Oct;Is28Nov;Is28Dec;L29_Dob;Is29AllMonths;Is29Jan;Is29Feb;" &
            "Is29Mar;Is29April;Is29May;Is29June;Is29July;Is29Aug;Is29Sep;Is29Oct;Is29Nov;Is29Dec;" &
            "L30_Dob;Is30AllMonths;Is30Jan;Is30Feb;Is30Mar;Is30April;Is30May;Is30June;Is30July;Is30Aug;" &
            "Is30Sep;Is30Oct;Is30Nov;Is30Dec;L31_Dob;Is31AllMonths;Is31Jan;Is31Feb;Is31Mar;Is31April;" &
            "Is31May;Is31June;Is31July;Is31Aug;Is31Sep;Is31Oct;Is31Nov;Is31Dec;L32_Dob;Is32AllMonths;" &
            "Is32Jan;Is32Feb;Is32Mar;Is32April;Is32May;Is32June;Is32July;Is32Aug;Is32Sep;Is32Oct;" &
            "Is32Nov;Is32Dec;L33_Dob;Is33AllMonths;Is33Jan;Is33Feb;Is33Mar;Is33April;Is33May;Is33June;" &
            "Is33July;Is33Aug;Is33Sep;Is33Oct;Is33Nov;Is33Dec;L34_Dob;Is34AllMonths;Is34Jan;Is34Feb;" &
            "Is34Mar;Is34April;Is34May;Is34June;Is34July;Is34Aug;Is34Sep;Is34Oct;Is34Nov;Is34Dec;" &
            "IsCOVERAGE;" &
            "CoverageAllMonths;CoverageJan;CoverageFeb;CoverageMar;CoverageApril;CoverageMay;" &
            "CoverageJune;CoverageJuly;CoverageAug;CoverageSep;CoverageOct;CoverageNov;CoverageDec;" &
            "Section4980hAllMonths;Section4980hJan;Section4980hFeb;Section4980hMar;Section4980hApril;" &
            "Section4980hMay;Section4980hJune;Section4980hJuly;Section4980hAug;Section4980hSep;" &
            "Section4980hOct;Section4980hNov;Section4980hDec;L17_FirstName;L17_MI;L17_LastName;" &
            "L17_Suffix;L17_TIN;L18_FirstName;L18_MI;L18_LastName;L18_Suffix;L18_TIN;L19_FirstName;" &
            "L19_MI;L19_LastName;L19_Suffix;L19_TIN;L20_FirstName;L20_MI;L20_LastName;L20_Suffix;" &
            "L20_TIN;L21_FirstName;L21_MI;L21_LastName;L21_Suffix;L21_TIN;L22_FirstName;L22_MI;" &
            "L22_LastName;L22_Suffix;L22_TIN;L23_FirstName;L23_MI;L23_LastName;L23_Suffix;L23_TIN;" &
            "L24_FirstName;L24_MI;L24_LastName;L24_Suffix;L24_TIN;L25_FirstName;L25_MI;L25_LastName;" &
            "L25_Suffix;L25_TIN;L26_FirstName;L26_MI;L26_LastName;L26_Suffix;L26_TIN;L27_FirstName;" &
            "L27_MI;L27_LastName;L27_Suffix;L27_TIN;L28_FirstName;L28_MI;L28_LastName;L28_Suffix;" &
            "L28_TIN;L29_FirstName;L29_MI;L29_LastName;L29_Suffix;L29_TIN;L30_FirstName;L30_MI;" &
            "L30_LastName;L30_Suffix;L30_TIN;L31_FirstName;L31_MI;L31_LastName;L31_Suffix;L31_TIN;" &
            "L32_FirstName;L32_MI;L32_LastName;L32_Suffix;L32_TIN;L33_FirstName;L33_MI;L33_LastName;" &
            "L33_Suffix;L33_TIN;L34_FirstName;L34_MI;L34_LastName;L34_Suffix;L34_TIN;")
    End Sub

    ''' <summary>
    ''' Text with no parsing or range check in this class, so it is kept exactly as typed.
    ''' </summary>
    Public Property StartMonth As String
    ''' <summary>
    ''' ContributionAllMonths to ContributionDec are one all-months field and twelve monthly fields.
    ''' All of them are String rather than a numeric type, so amounts stay as the text entered, and
    ''' nothing here adds, rounds or validates them or fills the months from the all-months value.
    ''' </summary>
    Public Property ContributionAllMonths As String
    Public Property ContributionJan As String
    Public Property ContributionFeb As String
    Public Property ContributionMar As String
    Public Property ContributionApril As String
    Public Property ContributionMay As String
    Public Property ContributionJune As String
    Public Property ContributionJuly As String
    Public Property ContributionAug As String
    Public Property ContributionSep As String
    Public Property ContributionOct As String
    Public Property ContributionNov As String
    Public Property ContributionDec As String
    ''' <summary>
    ''' Each person row starts with its Dob, followed by its 13 flags. The row's name and TIN fields
    ''' are declared much further down, after the coverage and Section4980h blocks, and the map
    ''' keeps the same split, so changing a row means editing both places here and both places in
    ''' the map.
    ''' </summary>
    Public Property L17_Dob As String
    ''' <summary>
    ''' Flags are in calendar order here (AllMonths, then Jan to Dec), unlike the alphabetical order
    ''' in the 1095-B class. Nothing in this class sets the twelve month flags from AllMonths or
    ''' AllMonths from them, so any combination can be stored.
    ''' </summary>
    Public Property Is17AllMonths As Boolean
    Public Property Is17Jan As Boolean
    Public Property Is17Feb As Boolean
    Public Property Is17Mar As Boolean
    Public Property Is17April As Boolean
    Public Property Is17May As Boolean
    Public Property Is17June As Boolean
    Public Property Is17July As Boolean
    Public Property Is17Aug As Boolean
    Public Property Is17Sep As Boolean
    Public Property Is17Oct As Boolean
    Public Property Is17Nov As Boolean
    Public Property Is17Dec As Boolean
    ''' <summary>
    ''' Rows use the same numbers, 17 to 34, both in the property names and in the map, and take the
    ''' underscore style L18_Dob. In the 1095-B class this style of name appears only on the left of
    ''' a pair and points to a property six rows lower.
    ''' </summary>
    Public Property L18_Dob As String
    Public Property Is18AllMonths As Boolean
    Public Property Is18Jan As Boolean
    Public Property Is18Feb As Boolean
    Public Property Is18Mar As Boolean
    Public Property Is18April As Boolean
    Public Property Is18May As Boolean
    Public Property Is18June As Boolean
    Public Property Is18July As Boolean
    Public Property Is18Aug As Boolean
    Public Property Is18Sep As Boolean
    Public Property Is18Oct As Boolean
    Public Property Is18Nov As Boolean
    Public Property Is18Dec As Boolean
    Public Property L19_Dob As String
    Public Property Is19AllMonths As Boolean
    Public Property Is19Jan As Boolean
    Public Property Is19Feb As Boolean
    Public Property Is19Mar As Boolean
    Public Property Is19April As Boolean
    Public Property Is19May As Boolean
    Public Property Is19June As Boolean
    Public Property Is19July As Boolean
    Public Property Is19Aug As Boolean
    Public Property Is19Sep As Boolean
    Public Property Is19Oct As Boolean
    Public Property Is19Nov As Boolean
    Public Property Is19Dec As Boolean
    Public Property L20_Dob As String
    Public Property Is20AllMonths As Boolean
    Public Property Is20Jan As Boolean
    Public Property Is20Feb As Boolean
    Public Property Is20Mar As Boolean
    Public Property Is20April As Boolean
    Public Property Is20May As Boolean
    Public Property Is20June As Boolean
    Public Property Is20July As Boolean
    Public Property Is20Aug As Boolean
    Public Property Is20Sep As Boolean
    Public Property Is20Oct As Boolean
    Public Property Is20Nov As Boolean
    Public Property Is20Dec As Boolean
    Public Property L21_Dob As String
    Public Property Is21AllMonths As Boolean
    Public Property Is21Jan As Boolean
    Public Property Is21Feb As Boolean
    Public Property Is21Mar As Boolean
    Public Property Is21April As Boolean
    Public Property Is21May As Boolean
    Public Property Is21June As Boolean
    Public Property Is21July As Boolean
    Public Property Is21Aug As Boolean
    Public Property Is21Sep As Boolean
    Public Property Is21Oct As Boolean
    Public Property Is21Nov As Boolean
    Public Property Is21Dec As Boolean
    Public Property L22_Dob As String
    Public Property Is22AllMonths As Boolean
    Public Property Is22Jan As Boolean
    Public Property Is22Feb As Boolean
    Public Property Is22Mar As Boolean
    Public Property Is22April As Boolean
    Public Property Is22May As Boolean
    Public Property Is22June As Boolean
    Public Property Is22July As Boolean
    Public Property Is22Aug As Boolean
    Public Property Is22Sep As Boolean
    Public Property Is22Oct As Boolean
    Public Property Is22Nov As Boolean
    Public Property Is22Dec As Boolean
    ''' <summary>
    ''' Dob fields are strings, so a date is stored in whatever form it was entered and this class
    ''' converts nothing. A row left unused keeps its Dob at Nothing and its flags at False, the
    ''' language defaults.
    ''' </summary>
    Public Property L23_Dob As String
    Public Property Is23AllMonths As Boolean
    Public Property Is23Jan As Boolean
    Public Property Is23Feb As Boolean
    Public Property Is23Mar As Boolean
    Public Property Is23April As Boolean
    Public Property Is23May As Boolean
    Public Property Is23June As Boolean
    Public Property Is23July As Boolean
    Public Property Is23Aug As Boolean
    Public Property Is23Sep As Boolean
    Public Property Is23Oct As Boolean
    Public Property Is23Nov As Boolean
    Public Property Is23Dec As Boolean
    Public Property L24_Dob As String
    Public Property Is24AllMonths As Boolean
    Public Property Is24Jan As Boolean
    Public Property Is24Feb As Boolean
    Public Property Is24Mar As Boolean
    Public Property Is24April As Boolean
    Public Property Is24May As Boolean
    Public Property Is24June As Boolean
    Public Property Is24July As Boolean
    Public Property Is24Aug As Boolean
    Public Property Is24Sep As Boolean
    Public Property Is24Oct As Boolean
    Public Property Is24Nov As Boolean
    Public Property Is24Dec As Boolean
    Public Property L25_Dob As String
    Public Property Is25AllMonths As Boolean
    Public Property Is25Jan As Boolean
    Public Property Is25Feb As Boolean
    Public Property Is25Mar As Boolean
    Public Property Is25April As Boolean
    Public Property Is25May As Boolean
    Public Property Is25June As Boolean
    Public Property Is25July As Boolean
    Public Property Is25Aug As Boolean
    Public Property Is25Sep As Boolean
    Public Property Is25Oct As Boolean
    Public Property Is25Nov As Boolean
    Public Property Is25Dec As Boolean
    Public Property L26_Dob As String
    Public Property Is26AllMonths As Boolean
    Public Property Is26Jan As Boolean
    Public Property Is26Feb As Boolean
    Public Property Is26Mar As Boolean
    Public Property Is26April As Boolean
    Public Property Is26May As Boolean
    Public Property Is26June As Boolean
    Public Property Is26July As Boolean
    Public Property Is26Aug As Boolean
    Public Property Is26Sep As Boolean
    Public Property Is26Oct As Boolean
    Public Property Is26Nov As Boolean
    Public Property Is26Dec As Boolean
    Public Property L27_Dob As String
    Public Property Is27AllMonths As Boolean
    Public Property Is27Jan As Boolean
    Public Property Is27Feb As Boolean
    Public Property Is27Mar As Boolean
    Public Property Is27April As Boolean
    Public Property Is27May As Boolean
    Public Property Is27June As Boolean
    Public Property Is27July As Boolean
    Public Property Is27Aug As Boolean
    Public Property Is27Sep As Boolean
    Public Property Is27Oct As Boolean
    Public Property Is27Nov As Boolean
    Public Property Is27Dec As Boolean
    Public Property L28_Dob As String
    Public Property Is28AllMonths As Boolean
    Public Property Is28Jan As Boolean
    Public Property Is28Feb As Boolean
    Public Property Is28Mar As Boolean
    Public Property Is28April As Boolean
    Public Property Is28May As Boolean
    Public Property Is28June As Boolean
    Public Property Is28July As Boolean
    Public Property Is28Aug As Boolean
    Public Property Is28Sep As Boolean
    Public Property Is28Oct As Boolean
    Public Property Is28Nov As Boolean
    Public Property Is28Dec As Boolean
    Public Property L29_Dob As String
    Public Property Is29AllMonths As Boolean
    Public Property Is29Jan As Boolean
    Public Property Is29Feb As Boolean
    Public Property Is29Mar As Boolean
    Public Property Is29April As Boolean
    Public Property Is29May As Boolean
    Public Property Is29June As Boolean
    Public Property Is29July As Boolean
    Public Property Is29Aug As Boolean
    Public Property Is29Sep As Boolean
    Public Property Is29Oct As Boolean
    Public Property Is29Nov As Boolean
    Public Property Is29Dec As Boolean
    Public Property L30_Dob As String
    Public Property Is30AllMonths As Boolean
    Public Property Is30Jan As Boolean
    Public Property Is30Feb As Boolean
    Public Property Is30Mar As Boolean
    Public Property Is30April As Boolean
    Public Property Is30May As Boolean
    Public Property Is30June As Boolean
    Public Property Is30July As Boolean
    Public Property Is30Aug As Boolean
    Public Property Is30Sep As Boolean
    Public Property Is30Oct As Boolean
    Public Property Is30Nov As Boolean
    Public Property Is30Dec As Boolean
    Public Property L31_Dob As String
    Public Property Is31AllMonths As Boolean
    Public Property Is31Jan As Boolean
    Public Property Is31Feb As Boolean
    Public Property Is31Mar As Boolean
    Public Property Is31April As Boolean
    Public Property Is31May As Boolean
    Public Property Is31June As Boolean
    Public Property Is31July As Boolean
    Public Property Is31Aug As Boolean
    Public Property Is31Sep As Boolean
    Public Property Is31Oct As Boolean
    Public Property Is31Nov As Boolean
    Public Property Is31Dec As Boolean
    Public Property L32_Dob As String
    Public Property Is32AllMonths As Boolean
    Public Property Is32Jan As Boolean
    Public Property Is32Feb As Boolean
    Public Property Is32Mar As Boolean
    Public Property Is32April As Boolean
    Public Property Is32May As Boolean
    Public Property Is32June As Boolean
    Public Property Is32July As Boolean
    Public Property Is32Aug As Boolean
    Public Property Is32Sep As Boolean
    Public Property Is32Oct As Boolean
    Public Property Is32Nov As Boolean
    Public Property Is32Dec As Boolean
    Public Property L33_Dob As String
    Public Property Is33AllMonths As Boolean
    Public Property Is33Jan As Boolean
    Public Property Is33Feb As Boolean
    Public Property Is33Mar As Boolean
    Public Property Is33April As Boolean
    Public Property Is33May As Boolean
    Public Property Is33June As Boolean
    Public Property Is33July As Boolean
    Public Property Is33Aug As Boolean
    Public Property Is33Sep As Boolean
    Public Property Is33Oct As Boolean
    Public Property Is33Nov As Boolean
    Public Property Is33Dec As Boolean
    ''' <summary>
    ''' Row 34 is the last person row: 18 rows in all, from 17 to 34, each with 14 entries in this
    ''' block.
    ''' </summary>
    Public Property L34_Dob As String
    Public Property Is34AllMonths As Boolean
    Public Property Is34Jan As Boolean
    Public Property Is34Feb As Boolean
    Public Property Is34Mar As Boolean
    Public Property Is34April As Boolean
    Public Property Is34May As Boolean
    Public Property Is34June As Boolean
    Public Property Is34July As Boolean
    Public Property Is34Aug As Boolean
    Public Property Is34Sep As Boolean
    Public Property Is34Oct As Boolean
    Public Property Is34Nov As Boolean
    Public Property Is34Dec As Boolean
    ''' <summary>
    ''' The one Boolean outside the person rows, spelled in capitals both here and in the map;
    ''' renaming it means renaming the map entry as well.
    ''' </summary>
    Public Property IsCOVERAGE As Boolean
    ''' <summary>
    ''' CoverageAllMonths to CoverageDec are text fields, not flags: one all-months value plus one
    ''' per month. This class holds no list of allowed values for them.
    ''' </summary>
    Public Property CoverageAllMonths As String
    Public Property CoverageJan As String
    Public Property CoverageFeb As String
    Public Property CoverageMar As String
    Public Property CoverageApril As String
    Public Property CoverageMay As String
    Public Property CoverageJune As String
    Public Property CoverageJuly As String
    Public Property CoverageAug As String
    Public Property CoverageSep As String
    Public Property CoverageOct As String
    Public Property CoverageNov As String
    Public Property CoverageDec As String
    ''' <summary>
    ''' Section4980hAllMonths to Section4980hDec follow the same 13-field shape as the coverage
    ''' block and are also plain strings. The map lists them right after the coverage fields, in the
    ''' same order.
    ''' </summary>
    Public Property Section4980hAllMonths As String
    Public Property Section4980hJan As String
    Public Property Section4980hFeb As String
    Public Property Section4980hMar As String
    Public Property Section4980hApril As String
    Public Property Section4980hMay As String
    Public Property Section4980hJune As String
    Public Property Section4980hJuly As String
    Public Property Section4980hAug As String
    Public Property Section4980hSep As String
    Public Property Section4980hOct As String
    Public Property Section4980hNov As String
    Public Property Section4980hDec As String
    ''' <summary>
    ''' Second half of each person row: FirstName, MI, LastName, Suffix and TIN for rows 17 to 34,
    ''' 90 fields in all. Here the middle name is MI and the number is TIN, whereas the 1095-B class
    ''' spells its own properties Midname and Tin. All are strings with no format check.
    ''' </summary>
    Public Property L17_FirstName As String
    Public Property L17_MI As String
    Public Property L17_LastName As String
    Public Property L17_Suffix As String
    Public Property L17_TIN As String
    ''' <summary>
    ''' Each row's five fields are declared and mapped in the order FirstName, MI, LastName, Suffix,
    ''' TIN. The Dob for the same row is the L.._Dob field in the first block, for example L18_Dob
    ''' with L18_FirstName.
    ''' </summary>
    Public Property L18_FirstName As String
    Public Property L18_MI As String
    Public Property L18_LastName As String
    Public Property L18_Suffix As String
    Public Property L18_TIN As String
    Public Property L19_FirstName As String
    Public Property L19_MI As String
    Public Property L19_LastName As String
    Public Property L19_Suffix As String
    Public Property L19_TIN As String
    Public Property L20_FirstName As String
    Public Property L20_MI As String
    Public Property L20_LastName As String
    Public Property L20_Suffix As String
    Public Property L20_TIN As String
    Public Property L21_FirstName As String
    Public Property L21_MI As String
    Public Property L21_LastName As String
    Public Property L21_Suffix As String
    Public Property L21_TIN As String
    Public Property L22_FirstName As String
    Public Property L22_MI As String
    Public Property L22_LastName As String
    Public Property L22_Suffix As String
    Public Property L22_TIN As String
    Public Property L23_FirstName As String
    Public Property L23_MI As String
    Public Property L23_LastName As String
    Public Property L23_Suffix As String
    Public Property L23_TIN As String
    Public Property L24_FirstName As String
    Public Property L24_MI As String
    Public Property L24_LastName As String
    Public Property L24_Suffix As String
    Public Property L24_TIN As String
    Public Property L25_FirstName As String
    Public Property L25_MI As String
    Public Property L25_LastName As String
    Public Property L25_Suffix As String
    Public Property L25_TIN As String
    Public Property L26_FirstName As String
    Public Property L26_MI As String
    Public Property L26_LastName As String
    Public Property L26_Suffix As String
    Public Property L26_TIN As String
    Public Property L27_FirstName As String
    Public Property L27_MI As String
    Public Property L27_LastName As String
    Public Property L27_Suffix As String
    Public Property L27_TIN As String
    Public Property L28_FirstName As String
    Public Property L28_MI As String
    Public Property L28_LastName As String
    Public Property L28_Suffix As String
    Public Property L28_TIN As String
    Public Property L29_FirstName As String
    Public Property L29_MI As String
    Public Property L29_LastName As String
    Public Property L29_Suffix As String
    Public Property L29_TIN As String
    Public Property L30_FirstName As String
    Public Property L30_MI As String
    Public Property L30_LastName As String
    Public Property L30_Suffix As String
    Public Property L30_TIN As String
    Public Property L31_FirstName As String
    Public Property L31_MI As String
    Public Property L31_LastName As String
    Public Property L31_Suffix As String
    Public Property L31_TIN As String
    Public Property L32_FirstName As String
    Public Property L32_MI As String
    Public Property L32_LastName As String
    Public Property L32_Suffix As String
    Public Property L32_TIN As String
    Public Property L33_FirstName As String
    Public Property L33_MI As String
    Public Property L33_LastName As String
    Public Property L33_Suffix As String
    Public Property L33_TIN As String
    ''' <summary>
    ''' Row 34 closes this block as it closes the first, so both blocks cover the same 18 rows.
    ''' </summary>
    Public Property L34_FirstName As String
    Public Property L34_MI As String
    Public Property L34_LastName As String
    Public Property L34_Suffix As String
    ''' <summary>
    ''' The last property and the last map entry; the map string ends with a semicolon after it.
    ''' </summary>
    Public Property L34_TIN As String

End Class
