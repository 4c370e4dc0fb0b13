Imports System.IO

Public Class TextTests

    ''' <summary>
    ''' Two members carry a Description and RESERVATION has none. This lets lookups by name, number
    ''' and description each be tested, including the fallback.
    ''' </summary>
    Enum eDienst
        <ComponentModel.Description("Abholung")> PICKUP
        <ComponentModel.Description("Zustellung")> DELIVERY
        RESERVATION
    End Enum

    <Fact>
    Public Sub HashesOfFileAndTextAndFileSizes()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "abc")
        ' The file hash is upper-case, the text hash lower-case.
        Assert.Equal("A9993E364706816ABA3E25717850C26C9CD0D89D", FunctionsEx.GetHashFromFile(file))
        Assert.Equal("a9993e364706816aba3e25717850c26c9cd0d89d", FunctionsEx.GetHashFromText("abc"))
        Assert.Equal("ba7816bf8f01cfea414140de5dae2223b00361a396177a9cb410ff61f20015ad", FunctionsEx.GetHashFromText("abc", FunctionsEx.eHashType.SHA256))
        ' WriteAllText writes UTF-8 without a mark, so the file and the text hash the same bytes.
        ' Lower-casing the file hash makes the two MD5 strings equal.
        Assert.Equal(FunctionsEx.GetHashFromText("abc", FunctionsEx.eHashType.MD5), FunctionsEx.GetHashFromFile(file, FunctionsEx.eHashType.MD5).ToLower)
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", FunctionsEx.GetHashFromText("abc", FunctionsEx.eHashType.MD5))
        ' Texts that differ only in one umlaut give different hashes, so such characters count in
        ' the hash.
        Assert.NotEqual(FunctionsEx.GetHashFromText("Käse"), FunctionsEx.GetHashFromText("Köse"))

        ' 1536 bytes are 1.5 KB, which rounds to even: 2; 2560 bytes (2.5 KB) give 2 as well.
        IO.File.WriteAllBytes(file, New Byte(1535) {})
        Assert.Equal(1536L, FunctionsEx.GetFileSizeInBytes(file))
        Assert.Equal(2L, FunctionsEx.GetFileSizeInKilobytes(file))
        IO.File.WriteAllBytes(file, New Byte(2559) {})
        Assert.Equal(2L, FunctionsEx.GetFileSizeInKilobytes(file))
        ' 2560 bytes are far below one megabyte and round to 0.
        Assert.Equal(0L, FunctionsEx.GetFileSizeInMegabytes(file))
        IO.File.Delete(file)
        ' Once the file is deleted, both the hash and the size calls throw FileNotFoundException.
        Assert.Throws(Of FileNotFoundException)(Sub() FunctionsEx.GetHashFromFile(file))
        Assert.Throws(Of FileNotFoundException)(Sub() FunctionsEx.GetFileSizeInBytes(file))
    End Sub

    <Fact>
    Public Sub StringHelpers()
        ' Only the digits are kept, so "AB12c3" gives "123"; Nothing gives an empty string.
        Assert.Equal("123", FunctionsEx.RemoveCharFromString("AB12c3"))
        Assert.Equal("", FunctionsEx.RemoveCharFromString(Nothing))
        ' Returns the text before the first separator, or the whole text when there is none.
        Assert.Equal("Pizza", FunctionsEx.GetStringBefore("Pizza;Pasta;Salat", ";"))
        Assert.Equal("Pizza", FunctionsEx.GetStringBefore("Pizza", ";"))
        ' First start, last end; a missing start reads from the beginning.
        Assert.Equal("b]c[d", FunctionsEx.GetStringBetween("a[b]c[d]e", "[", "]"))
        Assert.Equal("ab", FunctionsEx.GetStringBetween("ab]c", "[", "]"))
        ' A count longer than the text returns the whole text, and a negative count returns an
        ' empty one.
        Assert.Equal("abc", FunctionsEx.LeftEx("abc", 5))
        Assert.Equal("", FunctionsEx.LeftEx("abc", -1))
        Assert.Equal("ef", FunctionsEx.RightEx("abcdef", 2))
        Assert.Equal("abc", FunctionsEx.RightEx("abc", 5))
        ' DBNull gives the default. An empty string stays empty unless the third argument is True.
        Assert.Equal("-", FunctionsEx.NZ(DBNull.Value, "-"))
        Assert.Equal("", FunctionsEx.NZ("", "-"))
        Assert.Equal("-", FunctionsEx.NZ("", "-", True))
        ' NUMBERS draws from 1 to 9 without 0. CHARS draws from A to Z without I, O and Q. The
        ' default gives six characters of both kinds.
        Assert.Matches("^[1-9]{8}$", FunctionsEx.GetRandomText(8, FunctionsEx.eUniqueCode.NUMBERS))
        Assert.Matches("^[A-HJ-NPR-Z]{20}$", FunctionsEx.GetRandomText(20, FunctionsEx.eUniqueCode.CHARS))
        Assert.Matches("^[A-HJ-NPR-Z1-9]{6}$", FunctionsEx.GetRandomText())
    End Sub

    <Fact>
    Public Sub NumbersAndUid()
        ' ToString uses the current culture, so the check holds whatever decimal separator is set;
        ' the trailing space is tolerated.
        Assert.Equal(7.5D, FunctionsEx.FormatStringToDecimal((7.5D).ToString & " "))
        Assert.Equal(0D, FunctionsEx.FormatStringToDecimal(Nothing))
        Assert.Equal(42, FunctionsEx.FormatStringToInteger(" 42 "))
        ' An empty string gives 0, but a string of only spaces throws FormatException; " 42 " is
        ' trimmed to 42.
        Assert.Equal(0, FunctionsEx.FormatStringToInteger(""))
        Assert.Throws(Of FormatException)(Sub() FunctionsEx.FormatStringToInteger("  "))
        ' Halves go up (towards positive infinity), or down with _FiveRoundUp False.
        Assert.Equal(2.35D, FunctionsEx.CommercialRound(2.345D, 2))
        ' Towards positive infinity, -2.345 goes up to -2.34, not down to -2.35.
        Assert.Equal(-2.34D, FunctionsEx.CommercialRound(-2.345D, 2))
        Assert.Equal(2.34D, FunctionsEx.CommercialRound(2.344D, 2))
        ' With _FiveRoundUp False an exact half goes down, 2.345 to 2.34, while 2.346 still goes
        ' up to 2.35.
        Assert.Equal(2.34D, FunctionsEx.CommercialRound(2.345D, 2, False))
        Assert.Equal(2.35D, FunctionsEx.CommercialRound(2.346D, 2, False))
        Assert.True(FunctionsEx.IsUidValid("123456782"))
        ' The "AT" prefix is optional but must be upper case. Changing only the last digit, or
        ' starting with 0, makes the number invalid.
        Assert.True(FunctionsEx.IsUidValid("AT123456782"))
        Assert.False(FunctionsEx.IsUidValid("123456783"))
        Assert.False(FunctionsEx.IsUidValid("at123456782"))
        Assert.False(FunctionsEx.IsUidValid("023456782"))
    End Sub

    <Fact>
    Public Sub VersionHigherRules()
        ' Parts compare as numbers, so 10 beats 9 where a text comparison would not. The Short
        ' result needs CType to compare with the enum.
        Assert.Equal(FunctionsEx.eVersionHigher.FIRST, CType(FunctionsEx.GetVersionHigher("1.2.10", "1.2.9"), FunctionsEx.eVersionHigher))
        ' A trailing ".0" still makes the longer version count as higher.
        Assert.Equal(FunctionsEx.eVersionHigher.SECOND, CType(FunctionsEx.GetVersionHigher("1.2", "1.2.0"), FunctionsEx.eVersionHigher))
        ' An empty part counts as 0, so "1..2" equals "1.0.2"; an empty first version loses to
        ' "0.1".
        Assert.Equal(FunctionsEx.eVersionHigher.EQUAL, CType(FunctionsEx.GetVersionHigher("1..2", "1.0.2"), FunctionsEx.eVersionHigher))
        Assert.Equal(FunctionsEx.eVersionHigher.SECOND, CType(FunctionsEx.GetVersionHigher("", "0.1"), FunctionsEx.eVersionHigher))
        ' A part that is not a number gives -1.
        Assert.Equal(-1S, FunctionsEx.GetVersionHigher("1.2", "1.x"))
    End Sub

    <Fact>
    Public Sub FormatAddressBothForms()
        ' Parts are joined with ", ". House number and suffix are joined with " \ ", and the title
        ' comes before the name. _RemoveSeparatorFromEnd drops the last separator.
        Assert.Equal("Pizzeria Roma, Herr Max Muster, Hauptstraße 5 \ a, 1010 Wien, Österreich",
                     FunctionsEx.FormatAddress("Pizzeria Roma", "Max Muster", "Herr", "Hauptstraße", "5", "a", "1010", "Wien", "Österreich", _RemoveSeparatorFromEnd:=True))
        ' The default keeps the trailing comma.
        Assert.Equal("Anna Berg, Wien,", FunctionsEx.FormatAddress(_Name:="Anna Berg", _City:="Wien"))
        Dim a As New FunctionsEx.CLASS_Address With {.AdTitle = "Frau", .AdPostalCode = "1010", .AdPhoneNr = "01 234"}
        ' No title without a name; NEW_LINE gives HTML breaks.
        Assert.Equal("1010<br />01 234", FunctionsEx.FormatAddress(a, FunctionsEx.eAddressFormatSeparator.NEW_LINE))
        a.AdPhoneNr = ""
        ' With the phone cleared and the third argument set, no trailing break is left after the
        ' postal code.
        Assert.Equal("1010", FunctionsEx.FormatAddress(a, FunctionsEx.eAddressFormatSeparator.NEW_LINE, True))
        ' Under four characters nothing is left.
        Assert.Equal("", FunctionsEx.FormatAddress(_City:="W"))
    End Sub

    <Fact>
    Public Sub EnumParseValueAndDescription()
        ' GetEnumParse accepts the name in any case, or the underlying number, so "1" is the
        ' second member.
        Assert.Equal(eDienst.DELIVERY, EnumEx.GetEnumParse(GetType(eDienst), "delivery"))
        Assert.Equal(eDienst.DELIVERY, EnumEx.GetEnumParse(GetType(eDienst), "1"))
        ' GetEnumValue matches a Description or a name and returns Nothing when neither fits,
        ' while GetEnumParse throws ArgumentException for unknown text.
        Assert.Equal(eDienst.DELIVERY, EnumEx.GetEnumValue(GetType(eDienst), "Zustellung"))
        Assert.Equal(eDienst.RESERVATION, EnumEx.GetEnumValue(GetType(eDienst), "RESERVATION"))
        Assert.Null(EnumEx.GetEnumValue(GetType(eDienst), "Lieferung"))
        Assert.Equal("Abholung", EnumEx.GetEnumDescription(eDienst.PICKUP))
        ' A member without a Description gives its own name.
        Assert.Equal("RESERVATION", EnumEx.GetEnumDescription(eDienst.RESERVATION))
        Assert.Throws(Of ArgumentException)(Sub() EnumEx.GetEnumParse(GetType(eDienst), "Lieferung"))
    End Sub

    <Fact>
    Public Sub XmlRoundTripAndBrokenXml()
        Dim a As New FunctionsEx.CLASS_Address With {.AdName = "Anna Berg", .AdCity = "Wien"}
        Dim xml As String = SerializationEx.ObjectToXmlString(a)
        ' The XML declaration names utf-16 as its encoding.
        Assert.StartsWith("<?xml version=""1.0"" encoding=""utf-16""?>", xml)
        Assert.Contains("<AdName>Anna Berg</AdName>", xml)
        Dim b As FunctionsEx.CLASS_Address = SerializationEx.XmlStringToObject(New FunctionsEx.CLASS_Address, xml)
        Assert.Equal("Wien", b.AdCity)
        ' A property the object never set comes back as an empty string, not Nothing.
        Assert.Equal("", b.AdCountry)
        ' Truncated XML makes the serializer throw InvalidOperationException.
        Assert.Throws(Of InvalidOperationException)(Sub() SerializationEx.XmlStringToObject(New FunctionsEx.CLASS_Address, "<CLASS_Address><AdName>"))
    End Sub

End Class
