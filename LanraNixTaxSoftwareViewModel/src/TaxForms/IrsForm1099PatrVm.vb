''' <summary>
''' The 1099-PATR form of one recipient, stored in IrsFormData1099Patr. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099PatrVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099Patr),
            "AmtAdjustment;AmtDomestic;AmtFederalTax;AmtInvestment;AmtNonPatronage;AmtNonqualified;" &
            "AmtOtherCredits;AmtPatronage;AmtPerUnit;AmtQualifiedPayment=AmtQualified;AmtRedemption;" &
            "AmtWorkCredit;IsCoop;IsSecondTaxIdNoticed=IsSecondTaxIdNotice;OtherCredits;")
    End Sub

    Public Property AmtAdjustment As String
    Public Property AmtDomestic As String
    Public Property AmtFederalTax As String
    Public Property AmtInvestment As String
    Public Property AmtNonPatronage As String
    Public Property AmtNonqualified As String
    Public Property AmtOtherCredits As String
    Public Property AmtPatronage As String
    Public Property AmtPerUnit As String
    Public Property AmtQualified As String
    Public Property AmtRedemption As String
    Public Property AmtWorkCredit As String
    Public Property IsCoop As Boolean
    Public Property IsSecondTaxIdNotice As Boolean
    Public Property OtherCredits As String

End Class
