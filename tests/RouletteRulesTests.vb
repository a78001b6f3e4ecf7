Imports welvitec
Imports Localization

Public Class RouletteRulesTests

    <Fact>
    Public Sub LesTablesSeConstruisentDepuisLaStringTable()
        Assert.Equal(69, RouletteRules.Spots.Count)
        Assert.Equal(RouletteRules.Spots.Count, RouletteRules.Spots.Keys.Distinct(StringComparer.OrdinalIgnoreCase).Count())
        Assert.True(RouletteRules.IsNumberInSpot(7, StringTable.CachedText081()))
    End Sub
End Class
