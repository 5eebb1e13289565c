''' <summary>
''' The W-2G form of one recipient, stored in IrsFormDataW2g. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsFormW2GVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormDataW2g),
            "AmtFederalTax;AmtReportWinnings;AmtWagerWinnings;CashierNumber;DateWon;FirstId;LocalName;" &
            "LocalTaxWithheld;LocalWinnings;RaceName;SecondId;StateId;StateName;StateTaxWithheld;" &
            "StateWinnings;TransactionName;WagerType;WindowNumber;")
    End Sub

    Public Property AmtFederalTax As String
    Public Property AmtReportWinnings As String
    Public Property AmtWagerWinnings As String
    Public Property CashierNumber As String
    Public Property DateWon As String
    Public Property FirstId As String
    Public Property LocalName As String
    Public Property LocalTaxWithheld As String
    Public Property LocalWinnings As String
    Public Property RaceName As String
    Public Property SecondId As String
    Public Property StateId As String
    Public Property StateName As String
    Public Property StateTaxWithheld As String
    Public Property StateWinnings As String
    Public Property TransactionName As String
    Public Property WagerType As String
    Public Property WindowNumber As String
    Public Property WindowTaxId As String

    ''' <summary>The control reads the state ID as StateId1; StateId in DtTax is the recipient's.</summary>
    Protected Overrides ReadOnly Property ExtraTaxColumns As String = ", t.StateId AS StateId1"

End Class
