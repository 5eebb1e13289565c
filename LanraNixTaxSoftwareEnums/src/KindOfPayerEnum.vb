' Payer kinds, with NotSet at 0 and seven base kinds at 1 to 7, each labeled through its
' Description. The alias members reuse a base value and copy its label, so ToString on a value may
' give any of its names, yet the label read from any of those fields stays the same only while the
' copies match.
Imports System.ComponentModel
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
    ''' <summary>
    ''' The other names the code uses for a kind share its value and its label.
    ''' </summary>
    <Description("941 (Regular)")> Form941 = Regular_941
    ''' <summary>
    ''' Each alias is bound to a base member by name, so adding or reordering alias lines changes no
    ''' number.
    ''' </summary>
    <Description("941 (Regular)")> IsForm941 = Regular_941
    <Description("941 (Regular)")> t941 = Regular_941
    <Description("943 (Agricultural)")> Form943 = Agricultural_943
    <Description("943 (Agricultural)")> IsForm943 = Agricultural_943
    <Description("943 (Agricultural)")> t943 = Agricultural_943
    <Description("944 (Annual)")> Form944 = Annual_944
    <Description("944 (Annual)")> IsForm944 = Annual_944
    <Description("944 (Annual)")> t944 = Annual_944
    <Description("Military")> IsMilitary = Military
    <Description("Military")> tMilitary = Military
    <Description("Railroad (CT-1)")> CT1 = Railroad_CT1
    ''' <summary>
    ''' Form105 is only another name for Railroad_CT1, value 5.
    ''' </summary>
    <Description("Railroad (CT-1)")> Form105 = Railroad_CT1
    <Description("Railroad (CT-1)")> IsCT1 = Railroad_CT1
    <Description("Railroad (CT-1)")> tCT1 = Railroad_CT1
    <Description("Household Employer")> Household = HouseholdEmployer
    <Description("Household Employer")> Form95 = HouseholdEmployer
    <Description("Household Employer")> IsHshld = HouseholdEmployer
    <Description("Household Employer")> tHshld = HouseholdEmployer
    <Description("Medicare Govt. Emp.")> Medicare = MedicareGovEmp
    <Description("Medicare Govt. Emp.")> IsMedicare = MedicareGovEmp
    <Description("Medicare Govt. Emp.")> tMedicare = MedicareGovEmp
End Enum
