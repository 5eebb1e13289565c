''' <summary>
''' Holds one preparer's settings as plain properties, with no logic or checks, so any value set is
''' kept as given. Nullable fields such as PreparerEntityId and the Boolean? flags can be Nothing,
''' which stays distinct from zero or False. Callers should test HasValue or compare with Nothing
''' before reading them, since a flag never set reads as Nothing and not as False.
''' </summary>
Public Class Preparer
    Public Sub New()
    End Sub

    Public Property Id As Long
    Public Property PreparerEntityId As Integer?
    Public Property ProductKey As String
    Public Property SoftwareTitle As String
    Public Property ProductName As String
    Public Property PreparerFirstName As String
    Public Property PreparerLastName As String
    Public Property PreparerName2 As String
    Public Property PreparerAddress1 As String
    Public Property PreparerAddress2 As String
    Public Property PreparerCity As String
    Public Property PreparerState As String
    Public Property PreparerZipCode As String
    Public Property PreparerPhone As String
    Public Property PreparerPhoneExt As String
    Public Property PreparerFax As String
    Public Property PreparerEmail As String
    Public Property UserId As String
    Public Property PartnerWebsite As String
    Public Property IsAccountCreated As Boolean?
    Public Property hasTutorials As Boolean?
    Public Property IsEfileGuide As Boolean?
    Public Property IsTestPrint As Boolean?
    Public Property showEFileMessage As Boolean?
    Public Property isCorrectMessage As Boolean?
    Public Property IsEfilePromoted As Boolean?
    Public Property IsRegistered As Boolean?
    Public Property InstallGuid As String
    Public Property IsUsed As Boolean?
    Public Property ErrorLink As String
    Public Property IsEfilePopUp As Boolean?
    Public Property OptionToEfile As String
End Class
