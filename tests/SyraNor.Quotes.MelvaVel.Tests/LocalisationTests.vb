Imports SyraNor.Quotes.MelvaVel

''' <summary>
''' Localisation as SyraNor.Quotes.UI (GetLabelForTag, LoadCombo) and SyraNor.Quotes.TalriLia.Products (JaltaZo) call it.
''' </summary>
Public Class LocalisationTests

    <Fact>
    Public Sub GetText_GivesTheTextOfAnId_AndEmptyForAnUnknownOne()
        Assert.Equal("Bitte überprüfen Sie Ihre Eingaben", Localisation.GetText(GCV.IdInvalidDate))
        Assert.Equal("Voransicht", Localisation.GetText(9612))
        ' SyraNor.Quotes.UI's menu code cuts the id off a caption when the lookup is empty.
        Assert.Equal(String.Empty, Localisation.GetText(99999))
    End Sub

    <Fact>
    Public Sub GetText_PutsTheValueInPlaceOfTheMacro()
        Assert.Equal("Das Höchsteintrittsalter von 61 Jahren ist überschritten.", Localisation.GetText(GCV.IdReachedMaxAge, "61"))
        Assert.Equal("Maturity Value at 3,5 $1 %", Localisation.GetText(6628, "3,5 $1 %"))
    End Sub

    <Fact>
    Public Sub EveryComboListEndsWithTheTerminator()
        ' LoadCombo reads consecutive ids until "*****"; the frequency list feeds the captions 1740 to 1743.
        Dim lists As Integer() = {1001, 1020, 1030, 1040, 1045, 1051, 1060, 1063, 1090, 1135, 1160, 1748, 1751, 1755, 1761, 1764, 1769, 1772, 1777, 1800, 1804, 1830, 2492}
        For Each start As Integer In lists
            Dim count As Integer = 0
            Do Until Localisation.GetText(start + count) = "*****"
                count += 1
                Assert.True(count < 20, "list " & start & " has no end")
            Loop
        Next
        Assert.Equal("*****", Localisation.GetText(GCV.IdPremiumPayFreq + 4))
        Assert.Equal("Jährlicher Beitrag", Localisation.GetText(GCV.IdPremiumPayFreq + GCV.IdAnnual + GCV.IdFrequencyRetireOutput))
    End Sub

End Class
