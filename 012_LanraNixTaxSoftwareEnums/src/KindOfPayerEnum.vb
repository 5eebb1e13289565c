Imports System.ComponentModel
''' <summary>
''' NotSet is 0 and the default. The form number leads each label except Military and the
''' Medicare and household entries.
''' </summary>
Public Enum KindOfPayerEnum
    <Description("")>
    NotSet
    <Description("941 (Regular)")>
    Regular_941
    <Description("943 (Agricultural)")>
    Agricultural_943
    <Description("944 (Annual)")>
    Annual_944
    <Description("Military")>
    Military
    <Description("Railroad (CT-1)")>
    Railroad_CT1
    <Description("Medicare Govt. Emp.")>
    MedicareGovEmp
    <Description("Household Employer")>
    HouseholdEmployer
End Enum
