' Builds SQL command strings for tax-form data and hands them back to the caller to run; none of
' these methods touches a connection itself. One group selects payers (Filer rows joined to their
' BusinessEntity) and their recipients for export or e-file lists. Another group writes the flags
' those selections read: CompIsSelfComp on BusinessEntity is set by UpdateBusinessEntityExport and
' ResetBusinessEntityExport and tested by the export queries, and IsEfile on the per-form tables
' is set by UpdateFormToEfile and tested by GetPayerByFormType and GetEmployeeEfileByFilter.
' TempExportPayer must be created by CreateExportPayer before the queries that read or delete from
' it, and DeleteExportPayer drops it so it can be rebuilt. Integer and string arguments are
' concatenated straight into the SQL text.
Partial Public Class QueryBuilder

  ''' <summary>
  ''' Rebuilds the report view that flattens each filer's 1094-C data into one wide row. Because
  ''' every join is INNER, a filer shows up only if it has a business entity, a state lookup row
  ''' matching its state code, and at least one IrsFormData1094C row; each such 1094-C row gives one
  ''' view row, sorted by P_NAME.
  ''' </summary>
  Public Shared Function CreateView1094C() As String
    ' The drop and create run inside one transaction so the view is replaced as a unit. DROP VIEW
    ' has no IF EXISTS here, so the view must already exist for the script to get past its first
    ' statement. FilerZip joins country code, a comma, two spaces and postal code with ||, so 'US'
    ' and '12345' yield 'US,  12345'.
    Return "BEGIN TRANSACTION;
				DROP VIEW viewForm1094CPerRecipientPerFiler;
				CREATE VIEW viewForm1094CPerRecipientPerFiler AS
                SELECT Filer.Id AS COMPFEDID,
                       FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerState.Name AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, FilerEntity.Phone,
                       t94c.FilerContactFirstName, t94c.FilerContactMI, t94c.FilerContactLastName, t94c.FilerContactSuffix,
                       t94c.ProviderName, t94c.ProviderEin, t94c.ProviderStreet, t94c.ProviderCity, t94c.ProviderState, t94c.ProviderPostal,
                       t94c.ProviderContactFirstName, t94c.ProviderContactMI, t94c.ProviderContactLastName, t94c.ProviderContactSuffix,
                       t94c.ProviderPhone, t94c.TotalFormCount, t94c.IsAuthoritative, t94c.TotalFormForALE,
                       t94c.IsMemberALEgroup, t94c.IsQualifyingOffer, t94c.Is98percent, t94c.ContactTitle,
                       t94c.P3AllMonthsEssentialOffer, t94c.P3AllMonthsSection4980hCount, t94c.P3AllMonthsALEmemberCount,
                       t94c.P3AllMonthsAggregatedGroup, t94c.P3AllMonthsSection4980hRelief,
                       t94c.P3JanEssentialOffer, t94c.P3JanSection4980hCount, t94c.P3JanALEmemberCount,
                       t94c.P3JanAggregatedGroup, t94c.P3JanSection4980hRelief,
                       t94c.P3FebEssentialOffer, t94c.P3FebSection4980hCount, t94c.P3FebALEmemberCount,
                       t94c.P3FebAggregatedGroup, t94c.P3FebSection4980hRelief,
                       t94c.P3MarEssentialOffer, t94c.P3MarSection4980hCount, t94c.P3MarALEmemberCount,
                       t94c.P3MarAggregatedGroup, t94c.P3MarSection4980hRelief,
                       t94c.P3AprilEssentialOffer, t94c.P3AprilSection4980hCount, t94c.P3AprilALEmemberCount,
                       t94c.P3AprilAggregatedGroup, t94c.P3AprilSection4980hRelief,
                       t94c.P3MayEssentialOffer, t94c.P3MaySection4980hCount, t94c.P3MayALEmemberCount,
                       t94c.P3MayAggregatedGroup, t94c.P3MaySection4980hRelief,
                       t94c.P3JuneEssentialOffer, t94c.P3JuneSection4980hCount, t94c.P3JuneALEmemberCount,
                       t94c.P3JuneAggregatedGroup, t94c.P3JuneSection4980hRelief,
                       t94c.P3JulyEssentialOffer, t94c.P3JulySection4980hCount, t94c.P3JulyALEmemberCount,
                       t94c.P3JulyAggregatedGroup, t94c.P3JulySection4980hRelief,
                       t94c.P3AugEssentialOffer, t94c.P3AugSection4980hCount, t94c.P3AugALEmemberCount,
                       t94c.P3AugAggregatedGroup, t94c.P3AugSection4980hRelief,
                       t94c.P3SepEssentialOffer, t94c.P3SepSection4980hCount, t94c.P3SepALEmemberCount,
                       t94c.P3SepAggregatedGroup, t94c.P3SepSection4980hRelief,
                       t94c.P3OctEssentialOffer, t94c.P3Octsection4980hCount, t94c.P3OctALEmemberCount,
                       t94c.P3OctAggregatedGroup, t94c.P3OctSection4980hRelief,
                       t94c.P3NovEssentialOffer, t94c.P3NovSection4980hCount, t94c.P3NovALEmemberCount,
                       t94c.P3NovAggregatedGroup, t94c.P3NovSection4980hRelief,
                       t94c.P3DecEssentialOffer, t94c.P3DecSection4980hCount, t94c.P3DecALEmemberCount,
                       t94c.P3DecAggregatedGroup, t94c.P3DecSection4980hRelief,
                       t94c.P4L36Name, t94c.P4L36EIN, t94c.P4L37Name, t94c.P4L37EIN, t94c.P4L38Name, t94c.P4L38EIN,
                       t94c.P4L39Name, t94c.P4L39EIN, t94c.P4L40Name, t94c.P4L40EIN, t94c.P4L41Name, t94c.P4L41EIN,
                       t94c.P4L42Name, t94c.P4L42EIN, t94c.P4L43Name, t94c.P4L43EIN, t94c.P4L44Name, t94c.P4L44EIN,
                       t94c.P4L45Name, t94c.P4L45EIN, t94c.P4L46Name, t94c.P4L46EIN, t94c.P4L47Name, t94c.P4L47EIN,
                       t94c.P4L48Name, t94c.P4L48EIN, t94c.P4L49Name, t94c.P4L49EIN, t94c.P4L50Name, t94c.P4L50EIN,
                       t94c.P4L51Name, t94c.P4L51EIN, t94c.P4L52Name, t94c.P4L52EIN, t94c.P4L53Name, t94c.P4L53EIN, 
                       t94c.P4L54Name, t94c.P4L54EIN, t94c.P4L55Name, t94c.P4L55EIN, t94c.P4L56Name, t94c.P4L56EIN,
                       t94c.P4L57Name, t94c.P4L57EIN, t94c.P4L58Name, t94c.P4L58EIN, t94c.P4L59Name, t94c.P4L59EIN,
                       t94c.P4L60Name, t94c.P4L60EIN, t94c.P4L61Name, t94c.P4L61EIN, t94c.P4L62Name, t94c.P4L62EIN,
                       t94c.P4L63Name, t94c.P4L63EIN, t94c.P4L64Name, t94c.P4L64EIN, t94c.P4L65Name, t94c.P4L65EIN,
                       t94c.IsCorrected, t94c.FILING
                  FROM BusinessEntity AS FilerEntity
                       INNER JOIN
                       Filer ON FilerEntity.Id = Filer.FilerEntityId
                       INNER JOIN
                       lkupStateOrProvince AS FilerState ON FilerEntity.AddressStateOrProvince = FilerState.StateOrProvinceCode
                       INNER JOIN
                       IrsFormData1094C AS t94c ON Filer.Id = t94c.FilerId
                 ORDER BY P_NAME;
				 COMMIT;"
  End Function

  ''' <summary>
  ''' This and the next two builders each point the PartnerSite of the SoftwareProductKey row with
  ''' one fixed CodeNumber at the same site. When no row carries that exact code, the UPDATE changes
  ''' nothing and adds no row.
  ''' </summary>
  Public Shared Function UpdateAcaTestSites() As String
    Return "UPDATE SoftwareProductKey SET PartnerSite = 'testsite.partner.example' WHERE CodeNumber = '3818 7698 TEST';"
  End Function

  Public Shared Function UpdateLaserLinkTestSites() As String
    Return "UPDATE SoftwareProductKey SET PartnerSite = 'testsite.partner.example' WHERE CodeNumber = '2233 9290 TEST';"
  End Function

  Public Shared Function UpdateTfpTestSites() As String
    Return "UPDATE SoftwareProductKey SET PartnerSite = 'testsite.partner.example' WHERE CodeNumber = '5290 2730 TEST';"
  End Function

  ''' <summary>
  ''' Inserts rather than updates: the INSERT ... SELECT ... WHERE NOT EXISTS adds the row with Id
  ''' 28 only when no row already matches all four values, so running it again leaves a single copy.
  ''' </summary>
  Public Shared Function UpdateLaserLinkXlTestSites() As String
    Return "INSERT INTO SoftwareProductKey(Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle) 
            SELECT 28, '2233 9291 TEST', 'LaserLink XL for Testsite', 'testsite.partner.example', 'LSL' 
            WHERE NOT EXISTS(SELECT 1 FROM SoftwareProductKey 
            WHERE CodeNumber = '2233 9291 TEST' AND PartnerName = 'LaserLink XL for Testsite' 
            AND PartnerSite = 'testsite.partner.example' AND SoftwareTitle = 'LSL');"
  End Function

  ''' <summary>
  ''' TempExportPayer holds one row per recipient, so grouping on PId collapses them to one row per
  ''' payer; PName comes from one of the grouped rows.
  ''' </summary>
  Public Shared Function GetExportedPayerList() As String
    Return "SELECT PId, PName from TempExportPayer GROUP BY PId;"
  End Function

  ''' <summary>
  ''' filterId is a payer's PId in TempExportPayer. The quoted aliases give display-ready column
  ''' headings, and grouping on Id drops repeated rows for the same recipient.
  ''' </summary>
  Public Shared Function GetExportedRecipientList(ByVal filterId As Integer) As String
    Return "SELECT RFIN AS TIN, RName1 AS 'Full Name', RName2 AS 'Alternate Name' from TempExportPayer WHERE PId = " & filterId & " GROUP BY Id;"
  End Function

  ''' <summary>
  ''' isExport 0 or 1 limits payers to that CompIsSelfComp value; any other number adds no WHERE, so
  ''' every filer with a business entity is listed. The GROUP BY gives one row per filer and name.
  ''' </summary>
  Public Shared Function GetPayersToExport(ByVal isExport As Integer) As String
    Dim qry As String = "Select f.Id, bus.EntityName1 from Filer f "
    qry += "INNER JOIN BusinessEntity bus On bus.Id = f.FilerEntityId "
    If isExport = 0 Then
      qry += "WHERE bus.CompIsSelfComp = 0 "
    End If
    If isExport = 1 Then
      qry += "WHERE bus.CompIsSelfComp = 1 "
    End If
    qry += " GROUP BY f.Id, bus.EntityName1;"
    Return qry
  End Function

  ''' <summary>
  ''' Lists the recipients of one filer whose CompIsSelfComp equals isExport, joining the filer's
  ''' own entity a second time to supply P_NAME. Unlike GetPayersToExport, every isExport value is
  ''' placed in the WHERE, so 2 matches only entities that actually store 2.
  ''' </summary>
  Public Shared Function GetRecipientsOfPayersToExport(ByVal filerId As Integer, ByVal isExport As Integer) As String
    Return "Select Filer.Id As COMPFEDID, FilerEntity.EntityName1 As P_NAME,  
                RecipientEntity.Id as Id, RecipientEntity.CompIsSelfComp 
                FROM BusinessEntity AS RecipientEntity INNER JOIN 
                Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId INNER JOIN 
                Filer ON Recipient.FilerId = Filer.Id INNER JOIN 
                BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id 
                WHERE Filer.Id = " & filerId & " AND RecipientEntity.CompIsSelfComp = " & isExport
  End Function

  ''' <summary>
  ''' Returns the filer's entity Id only when that entity's CompIsSelfComp equals isExport, so an
  ''' empty result tells the caller the payer is not in the requested export state.
  ''' </summary>
  Public Shared Function GetSinglePayerToExport(ByVal filerId As Integer, ByVal isExport As Integer) As String
    Return "SELECT Filer.Id AS COMPFEDID, FilerEntity.Id as Id 
                FROM BusinessEntity AS FilerEntity 
                INNER JOIN Filer ON Filer.FilerEntityId = FilerEntity.Id 
                WHERE Filer.Id = " & filerId & " AND FilerEntity.CompIsSelfComp = " & isExport
  End Function

  ''' <summary>
  ''' formType picks the form table joined as frm, by exact match on labels such as "1099-NEC". A
  ''' value matching none of them adds no join, leaving frm undefined, so the statement fails when
  ''' run. formType is passed ByRef but is only read.
  ''' </summary>
  Public Shared Function GetPayerByFormType(ByRef formType As String, ByVal isEfile As Integer) As String
    Dim qry As String = "SELECT f.Id, bus.EntityName1 from Filer f INNER JOIN Recipient r ON f.id = r.FilerId "
    If formType = "W-2" Then
      qry += "INNER JOIN IrsFormDataW2 frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1099-MISC" Then
      qry += "INNER JOIN IrsFormData1099Misc frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1099-NEC" Then
      qry += "INNER JOIN IrsFormData1099Nec frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1099-DIV" Then
      qry += "INNER JOIN IrsFormData1099Div frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1099-INT" Then
      qry += "INNER JOIN IrsFormData1099Int frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1099-B" Then
      qry += "INNER JOIN IrsFormData1099B frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1099-C" Then
      qry += "INNER JOIN IrsFormData1099C frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1099-R" Then
      qry += "INNER JOIN IrsFormData1099R frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1099-S" Then
      qry += "INNER JOIN IrsFormData1099S frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1098" Then
      qry += "INNER JOIN IrsFormData1098 frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1098-T" Then
      qry += "INNER JOIN IrsFormData1098t frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1095-B" Then
      qry += "INNER JOIN IrsFormData1095B frm ON r.Id = frm.RecipientId "
    End If
    If formType = "1095-C" Then
      qry += "INNER JOIN IrsFormData1095C frm ON r.Id = frm.RecipientId "
    End If
    ' Void rows are always dropped. W-2 rows are then kept only when AmtWages is neither NULL nor
    ' an empty string, while every other form keeps only rows not marked corrected; the W-2 branch
    ' applies no IsCorrected test.
    qry += " INNER JOIN BusinessEntity bus ON bus.Id=f.FilerEntityId WHERE IsVoid = 0 "
    If formType <> "W-2" Then
      qry += " and frm.IsCorrected = 0 "
    Else
      qry += " and (frm.AmtWages NOT NULL AND frm.AmtWages <> '') "
    End If

    ' isEfile 0 or 1 restricts to that e-file state; any other number leaves both states in. The
    ' final GROUP BY yields one row per filer however many of its recipients' forms match.
    If isEfile = 0 Then
      qry += " And IsEfile = 0 "
    End If
    If isEfile = 1 Then
      qry += " And IsEfile = 1 "
    End If
    qry += " GROUP BY f.Id,bus.EntityName1"
    Return qry
  End Function

  ''' <summary>
  ''' Produces rows whose seven columns line up in order with TempEfileList (TIN, FirstName,
  ''' LastName, CompanyName, EntityName1, EntityName2, FormType), with formType echoed as a literal
  ''' so each row is tagged with its form. A W-2 gets a fixed query; the result is the empty string
  ''' only if formType is Nothing.
  ''' </summary>
  Public Shared Function GetEmployeeEfileByFilter(ByRef formType As String, ByVal filterId As Integer) As String
    Dim qry As String = String.Empty
    If formType = "W-2" Then
      ' In this branch formType is already known to be "W-2", so it is inserted without quote
      ' doubling. Only W-2 rows flagged IsEfile = 1 for the filer are returned, with no
      ' corrected-form test.
      qry = "select  bus.TaxId As TIN, bus.PersNameFirst As FirstName, bus.PersNameLast As LastName, 
            bus.EntityName2 As CompanyName, bus2.EntityName1, bus2.EntityName2, '" & formType & "' as FormType 
            from Recipient r INNER JOIN Filer f on r.FilerId = f.id 
            INNER JOIN IrsFormDataW2 frm ON r.Id = frm.RecipientId 
            INNER JOIN BusinessEntity bus ON bus.Id = r.RecipientEntityId 
            INNER JOIN BusinessEntity bus2 ON  bus2.Id = f.FilerEntityId 
            WHERE f.id = " & filterId & " And frm.IsEfile = 1;"
    End If

    ' Here formType is arbitrary text, so single quotes are doubled to keep the FormType literal
    ' intact; e.g. a'b becomes 'a''b'.
    If formType <> "W-2" Then
      qry = "select  bus.TaxId As TIN, bus.PersNameFirst As FirstName, bus.PersNameLast As LastName, 
            bus.EntityName2 As CompanyName, bus2.EntityName1, bus2.EntityName2, '" & Replace(formType, "'", "''") & "' as FormType 
            from Recipient r INNER JOIN Filer f on r.FilerId = f.id "
      If formType = "1099-MISC" Then
        qry += "INNER JOIN IrsFormData1099Misc frm On r.Id = frm.RecipientId "
      End If
      If formType = "1099-NEC" Then
        qry += "INNER JOIN IrsFormData1099Nec frm On r.Id = frm.RecipientId "
      End If
      If formType = "1099-DIV" Then
        qry += "INNER JOIN IrsFormData1099Div frm On r.Id = frm.RecipientId "
      End If
      If formType = "1099-INT" Then
        qry += "INNER JOIN IrsFormData1099Int frm On r.Id = frm.RecipientId "
      End If
      If formType = "1099-B" Then
        qry += "INNER JOIN IrsFormData1099B frm On r.Id = frm.RecipientId "
      End If
      If formType = "1099-C" Then
        qry += "INNER JOIN IrsFormData1099C frm On r.Id = frm.RecipientId "
      End If
      If formType = "1099-R" Then
        qry += "INNER JOIN IrsFormData1099R frm On r.Id = frm.RecipientId "
      End If
      If formType = "1099-S" Then
        qry += "INNER JOIN IrsFormData1099S frm On r.Id = frm.RecipientId "
      End If
      If formType = "1098" Then
        qry += "INNER JOIN IrsFormData1098 frm On r.Id = frm.RecipientId "
      End If
      If formType = "1098-T" Then
        qry += "INNER JOIN IrsFormData1098t frm On r.Id = frm.RecipientId "
      End If
      If formType = "1095-B" Then
        qry += "INNER JOIN IrsFormData1095B frm On r.Id = frm.RecipientId "
      End If
      If formType = "1095-C" Then
        qry += "INNER JOIN IrsFormData1095C frm On r.Id = frm.RecipientId "
      End If

      ' The entity joins are appended after the form join: bus is the recipient's entity and bus2
      ' the filer's. Non-W-2 forms must be both uncorrected and flagged for e-file; an unmatched
      ' formType again leaves frm undefined and the statement fails.
      qry = qry + " INNER JOIN BusinessEntity bus ON bus.Id = r.RecipientEntityId 
                    INNER JOIN BusinessEntity bus2 ON  bus2.Id = f.FilerEntityId 
                    WHERE f.id = " & filterId & " And frm.IsCorrected = 0 and frm.IsEfile = 1;"
    End If
    Return qry
  End Function

  ''' <summary>
  ''' Builds the recipient list for one filer, returning the recipient id as fid and a single label
  ''' column. When the last name is NULL or empty the label is TaxId-EntityName2, e.g. '12-3456789'
  ''' and 'Acme' give '12-3456789-Acme'; otherwise it is TaxId-First Middle Last, so an empty middle
  ''' name leaves two spaces between first and last.
  ''' </summary>
  Public Shared Function GetEmployeeToExport(ByRef filerId As Integer, ByRef isExport As Integer, ByRef sort As String) As String
    Dim qry As String = "Select r.Id As fid, 
                case when (bus.PersNameLast is Null or bus.PersNameLast = '') 
                then bus.TaxId || '-' || bus.EntityName2 
                else bus.TaxId || '-' || bus.PersNameFirst || ' ' || bus.PersNameMiddle || ' ' || bus.PersNameLast end 
                as TaxIdAndEntityName from Recipient r INNER JOIN Filer f on r.FilerId = f.id "
    qry += " INNER JOIN BusinessEntity bus ON bus.Id = r.RecipientEntityId WHERE f.id = " & filerId
    ' As in GetPayersToExport, only 0 and 1 filter on CompIsSelfComp; other values list every
    ' recipient of the filer.
    If isExport = 0 Then
      qry += " And bus.CompIsSelfComp = 0 "
    End If
    If isExport = 1 Then
      qry += " AND bus.CompIsSelfComp = 1 "
    End If
    ' sort is compared with display captions; anything unrecognised, including an empty string,
    ' falls back to TaxId order.
    If sort = "TIN" Then
      qry += " ORDER BY bus.TaxId"
    ElseIf sort = "First Name" Then
      qry += " ORDER BY bus.PersNameFirst"
    ElseIf sort = "Last Name" Then
      qry += " ORDER BY bus.PersNameLast"
    ElseIf sort = "Company Name" Then
      qry += " ORDER BY bus.EntityName2"
    Else
      qry += " ORDER BY bus.TaxId"
    End If
    Return qry
  End Function

  ''' <summary>
  ''' formId is a filer id here, so every recipient of that payer is returned. The aliases Id, PId,
  ''' PFIN, PName, RFIN, RName1 and RName2 match TempExportPayer's columns; the literal FormType and
  ''' empty phone-extension columns fill fixed slots in the export layout.
  ''' </summary>
  Public Shared Function CollectRecipientsOfPayerToExport(ByVal formId As Integer) As String
    Return "SELECT rbus.Id, pbus.Id as PId, 'Payers_Recipients' as FormType, pbus.TaxId as PFIN, 
                pbus.EntityName1 || ' ' || pbus.EntityName2 as PName, 
	            pbus.AddressStreetLine1 as PAddress1, pbus.AddressStreetLine2 as PAddress2, 
	            pbus.AddressCity as PCity, pbus.AddressStateOrProvince as PState, 
	            pbus.AddressPostalCode as PZip, pbus.Phone as PPhone, '' as PPhoneExt, rbus.TaxId as RFIN, 
       	        rbus.PersNameFirst as RName1, rbus.PersNameLast as RName2, rbus.EMail as REmail, 
	            rbus.AddressStreetLine1 as RAddress1, rbus.AddressStreetLine2 as RAddress2, 
	            rbus.AddressCity as RCity, rbus.addressStateOrProvince as RState, 
	            rbus.AddressCountryCode as RCountry, rbus.AddressPostalCode as RZip, rbus.Phone as RPhone, 
       	        '' as RPhoneExt, rbus.ControlId as RAccountNo, rbus.EntityName2 as RcompName  
                FROM BusinessEntity rbus INNER JOIN
                         Recipient r ON r.RecipientEntityId = rbus.id INNER JOIN
                         Filer f ON r.FilerId = f.Id INNER JOIN
                         BusinessEntity pbus ON f.FilerEntityId = pbus.Id    
                         WHERE f.id = " & formId
  End Function

  ''' <summary>
  ''' Same column list as CollectRecipientsOfPayerToExport, but formId is matched against the
  ''' recipient id, so only that one recipient's row comes back.
  ''' </summary>
  Public Shared Function CollectRecipientsToExport(ByVal formId As Integer) As String
    Return "SELECT rbus.Id, pbus.Id as PId, 'Payers_Recipients' as FormType, pbus.TaxId as PFIN, 
                pbus.EntityName1 || ' ' || pbus.EntityName2 as PName, 
	            pbus.AddressStreetLine1 as PAddress1, pbus.AddressStreetLine2 as PAddress2, 
	            pbus.AddressCity as PCity, pbus.AddressStateOrProvince as PState, 
	            pbus.AddressPostalCode as PZip, pbus.Phone as PPhone, '' as PPhoneExt, rbus.TaxId as RFIN, 
       	        rbus.PersNameFirst as RName1, rbus.PersNameLast as RName2, rbus.EMail as REmail, 
	            rbus.AddressStreetLine1 as RAddress1, rbus.AddressStreetLine2 as RAddress2, 
	            rbus.AddressCity as RCity, rbus.addressStateOrProvince as RState, 
	            rbus.AddressCountryCode as RCountry, rbus.AddressPostalCode as RZip, rbus.Phone as RPhone, 
       	        '' as RPhoneExt, rbus.ControlId as RAccountNo, rbus.EntityName2 as RcompName  
                FROM BusinessEntity rbus INNER JOIN
                         Recipient r ON r.RecipientEntityId = rbus.id INNER JOIN
                         Filer f ON r.FilerId = f.Id INNER JOIN
                         BusinessEntity pbus ON f.FilerEntityId = pbus.Id    
                         WHERE r.id = " & formId
  End Function

  ''' <summary>
  ''' Maps formType to its form table and sets IsEfile on the form row whose Id is given, which is
  ''' the form's own id, not the recipient's. An unmatched formType leaves tablename empty, so the
  ''' text reads "Update  SET ..." and fails when run. All arguments are ByRef but none is changed.
  ''' </summary>
  Public Shared Function UpdateFormToEfile(ByRef formType As String, ByRef id As Integer, ByRef isEfile As Integer, ByRef filerId As Integer) As String
    Dim tablename As String = String.Empty
    If formType = "W-2" Then
      tablename = "IrsFormDataW2 "
    End If
    If formType = "1099-MISC" Then
      tablename = "IrsFormData1099Misc "
    End If
    If formType = "1099-NEC" Then
      tablename = "IrsFormData1099Nec "
    End If
    If formType = "1099-DIV" Then
      tablename = "IrsFormData1099Div "
    End If
    If formType = "1099-INT" Then
      tablename = "IrsFormData1099Int "
    End If
    If formType = "1099-B" Then
      tablename = "IrsFormData1099B "
    End If
    If formType = "1099-C" Then
      tablename = "IrsFormData1099C "
    End If
    If formType = "1099-R" Then
      tablename = "IrsFormData1099R "
    End If
    If formType = "1099-S" Then
      tablename = "IrsFormData1099S "
    End If
    If formType = "1098" Then
      tablename = "IrsFormData1098 "
    End If
    If formType = "1098-T" Then
      tablename = "IrsFormData1098T "
    End If
    If formType = "1095-B" Then
      tablename = "IrsFormData1095B "
    End If
    If formType = "1095-C" Then
      tablename = "IrsFormData1095C "
    End If
    Return "Update " & tablename & " SET IsEfile = " & isEfile & " WHERE Id = " & id
  End Function

  ''' <summary>
  ''' Writes the selection flag that the export queries compare with 0 or 1.
  ''' </summary>
  Public Shared Function UpdateBusinessEntityExport(ByRef id As Integer, ByRef isExport As Integer) As String
    Return "Update BusinessEntity SET CompIsSelfComp = " & isExport & " WHERE Id = " & id
  End Function

  ''' <summary>
  ''' TempExportPayer's Id holds the recipient entity id, so this removes every row for that
  ''' recipient, under whatever payer it appears.
  ''' </summary>
  Public Shared Function DeleteTempExportData(ByRef id As Integer) As String
    Return "DELETE FROM TempExportPayer WHERE Id = " & id
  End Function

  ''' <summary>
  ''' IF NOT EXISTS makes a repeat call leave an existing table and its rows alone. The three
  ''' deadline columns are text, not dates.
  ''' </summary>
  Public Shared Function CreateFilingDeadlineTable() As String
    Return "CREATE TABLE IF NOT EXISTS FilingDeadlines (
                Id               INTEGER      PRIMARY KEY AUTOINCREMENT NOT NULL,
                FormType         VARCHAR (20),
                RecipientCopy    VARCHAR (25),
                PaperFiling      VARCHAR (25),
                ElectronicFiling VARCHAR (25),
                SoftwareVersion  VARCHAR (25));"
  End Function

  ''' <summary>
  ''' Drops and recreates TempW3 in one string, so each call discards any totals left from before,
  ''' unlike the IF NOT EXISTS builders. The caller must run both statements.
  ''' </summary>
  Public Shared Function CreateTempW3() As String
    Return "DROP TABLE IF EXISTS TempW3;
				CREATE TABLE TempW3 (
                Id                       INTEGER         PRIMARY KEY AUTOINCREMENT NOT NULL,
                FilerId                  INT,
                ControlNo                VARCHAR (11)    COLLATE NOCASE,
                is941                    BOOLEAN         DEFAULT (0),
                isMilitary               BOOLEAN         DEFAULT (0),
                is943                    BOOLEAN         DEFAULT (0),
                is944                    BOOLEAN         DEFAULT (0),
                isCT1                    BOOLEAN         DEFAULT (0),
                isHousehold              BOOLEAN         DEFAULT (0),
                isMedicare               BOOLEAN         DEFAULT (0),
                isNoneApply              BOOLEAN         DEFAULT (0),
                is501c                   BOOLEAN         DEFAULT (0),
                isNon501c                BOOLEAN         DEFAULT (0),
                isStateLocal             BOOLEAN         DEFAULT (0),
                isFederal                BOOLEAN         DEFAULT (0),
                IsSickPay                BIT             DEFAULT (0),
                W2Num                    INTEGER,
                Establishment            VARCHAR (30)    COLLATE NOCASE,
                OtherEIN                 VARCHAR (11)    COLLATE NOCASE,
                OfficeOnly               VARCHAR (30)    COLLATE NOCASE,
                EmployerFaxNum           VARCHAR (30)    COLLATE NOCASE,
                SumWages                 DECIMAL (16, 2),
                SumFedIncomeTWH          DECIMAL (16, 2),
                SumSSWages               DECIMAL (16, 2),
                SumSSTWH                 DECIMAL (16, 2),
                SumMedicareWagesTips     DECIMAL (16, 2),
                SumMedicareTWH           DECIMAL (16, 2),
                SumSSTips                DECIMAL (16, 2),
                SumAllocatedTips         DECIMAL (16, 2),
                SumDependentCareBenefits DECIMAL (16, 2),
                SumNonqualifiedPlans     DECIMAL (16, 2),
                SumDeferred              DECIMAL (16, 2),
                ThirdPartySickPay        VARCHAR (30)    COLLATE NOCASE,
                AmtThirdPartyIncomeTax   DECIMAL (16, 2),
                StateCode                VARCHAR (2),
                StateId                  VARCHAR (20),
                SumStateWages            DECIMAL (16, 2),
                SumStateTax              DECIMAL (16, 2),
                SumLocalWages            DECIMAL (16, 2),
                SumLocalTax              DECIMAL (16, 2),
                IsEfile                  BOOLEAN);"
  End Function

  ''' <summary>
  ''' The column order matches the rows GetEmployeeEfileByFilter returns, so its result can be
  ''' inserted without naming columns. An existing table and its rows survive a repeat call.
  ''' </summary>
  Public Shared Function CreateTempEfileList() As String
    Return "CREATE TABLE IF NOT EXISTS TempEfileList (
                TIN         CHAR (11) NOT NULL,
                FirstName   CHAR (20),
                LastName    CHAR (20),
                CompanyName CHAR (40),
                EntityName1 CHAR (40),
                EntityName2 CHAR (40),
                FormType    CHAR (20));"
  End Function

  ''' <summary>
  ''' Reads TempExportPayer's Ids; the statement fails if the table has not been created, and
  ''' returns no rows when it is empty.
  ''' </summary>
  Public Shared Function CheckExportTable() As String
    Return "Select Id from TempExportPayer;"
  End Function

  ''' <summary>
  ''' Removes the whole export scratch table; CreateExportPayer must run again before anything reads
  ''' from or deletes in it.
  ''' </summary>
  Public Shared Function DeleteExportPayer() As String
    Return "DROP TABLE IF EXISTS TempExportPayer;"
  End Function

  ''' <summary>
  ''' PFIN is NOT NULL, so a row is rejected when its payer has no TaxId; RName1 and RName2 take the
  ''' recipient's first and last names from the collect queries.
  ''' </summary>
  Public Shared Function CreateExportPayer() As String
    Return "CREATE TABLE IF NOT EXISTS TempExportPayer (
                PId    INTEGER   NOT NULL,
                Id     INTEGER   NOT NULL,
                PFIN   CHAR (11) NOT NULL,
                PName  CHAR (40),
                RFIN   CHAR (11),
                RName1 CHAR (40),
                RName2 CHAR (40)
            );"
  End Function

  ''' <summary>
  ''' Only NULL flags become 0; existing 0 and 1 values are kept. Without this, NULL rows would
  ''' match neither CompIsSelfComp = 0 nor = 1 and would drop out of every filtered export list.
  ''' </summary>
  Public Shared Function ResetBusinessEntityExport() As String
    Return "UPDATE BusinessEntity SET CompIsSelfComp = 0 WHERE CompIsSelfComp IS NULL;"
  End Function

  ''' <summary>
  ''' Removes two rows from the valid EIN prefix lookup by exact value. Both statements are in one
  ''' string, and running it again deletes nothing more.
  ''' </summary>
  Public Shared Function UpdateFedIdList() As String
    Return "DELETE FROM lkupEinValidPrefix WHERE EinPrefix = '69';
                DELETE FROM lkupEinValidPrefix WHERE EinPrefix = '70';"
  End Function

End Class
