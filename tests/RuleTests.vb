''' <summary>
''' Calls the formatting helpers and the license check directly, with no RunInChild call. As
''' asserted, padComma turns 1234567.5 into 1,234,567.50 and 1E+3 into 1,000.00, padString pads on
''' the right and padStringRight on the left, each cutting longer text to the width, and every
''' listed key is refused.
''' </summary>
Public Class RuleTests
    <Fact>
    Public Sub PaddingAndCommaFormatting()
        Assert.Equal("1,234,567.50", SimSim.Module1.padComma("1234567.5"))
        Assert.Equal("-1,234.5", SimSim.Module1.padComma("-1234.5", 1))
        Assert.Equal("12.345", SimSim.Module1.padComma("12.345"))
        Assert.Equal("1,000.00", SimSim.Module1.padComma("1E+3"))
        Assert.Equal({"abc  ", "abc", "  ab", "abc"}, {SimSim.Module1.padString("abc", 5), SimSim.Module1.padString("abcdef", 3),
                     SimSim.Module1.padStringRight("ab", 4), SimSim.Module1.padStringRight("abcdef", 3)})
    End Sub

    <Fact>
    Public Sub CheckLicenseRefusesMalformedKeys()
        For Each key In {"", "SS-1234", "SSX1-1234-5678", "XX1-1234-5678", "SS0-1234-5678", "SS1-1234-5678", "SS1-0707-5678"}
            Assert.False(SimSim.Module1.checkLicense(key), key)
        Next
    End Sub
End Class
