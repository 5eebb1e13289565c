' Holds one recipient's Form 1095-C data as a single flat Entity Framework entity, where every
' property maps to its own table column and there are no methods. Callers fill in the properties,
' then save through a context. The database assigns Id on insert, and the Recipient navigation
' property can be loaded from the related row. Monthly values sit in thirteen separate columns per
' item (an all-months value plus one per month) rather than in collections, so code that reads or
' writes a month must pick the property by name. The eighteen person blocks repeat that pattern
' with fixed slots.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

' <summary>
' This class represents Form 1095-c.
' ---------------------------------
' Covered individuals - Lines: 17 - 34
' ---------------------------------
' ================================================================================

Public Class IrsFormData1095C
    ''' <summary>
    ''' Key makes Id the primary key, and Column(Order:=0) places it first in key order; the order
    ''' only matters when a key spans several columns. Because DatabaseGeneratedOption.Identity is
    ''' set, the database produces the value on insert and Entity Framework reads it back after
    ''' SaveChanges. Any Id set on a new object before saving is therefore not what ends up stored.
    ''' </summary>
    <Key, Column(Order:=0), DatabaseGenerated(DatabaseGeneratedOption.Identity)>
    Public Property Id As Long

    ''' <summary>
    ''' Required makes the column non-null for Entity Framework. A Long cannot hold Nothing, so
    ''' validation never rejects this value: an object whose RecipientId was never set carries 0 and
    ''' still passes the check.
    ''' </summary>
    <Required>
    Public Property RecipientId As Long

    ''' <summary>
    ''' Nullable, so a row can be saved with no IrsForm1094CId; Nothing is stored as NULL rather
    ''' than as 0.
    ''' </summary>
    Public Property IrsForm1094CId As Long?

    ''' <summary>
    ''' No navigation property pairs with this id in the class, so nothing loads the linked record
    ''' automatically; a caller must look it up by the id itself.
    ''' </summary>
    Public Property RecipientIrsFormDataId As Long?

    ''' <summary>
    ''' Nothing here limits the value to a month range, so 0, 13 or a negative number is stored as
    ''' given; Nothing leaves the column NULL.
    ''' </summary>
    Public Property StartMonth As Long?
    ''' <summary>
    ''' [String] is the ordinary String type written as an escaped identifier. The all-months value
    ''' and the twelve monthly values are independent columns, and nothing in this class keeps them
    ''' in step. Setting CoverageAllMonths leaves CoverageJan through CoverageDec as they were, so
    ''' the code that fills or prints them decides which one applies.
    ''' </summary>
    Public Property CoverageAllMonths As [String]
    Public Property CoverageJan As [String]
    Public Property CoverageFeb As [String]
    Public Property CoverageMar As [String]
    Public Property CoverageApril As [String]
    Public Property CoverageMay As [String]
    Public Property CoverageJune As [String]
    Public Property CoverageJuly As [String]
    Public Property CoverageAug As [String]
    Public Property CoverageSep As [String]
    Public Property CoverageOct As [String]
    Public Property CoverageNov As [String]
    Public Property CoverageDec As [String]

    ''' <summary>
    ''' Decimal? keeps "no amount entered" apart from an entered zero. ContributionJan = Nothing
    ''' stores NULL, while ContributionJan = 0D stores 0.00, and code summing the months has to
    ''' handle the Nothing case itself.
    ''' </summary>
    Public Property ContributionAllMonths As Decimal?
    Public Property ContributionJan As Decimal?
    Public Property ContributionFeb As Decimal?
    Public Property ContributionMar As Decimal?
    Public Property ContributionApril As Decimal?
    Public Property ContributionMay As Decimal?
    Public Property ContributionJune As Decimal?
    Public Property ContributionJuly As Decimal?
    Public Property ContributionAug As Decimal?
    Public Property ContributionSep As Decimal?
    Public Property ContributionOct As Decimal?
    Public Property ContributionNov As Decimal?
    Public Property ContributionDec As Decimal?

    ''' <summary>
    ''' These thirteen columns follow the same all-months-plus-twelve layout as the coverage
    ''' columns. They carry no length or format attribute, so Entity Framework applies its default
    ''' string mapping, and any text is accepted.
    ''' </summary>
    Public Property Section4980hAllMonths As [String]
    Public Property Section4980hJan As [String]
    Public Property Section4980hFeb As [String]
    Public Property Section4980hMar As [String]
    Public Property Section4980hApril As [String]
    Public Property Section4980hMay As [String]
    Public Property Section4980hJune As [String]
    Public Property Section4980hJuly As [String]
    Public Property Section4980hAug As [String]
    Public Property Section4980hSep As [String]
    Public Property Section4980hOct As [String]
    Public Property Section4980hNov As [String]
    Public Property Section4980hDec As [String]

    ''' <summary>
    ''' First of eighteen person blocks, L17_ through L34_. Each block has five text fields, a birth
    ''' date and thirteen flags, so all eighteen blocks together account for 342 columns. None of
    ''' these properties is Required, so an unused slot is simply left with Nothing in its text
    ''' fields and date.
    ''' </summary>
    Public Property L17_FirstName As [String]
    Public Property L17_MI As [String]
    Public Property L17_LastName As [String]
    Public Property L17_Suffix As [String]
    ''' <summary>
    ''' Held as text, so leading zeros and separators are kept exactly as entered; this class
    ''' applies no format or length check.
    ''' </summary>
    Public Property L17_TIN As [String]
    ''' <summary>
    ''' Nullable, so a person with no birth date stores NULL. A plain Date would instead default to
    ''' DateTime.MinValue when left unset.
    ''' </summary>
    Public Property L17_Dob As Date?

    ''' <summary>
    ''' Boolean is not nullable, so a new object starts with every flag False and the database
    ''' column cannot hold NULL. Is17AllMonths and the twelve monthly flags are separate: setting
    ''' Is17AllMonths = True leaves Is17Jan False unless it is set too.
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
    ''' Same shape as the L17_ block. A property added to only one block changes that block's
    ''' columns alone, so the eighteen blocks stop matching.
    ''' </summary>
    Public Property L18_FirstName As [String]
    Public Property L18_MI As [String]
    Public Property L18_LastName As [String]
    Public Property L18_Suffix As [String]
    Public Property L18_TIN As [String]
    Public Property L18_Dob As Date?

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

    Public Property L19_FirstName As [String]
    Public Property L19_MI As [String]
    Public Property L19_LastName As [String]
    Public Property L19_Suffix As [String]
    Public Property L19_TIN As [String]
    Public Property L19_Dob As Date?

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

    Public Property L20_FirstName As [String]
    Public Property L20_MI As [String]
    Public Property L20_LastName As [String]
    Public Property L20_Suffix As [String]
    Public Property L20_TIN As [String]
    Public Property L20_Dob As Date?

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

    ''' <summary>
    ''' The blocks share no base type or collection, so copying a person from one slot to another
    ''' means copying all nineteen properties by hand.
    ''' </summary>
    Public Property L21_FirstName As [String]
    Public Property L21_MI As [String]
    Public Property L21_LastName As [String]
    Public Property L21_Suffix As [String]
    Public Property L21_TIN As [String]
    Public Property L21_Dob As Date?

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

    Public Property L22_FirstName As [String]
    Public Property L22_MI As [String]
    Public Property L22_LastName As [String]
    Public Property L22_Suffix As [String]
    Public Property L22_TIN As [String]
    Public Property L22_Dob As Date?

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

    Public Property L23_FirstName As [String]
    Public Property L23_MI As [String]
    Public Property L23_LastName As [String]
    Public Property L23_Suffix As [String]
    Public Property L23_TIN As [String]
    Public Property L23_Dob As Date?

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

    Public Property L24_FirstName As [String]
    Public Property L24_MI As [String]
    Public Property L24_LastName As [String]
    Public Property L24_Suffix As [String]
    Public Property L24_TIN As [String]
    Public Property L24_Dob As Date?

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

    Public Property L25_FirstName As [String]
    Public Property L25_MI As [String]
    Public Property L25_LastName As [String]
    Public Property L25_Suffix As [String]
    Public Property L25_TIN As [String]
    Public Property L25_Dob As Date?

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

    Public Property L26_FirstName As [String]
    Public Property L26_MI As [String]
    Public Property L26_LastName As [String]
    Public Property L26_Suffix As [String]
    Public Property L26_TIN As [String]
    Public Property L26_Dob As Date?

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

    ''' <summary>
    ''' The flags in every block follow the same rule as the L17_ flags: each month is independent
    ''' of the all-months flag and defaults to False.
    ''' </summary>
    Public Property L27_FirstName As [String]
    Public Property L27_MI As [String]
    Public Property L27_LastName As [String]
    Public Property L27_Suffix As [String]
    Public Property L27_TIN As [String]
    Public Property L27_Dob As Date?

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

    Public Property L28_FirstName As [String]
    Public Property L28_MI As [String]
    Public Property L28_LastName As [String]
    Public Property L28_Suffix As [String]
    Public Property L28_TIN As [String]
    Public Property L28_Dob As Date?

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

    Public Property L29_FirstName As [String]
    Public Property L29_MI As [String]
    Public Property L29_LastName As [String]
    Public Property L29_Suffix As [String]
    Public Property L29_TIN As [String]
    Public Property L29_Dob As Date?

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

    Public Property L30_FirstName As [String]
    Public Property L30_MI As [String]
    Public Property L30_LastName As [String]
    Public Property L30_Suffix As [String]
    Public Property L30_TIN As [String]
    Public Property L30_Dob As Date?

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

    Public Property L31_FirstName As [String]
    Public Property L31_MI As [String]
    Public Property L31_LastName As [String]
    Public Property L31_Suffix As [String]
    Public Property L31_TIN As [String]
    Public Property L31_Dob As Date?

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

    Public Property L32_FirstName As [String]
    Public Property L32_MI As [String]
    Public Property L32_LastName As [String]
    Public Property L32_Suffix As [String]
    Public Property L32_TIN As [String]
    Public Property L32_Dob As Date?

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

    Public Property L33_FirstName As [String]
    Public Property L33_MI As [String]
    Public Property L33_LastName As [String]
    Public Property L33_Suffix As [String]
    Public Property L33_TIN As [String]
    Public Property L33_Dob As Date?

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
    ''' Last person block. There is no slot after L34_, so one IrsFormData1095C object holds at most
    ''' eighteen people's data.
    ''' </summary>
    Public Property L34_FirstName As [String]
    Public Property L34_MI As [String]
    Public Property L34_LastName As [String]
    Public Property L34_Suffix As [String]
    Public Property L34_TIN As [String]
    Public Property L34_Dob As Date?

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
    ''' IsVoid and IsCorrected are independent columns, and this class does not stop both from being
    ''' True on the same row.
    ''' </summary>
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    ''' <summary>
    ''' Not nullable and with no range attribute, so an object whose year was never set saves
    ''' TaxYear as 0.
    ''' </summary>
    Public Property TaxYear As Integer
    ''' <summary>
    ''' Like the other status flags below, it defaults to False, and nothing in this class changes
    ''' it; callers set it.
    ''' </summary>
    Public Property IsPrinted As Boolean
    ''' <summary>
    ''' Text, unlike the numeric RecipientId and Id. No relationship or constraint is declared on it
    ''' here, so the database accepts any value, including Nothing.
    ''' </summary>
    Public Property ClientId As [String]
    Public Property IsEFile As Boolean
    ''' <summary>
    ''' IsFinished is stored on its own and is not derived from the other fields, so a row can be
    ''' marked finished whatever its person blocks or monthly columns contain.
    ''' </summary>
    Public Property IsFinished As Boolean

    ''' <summary>
    ''' This property is not used in the code
    ''' but it appear to have been used when
    ''' some of the records in the database
    ''' were created.
    ''' </summary>
    Public Property IsCOVERAGE As Boolean?

    ' Navigation properties 
    ' can be added as we need them. 
    Public Overridable Property Recipient As Recipient
End Class

' *************** End of Class ************************
