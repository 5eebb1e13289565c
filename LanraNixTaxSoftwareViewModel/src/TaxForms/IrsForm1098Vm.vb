''' <summary>
''' The 1098 form of one recipient, stored in IrsFormData1098. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1098Vm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        ' Each map entry names a table column, followed by =Property when the property below has
        ' another name; Other1 and Other2 stand bare because column and property share a name.
        MyBase.New(recipient, GetType(Model.IrsFormData1098),
            "AcquisitionDate=Acquisition;IsSameAddress=HasSameAddress;AmtMortgageInterest=Mortage;" &
            "AmtInsurance=MortgageIns;NumberOfMortgage=MortgagedNum;OriginationDate=Origination;Other1;" &
            "Other2;AmtOutstanding=OutStandingMor;AmtPointPaid=PointPaid;" &
            "PropertyDesc1=PropetyDescription1;PropertyDesc2=PropetyDescription2;" &
            "PropertyDesc3=PropetyDescription3;PropertyDesc4=PropetyDescription4;" &
            "AmtOverPaid=RefundOverpaid;")
    End Sub

    ''' <summary>
    ''' Acquisition and Origination take columns AcquisitionDate and OriginationDate; dates and
    ''' amounts are String, and HasSameAddress is the only Boolean.
    ''' </summary>
    Public Property Acquisition As String
    Public Property HasSameAddress As Boolean
    Public Property Mortage As String
    Public Property MortgageIns As String
    Public Property MortgagedNum As String
    Public Property Origination As String
    Public Property Other1 As String
    Public Property Other2 As String
    Public Property OutStandingMor As String
    Public Property PointPaid As String
    ''' <summary>
    ''' PropetyDescription1 to 4 pair with columns PropertyDesc1 to 4 in order, spelled exactly as
    ''' the map spells them.
    ''' </summary>
    Public Property PropetyDescription1 As String
    Public Property PropetyDescription2 As String
    Public Property PropetyDescription3 As String
    Public Property PropetyDescription4 As String
    Public Property RefundOverpaid As String

End Class
