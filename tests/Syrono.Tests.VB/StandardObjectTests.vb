Imports System.Globalization
Imports System.Threading
Imports Syrono.DraneNix
Imports Xunit

Public Class StandardObjectTests
    Private ReadOnly std As New StandardObject

    ''' <summary>
    ''' Changes the culture of the current thread only, which the date assertions below depend on.
    ''' </summary>
    Private Shared Sub UseCulture(name As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(name)
    End Sub

    <Fact>
    Public Sub DateFormatAndCTDATEFollowTheCulture()
        UseCulture("en-US")
        ' en-US gives the month-first layout and reads 3/15/2024; en-GB gives day-first and reads
        ' 15/3/2024; an empty string reads as the blank date.
        Assert.Equal(CInt(StandardObject.CTDateType.VS4MDYYYY), std.GetDateFormat())
        Assert.Equal(New Date(2024, 3, 15), std.CTDATE("3/15/2024"))
        UseCulture("en-GB")
        Assert.Equal(CInt(StandardObject.CTDateType.VS4DMYYYY), std.GetDateFormat())
        Assert.Equal(New Date(2024, 3, 15), std.CTDATE("15/3/2024"))
        Assert.Equal(std.GETBlankDate(), std.CTDATE(""))
    End Sub

    <Fact>
    Public Sub PasswordHashIsMD5OfTheScrambledText()
        Dim key = "<SYSTEM_PASSWORD>"
        ' DecryptBS restores what EncryptBS scrambled with the same key, and an empty text stays
        ' empty.
        Assert.Equal("4b6bd77e73a3dd4038610c1516b6a09f", std.CalculateMD5(std.EncryptBS("admin", key)))
        Assert.Equal("admin", std.DecryptBS(std.EncryptBS("admin", key), key))
        Assert.Equal("", std.EncryptBS("", key))
    End Sub

    <Fact>
    Public Sub FormatTDateWritesEachLayout()
        Dim d As New Date(2024, 3, 5)
        Assert.Equal("2024-03-05", std.FormatEnglish(d))
        Assert.Equal("05/03/2024", std.FormatTDate(d, StandardObject.CTDateType.VS4DMYYYY, True))
        Assert.Equal("3/5/24", std.FormatTDate(d, StandardObject.CTDateType.VS4MDYYYY, False, True))
        ' Buddhist-era layouts add 543 to the year, so 2024 becomes 2567.
        Assert.Equal("5/3/2567", std.FormatTDate(d, StandardObject.CTDateType.VS4DMBBBB))
        Assert.Equal("25670305", std.FormatTDate(d, StandardObject.CTDateType.VS4BBBBMD))
        Assert.Equal("March 5, 2024", std.FormatTDateEnglishFull(d))
    End Sub

    <Fact>
    Public Sub StrValReadsNumbersCommasAndPercents()
        Assert.Equal(1234.5, std.StrVal("1,234.5"))
        ' A percent sign divides by 100 and non-numeric text reads as 0; StrInt rounds 2.6 to 3
        ' and StrVal2 rounds 1.235 to 1.24.
        Assert.Equal(0.1, std.StrVal("10%"))
        Assert.Equal(0.0, std.StrVal(""))
        Assert.Equal(0.0, std.StrVal("abc"))
        Assert.Equal(3, std.StrInt("2.6"))
        Assert.Equal(1.24, std.StrVal2("1.235", 2))
    End Sub

    <Fact>
    Public Sub IncreaseStringAddsToTheTrailingNumber()
        ' The trailing digits grow by the step, keeping their width until they overflow (A99
        ' becomes A100); text without digits comes back unchanged.
        Assert.Equal("SO0010", std.IncreaseString("SO0009"))
        Assert.Equal("A100", std.IncreaseString("A99"))
        Assert.Equal("SO0014", std.IncreaseString("SO0009", "5"))
        Assert.Equal("SO0001", std.IncreaseString("SO0000"))
        Assert.Equal("ABC", std.IncreaseString("ABC"))
    End Sub

    <Fact>
    Public Sub FormatPrimaryKeyCleansTheKey()
        ' By default spaces, quotes and semicolons go; the fourth and sixth arguments set to 1
        ' give upper case with single inner spaces, and the fifth keeps only digits.
        Assert.Equal("ab", std.FormatPrimaryKey(" a'b; "))
        Assert.Equal("A B", std.FormatPrimaryKey(" a   b ", , , 1, , 1))
        Assert.Equal("12", std.FormatPrimaryKey("x1-2", , , , 1))
    End Sub

    <Fact>
    Public Sub IsBlankDateKnowsTheBlankDates()
        Assert.True(std.isBlankDate(std.GETBlankDate()))
        ' Both GETBlankDate and 8 August 8888 count as blank dates.
        Assert.True(std.isBlankDate(New Date(8888, 8, 8)))
        Assert.False(std.isBlankDate(New Date(2024, 3, 3)))
    End Sub
End Class
