Imports Syrono.VS4Database2
Imports Xunit

Public Class BillFooterObject2Tests
    Private ReadOnly footer As New BillFooterObject2

    <Fact>
    Public Sub ValidDiscountTextListCleansEachItem()
        ' Spaces are dropped, doubled % and @ signs fold to one, the zero item is removed, 2.50
        ' comes back as 2.5 and au as AU.
        Assert.Equal("10%+5+@2.5+AU", footer.ValidDiscountTextList(" 10 %% + 5 + 0 + @@2.50 + au"))
        ' An AU item is dropped when it comes first, so only the 5 is kept.
        Assert.Equal("5", footer.ValidDiscountTextList("au+5"))
    End Sub

    <Fact>
    Public Sub GetValueDiscountTextListAppliesItemsInTurn()
        Assert.Equal(25.0, footer.GetValueDiscountTextList(100, "10%+5", 2))
        Assert.Equal(6.0, footer.GetValueDiscountTextList(100, "@3", 2))
        Assert.Equal(100.0, footer.GetValueDiscountTextList(100, "100"))
        ' The same 12.3 discount comes out as 12 with DN and as 13 with AN, one rounding down and
        ' the other up.
        Assert.Equal(12.0, footer.GetValueDiscountTextList(100, "12.3+DN"))
        Assert.Equal(13.0, footer.GetValueDiscountTextList(100, "12.3+AN"))
        Assert.Equal(12.0, footer.GetValueDiscountTextList(100, "12.5+A54"))
        Assert.Equal(15.0, footer.GetValueDiscountTextList(100, "10%", 1.5))
        Assert.Equal(36.0, footer.GetValueDiscountTextList(100, "12.5%+A54", 3))
    End Sub
End Class
