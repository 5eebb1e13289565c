''' <summary>
''' The 1099-MISC form of one recipient, stored in IrsFormData1099Misc. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099MiscVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Each entry of the map ends in ';' and pairs a storage column with a property. It is written
    ''' 'Column=Property' where the names differ, as AmtRent=Rents, and as one name where they
    ''' agree, as IsStateFiling1. IrsFormValidator.Valid reads each value through the property side
    ''' and picks its check from the column side's type. Renaming a property below means editing its
    ''' entry here too.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099Misc),
            "AmtCropInsuranceProceeds=CropInsuranceProceeds;" &
            "AmtFederalIncomeTaxWithheld=FederalTaxWithheld;AmtFishingBoatProceeds=FishingBoatProceeds;" &
            "IsSoldResaleProducts5000Plus=HasPayerMadeDirectSalesGt5000;" &
            "IsFATCA=IsFatcaFilingRequirement;IsSecondTaxIdNoted=IsSecondTaxIdNotice;IsStateFiling1;" &
            "IsStateFiling2;AmtOtherIncome=OtherIncome;" &
            "AmtExcessGoldParachutePmt=PmtExcessGoldenParachute;" &
            "AmtGrossProceedsPaidAttorney=PmtGrossProceedsToAttorney;" &
            "AmtMedicalPayments=PmtMedicalAndHealthCare;" &
            "AmtSubstitutePayInLieuDivOrInt=PmtSubstituteInLieuOfDivOrInt;AmtRent=Rents;" &
            "AmtRoyalties=Royalties;AmtSection409ADeferrals=Section409ADeferrals;" &
            "AmtSection409AIncome=Section409AIncome;StateCode01=StateCode1;StateCode02=StateCode2;" &
            "PayerStateCode01=StateId1;PayerStateCode02=StateId2;AmtIncomeState01=StateIncome1;" &
            "AmtIncomeState02=StateIncome2;AmtTaxWithheldState01=StateTaxWithheld1;" &
            "AmtTaxWithheldState02=StateTaxWithheld2;")
    End Sub

    ''' <summary>
    ''' Amounts are kept as text. When the mapped column is Decimal or Double, Valid removes commas,
    ''' '$' and outer spaces and needs a Decimal, so '$1,250.00' passes and '12.5.0' gets 'Please
    ''' enter a valid amount.' Empty text and the 'MM/DD/YYYY' placeholder are skipped.
    ''' </summary>
    Public Property CropInsuranceProceeds As String
    Public Property FederalTaxWithheld As String
    Public Property FishingBoatProceeds As String
    Public Property HasPayerMadeDirectSalesGt5000 As Boolean
    Public Property IsFatcaFilingRequirement As Boolean
    Public Property IsSecondTaxIdNotice As Boolean
    Public Property IsStateFiling1 As Boolean
    Public Property IsStateFiling2 As Boolean
    Public Property OtherIncome As String
    Public Property PmtExcessGoldenParachute As String
    Public Property PmtGrossProceedsToAttorney As String
    Public Property PmtMedicalAndHealthCare As String
    Public Property PmtSubstituteInLieuOfDivOrInt As String
    Public Property Rents As String
    Public Property Royalties As String
    Public Property Section409ADeferrals As String
    Public Property Section409AIncome As String
    ''' <summary>
    ''' StateCode1 falls under the first state slot of IrsFormValidator. A given code must be two
    ''' letters, as 'CA'. A blank code is refused when StateTaxWithheld1 or StateIncome1 is
    ''' non-zero, as StateIncome1 '1,200', which Amount reads as 1200.
    ''' </summary>
    Public Property StateCode1 As String
    Public Property StateCode2 As String
    Public Property StateId1 As String
    Public Property StateId2 As String
    Public Property StateIncome1 As String
    Public Property StateIncome2 As String
    Public Property StateTaxWithheld1 As String
    Public Property StateTaxWithheld2 As String

End Class
