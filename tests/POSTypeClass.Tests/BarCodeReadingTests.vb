''' <summary>
''' Checks the two bar code reading factories by passing argument lists and reading each stored
''' property back. In both, the last argument becomes a flag that is true only for 1, and the staff
''' factory turns its first argument into a reading type enum.
''' </summary>
Public Class BarCodeReadingTests

    <Fact>
    Public Sub MaterialReadingStoresPositionsAndOnlyOneSetsTotalPrice()
        ' The first eight arguments land in the position, digit and decimal properties in order,
        ' and the last, 1, sets IsTotalPriceInCode; the same call ending in 2 leaves it false.
        Dim m = MaterialBarCodeReadingSetting.NewBarCodeReadingSetting(1, 6, 7, 5, 3, 12, 6, 2, 1)
        Assert.Equal(1, m.CodeStartPosition)
        Assert.Equal(6, m.CodeNoDigit)
        Assert.Equal(7, m.AmountStartPosition)
        Assert.Equal(5, m.AmountNoDigit)
        Assert.Equal(3, m.NoDecimalForAmount)
        Assert.Equal(12, m.PriceStartPosition)
        Assert.Equal(6, m.PriceNoDigit)
        Assert.Equal(2, m.NoDecimalForPrice)
        Assert.True(m.IsTotalPriceInCode)
        Assert.False(MaterialBarCodeReadingSetting.NewBarCodeReadingSetting(1, 6, 7, 5, 3, 12, 6, 2, 2).IsTotalPriceInCode)
    End Sub

    <Theory>
    <InlineData(1, StaffTextBarCodeReadingSetting.StaffReadingType.FromStartPositionToEndPosition)>
    <InlineData(2, StaffTextBarCodeReadingSetting.StaffReadingType.FromDelimiter)>
    <InlineData(3, StaffTextBarCodeReadingSetting.StaffReadingType.AllTextFromStartPositionToEndPosition)>
    <InlineData(4, StaffTextBarCodeReadingSetting.StaffReadingType.AllTextFromDelimiter)>
    <InlineData(0, StaffTextBarCodeReadingSetting.StaffReadingType.FromStartPositionToEndPosition)>
    <InlineData(9, StaffTextBarCodeReadingSetting.StaffReadingType.FromStartPositionToEndPosition)>
    Public Sub StaffReadingTypeIsOneHigherThanTheEnum(readType As Integer, expected As StaffTextBarCodeReadingSetting.StaffReadingType)
        Dim s = StaffTextBarCodeReadingSetting.NewStaffTextReadingSetting(readType, 2, 4, 6, 3, ";", 1)
        Assert.Equal(expected, s.ReadingType)
        Assert.Equal(2, s.CodeStartPosition)
        Assert.Equal(4, s.CodeNoDigit)
        Assert.Equal(6, s.PasswordStartPosition)
        Assert.Equal(3, s.PasswordNoDigit)
        Assert.Equal(";", s.TextDelimiter)
        Assert.True(s.UserNameUsePasswordChar)
    End Sub

    <Fact>
    Public Sub StaffPasswordCharOnlyOnOne()
        ' A last argument of 2 leaves UserNameUsePasswordChar false, so only 1 turns password
        ' masking on.
        Assert.False(StaffTextBarCodeReadingSetting.NewStaffTextReadingSetting(1, 0, 0, 0, 0, "", 2).UserNameUsePasswordChar)
    End Sub
End Class
