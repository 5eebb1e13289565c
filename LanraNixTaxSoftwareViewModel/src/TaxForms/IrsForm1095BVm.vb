''' <summary>
''' The 1095-B form of one recipient, stored in IrsFormData1095B. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1095BVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Builds the view model for one recipient. The recipient parameter is optional, and when a
    ''' caller omits it, Nothing goes to the base constructor unchanged, together with the model
    ''' type IrsFormData1095B and the column map. No other member of this class has code, so this
    ''' call is the only place where the class tells the base which of its properties take part and
    ''' under which names.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        ' The map is one string of entries separated by semicolons, each either a bare name or two
        ' names joined by "=". Every bare name and every right-hand name is a property declared
        ' below, while the left-hand names of the numbered pairs put an underscore before the
        ' field, write MI for Midname and TIN for Tin, and carry a row number six higher. Example:
        ' L25_MI=L19Midname pairs L25_MI with the property L19Midname (19 + 6 = 25), and
        ' Is40Sep=Is34Sep pairs Is40Sep with Is34Sep (34 + 6 = 40).
        MyBase.New(recipient, GetType(Model.IrsFormData1095B),
            "EmployerCity;EmployerEin;EmployerName;EmployerPostal;EmployerState;EmployerStreet;" &
            "Is23AllMonths=Is17AllMonths;Is23April=Is17April;Is23Aug=Is17Aug;Is23Dec=Is17Dec;" &
            "Is23Feb=Is17Feb;Is23Jan=Is17Jan;Is23July=Is17July;Is23June=Is17June;Is23Mar=Is17Mar;" &
            "Is23May=Is17May;Is23Nov=Is17Nov;Is23Oct=Is17Oct;Is23Sep=Is17Sep;" &
            "Is24AllMonths=Is18AllMonths;Is24April=Is18April;Is24Aug=Is18Aug;Is24Dec=Is18Dec;" &
            "Is24Feb=Is18Feb;Is24Jan=Is18Jan;Is24July=Is18July;Is24June=Is18June;Is24Mar=Is18Mar;" &
            "Is24May=Is18May;Is24Nov=Is18Nov;Is24Oct=Is18Oct;Is24Sep=Is18Sep;" &
            "Is25AllMonths=Is19AllMonths;Is25April=Is19April;Is25Aug=Is19Aug;Is25Dec=Is19Dec;" &
            "Is25Feb=Is19Feb;Is25Jan=Is19Jan;Is25July=Is19July;Is25June=Is19June;Is25Mar=Is19Mar;" &
            "Is25May=Is19May;Is25Nov=Is19Nov;Is25Oct=Is19Oct;Is25Sep=Is19Sep;" &
            "Is26AllMonths=Is20AllMonths;Is26April=Is20April;Is26Aug=Is20Aug;Is26Dec=Is20Dec;" &
            "Is26Feb=Is20Feb;Is26Jan=Is20Jan;Is26July=Is20July;Is26June=Is20June;Is26Mar=Is20Mar;" &
            "Is26May=Is20May;Is26Nov=Is20Nov;Is26Oct=Is20Oct;Is26Sep=Is20Sep;" &
            "Is27AllMonths=Is21AllMonths;Is27April=Is21April;Is27Aug=Is21Aug;Is27Dec=Is21Dec;" &
            "Is27Feb=Is21Feb;Is27Jan=Is21Jan;Is27July=Is21July;Is27June=Is21June;Is27Mar=Is21Mar;" &
            "Is27May=Is21May;Is27Nov=Is21Nov;Is27Oct=Is21Oct;Is27Sep=Is21Sep;" &
            "Is28AllMonths=Is22AllMonths;Is28April=Is22April;Is28Aug=Is22Aug;Is28Dec=Is22Dec;" &
            "Is28Feb=Is22Feb;Is28Jan=Is22Jan;Is28July=Is22July;Is28June=Is22June;Is28Mar=Is22Mar;" &
            "Is28May=Is22May;Is28Nov=Is22Nov;Is28Oct=Is22Oct;Is28Sep=Is22Sep;" &
            "Is29AllMonths=Is23AllMonths;Is29April=Is23April;Is29Aug=Is23Aug;Is29Dec=Is23Dec;" &
            "Is29Feb=Is23Feb;Is29Jan=Is23Jan;Is29July=Is23July;Is29June=Is23June;Is29Mar=Is23Mar;" &
            "Is29May=Is23May;Is29Nov=Is23Nov;Is29Oct=Is23Oct;Is29Sep=Is23Sep;" &
            "Is30AllMonths=Is24AllMonths;Is30April=Is24April;Is30Aug=Is24Aug;Is30Dec=Is24Dec;" &
            "Is30Feb=Is24Feb;Is30Jan=Is24Jan;Is30July=Is24July;Is30June=Is24June;Is30Mar=Is24Mar;" &
            "Is30May=Is24May;Is30Nov=Is24Nov;Is30Oct=Is24Oct;Is30Sep=Is24Sep;" &
            "Is31AllMonths=Is25AllMonths;Is31April=Is25April;Is31Aug=Is25Aug;Is31Dec=Is25Dec;" &
            "Is31Feb=Is25Feb;Is31Jan=Is25Jan;Is31July=Is25July;Is31June=Is25June;Is31Mar=Is25Mar;" &
            "Is31May=Is25May;Is31Nov=Is25Nov;Is31Oct=Is25Oct;Is31Sep=Is25Sep;" &
            "Is32AllMonths=Is26AllMonths;Is32April=Is26April;Is32Aug=Is26Aug;Is32Dec=Is26Dec;" &
            "Is32Feb=Is26Feb;Is32Jan=Is26Jan;Is32July=Is26July;Is32June=Is26June;Is32Mar=Is26Mar;" &
            "Is32May=Is26May;Is32Nov=Is26Nov;Is32Oct=Is26Oct;Is32Sep=Is26Sep;" &
            "Is33AllMonths=Is27AllMonths;Is33April=Is27April;Is33Aug=Is27Aug;Is33Dec=Is27Dec;" &
            "Is33Feb=Is27Feb;Is33Jan=Is27Jan;Is33July=Is27July;Is33June=Is27June;Is33Mar=Is27Mar;" &
            "Is33May=Is27May;Is33Nov=Is27Nov;Is33Oct=Is27Oct;Is33Sep=Is27Sep;" &
            "Is34AllMonths=Is28AllMonths;Is34April=Is28April;Is34Aug=Is28Aug;Is34Dec=Is28Dec;" &
            "Is34Feb=Is28Feb;Is34Jan=Is28Jan;Is34July=Is28July;Is34June=Is28June;Is34Mar=Is28Mar;" &
            "Is34May=Is28May;Is34Nov=Is28Nov;Is34Oct=Is28Oct;Is34Sep=Is28Sep;" &
            "Is35AllMonths=Is29AllMonths;Is35April=Is29April;Is35Aug=Is29Aug;Is35Dec=Is29Dec;" &
            "Is35Feb=Is29Feb;Is35Jan=Is29Jan;Is35July=Is29July;Is35June=Is29June;Is35Mar=Is29Mar;" &
            "Is35May=Is29May;Is35Nov=Is29Nov;Is35Oct=Is29Oct;Is35Sep=Is29Sep;" &
            "Is36AllMonths=Is30AllMonths;Is36April=Is30April;Is36Aug=Is30Aug;Is36Dec=Is30Dec;" &
            "Is36Feb=Is30Feb;Is36Jan=Is30Jan;Is36July=Is30July;Is36June=Is30June;Is36Mar=Is30Mar;" &
            "Is36May=Is30May;Is36Nov=Is30Nov;Is36Oct=Is30Oct;Is36Sep=Is30Sep;" &
            "Is37AllMonths=Is31AllMonths;Is37April=Is31April;Is37Aug=Is31Aug;Is37Dec=Is31Dec;" &
            "Is37Feb=Is31Feb;Is37Jan=Is31Jan;Is37July=Is31July;Is37June=Is31June;Is37Mar=Is31Mar;" &
            "Is37May=Is31May;Is37Nov=Is31Nov;Is37Oct=Is31Oct;Is37Sep=Is31Sep;" &
            "Is38AllMonths=Is32AllMonths;Is38April=Is32April;Is38Aug=Is32Aug;Is38Dec=Is32Dec;" &
            "Is38Feb=Is32Feb;Is38Jan=Is32Jan;Is38July=Is32July;Is38June=Is32June;Is38Mar=Is32Mar;" &
            "Is38May=Is32May;Is38Nov=Is32Nov;Is38Oct=Is32Oct;Is38Sep=Is32Sep;" &
            "Is39AllMonths=Is33AllMonths;Is39April=Is33April;Is39Aug=Is33Aug;Is39Dec=Is33Dec;" &
            "Is39Feb=Is33Feb;Is39Jan=Is33Jan;Is39July=Is33July;Is39June=Is33June;Is39Mar=Is33Mar;" &
            "Is39May=Is33May;Is39Nov=Is33Nov;Is39Oct=Is33Oct;Is39Sep=Is33Sep;" &
            "Is40AllMonths=Is34AllMonths;Is40April=Is34April;Is40Aug=Is34Aug;Is40Dec=Is34Dec;" &
            "Is40Feb=Is34Feb;Is40Jan=Is34Jan;Is40July=Is34July;Is40June=Is34June;Is40Mar=Is34Mar;" &
            "Is40May=Is34May;Is40Nov=Is34Nov;Is40Oct=Is34Oct;Is40Sep=Is34Sep;L23_FirstName=L17FirstName;" &
            "L23_LastName=L17LastName;L23_MI=L17Midname;L23_TIN=L17Tin;L24_Dob=L18Dob;" &
            "L23_Dob=L17Dob;L23_Suffix=L17Suffix;L24_Suffix=L18Suffix;L25_Suffix=L19Suffix;L26_Suffix=L20Suffix;L27_Suffix=L21Suffix;L28_Suffix=L22Suffix;" &
            "L24_FirstName=L18FirstName;L24_LastName=L18LastName;L24_MI=L18Midname;L24_TIN=L18Tin;" &
            "L25_Dob=L19Dob;L25_FirstName=L19FirstName;L25_LastName=L19LastName;L25_MI=L19Midname;" &
            "L25_TIN=L19Tin;L26_Dob=L20Dob;L26_FirstName=L20FirstName;L26_LastName=L20LastName;" &
            "L26_MI=L20Midname;L26_TIN=L20Tin;L27_Dob=L21Dob;L27_FirstName=L21FirstName;" &
            "L27_LastName=L21LastName;L27_MI=L21Midname;L27_TIN=L21Tin;L28_Dob=L22Dob;" &
            "L28_FirstName=L22FirstName;L28_LastName=L22LastName;L28_MI=L22Midname;L28_TIN=L22Tin;" &
            "L29_Dob=L23Dob;L29_FirstName=L23FirstName;L29_LastName=L23LastName;L29_MI=L23Midname;" &
            "L29_Suffix=L23Suffix;L29_TIN=L23Tin;L30_Dob=L24Dob;L30_FirstName=L24FirstName;" &
            "L30_LastName=L24LastName;L30_MI=L24Midname;L30_Suffix=L24Suffix;L30_TIN=L24Tin;" &
            "L31_Dob=L25Dob;L31_FirstName=L25FirstName;L31_LastName=L25LastName;L31_MI=L25Midname;" &
            "L31_Suffix=L25Suffix;L31_TIN=L25Tin;L32_Dob=L26Dob;L32_FirstName=L26FirstName;" &
            "L32_LastName=L26LastName;L32_MI=L26Midname;L32_Suffix=L26Suffix;L32_TIN=L26Tin;" &
            "L33_Dob=L27Dob;L33_FirstName=L27FirstName;L33_LastName=L27LastName;L33_MI=L27Midname;" &
            "L33_Suffix=L27Suffix;L33_TIN=L27Tin;L34_Dob=L28Dob;L34_FirstName=L28FirstName;" &
            "L34_LastName=L28LastName;L34_MI=L28Midname;L34_Suffix=L28Suffix;L34_TIN=L28Tin;" &
            "L35_Dob=L29Dob;L35_FirstName=L29FirstName;L35_LastName=L29LastName;L35_MI=L29Midname;" &
            "L35_Suffix=L29Suffix;L35_TIN=L29Tin;L36_Dob=L30Dob;L36_FirstName=L30FirstName;" &
            "L36_LastName=L30LastName;L36_MI=L30Midname;L36_Suffix=L30Suffix;L36_TIN=L30Tin;" &
            "L37_Dob=L31Dob;L37_FirstName=L31FirstName;L37_LastName=L31LastName;L37_MI=L31Midname;" &
            "L37_Suffix=L31Suffix;L37_TIN=L31Tin;L38_Dob=L32Dob;L38_FirstName=L32FirstName;" &
            "L38_LastName=L32LastName;L38_MI=L32Midname;L38_Suffix=L32Suffix;L38_TIN=L32Tin;" &
            "L39_Dob=L33Dob;L39_FirstName=L33FirstName;L39_LastName=L33LastName;L39_MI=L33Midname;" &
            "L39_Suffix=L33Suffix;L39_TIN=L33Tin;L40_Dob=L34Dob;L40_FirstName=L34FirstName;" &
            "L40_LastName=L34LastName;L40_MI=L34Midname;L40_Suffix=L34Suffix;L40_TIN=L34Tin;" &
            "OriginCoverage;EmployerPostal=Postal;RecipientDob;")
    End Sub

    ''' <summary>
    ''' Starts as an empty list rather than Nothing, so a caller can add to it at once. It is not
    ''' named in the column map, and no code in this class fills it from the Is..AllMonths
    ''' properties or copies it back to them, so the list and those flags can hold different values.
    ''' </summary>
    Public Property CheckAllMonthList As List(Of Boolean) = New List(Of Boolean)
    ''' <summary>
    ''' The outer list starts empty and its inner lists do not exist yet, so a caller must add an
    ''' inner List(Of String) before putting strings into it. It is not named in the column map, and
    ''' nothing in this class links it to the month flags below.
    ''' </summary>
    Public Property CheckMonthList As List(Of List(Of String)) = New List(Of List(Of String))
    ''' <summary>
    ''' Country and FilerTelephone are the only single-value properties that occur nowhere in the
    ''' column map, neither as a bare name nor on either side of a pair.
    ''' </summary>
    Public Property Country As String
    ''' <summary>
    ''' DobList, FNameList, LNameList, MNameList and SsnList each start empty and are absent from
    ''' the map. Nothing in this class keeps their lengths equal, so code that reads them side by
    ''' side by index has to keep them the same length itself.
    ''' </summary>
    Public Property DobList As List(Of String) = New List(Of String)
    ''' <summary>
    ''' The six employer fields are bare names in the map, so each one appears there under its own
    ''' property name rather than through a pair.
    ''' </summary>
    Public Property EmployerCity As String
    Public Property EmployerEin As String
    Public Property EmployerName As String
    Public Property EmployerPostal As String
    Public Property EmployerState As String
    Public Property EmployerStreet As String
    Public Property FNameList As List(Of String) = New List(Of String)
    Public Property FilerTelephone As String
    ''' <summary>
    ''' Is17AllMonths through Is34Sep hold 18 rows, numbered 17 to 34, of 13 flags each: one
    ''' all-months flag and one per month, 234 in all. They are declared in alphabetical order, so
    ''' April, Aug, Dec and Feb follow one another; look a month up by name, not by position.
    ''' Nothing here sets the month flags when the all-months flag changes, or the reverse.
    ''' </summary>
    Public Property Is17AllMonths As Boolean
    Public Property Is17April As Boolean
    Public Property Is17Aug As Boolean
    Public Property Is17Dec As Boolean
    Public Property Is17Feb As Boolean
    Public Property Is17Jan As Boolean
    Public Property Is17July As Boolean
    Public Property Is17June As Boolean
    Public Property Is17Mar As Boolean
    Public Property Is17May As Boolean
    Public Property Is17Nov As Boolean
    Public Property Is17Oct As Boolean
    Public Property Is17Sep As Boolean
    ''' <summary>
    ''' In the map the row-18 flags are the right sides of the Is24 entries, for example
    ''' Is24Jan=Is18Jan. A flag added to any row therefore needs both the property here and a map
    ''' pair whose left number is six above the row.
    ''' </summary>
    Public Property Is18AllMonths As Boolean
    Public Property Is18April As Boolean
    Public Property Is18Aug As Boolean
    Public Property Is18Dec As Boolean
    Public Property Is18Feb As Boolean
    Public Property Is18Jan As Boolean
    Public Property Is18July As Boolean
    Public Property Is18June As Boolean
    Public Property Is18Mar As Boolean
    Public Property Is18May As Boolean
    Public Property Is18Nov As Boolean
    Public Property Is18Oct As Boolean
    Public Property Is18Sep As Boolean
    Public Property Is19AllMonths As Boolean
    Public Property Is19April As Boolean
    Public Property Is19Aug As Boolean
    Public Property Is19Dec As Boolean
    Public Property Is19Feb As Boolean
    Public Property Is19Jan As Boolean
    Public Property Is19July As Boolean
    Public Property Is19June As Boolean
    Public Property Is19Mar As Boolean
    Public Property Is19May As Boolean
    Public Property Is19Nov As Boolean
    Public Property Is19Oct As Boolean
    Public Property Is19Sep As Boolean
    Public Property Is20AllMonths As Boolean
    Public Property Is20April As Boolean
    Public Property Is20Aug As Boolean
    Public Property Is20Dec As Boolean
    Public Property Is20Feb As Boolean
    Public Property Is20Jan As Boolean
    Public Property Is20July As Boolean
    Public Property Is20June As Boolean
    Public Property Is20Mar As Boolean
    Public Property Is20May As Boolean
    Public Property Is20Nov As Boolean
    Public Property Is20Oct As Boolean
    Public Property Is20Sep As Boolean
    Public Property Is21AllMonths As Boolean
    Public Property Is21April As Boolean
    Public Property Is21Aug As Boolean
    Public Property Is21Dec As Boolean
    Public Property Is21Feb As Boolean
    Public Property Is21Jan As Boolean
    Public Property Is21July As Boolean
    Public Property Is21June As Boolean
    Public Property Is21Mar As Boolean
    Public Property Is21May As Boolean
    Public Property Is21Nov As Boolean
    Public Property Is21Oct As Boolean
    Public Property Is21Sep As Boolean
    Public Property Is22AllMonths As Boolean
    Public Property Is22April As Boolean
    Public Property Is22Aug As Boolean
    Public Property Is22Dec As Boolean
    Public Property Is22Feb As Boolean
    Public Property Is22Jan As Boolean
    Public Property Is22July As Boolean
    Public Property Is22June As Boolean
    Public Property Is22Mar As Boolean
    Public Property Is22May As Boolean
    Public Property Is22Nov As Boolean
    Public Property Is22Oct As Boolean
    Public Property Is22Sep As Boolean
    ''' <summary>
    ''' From row 23 on, the row numbers of these properties also occur as left-hand names in the
    ''' map, where they stand for rows six lower. The entry Is23Mar=Is17Mar pairs the text Is23Mar
    ''' with the property Is17Mar, while this property Is23Mar is reached through Is29Mar=Is23Mar.
    ''' Search the map for =Is23 to find where a row-23 property is used.
    ''' </summary>
    Public Property Is23AllMonths As Boolean
    Public Property Is23April As Boolean
    Public Property Is23Aug As Boolean
    Public Property Is23Dec As Boolean
    Public Property Is23Feb As Boolean
    Public Property Is23Jan As Boolean
    Public Property Is23July As Boolean
    Public Property Is23June As Boolean
    Public Property Is23Mar As Boolean
    Public Property Is23May As Boolean
    Public Property Is23Nov As Boolean
    Public Property Is23Oct As Boolean
    Public Property Is23Sep As Boolean
    Public Property Is24AllMonths As Boolean
    Public Property Is24April As Boolean
    Public Property Is24Aug As Boolean
    Public Property Is24Dec As Boolean
    Public Property Is24Feb As Boolean
    Public Property Is24Jan As Boolean
    Public Property Is24July As Boolean
    Public Property Is24June As Boolean
    Public Property Is24Mar As Boolean
    Public Property Is24May As Boolean
    Public Property Is24Nov As Boolean
    Public Property Is24Oct As Boolean
    Public Property Is24Sep As Boolean
    Public Property Is25AllMonths As Boolean
    Public Property Is25April As Boolean
    Public Property Is25Aug As Boolean
    Public Property Is25Dec As Boolean
    Public Property Is25Feb As Boolean
    Public Property Is25Jan As Boolean
    Public Property Is25July As Boolean
    Public Property Is25June As Boolean
    Public Property Is25Mar As Boolean
    Public Property Is25May As Boolean
    Public Property Is25Nov As Boolean
    Public Property Is25Oct As Boolean
    Public Property Is25Sep As Boolean
    Public Property Is26AllMonths As Boolean
    Public Property Is26April As Boolean
    Public Property Is26Aug As Boolean
    Public Property Is26Dec As Boolean
    Public Property Is26Feb As Boolean
    Public Property Is26Jan As Boolean
    Public Property Is26July As Boolean
    Public Property Is26June As Boolean
    Public Property Is26Mar As Boolean
    Public Property Is26May As Boolean
    Public Property Is26Nov As Boolean
    Public Property Is26Oct As Boolean
    Public Property Is26Sep As Boolean
    Public Property Is27AllMonths As Boolean
    Public Property Is27April As Boolean
    Public Property Is27Aug As Boolean
    Public Property Is27Dec As Boolean
    Public Property Is27Feb As Boolean
    Public Property Is27Jan As Boolean
    Public Property Is27July As Boolean
    Public Property Is27June As Boolean
    Public Property Is27Mar As Boolean
    Public Property Is27May As Boolean
    Public Property Is27Nov As Boolean
    Public Property Is27Oct As Boolean
    Public Property Is27Sep As Boolean
    Public Property Is28AllMonths As Boolean
    Public Property Is28April As Boolean
    Public Property Is28Aug As Boolean
    Public Property Is28Dec As Boolean
    Public Property Is28Feb As Boolean
    Public Property Is28Jan As Boolean
    Public Property Is28July As Boolean
    Public Property Is28June As Boolean
    Public Property Is28Mar As Boolean
    Public Property Is28May As Boolean
    Public Property Is28Nov As Boolean
    Public Property Is28Oct As Boolean
    Public Property Is28Sep As Boolean
    ''' <summary>
    ''' Rows 29 to 34 pair with left names numbered 35 to 40, which no property of this class
    ''' carries; for example, Is35AllMonths=Is29AllMonths.
    ''' </summary>
    Public Property Is29AllMonths As Boolean
    Public Property Is29April As Boolean
    Public Property Is29Aug As Boolean
    Public Property Is29Dec As Boolean
    Public Property Is29Feb As Boolean
    Public Property Is29Jan As Boolean
    Public Property Is29July As Boolean
    Public Property Is29June As Boolean
    Public Property Is29Mar As Boolean
    Public Property Is29May As Boolean
    Public Property Is29Nov As Boolean
    Public Property Is29Oct As Boolean
    Public Property Is29Sep As Boolean
    Public Property Is30AllMonths As Boolean
    Public Property Is30April As Boolean
    Public Property Is30Aug As Boolean
    Public Property Is30Dec As Boolean
    Public Property Is30Feb As Boolean
    Public Property Is30Jan As Boolean
    Public Property Is30July As Boolean
    Public Property Is30June As Boolean
    Public Property Is30Mar As Boolean
    Public Property Is30May As Boolean
    Public Property Is30Nov As Boolean
    Public Property Is30Oct As Boolean
    Public Property Is30Sep As Boolean
    Public Property Is31AllMonths As Boolean
    Public Property Is31April As Boolean
    Public Property Is31Aug As Boolean
    Public Property Is31Dec As Boolean
    Public Property Is31Feb As Boolean
    Public Property Is31Jan As Boolean
    Public Property Is31July As Boolean
    Public Property Is31June As Boolean
    Public Property Is31Mar As Boolean
    Public Property Is31May As Boolean
    Public Property Is31Nov As Boolean
    Public Property Is31Oct As Boolean
    Public Property Is31Sep As Boolean
    Public Property Is32AllMonths As Boolean
    Public Property Is32April As Boolean
    Public Property Is32Aug As Boolean
    Public Property Is32Dec As Boolean
    Public Property Is32Feb As Boolean
    Public Property Is32Jan As Boolean
    Public Property Is32July As Boolean
    Public Property Is32June As Boolean
    Public Property Is32Mar As Boolean
    Public Property Is32May As Boolean
    Public Property Is32Nov As Boolean
    Public Property Is32Oct As Boolean
    Public Property Is32Sep As Boolean
    Public Property Is33AllMonths As Boolean
    Public Property Is33April As Boolean
    Public Property Is33Aug As Boolean
    Public Property Is33Dec As Boolean
    Public Property Is33Feb As Boolean
    Public Property Is33Jan As Boolean
    Public Property Is33July As Boolean
    Public Property Is33June As Boolean
    Public Property Is33Mar As Boolean
    Public Property Is33May As Boolean
    Public Property Is33Nov As Boolean
    Public Property Is33Oct As Boolean
    Public Property Is33Sep As Boolean
    ''' <summary>
    ''' Row 34 is the last declared row, and its flags pair with the Is40 entries, the highest
    ''' left-hand number in the map.
    ''' </summary>
    Public Property Is34AllMonths As Boolean
    Public Property Is34April As Boolean
    Public Property Is34Aug As Boolean
    Public Property Is34Dec As Boolean
    Public Property Is34Feb As Boolean
    Public Property Is34Jan As Boolean
    Public Property Is34July As Boolean
    Public Property Is34June As Boolean
    Public Property Is34Mar As Boolean
    Public Property Is34May As Boolean
    Public Property Is34Nov As Boolean
    Public Property Is34Oct As Boolean
    Public Property Is34Sep As Boolean
    ''' <summary>
    ''' L17Dob through L34Tin hold six text fields for each of rows 17 to 34: Dob, FirstName,
    ''' LastName, Midname, Suffix and Tin, 108 in all. Their map partners spell two of the fields
    ''' differently: Midname pairs with _MI and Tin with _TIN, as in L34_MI=L28Midname and
    ''' L34_TIN=L28Tin. Dates and TINs are plain strings, and this class does no parsing or checking
    ''' of them.
    ''' </summary>
    Public Property L17Dob As String
    Public Property L17FirstName As String
    Public Property L17LastName As String
    Public Property L17Midname As String
    ''' <summary>
    ''' The suffix pairs for rows 17 to 22 sit together in one stretch of the map, from
    ''' L23_Suffix=L17Suffix to L28_Suffix=L22Suffix, rather than beside the other fields of each
    ''' row. For rows 23 to 34 the suffix is listed with the rest of its row.
    ''' </summary>
    Public Property L17Suffix As String
    Public Property L17Tin As String
    Public Property L18Dob As String
    Public Property L18FirstName As String
    Public Property L18LastName As String
    Public Property L18Midname As String
    Public Property L18Suffix As String
    Public Property L18Tin As String
    Public Property L19Dob As String
    Public Property L19FirstName As String
    Public Property L19LastName As String
    Public Property L19Midname As String
    Public Property L19Suffix As String
    Public Property L19Tin As String
    Public Property L20Dob As String
    Public Property L20FirstName As String
    Public Property L20LastName As String
    Public Property L20Midname As String
    Public Property L20Suffix As String
    Public Property L20Tin As String
    Public Property L21Dob As String
    Public Property L21FirstName As String
    Public Property L21LastName As String
    Public Property L21Midname As String
    Public Property L21Suffix As String
    Public Property L21Tin As String
    Public Property L22Dob As String
    Public Property L22FirstName As String
    Public Property L22LastName As String
    Public Property L22Midname As String
    Public Property L22Suffix As String
    Public Property L22Tin As String
    ''' <summary>
    ''' The same overlap as in the flags applies from L23 on: L23_Dob=L17Dob uses the text L23 for
    ''' row 17, while this property is the right side of L29_Dob=L23Dob.
    ''' </summary>
    Public Property L23Dob As String
    Public Property L23FirstName As String
    Public Property L23LastName As String
    Public Property L23Midname As String
    Public Property L23Suffix As String
    Public Property L23Tin As String
    Public Property L24Dob As String
    Public Property L24FirstName As String
    Public Property L24LastName As String
    Public Property L24Midname As String
    Public Property L24Suffix As String
    Public Property L24Tin As String
    Public Property L25Dob As String
    Public Property L25FirstName As String
    Public Property L25LastName As String
    Public Property L25Midname As String
    Public Property L25Suffix As String
    Public Property L25Tin As String
    Public Property L26Dob As String
    Public Property L26FirstName As String
    Public Property L26LastName As String
    Public Property L26Midname As String
    Public Property L26Suffix As String
    Public Property L26Tin As String
    Public Property L27Dob As String
    Public Property L27FirstName As String
    Public Property L27LastName As String
    Public Property L27Midname As String
    Public Property L27Suffix As String
    Public Property L27Tin As String
    Public Property L28Dob As String
    Public Property L28FirstName As String
    Public Property L28LastName As String
    Public Property L28Midname As String
    Public Property L28Suffix As String
    Public Property L28Tin As String
    Public Property L29Dob As String
    Public Property L29FirstName As String
    Public Property L29LastName As String
    Public Property L29Midname As String
    Public Property L29Suffix As String
    Public Property L29Tin As String
    Public Property L30Dob As String
    Public Property L30FirstName As String
    Public Property L30LastName As String
    Public Property L30Midname As String
    Public Property L30Suffix As String
    Public Property L30Tin As String
    Public Property L31Dob As String
    Public Property L31FirstName As String
    Public Property L31LastName As String
    Public Property L31Midname As String
    Public Property L31Suffix As String
    Public Property L31Tin As String
    Public Property L32Dob As String
    Public Property L32FirstName As String
    Public Property L32LastName As String
    Public Property L32Midname As String
    Public Property L32Suffix As String
    Public Property L32Tin As String
    Public Property L33Dob As String
    Public Property L33FirstName As String
    Public Property L33LastName As String
    Public Property L33Midname As String
    Public Property L33Suffix As String
    Public Property L33Tin As String
    Public Property L34Dob As String
    Public Property L34FirstName As String
    Public Property L34LastName As String
    Public Property L34Midname As String
    Public Property L34Suffix As String
    Public Property L34Tin As String
    ''' <summary>
    ''' LNameList and MNameList follow the same rules as FNameList: they start empty, are absent
    ''' from the map and are not linked to the L..LastName and L..Midname properties.
    ''' </summary>
    Public Property LNameList As List(Of String) = New List(Of String)
    Public Property MNameList As List(Of String) = New List(Of String)
    ''' <summary>
    ''' A bare name in the map, held as free text; this class checks no value.
    ''' </summary>
    Public Property OriginCoverage As String
    ''' <summary>
    ''' Named in the map only as the right side of EmployerPostal=Postal, the one pair outside the
    ''' numbered rows.
    ''' </summary>
    Public Property Postal As String
    ''' <summary>
    ''' A bare map name held as a string. It is separate from the numbered L..Dob fields and from
    ''' DobList, and nothing in this class copies values between them.
    ''' </summary>
    Public Property RecipientDob As String
    ''' <summary>
    ''' Like the other lists, SsnList starts empty and is absent from the map, and no code here
    ''' links it to the L..Tin properties.
    ''' </summary>
    Public Property SsnList As List(Of String) = New List(Of String)

End Class
