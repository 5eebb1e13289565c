''' <summary>
''' Holds one filing's values as flat auto-implemented properties with no logic or validation, so
''' the code that fills or reads them must keep any range or format rule for counts, EINs or postal
''' codes. After the Id and FilerId keys come filer and provider contact fields, totals and flags, a
''' five-value block for all months plus one block for each calendar month, Name and EIN pairs
''' numbered 36 to 65, and correction and reserved fields. The Int32? and Boolean? properties can be
''' Nothing, which tells an unset field apart from 0 or False. Plain Int32 and Boolean properties
''' start at 0 and False, and strings start at Nothing.
''' </summary>
Public Class IrsFormData1094C


    Public Property Id As Int64
    Public Property FilerId As Int64
    Public Property FilerContactFirstName As String
    Public Property FilerContactMI As String
    Public Property FilerContactLastName As String
    Public Property FilerContactSuffix As String
    Public Property ProviderName As String
    Public Property ProviderEin As String
    Public Property ProviderStreet As String
    Public Property ProviderCity As String
    Public Property ProviderState As String
    Public Property ProviderPostal As String
    Public Property ProviderContactFirstName As String
    Public Property ProviderContactMI As String
    Public Property ProviderContactLastName As String
    Public Property ProviderContactSuffix As String
    Public Property ProviderPhone As String
    Public Property TotalFormCount As Int32
    Public Property IsAuthoritative As Boolean
    Public Property TotalFormForALE As Int32?
    Public Property IsMemberALEgroup As Boolean?
    Public Property IsQualifyingOffer As Boolean
    Public Property IsSection4980h As Boolean
    Public Property Is98percent As Boolean
    Public Property ContactTitle As String
    Public Property P3AllMonthsEssentialOffer As Boolean?
    Public Property P3AllMonthsSection4980hCount As Int32?
    Public Property P3AllMonthsALEmemberCount As Int32?
    Public Property P3AllMonthsAggregatedGroup As Boolean?
    Public Property P3AllMonthsSection4980hRelief As Boolean?
    Public Property P3JanEssentialOffer As Boolean?
    Public Property P3JanSection4980hCount As Int32?
    Public Property P3JanALEmemberCount As Int32?
    Public Property P3JanAggregatedGroup As Boolean?
    Public Property P3JanSection4980hRelief As Boolean?
    Public Property P3FebEssentialOffer As Boolean?
    Public Property P3FebSection4980hCount As Int32?
    Public Property P3FebALEmemberCount As Int32?
    Public Property P3FebAggregatedGroup As Boolean?
    Public Property P3FebSection4980hRelief As Boolean?
    Public Property P3MarEssentialOffer As Boolean?
    Public Property P3MarSection4980hCount As Int32?
    Public Property P3MarALEmemberCount As Int32?
    Public Property P3MarAggregatedGroup As Boolean?
    Public Property P3MarSection4980hRelief As Boolean?
    Public Property P3AprilEssentialOffer As Boolean?
    Public Property P3AprilSection4980hCount As Int32?
    Public Property P3AprilALEmemberCount As Int32?
    Public Property P3AprilAggregatedGroup As Boolean?
    Public Property P3AprilSection4980hRelief As Boolean?
    Public Property P3MayEssentialOffer As Boolean?
    Public Property P3MaySection4980hCount As Int32?
    Public Property P3MayALEmemberCount As Int32?
    Public Property P3MayAggregatedGroup As Boolean?
    Public Property P3MaySection4980hRelief As Boolean?
    Public Property P3JuneEssentialOffer As Boolean?
    Public Property P3JuneSection4980hCount As Int32?
    Public Property P3JuneALEmemberCount As Int32?
    Public Property P3JuneAggregatedGroup As Boolean?
    Public Property P3JuneSection4980hRelief As Boolean?
    Public Property P3JulyEssentialOffer As Boolean?
    Public Property P3JulySection4980hCount As Int32?
    Public Property P3JulyALEmemberCount As Int32?
    Public Property P3JulyAggregatedGroup As Boolean?
    Public Property P3JulySection4980hRelief As Boolean?
    Public Property P3AugEssentialOffer As Boolean?
    Public Property P3AugSection4980hCount As Int32?
    Public Property P3AugALEmemberCount As Int32?
    Public Property P3AugAggregatedGroup As Boolean?
    Public Property P3AugSection4980hRelief As Boolean?
    Public Property P3SepEssentialOffer As Boolean?
    Public Property P3SepSection4980hCount As Int32?
    Public Property P3SepALEmemberCount As Int32?
    Public Property P3SepAggregatedGroup As Boolean?
    Public Property P3SepSection4980hRelief As Boolean?
    Public Property P3OctEssentialOffer As Boolean?
    Public Property P3Octsection4980hCount As Int32?
    Public Property P3OctALEmemberCount As Int32?
    Public Property P3OctAggregatedGroup As Boolean?
    Public Property P3OctSection4980hRelief As Boolean?
    Public Property P3NovEssentialOffer As Boolean?
    Public Property P3NovSection4980hCount As Int32?
    Public Property P3NovALEmemberCount As Int32?
    Public Property P3NovAggregatedGroup As Boolean?
    Public Property P3NovSection4980hRelief As Boolean?
    Public Property P3DecEssentialOffer As Boolean?
    Public Property P3DecSection4980hCount As Int32?
    Public Property P3DecALEmemberCount As Int32?
    Public Property P3DecAggregatedGroup As Boolean?
    Public Property P3DecSection4980hRelief As Boolean?
    Public Property P4L36Name As String
    Public Property P4L36EIN As String
    Public Property P4L37Name As String
    Public Property P4L37EIN As String
    Public Property P4L38Name As String
    Public Property P4L38EIN As String
    Public Property P4L39Name As String
    Public Property P4L39EIN As String
    Public Property P4L40Name As String
    Public Property P4L40EIN As String
    Public Property P4L41Name As String
    Public Property P4L41EIN As String
    Public Property P4L42Name As String
    Public Property P4L42EIN As String
    Public Property P4L43Name As String
    Public Property P4L43EIN As String
    Public Property P4L44Name As String
    Public Property P4L44EIN As String
    Public Property P4L45Name As String
    Public Property P4L45EIN As String
    Public Property P4L46Name As String
    Public Property P4L46EIN As String
    Public Property P4L47Name As String
    Public Property P4L47EIN As String
    Public Property P4L48Name As String
    Public Property P4L48EIN As String
    Public Property P4L49Name As String
    Public Property P4L49EIN As String
    Public Property P4L50Name As String
    Public Property P4L50EIN As String
    Public Property P4L51Name As String
    Public Property P4L51EIN As String
    Public Property P4L52Name As String
    Public Property P4L52EIN As String
    Public Property P4L53Name As String
    Public Property P4L53EIN As String
    Public Property P4L54Name As String
    Public Property P4L54EIN As String
    Public Property P4L55Name As String
    Public Property P4L55EIN As String
    Public Property P4L56Name As String
    Public Property P4L56EIN As String
    Public Property P4L57Name As String
    Public Property P4L57EIN As String
    Public Property P4L58Name As String
    Public Property P4L58EIN As String
    Public Property P4L59Name As String
    Public Property P4L59EIN As String
    Public Property P4L60Name As String
    Public Property P4L60EIN As String
    Public Property P4L61Name As String
    Public Property P4L61EIN As String
    Public Property P4L62Name As String
    Public Property P4L62EIN As String
    Public Property P4L63Name As String
    Public Property P4L63EIN As String
    Public Property P4L64Name As String
    Public Property P4L64EIN As String
    Public Property P4L65Name As String
    Public Property P4L65EIN As String
    Public Property IsCorrected As Boolean
    Public Property FILING As String
    Public Property IsReserved As Boolean?
    Public Property ProviderReserved As String
End Class
