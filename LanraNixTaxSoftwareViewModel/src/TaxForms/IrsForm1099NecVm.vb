''' <summary>
''' The 1099-NEC form of one recipient, stored in IrsFormData1099Nec. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099NecVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' The federal, FATCA, second-TIN and two state groups use the same 'Column=Property' entries
    ''' as the 1099-MISC map, so both forms keep their state data under the same property names.
    ''' Only AmtNonECompensation=NonEmployeeCompensation belongs to this form alone.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099Nec),
            "AmtFederalIncomeTaxWithheld=FederalTaxWithheld;IsFATCA=IsFatcaFilingRequirement;" &
            "IsSecondTaxIdNoted=IsSecondTaxIdNotice;AmtNonECompensation=NonEmployeeCompensation;" &
            "StateCode01=StateCode1;StateCode02=StateCode2;PayerStateCode01=StateId1;" &
            "PayerStateCode02=StateId2;AmtIncomeState01=StateIncome1;AmtIncomeState02=StateIncome2;" &
            "AmtTaxWithheldState01=StateTaxWithheld1;AmtTaxWithheldState02=StateTaxWithheld2;")
    End Sub

    Public Property FederalTaxWithheld As String
    Public Property IsFatcaFilingRequirement As Boolean
    Public Property IsSecondTaxIdNotice As Boolean
    Public Property NonEmployeeCompensation As String
    ''' <summary>
    ''' A blank StateCode1 with a non-zero StateTaxWithheld1 or StateIncome1 is refused, and a given
    ''' code must be two letters.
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
