''' <summary>
''' The 1099-G form of one recipient, stored in IrsFormData1099G. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099GVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099G),
            "AmtAgriculture;AmtFederalTax;AmtGrants;AmtMarketGain;AmtRTAA;AmtStateRefunds;" &
            "AmtUnemployment;Box2TaxYear;IsSecondTaxIdNoted=IsSecondTaxIdNotice;IsTradeIncome;State1;" &
            "State2;StateIDNo1;StateIDNo2;StateTaxWithheld1;StateTaxWithheld2;")
    End Sub

    Public Property AmtAgriculture As String
    Public Property AmtFederalTax As String
    Public Property AmtGrants As String
    Public Property AmtMarketGain As String
    Public Property AmtRtaa As String
    Public Property AmtStateRefunds As String
    Public Property AmtUnemployment As String
    Public Property Box2TaxYear As String
    Public Property IsSecondTaxIdNotice As Boolean
    Public Property IsTradeIncome As Boolean
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateIdNo1 As String
    Public Property StateIdNo2 As String
    Public Property StateTaxWithheld1 As String
    Public Property StateTaxWithheld2 As String

End Class
