''' <summary>
''' The W-2C form of one recipient, stored in IrsFormDataW2c. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsFormW2CVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' No entry in this map uses '=', so each column has a property of the same spelling. Most
    ''' entries come in reported and correct pairs, and IrsFormValidator.Valid checks both halves
    ''' alike by their column types. A renamed property must be renamed here too, since the map is
    ''' how the base class and the validator find it.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormDataW2c),
            "YearCorrected;IsCorrectedNameOrSSN;ReportedSSN;ReportedName;WagesReported;WagesCorrect;" &
            "FederalTaxReported;FederalTaxCorrect;SSwagesReported;SSwagesCorrect;SStaxReported;" &
            "SStaxCorrect;MedicareWagesReported;MedicareWagesCorrect;MedicareTaxReported;" &
            "MedicareTaxCorrect;SStipsReported;SStipsCorrect;AllocatedTipsReported;AllocatedTipsCorrect;" &
            "DependentCareReported;DependentCareCorrect;NonqualifiedPlansReported;" &
            "NonqualifiedPlansCorrect;ReportedCodeA;CorrectCodeA;ReportedCodeB;CorrectCodeB;" &
            "ReportedCodeC;CorrectCodeC;ReportedCodeD;CorrectCodeD;ReportedAmtA;CorrectAmtA;" &
            "ReportedAmtB;CorrectAmtB;ReportedAmtC;CorrectAmtC;ReportedAmtD;CorrectAmtD;" &
            "ReportedCodeAyear;CorrectCodeAyear;ReportedCodeBYear;CorrectCodeBYear;ReportedCodeCYear;" &
            "CorrectCodeCYear;ReportedCodeDYear;CorrectCodeDYear;IsStatutoryEmployeeReported;" &
            "IsStatutoryEmployeeCorrect;IsRetirementPlanReported;IsRetirementPlanCorrect;" &
            "IsThirdPartySickPayReported;IsThirdPartySickPayCorrect;OtherLine1Reported;" &
            "OtherAmt1Reported;OtherLine1Correct;OtherAmt1Correct;OtherLine2Reported;OtherAmt2Reported;" &
            "OtherLine2Correct;OtherAmt2Correct;OtherLine3Reported;OtherAmt3Reported;OtherLine3Correct;" &
            "OtherAmt3Correct;StateCode1Reported;StateCode1Correct;StateId1Reported;StateId1Correct;" &
            "AmtStateWages1Reported;AmtStateWages1Correct;AmtStateTax1Reported;AmtStateTax1Correct;" &
            "AmtLocalWages1Reported;AmtLocalWages1Correct;AmtLocalTax1Reported;AmtLocalTax1Correct;" &
            "LocalityName1Reported;LocalityName1Correct;StateCode2Reported;StateCode2Correct;" &
            "StateId2Reported;StateId2Correct;AmtStateWages2Reported;AmtStateWages2Correct;" &
            "AmtStateTax2Reported;AmtStateTax2Correct;AmtLocalWages2Reported;AmtLocalWages2Correct;" &
            "AmtLocalTax2Reported;AmtLocalTax2Correct;LocalityName2Reported;LocalityName2Correct;" &
            "Corr_SSN;Corr_FirstName;Corr_MI;Corr_LastName;Corr_Suffix;Address1;Address2;AddressCity;" &
            "AddressStateOrProvince;AddressCountryCode;AddressPostalCode;")
    End Sub

    ''' <summary>
    ''' YearCorrected is kept as text. If its column is Integer or Long, Valid wants a whole number
    ''' after commas are removed, so '1,024' passes as 1024 and '10.5' gets 'Please enter a whole
    ''' number.'
    ''' </summary>
    Public Property YearCorrected As String
    ''' <summary>
    ''' No validator rule ties this flag to the Corr_ fields, so it can be set or cleared without
    ''' them.
    ''' </summary>
    Public Property IsCorrectedNameOrSSN As Boolean
    ''' <summary>
    ''' The shared rules run no nine-digit check here. CheckTaxId runs only where a form's own Rules
    ''' override calls it, so ReportedSSN and Corr_SSN are checked by column type alone.
    ''' </summary>
    Public Property ReportedSSN As String
    Public Property ReportedName As String
    ''' <summary>
    ''' Each box has a Reported and a Correct property, and the shared checks never compare the two,
    ''' so equal values pass. When the column is Decimal or Double, an amount such as '52,000.00'
    ''' loses its commas and '$' before Decimal.TryParse.
    ''' </summary>
    Public Property WagesReported As String
    Public Property WagesCorrect As String
    Public Property FederalTaxReported As String
    Public Property FederalTaxCorrect As String
    Public Property SSwagesReported As String
    Public Property SSwagesCorrect As String
    Public Property SStaxReported As String
    Public Property SStaxCorrect As String
    Public Property MedicareWagesReported As String
    Public Property MedicareWagesCorrect As String
    Public Property MedicareTaxReported As String
    Public Property MedicareTaxCorrect As String
    Public Property SStipsReported As String
    Public Property SStipsCorrect As String
    Public Property AllocatedTipsReported As String
    Public Property AllocatedTipsCorrect As String
    Public Property DependentCareReported As String
    Public Property DependentCareCorrect As String
    Public Property NonqualifiedPlansReported As String
    Public Property NonqualifiedPlansCorrect As String
    ''' <summary>
    ''' Codes A to D each take three pairs spread over the list below, and the letter ties them
    ''' together, not their position. The code pair is here, the amount pair is
    ''' ReportedAmtA/CorrectAmtA and so on, and the year pair is ReportedCodeAyear/CorrectCodeAyear
    ''' and so on.
    ''' </summary>
    Public Property ReportedCodeA As String
    Public Property CorrectCodeA As String
    Public Property ReportedCodeB As String
    Public Property CorrectCodeB As String
    Public Property ReportedCodeC As String
    Public Property CorrectCodeC As String
    Public Property ReportedCodeD As String
    Public Property CorrectCodeD As String
    Public Property ReportedAmtA As String
    Public Property CorrectAmtA As String
    Public Property ReportedAmtB As String
    Public Property CorrectAmtB As String
    Public Property ReportedAmtC As String
    Public Property CorrectAmtC As String
    Public Property ReportedAmtD As String
    Public Property CorrectAmtD As String
    Public Property ReportedCodeAyear As String
    Public Property CorrectCodeAyear As String
    Public Property ReportedCodeBYear As String
    Public Property CorrectCodeBYear As String
    Public Property ReportedCodeCYear As String
    Public Property CorrectCodeCYear As String
    Public Property ReportedCodeDYear As String
    Public Property CorrectCodeDYear As String
    ''' <summary>
    ''' The checkbox pairs are Boolean, so their text is 'True' or 'False'. The shared loop turns
    ''' that into an error only if the mapped column is a number or a date type.
    ''' </summary>
    Public Property IsStatutoryEmployeeReported As Boolean
    Public Property IsStatutoryEmployeeCorrect As Boolean
    Public Property IsRetirementPlanReported As Boolean
    Public Property IsRetirementPlanCorrect As Boolean
    Public Property IsThirdPartySickPayReported As Boolean
    Public Property IsThirdPartySickPayCorrect As Boolean
    ''' <summary>
    ''' Each Other line has a label and an amount on both the reported and the correct side, three
    ''' lines in all.
    ''' </summary>
    Public Property OtherLine1Reported As String
    Public Property OtherAmt1Reported As String
    Public Property OtherLine1Correct As String
    Public Property OtherAmt1Correct As String
    Public Property OtherLine2Reported As String
    Public Property OtherAmt2Reported As String
    Public Property OtherLine2Correct As String
    Public Property OtherAmt2Correct As String
    Public Property OtherLine3Reported As String
    Public Property OtherAmt3Reported As String
    Public Property OtherLine3Correct As String
    Public Property OtherAmt3Correct As String
    ''' <summary>
    ''' The state and locality names end in Reported or Correct, so none of the validator's
    ''' StateSlots properties exists on this form. A blank state code with non-zero state tax is not
    ''' caught, and a given code is not held to two letters.
    ''' </summary>
    Public Property StateCode1Reported As String
    Public Property StateCode1Correct As String
    Public Property StateId1Reported As String
    Public Property StateId1Correct As String
    Public Property AmtStateWages1Reported As String
    Public Property AmtStateWages1Correct As String
    Public Property AmtStateTax1Reported As String
    Public Property AmtStateTax1Correct As String
    Public Property AmtLocalWages1Reported As String
    Public Property AmtLocalWages1Correct As String
    Public Property AmtLocalTax1Reported As String
    Public Property AmtLocalTax1Correct As String
    Public Property LocalityName1Reported As String
    Public Property LocalityName1Correct As String
    Public Property StateCode2Reported As String
    Public Property StateCode2Correct As String
    Public Property StateId2Reported As String
    Public Property StateId2Correct As String
    Public Property AmtStateWages2Reported As String
    Public Property AmtStateWages2Correct As String
    Public Property AmtStateTax2Reported As String
    Public Property AmtStateTax2Correct As String
    Public Property AmtLocalWages2Reported As String
    Public Property AmtLocalWages2Correct As String
    Public Property AmtLocalTax2Reported As String
    Public Property AmtLocalTax2Correct As String
    Public Property LocalityName2Reported As String
    Public Property LocalityName2Correct As String
    ''' <summary>
    ''' The Corr_ name and SSN fields and the Address fields have no reported twin in the map.
    ''' AddressStateOrProvince is not a state-slot property either, so a province name longer than
    ''' two letters passes.
    ''' </summary>
    Public Property Corr_SSN As String
    Public Property Corr_FirstName As String
    Public Property Corr_MI As String
    Public Property Corr_LastName As String
    Public Property Corr_Suffix As String
    Public Property Address1 As String
    Public Property Address2 As String
    Public Property AddressCity As String
    Public Property AddressStateOrProvince As String
    Public Property AddressCountryCode As String
    Public Property AddressPostalCode As String

End Class
