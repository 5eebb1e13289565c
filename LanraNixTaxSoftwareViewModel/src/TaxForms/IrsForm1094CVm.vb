Imports System.Data.SQLite

''' <summary>
''' The 1094-C transmittal of one payer (one row a payer in IrsFormData1094C): contacts, the
''' ALE member information by month (Part III) and the other members of the group (Part IV).
''' The count of 1095-C forms comes from the payer's saved 1095-Cs.
''' </summary>
Public Class IrsForm1094CVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Builds the save map: the base constructor puts RecipientId, ClientId, IsCorrected, IsVoid
    ''' and AccountNumber first, then splits this string on ';' and '='. A bare name such as
    ''' ContactTitle maps the column to the property of the same name, while 'P4L36EIN=Ein36' sends
    ''' property Ein36 to column P4L36EIN. Pairs whose column is not a plain property of
    ''' IrsFormData1094C are dropped, the empty piece after the trailing ';' is skipped, and a
    ''' repeated column keeps only its last pair.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        ' Property names are found ignoring case, so FILING reaches Filing and Is98percent reaches
        ' Is98Percent. The Oct columns are fed by the properties spelled Otc, and each
        ' EssentialOffer column by the property spelled EssentitalOffer, so renaming a property
        ' means changing its pair here too.
        MyBase.New(recipient, GetType(Model.IrsFormData1094C),
            "ContactTitle;P4L36EIN=Ein36;P4L37EIN=Ein37;P4L38EIN=Ein38;P4L39EIN=Ein39;P4L40EIN=Ein40;" &
            "P4L41EIN=Ein41;P4L42EIN=Ein42;P4L43EIN=Ein43;P4L44EIN=Ein44;P4L45EIN=Ein45;P4L46EIN=Ein46;" &
            "P4L47EIN=Ein47;P4L48EIN=Ein48;P4L49EIN=Ein49;P4L50EIN=Ein50;P4L51EIN=Ein51;P4L52EIN=Ein52;" &
            "P4L53EIN=Ein53;P4L54EIN=Ein54;P4L55EIN=Ein55;P4L56EIN=Ein56;P4L57EIN=Ein57;P4L58EIN=Ein58;" &
            "P4L59EIN=Ein59;P4L60EIN=Ein60;P4L61EIN=Ein61;P4L62EIN=Ein62;P4L63EIN=Ein63;P4L64EIN=Ein64;" &
            "P4L65EIN=Ein65;FilerContactFirstName;FilerContactLastName;FilerContactMI=FilerContactMid;" &
            "FilerContactSuffix;FILING;Is98percent;IsAuthoritative;IsMemberALEgroup;IsQualifyingOffer;" &
            "IsReserved;IsSection4980h;P4L36Name=Name36;P4L37Name=Name37;P4L38Name=Name38;" &
            "P4L39Name=Name39;P4L40Name=Name40;P4L41Name=Name41;P4L42Name=Name42;P4L43Name=Name43;" &
            "P4L44Name=Name44;P4L45Name=Name45;P4L46Name=Name46;P4L47Name=Name47;P4L48Name=Name48;" &
            "P4L49Name=Name49;P4L50Name=Name50;P4L51Name=Name51;P4L52Name=Name52;P4L53Name=Name53;" &
            "P4L54Name=Name54;P4L55Name=Name55;P4L56Name=Name56;P4L57Name=Name57;P4L58Name=Name58;" &
            "P4L59Name=Name59;P4L60Name=Name60;P4L61Name=Name61;P4L62Name=Name62;P4L63Name=Name63;" &
            "P4L64Name=Name64;P4L65Name=Name65;P3AllMonthsALEmemberCount;P3AllMonthsAggregatedGroup;" &
            "P3AllMonthsEssentialOffer=P3AllMonthsEssentitalOffer;P3AllMonthsSection4980hCount;" &
            "P3AprilALEmemberCount;P3AprilAggregatedGroup;P3AprilEssentialOffer=P3AprilEssentitalOffer;" &
            "P3AprilSection4980hCount;P3AugALEmemberCount;P3AugAggregatedGroup;" &
            "P3AugEssentialOffer=P3AugEssentitalOffer;P3AugSection4980hCount;P3DecALEmemberCount;" &
            "P3DecAggregatedGroup;P3DecEssentialOffer=P3DecEssentitalOffer;P3DecSection4980hCount;" &
            "P3FebALEmemberCount;P3FebAggregatedGroup;P3FebEssentialOffer=P3FebEssentitalOffer;" &
            "P3FebSection4980hCount;P3JanALEmemberCount;P3JanAggregatedGroup;" &
            "P3JanEssentialOffer=P3JanEssentitalOffer;P3JanSection4980hCount;P3JulyALEmemberCount;" &
            "P3JulyAggregatedGroup;P3JulyEssentialOffer=P3JulyEssentitalOffer;P3JulySection4980hCount;" &
            "P3JuneALEmemberCount;P3JuneAggregatedGroup;P3JuneEssentialOffer=P3JuneEssentitalOffer;" &
            "P3JuneSection4980hCount;P3MarALEmemberCount;P3MarAggregatedGroup;" &
            "P3MarEssentialOffer=P3MarEssentitalOffer;P3MarSection4980hCount;P3MayALEmemberCount;" &
            "P3MayAggregatedGroup;P3MayEssentialOffer=P3MayEssentitalOffer;P3MaySection4980hCount;" &
            "P3NovALEmemberCount;P3NovAggregatedGroup;P3NovEssentialOffer=P3NovEssentitalOffer;" &
            "P3NovSection4980hCount;P3OctALEmemberCount=P3OtcALEmemberCount;" &
            "P3OctAggregatedGroup=P3OtcAggregatedGroup;P3OctEssentialOffer=P3OtcEssentitalOffer;" &
            "P3Octsection4980hCount=P3OtcSection4980HCount;P3SepALEmemberCount;P3SepAggregatedGroup;" &
            "P3SepEssentialOffer=P3SepEssentitalOffer;P3SepSection4980hCount;ProviderPostal=Postal;" &
            "ProviderCity;ProviderContactFirstName;ProviderContactLastName;" &
            "ProviderContactMI=ProviderContactMidname;ProviderContactSuffix;ProviderEin;ProviderName;" &
            "ProviderPhone;ProviderPostal;ProviderReserved;ProviderState;ProviderStreet;TotalFormCount;" &
            "TotalFormForALE;")
    End Sub

    ''' <summary>
    ''' Id, the five lists and Country appear in no pair of the map, so UpdateTaxData never writes
    ''' them.
    ''' </summary>
    Public Property Id As Integer
    Public Property ALEEINList As List(Of String) = New List(Of String)
    Public Property ALENameList As List(Of String) = New List(Of String)
    Public Property CheckEssentialList As List(Of Boolean) = New List(Of Boolean)
    Public Property CheckEssentialListNo As List(Of Boolean) = New List(Of Boolean)
    Public Property CheckGroupList As List(Of Boolean) = New List(Of Boolean)
    Public Property ContactTitle As String
    Public Property Country As String
    ''' <summary>
    ''' Ein36 to Ein65 and Name36 to Name65 are the thirty Part IV lines; each is saved to the P4L
    ''' column with the same number.
    ''' </summary>
    Public Property Ein36 As String
    Public Property Ein37 As String
    Public Property Ein38 As String
    Public Property Ein39 As String
    Public Property Ein40 As String
    Public Property Ein41 As String
    Public Property Ein42 As String
    Public Property Ein43 As String
    Public Property Ein44 As String
    Public Property Ein45 As String
    Public Property Ein46 As String
    Public Property Ein47 As String
    Public Property Ein48 As String
    Public Property Ein49 As String
    Public Property Ein50 As String
    Public Property Ein51 As String
    Public Property Ein52 As String
    Public Property Ein53 As String
    Public Property Ein54 As String
    Public Property Ein55 As String
    Public Property Ein56 As String
    Public Property Ein57 As String
    Public Property Ein58 As String
    Public Property Ein59 As String
    Public Property Ein60 As String
    Public Property Ein61 As String
    Public Property Ein62 As String
    Public Property Ein63 As String
    Public Property Ein64 As String
    Public Property Ein65 As String
    Public Property FilerContactFirstName As String
    Public Property FilerContactLastName As String
    Public Property FilerContactMid As String
    Public Property FilerContactSuffix As String
    Public Property Filing As String
    Public Property Is98Percent As Boolean
    Public Property IsAuthoritative As Boolean
    Public Property IsMemberALEgroup As Boolean
    Public Property IsQualifyingOffer As Boolean
    Public Property IsReserved As Boolean
    Public Property IsSection4980H As Boolean
    Public Property Name36 As String
    Public Property Name37 As String
    Public Property Name38 As String
    Public Property Name39 As String
    Public Property Name40 As String
    Public Property Name41 As String
    Public Property Name42 As String
    Public Property Name43 As String
    Public Property Name44 As String
    Public Property Name45 As String
    Public Property Name46 As String
    Public Property Name47 As String
    Public Property Name48 As String
    Public Property Name49 As String
    Public Property Name50 As String
    Public Property Name51 As String
    Public Property Name52 As String
    Public Property Name53 As String
    Public Property Name54 As String
    Public Property Name55 As String
    Public Property Name56 As String
    Public Property Name57 As String
    Public Property Name58 As String
    Public Property Name59 As String
    Public Property Name60 As String
    Public Property Name61 As String
    Public Property Name62 As String
    Public Property Name63 As String
    Public Property Name64 As String
    Public Property Name65 As String
    ''' <summary>
    ''' Count boxes are strings, and on save ToColumnValue converts them to the column's type. If
    ''' that column is numeric, '1,250' is stored as 1250 and an empty box as NULL, and text that is
    ''' not a number fails the save, which comes back under the Database key.
    ''' </summary>
    Public Property P3AllMonthsALEmemberCount As String
    ''' <summary>
    ''' The AggregatedGroup flags are plain Boolean, so an unchecked box is saved as False rather
    ''' than NULL.
    ''' </summary>
    Public Property P3AllMonthsAggregatedGroup As Boolean
    ''' <summary>
    ''' The offer flags are Boolean? so a Yes / No pair can stay unanswered. Nothing is saved as
    ''' NULL, and True or False is converted to the column's type.
    ''' </summary>
    Public Property P3AllMonthsEssentitalOffer As Boolean?
    Public Property P3AllMonthsSection4980HCount As String
    Public Property P3AprilALEmemberCount As String
    Public Property P3AprilAggregatedGroup As Boolean
    Public Property P3AprilEssentitalOffer As Boolean?
    Public Property P3AprilSection4980HCount As String
    Public Property P3AugALEmemberCount As String
    Public Property P3AugAggregatedGroup As Boolean
    Public Property P3AugEssentitalOffer As Boolean?
    Public Property P3AugSection4980HCount As String
    Public Property P3DecALEmemberCount As String
    Public Property P3DecAggregatedGroup As Boolean
    Public Property P3DecEssentitalOffer As Boolean?
    Public Property P3DecSection4980HCount As String
    Public Property P3FebALEmemberCount As String
    Public Property P3FebAggregatedGroup As Boolean
    Public Property P3FebEssentitalOffer As Boolean?
    Public Property P3FebSection4980HCount As String
    Public Property P3JanALEmemberCount As String
    Public Property P3JanAggregatedGroup As Boolean
    Public Property P3JanEssentitalOffer As Boolean?
    Public Property P3JanSection4980HCount As String
    Public Property P3JulyALEmemberCount As String
    Public Property P3JulyAggregatedGroup As Boolean
    Public Property P3JulyEssentitalOffer As Boolean?
    Public Property P3JulySection4980HCount As String
    Public Property P3JuneALEmemberCount As String
    Public Property P3JuneAggregatedGroup As Boolean
    Public Property P3JuneEssentitalOffer As Boolean?
    Public Property P3JuneSection4980HCount As String
    Public Property P3MarALEmemberCount As String
    Public Property P3MarAggregatedGroup As Boolean
    Public Property P3MarEssentitalOffer As Boolean?
    Public Property P3MarSection4980HCount As String
    Public Property P3MayALEmemberCount As String
    Public Property P3MayAggregatedGroup As Boolean
    Public Property P3MayEssentitalOffer As Boolean?
    Public Property P3MaySection4980HCount As String
    Public Property P3NovALEmemberCount As String
    Public Property P3NovAggregatedGroup As Boolean
    Public Property P3NovEssentitalOffer As Boolean?
    Public Property P3NovSection4980HCount As String
    Public Property P3OtcALEmemberCount As String
    Public Property P3OtcAggregatedGroup As Boolean
    Public Property P3OtcEssentitalOffer As Boolean?
    Public Property P3OtcSection4980HCount As String
    Public Property P3SepALEmemberCount As String
    Public Property P3SepAggregatedGroup As Boolean
    Public Property P3SepEssentitalOffer As Boolean?
    Public Property P3SepSection4980HCount As String
    Public Property Postal As String
    Public Property ProviderCity As String
    Public Property ProviderContactFirstName As String
    Public Property ProviderContactLastName As String
    Public Property ProviderContactMidname As String
    Public Property ProviderContactSuffix As String
    Public Property ProviderEin As String
    Public Property ProviderName As String
    Public Property ProviderPhone As String
    Public Property ProviderPostal As String
    Public Property ProviderReserved As String
    Public Property ProviderState As String
    Public Property ProviderStreet As String
    Public Property Section4980HList As List(Of String) = New List(Of String)
    Public Property TotalALEList As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Nothing in this class copies CountTotal into TotalFormCount, so the saved count is whatever
    ''' this property holds.
    ''' </summary>
    Public Property TotalFormCount As String
    Public Property TotalFormForALE As String

    ''' <summary>The payer's saved 1094-C, also left in DtTax.</summary>
    Public Overloads Function RetrieveTaxData(filerId As Integer) As DataTable
        ' Sets CurrFilerId, which UpdateTaxData and Delete use as the payer, so this or
        ' RetrievePayerData has to run before either of them.
        CurrFilerId = filerId
        ' Reads the form table alone, with no recipient join, so only the payer's own rows come
        ' back; DtTax has no rows when nothing is saved yet. DtTax is shared, so this replaces the
        ' table that every form view model's controls read.
        DtTax = Query("SELECT * FROM IrsFormData1094C WHERE FilerId = @FilerId", New SQLiteParameter("@FilerId", filerId))
        ' Returns the same table object now stored in DtTax, so a change made through either one
        ' shows in the other.
        Return DtTax
    End Function

    ''' <summary>The number of 1095-C forms saved for the payer's recipients (CountTotal).</summary>
    Public Function Get1095CTotalNumber(filerId As Integer) As DataTable
        ' Joins through Recipient so that only forms of this payer's recipients count. COUNT
        ' always returns one row, holding 0 when there are none, and void or corrected forms are
        ' counted like any other.
        Return Query("SELECT COUNT(1) AS CountTotal FROM IrsFormData1095C c INNER JOIN Recipient r ON c.RecipientId = r.Id WHERE r.FilerId = @FilerId",
                     New SQLiteParameter("@FilerId", filerId))
    End Function

    ''' <summary>The state's name from lkupStateOrProvince; the code itself when it is unknown.</summary>
    Public Function GetStateName(code As String) As String
        ' Looks the code up by StateOrProvinceCode. A Nothing code is sent as an empty string, so
        ' it finds no row and Nothing comes back.
        Dim dt = Query("SELECT Name FROM lkupStateOrProvince WHERE StateOrProvinceCode = @Code", New SQLiteParameter("@Code", If(code, "")))
        ' For example, a code with a row returns that row's Name, while a code such as 'ZZ' with
        ' no row returns 'ZZ' unchanged.
        Return If(dt.Rows.Count > 0, dt.Rows(0)("Name").ToString(), code)
    End Function

    ''' <summary>
    ''' SaveForFiler drops RecipientId and ClientId from the mapped values, adds FilerId and first
    ''' runs UPDATE ... WHERE FilerId. Only when no row changes does it INSERT, so repeated saves
    ''' keep a single row for the payer. Problems come back under the key Database, and an empty
    ''' result means the form was saved.
    ''' </summary>
    Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
        Return SaveForFiler(CurrFilerId)
    End Function

    ''' <summary>
    ''' Unlike the base Delete, which removes one ClientId, this removes every 1094-C row of
    ''' CurrFilerId and leaves TransId as it was.
    ''' </summary>
    Public Overrides Sub Delete()
        Execute("DELETE FROM IrsFormData1094C WHERE FilerId = @FilerId", New SQLiteParameter("@FilerId", CurrFilerId))
        ' Clearing the shared DtTax empties the rows the controls read for every form view model,
        ' not only this one.
        DtTax.Clear()
    End Sub

End Class
