Imports Xunit

''' <summary>
''' Checks both encoders on known values and round trips. clsCodifica4096 writes a ULong as
''' two-character digits, so 4097 = 1×4096 + 1 gives "0101". clsCodifica4096DEC does the same for
''' Decimal. Both classes also convert to and from binary text.
''' </summary>
Public Class CodificaTests
    ReadOnly cod As New clsCodifica4096
    ReadOnly codDec As New clsCodifica4096DEC

    <Fact>
    Public Sub SmallValuesAndComplement()
        Assert.Equal("0101", cod.Code(4097))
        Assert.Equal(4097UL, cod.Decode("0101"))
        Assert.Equal("-+-+", cod.VisCode(4097))
        Assert.Equal(4097UL, cod.VisDecode("-+-+"))
        Assert.Equal("00", cod.Code(0))
    End Sub

    <Fact>
    Public Sub LargeValuesRoundTrip()
        Dim valore = ULong.MaxValue
        Assert.Equal(valore, cod.Decode(cod.Code(valore)))
    End Sub

    <Fact>
    Public Sub Is4096NumRefusesMalformedCodes()
        Assert.True(cod.Is4096Num("0101"))
        ' Empty input, an odd length and characters outside the digit alphabet all fail.
        Assert.False(cod.Is4096Num(""))
        Assert.False(cod.Is4096Num("010"))
        Assert.False(cod.Is4096Num("01!!"))
    End Sub

    <Fact>
    Public Sub BinaryIsExactAbove2To53()
        Assert.Equal("101011110111000101010001100100001110011100111110100010101", cod.DecBin(98765432123456789UL))
        ' 2^53 + 1 is the first integer a Double cannot hold, so this round trip passes only if
        ' the conversion keeps integers exact.
        Assert.Equal(9007199254740993UL, cod.BinDec(cod.DecBin(9007199254740993UL)))
    End Sub

    <Fact>
    Public Sub DecimalClassIsExactAboveULongRange()
        Dim valore As Decimal = Decimal.MaxValue
        Assert.Equal(valore, codDec.Decode(codDec.Code(valore)))
        Assert.Equal(valore, codDec.VisDecode(codDec.VisCode(valore)))
        Assert.Equal(valore, codDec.BinDec(codDec.DecBin(valore)))
        Assert.Equal("", codDec.Code(-1D))
    End Sub
End Class
