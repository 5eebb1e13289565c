''' <summary>
''' The 5498 form of one recipient, stored in IrsFormData5498. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm5498Vm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Each entry is a single name shared by column and property. All-caps spellings such as
    ''' AmtRMD, IsIRA and AmtSIMPLE match the properties below only when letter case is ignored.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData5498),
            "AmtAssetFairMarket;AmtFairMarket;AmtIraContributions;AmtLifeInsurance;AmtPostponed;" &
            "AmtRecharacterized;AmtRepayments;AmtRMD;AmtRollover;AmtRothIRA;AmtRothIraConversion;AmtSEP;" &
            "AmtSIMPLE;CodeAsset;CodePostponed;CodeRepayments;DateRMD;IsIRA;IsRMD;IsRothIRA;IsSEP;" &
            "IsSIMPLE;YearPostponed;")
    End Sub

    Public Property AmtAssetFairMarket As String
    Public Property AmtFairMarket As String
    Public Property AmtIraContributions As String
    Public Property AmtLifeInsurance As String
    Public Property AmtPostponed As String
    Public Property AmtRecharacterized As String
    Public Property AmtRepayments As String
    Public Property AmtRmd As String
    Public Property AmtRollover As String
    Public Property AmtRothIra As String
    Public Property AmtRothIraConversion As String
    Public Property AmtSep As String
    Public Property AmtSimple As String
    Public Property CodeAsset As String
    Public Property CodePostponed As String
    Public Property CodeRepayments As String
    ''' <summary>
    ''' DateRmd is kept as text. When its column is a Date, Valid accepts any string IsDate parses
    ''' and skips an empty box or the 'MM/DD/YYYY' placeholder.
    ''' </summary>
    Public Property DateRmd As String
    ''' <summary>
    ''' None of the validator's state-slot properties exist on this form, and Validator5498 adds no
    ''' rules of its own, so only the column-type checks apply.
    ''' </summary>
    Public Property IsIra As Boolean
    Public Property IsRmd As Boolean
    Public Property IsRothIra As Boolean
    Public Property IsSep As Boolean
    Public Property IsSimple As Boolean
    Public Property YearPostponed As String

End Class
