''' <summary>
''' The 1099-LTC form of one recipient, stored in IrsFormData1099Ltc. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099LtcVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099Ltc),
            "AmtDeathBenefits;AmtGrossBenefits;DateCertified;InsuredAddress1;InsuredCity;InsuredName1;" &
            "InsuredPostal;InsuredProvince;InsuredState;InsuredTaxId;InsuredZip;IsChronically;IsPerDiem;" &
            "IsQualifiedContract;IsReimbursed;IsTerminally;")
    End Sub

    Public Property AmtDeathBenefits As String
    Public Property AmtGrossBenefits As String
    Public Property DateCertified As String
    Public Property InsuredAddress1 As String
    Public Property InsuredCity As String
    Public Property InsuredName1 As String
    Public Property InsuredPostal As String
    Public Property InsuredProvince As String
    Public Property InsuredState As String
    Public Property InsuredTaxId As String
    Public Property InsuredZip As String
    Public Property IsChronically As Boolean
    Public Property IsPerDiem As Boolean
    Public Property IsQualifiedContract As Boolean
    Public Property IsReimbursed As Boolean
    Public Property IsTerminally As Boolean

End Class
