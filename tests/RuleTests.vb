''' <summary>
''' The rules the start and the tender records rest on: XML extraction, the tolerant converters,
''' legal-form abbreviations, archive names and the INI round trips (Themes.cfg, string lists).
''' </summary>
<Collection("UI")>
Public Class RuleTests
    ''' <summary>
    ''' Fixture with three lots: one with a nested lotItem next to a lotItems element, an empty one,
    ''' and one with prefixed elements whose names share a start.
    ''' </summary>
    Private Const Xml As String = "<a><lot><lotItems><x>1</x></lotItems><lotItem>A<lotItem>B</lotItem></lotItem></lot>" &
                                  "<lot/><lot><ns2:typeName>T</ns2:typeName><ns2:type>K</ns2:type></lot></a>"

    <Fact>
    Public Sub GetFrazaInStrReadsNestedRepeatedAndExactElements()
        ' Path parts work with or without angle brackets. The first match's inner text comes back
        ' raw, nested tags included, and lotItems is not taken for lotItem.
        Assert.Equal("A<lotItem>B</lotItem>", MOtherFunct.getFrazaInStr(Xml, {"<a>", "lot", "lotItem"}))
        ' The second array chooses which occurrence to use at each level. The second lot is empty,
        ' so the result is "".
        Assert.Equal("", MOtherFunct.getFrazaInStr(Xml, {"a", "lot"}, {1, 2}))
        ' In the third lot the prefixed name must match in full. A bare "type" finds nothing, and
        ' "ns2:typeName" is not taken for "ns2:type".
        Assert.Equal("K", MOtherFunct.getFrazaInStr(Xml, {"a", "lot", "ns2:type"}, {1, 3, 1}))
        Assert.Equal("", MOtherFunct.getFrazaInStr(Xml, {"a", "lot", "type"}, {1, 3}))
        ' An element that is never closed yields "".
        Assert.Equal("", MOtherFunct.getFrazaInStr("<a><b>open", {"a", "b"}))
    End Sub

    <Fact>
    Public Sub ConvertersTolerateTextAndFallBack()
        ' Spaces between thousand groups are dropped and a comma works as the decimal mark. Text
        ' that is not a number gives 0.
        Assert.Equal(1234567.5!, MOtherFunct.CSng_("1 234 567,5"))
        Assert.Equal(0!, MOtherFunct.CSng_("нет"))
        ' "2,6" is read as 2.6 and rounded to 3.
        Assert.Equal(3, MOtherFunct.CInt_("2,6"))
        Assert.True(MOtherFunct.CBool_(" TRUE "))
        Assert.False(MOtherFunct.CBool_(Nothing))
        Assert.Equal(New Date(2026, 12, 1), MOtherFunct.CDate_("01.12.2026"))
        Assert.Equal(Nothing, MOtherFunct.CDate_(""))
        ' The number is rounded to 2 decimals, grouped by spaces and given "." as the mark:
        ' 1234567.891 becomes "1 234 567.89".
        Assert.Equal("1 234 567.89", MOtherFunct.NumbWithRazryad(1234567.891, 2, "."))
    End Sub

    <Fact>
    Public Sub ArchiveNamesGiveTheirPeriod()
        Dim d1, d2 As Date
        ' Two name layouts are accepted: daily names with date_time pairs, where d2 is the
        ' period's end, and names with yyyyMMddHH pairs. A name without dates returns False.
        Assert.True(MOtherFunct.getappendDateFromFileName("purchaseNotice_Tatarstan_Resp_20261201_000000_20261201_235959_daily_001.xml.zip", d1, d2))
        Assert.Equal(New Date(2026, 12, 1, 23, 59, 59), d2)
        Assert.True(MOtherFunct.getappendDateFromFileName("notification_Moskva_2026110100_2026120100_001.xml.zip", d1, d2))
        Assert.Equal(New Date(2026, 11, 1), d1)
        Assert.False(MOtherFunct.getappendDateFromFileName("notification_Moskva_001.xml.zip", d1, d2))
    End Sub

    <Fact>
    Public Sub LegalFormsAreAbbreviated()
        ' In each entry the first word is the short form and the rest are the words of the full
        ' form. Matching ignores case and extra spaces, and keeps the rest of the name.
        MOtherFunct.Abbr_StrArr(2).str = {"ООО", "ОБЩЕСТВО", "С", "ОГРАНИЧЕННОЙ", "ОТВЕТСТВЕННОСТЬЮ"}
        MOtherFunct.Abbr_StrArr(6).str = {"АО", "АКЦИОНЕРНОЕ", "ОБЩЕСТВО"}
        Assert.Equal("ООО ""РОМАШКА""", MOtherFunct.GetShortORGOPF(" Общество с  ограниченной ответственностью ""РОМАШКА"""))
        Assert.Equal("АО Прогресс", MOtherFunct.GetShortORGOPF("Акционерное общество Прогресс"))
    End Sub

    <Fact>
    Public Sub ThemesSurviveTheIniRoundTrip()
        FreshUser()
        ' Regions_Common starts with a blank entry, so real regions begin at index 1.
        MPublicVars.Regions_Common = {"", "Moskva", "Tatarstan_Resp"}
        MPublicVars.Konkurses = {
            New ThemesRec With {.name = "По умолчанию", .enable = True, .keys = {New AtomRec}, .Regions = {New AtomRec, New AtomRec With {.Name = "Moskva", .Code = "True"}}},
            New ThemesRec With {.name = "Компьютеры", .enable = True,
                .keys = {New AtomRec, New AtomRec With {.Name = "поставка компьютеров", .Code = "True"}, New AtomRec With {.Name = "ноутбук", .Code = "False"}},
                .Regions = {New AtomRec, New AtomRec With {.Name = "Tatarstan_Resp", .Code = "True"}}}}
        MParams.SaveThemes()
        MPublicVars.Konkurses = Nothing
        MParams.LoadThemes()
        Assert.Equal({"По умолчанию", "Компьютеры"}, MPublicVars.Konkurses.Select(Function(t) t.name))
        Assert.Equal("поставка компьютеров", MPublicVars.Konkurses(1).keys(1).Name)
        Assert.False(MOtherFunct.CBool_(MPublicVars.Konkurses(1).keys(2).Code))
        ' Tatarstan_Resp sits at index 2 of Regions_Common. The loaded RegIds are {0, 2}.
        Assert.Equal({0, 2}, MPublicVars.Konkurses(1).RegIds)
        ' The leading blank item must survive the string-list round trip.
        MInifunction.WriteStrings(9, "", "Списки", "Слова", {"", "ноутбук", "принтер"})
        Assert.Equal({"", "ноутбук", "принтер"}, MInifunction.ReadStrings(9, "", "Списки", "Слова"))
    End Sub

    <Fact>
    Public Sub ASilentErrorShowsNoBox()
        Dim boxes = WithDialogs(Sub()
                                    ' With True the first error stays silent, so only the second
                                    ' one opens a box.
                                    MError.TakeError(New Exception("нет связи"), True)
                                    MError.TakeError(New Exception("нет связи"))
                                End Sub, Sub(f) f.Close())
        Assert.Equal({"Ошибка"}, boxes)
    End Sub
End Class
