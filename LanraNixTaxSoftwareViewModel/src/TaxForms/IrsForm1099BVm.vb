''' <summary>
''' The 1099-B form of one recipient, stored in IrsFormData1099b. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099BVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        ' Every entry here is bare, so each column shares its property's name; CUSIP,
        ' FORM8949Code, IsFATCA and IsQOF differ from their properties below only in letter case.
        MyBase.New(recipient, GetType(Model.IrsFormData1099b),
            "AmtAggregateProfit;AmtBartering;AmtCost;AmtCurrentClosedContract;AmtCurrentOpenContract;" &
            "AmtFederalTax;AmtMarketDiscount;AmtPriorOpenContract;AmtProceeds;AmtWashSales;CUSIP;" &
            "DateAcquired;DateSold;FORM8949Code;FORM8949CodeDescription;IsCollectibles;IsFATCA;" &
            "IsGrossProceeds;IsIrsReported;IsLongTerm;IsLossNotAllowed;IsNetProceeds;IsNoncovered;" &
            "IsOrdinary;IsQOF;IsSecondTaxIdNoted;IsShortTerm;PropertyDescription;State1;State2;" &
            "StateIdNo1;StateIdNo2;StateTaxWithheld1;StateTaxWithheld2;")
    End Sub

    ''' <summary>
    ''' Amt properties, dates and state fields are String, while every Is property is Boolean,
    ''' following the same split as the column list.
    ''' </summary>
    Public Property AmtAggregateProfit As String
    Public Property AmtBartering As String
    Public Property AmtCost As String
    Public Property AmtCurrentClosedContract As String
    Public Property AmtCurrentOpenContract As String
    Public Property AmtFederalTax As String
    Public Property AmtMarketDiscount As String
    Public Property AmtPriorOpenContract As String
    Public Property AmtProceeds As String
    Public Property AmtWashSales As String
    ''' <summary>
    ''' Cusip is written CUSIP in the map; rename both together.
    ''' </summary>
    Public Property Cusip As String
    Public Property DateAcquired As String
    Public Property DateSold As String
    ''' <summary>
    ''' CodeA to CodeX at the end give the text for the letters A, B, D, E and X of the Form 8949
    ''' code.
    ''' </summary>
    Public Property Form8949Code As String
    Public Property Form8949CodeDescription As String
    Public Property IsCollectibles As Boolean
    Public Property IsFatca As Boolean
    Public Property IsGrossProceeds As Boolean
    Public Property IsIrsReported As Boolean
    Public Property IsLongTerm As Boolean
    Public Property IsLossNotAllowed As Boolean
    Public Property IsNetProceeds As Boolean
    Public Property IsNoncovered As Boolean
    Public Property IsOrdinary As Boolean
    Public Property IsQof As Boolean
    Public Property IsSecondTaxIdNoted As Boolean
    Public Property IsShortTerm As Boolean
    Public Property PropertyDescription As String
    ''' <summary>
    ''' State1 and State2 pair with StateIdNo1/2 and StateTaxWithheld1/2 by their number, one slot
    ''' for each state.
    ''' </summary>
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateIdNo1 As String
    Public Property StateIdNo2 As String
    Public Property StateTaxWithheld1 As String
    Public Property StateTaxWithheld2 As String

    ' The Form 8949 checkbox that the code in box 1 (applicable checkbox on Form 8949) stands for.
    Public ReadOnly Property CodeA As String = "Short-term transactions for which basis is reported to the IRS"
    ''' <summary>
    ''' CodeB to CodeX, like CodeA, are read-only, set here and named nowhere in the column map.
    ''' </summary>
    Public ReadOnly Property CodeB As String = "Short-term transactions for which basis is not reported to the IRS"
    Public ReadOnly Property CodeD As String = "Long-term transactions for which basis is reported to the IRS"
    Public ReadOnly Property CodeE As String = "Long-term transactions for which basis is not reported to the IRS"
    ''' <summary>
    ''' X is the only code not tied to a short or long term.
    ''' </summary>
    Public ReadOnly Property CodeX As String = "Transactions for which the term (short or long) is unknown"

End Class
