Imports GoblenDesigner

''' <summary>BaseConversion, on which the registration code rests.</summary>
Public Class LogicTest
    <Fact>
    Sub BaseConversionTreceNumereleDintrOBazaInAlta()
        ' "1A" in base 16 is 16 + 10 = 26, and 26 in binary is 16 + 8 + 2 = "11010"; zero gives an
        ' empty string, and a digit outside the source alphabet gives the error text.
        Assert.Equal("26", Logic.BaseConversion("1A", "0123456789ABCDEF", "0123456789"))
        Assert.Equal("11010", Logic.BaseConversion("26", "0123456789", "01"))
        Assert.Equal("", Logic.BaseConversion("0", "0123456789", "01"))
        Assert.Equal("#Error: Invalid Format", Logic.BaseConversion("2x", "0123456789", "01"))
    End Sub
End Class
