Imports LanraNix.Utilities

Public Class StringUtilTests

    <Fact>
    Public Sub GetFormattedTaxIdFormatsSsnAndEinAndPassesOthersThrough()
        ' With the SSN flag, nine digits are grouped as 3-2-4.
        Assert.Equal("123-45-6789", StringUtil.GetFormattedTaxId("123456789", True))
        ' With the EIN flag, existing hyphens are dropped before regrouping as 2-7.
        Assert.Equal("12-3456789", StringUtil.GetFormattedTaxId("123-45-6789", False))
        ' Input that is not nine digits is returned as given, and Nothing gives an empty string.
        Assert.Equal("12345", StringUtil.GetFormattedTaxId("12345", True))
        Assert.Equal("AB-CD", StringUtil.GetFormattedTaxId("AB-CD", False))
        Assert.Equal("", StringUtil.GetFormattedTaxId(Nothing, True))
    End Sub

    <Fact>
    Public Sub AlphaNumericOnlyDropsEverythingElse()
        Assert.Equal("ab12CD", StringUtil.AlphaNumericOnly("a-b (12) C.D!"))
    End Sub

    <Fact>
    Public Sub GetLeftAndGetRightCutTheText()
        Assert.Equal("AB", StringUtil.GetLeft("AB", 9))
        Assert.Equal("ABC", StringUtil.GetLeft("ABCDEF", 3))
        Assert.Equal("", StringUtil.GetLeft(12345, 3))
        Assert.Equal("6789", StringUtil.GetRight("123456789", 4))
        Assert.Equal("", StringUtil.GetRight("123456789", 1))
    End Sub

    <Fact>
    Public Sub FormatProductKeyGroupsByFour()
        ' The key is split into groups of four separated by spaces, and a short last group is
        ' kept; whitespace-only input gives an empty string.
        Assert.Equal("ABCD EFGH IJ", StringUtil.FormatProductKey("ABCDEFGHIJ"))
        Assert.Equal("ABCD EF", StringUtil.FormatProductKey("ABCDEF"))
        Assert.Equal("", StringUtil.FormatProductKey("   "))
    End Sub

End Class
