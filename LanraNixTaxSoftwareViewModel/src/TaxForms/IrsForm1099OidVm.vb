''' <summary>
''' The 1099-OID form of one recipient, stored in IrsFormData1099Oid. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099OidVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Every entry here is a single name shared by column and property. Several differ from the
    ''' properties below only in letter case, as IsFATCA and IsFatca, AmtExemptOID and AmtExemptOid,
    ''' or StateIDNo1 and StateIdNo1.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099Oid),
            "AmtAcquisition;AmtBondPremium;AmtExemptOID;AmtExpenses;AmtFederalTax;AmtMaketDiscount;" &
            "AmtOriginalIssue;AmtPenalty;AmtPeriodicInterest;AmtUsTreasury;Description1;Description2;" &
            "IsFATCA;IsSecondTaxIdNoticed;State1;State2;StateIDNo1;StateIDNo2;StateTaxWithheld1;" &
            "StateTaxWithheld2;")
    End Sub

    Public Property AmtAcquisition As String
    Public Property AmtBondPremium As String
    Public Property AmtExemptOid As String
    Public Property AmtExpenses As String
    Public Property AmtFederalTax As String
    Public Property AmtMaketDiscount As String
    Public Property AmtOriginalIssue As String
    Public Property AmtPenalty As String
    Public Property AmtPeriodicInterest As String
    Public Property AmtUsTreasury As String
    Public Property Description1 As String
    Public Property Description2 As String
    Public Property IsFatca As Boolean
    Public Property IsSecondTaxIdNoticed As Boolean
    ''' <summary>
    ''' State1 falls under the State1 slot of IrsFormValidator, so a given value must be two
    ''' letters. A blank State1 is refused with 'Please enter the state of the state amounts.' when
    ''' StateTaxWithheld1 is non-zero, as '25.00'.
    ''' </summary>
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateIdNo1 As String
    Public Property StateIdNo2 As String
    Public Property StateTaxWithheld1 As String
    Public Property StateTaxWithheld2 As String

End Class
