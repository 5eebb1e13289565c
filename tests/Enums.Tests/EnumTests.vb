Imports System.ComponentModel
Imports System.Reflection
Imports LanraNix.TaxSoftware.Enums

Public Class EnumTests

    ' The label the program shows for a value: the Description of the member that ToString names,
    ' which may be any of the value's spellings.
    Private Shared Function Label(value As [Enum]) As String
        Dim attr = value.GetType().GetField(value.ToString()).GetCustomAttribute(Of DescriptionAttribute)()
        Return If(attr Is Nothing, value.ToString(), attr.Description)
    End Function

    Private Shared Function Labels(Of T)() As String()
        Return [Enum].GetValues(GetType(T)).Cast(Of [Enum]).Distinct().Select(Function(v) Label(v)).ToArray()
    End Function

    ' mnuIrsForm_Click (MdiHost.5.vb) opens the form whose Case label equals the menu caption.
    <Theory>
    <InlineData("W-2", IrsFormType.FormW2)>
    <InlineData("W-2C", IrsFormType.W2CForm)>
    <InlineData("1099-MISC", IrsFormType.Form1099misc)>
    <InlineData("1099-NEC", IrsFormType.Form1099nec)>
    <InlineData("1096", IrsFormType.Form1096)>
    <InlineData("1095-B", IrsFormType.Form1095B)>
    <InlineData("1094-C", IrsFormType.Form1094C)>
    Public Sub MenuCaptionResolvesToItsForm(caption As String, form As IrsFormType)
        Assert.Equal(caption, Label(form))
        Dim matches = [Enum].GetValues(GetType(IrsFormType)).Cast(Of IrsFormType).Distinct().Where(Function(v) Label(v) = caption)
        Assert.Equal({form}, matches.ToArray())
    End Sub

    ' The W-3 and W-3C screens save a kind under one name and check the box back under another.
    <Fact>
    Public Sub EverySpellingCarriesItsValuesLabel()
        For Each t In GetType(IrsFormType).Assembly.GetTypes().Where(Function(x) x.IsEnum)
            For Each f In t.GetFields(BindingFlags.Public Or BindingFlags.Static)
                Dim own = f.GetCustomAttribute(Of DescriptionAttribute)()
                Dim shown = Label(CType(f.GetValue(Nothing), [Enum]))
                Assert.Equal(If(own Is Nothing, shown, own.Description), shown)
            Next
        Next
        Assert.Equal("Railroad (CT-1)", Label(KindOfPayerEnum.Form105))
        Assert.Equal(Label(KindOfEmployerEnum.StateOrLocalnonsect401c), Label(KindOfEmployerEnum.IsStateNon501c))
    End Sub

    <Fact>
    Public Sub CodeListsHoldTheCodesTheFormsShow()
        Assert.Equal(Split(" A B C D E F G H J K L M N P Q R S T V W Y Z AA BB DD EE FF GG HH"), Labels(Of W2Box12CodesEnum)())
        ' IrsForm1099Buc.4.vb reads the chosen code as the value's name.
        Assert.Equal(Split(" A B D E X"), Labels(Of _99BCodesEnum)())
        Assert.Equal({"NotSet", "A", "B", "D", "E", "X"}, [Enum].GetNames(GetType(_99BCodesEnum)))
    End Sub

End Class
