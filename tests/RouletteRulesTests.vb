Imports welvitec
Imports Localization

''' <summary>
''' Per-draw statistics are cleared by the EtatPropre base before each test, while the spot, ratio
''' and piece tables are read as built from StringTable.
''' </summary>
Public Class RouletteRulesTests
    Inherits EtatPropre

    <Fact>
    Public Sub LesTablesSeConstruisentDepuisLaStringTable()
        Assert.Equal(69, RouletteRules.Spots.Count)
        ' Keys must stay distinct even ignoring case, because IsNumberInSpot matches a spot name
        ' in any case.
        Assert.Equal(RouletteRules.Spots.Count, RouletteRules.Spots.Keys.Distinct(StringComparer.OrdinalIgnoreCase).Count())
        Assert.True(RouletteRules.IsNumberInSpot(7, StringTable.CachedText081()))
        Assert.True(RouletteRules.IsNumberInSpot(7, StringTable.CachedText081().ToLower()))
        Assert.False(RouletteRules.IsNumberInSpot(7, "inconnu"))

        Assert.Equal(StringTable.CachedText160(), RouletteRules.GetSpotLabel(7, "CachedText"))
        Assert.Equal(StringTable.CachedText234(), RouletteRules.GetSpotLabel(7, "cachedtext"))
        Assert.Equal(36, RouletteRules.Ratios(StringTable.CachedText173()))
        Assert.Equal(17, RouletteRules.PIeces(StringTable.CachedText177()))
        Assert.Equal(58, RouletteRules.nbElementsChance.Count)
        Assert.Contains(StringTable.CachedText222(), RouletteRules.ChancesAutorisees)
    End Sub

    <Fact>
    Public Sub LesStatistiquesSuiventLesTirages()
        RouletteRules.EnregistrerNouveauTirage(17)
        RouletteRules.EnregistrerNouveauTirage(5)
        Assert.Equal({17, 5}, RouletteRules.HistoriqueChronologique)
        ' After draws 17 then 5, 17 has a gap of 1 and 5 has 0. The padded " 17 " is still found,
        ' and 0, never drawn, shows a gap of 2.
        Assert.Equal(1, RouletteRules.GetEcartActuel(" 17 "))
        Assert.Equal(0, RouletteRules.GetEcartActuel("5"))
        Assert.Equal(1, RouletteRules.DicoStats("5").Frequence)
        Assert.Equal(2, RouletteRules.DicoStats("0").Ecart)
        Assert.Equal(2, RouletteRules.DicoStatsBlackliste(StringTable.CachedText160().ToLower()).Frequence)

        ' Reinitialising sets frequencies back to 0 in both the number table and the blacklist
        ' table, and the same keys can still be read afterwards.
        RouletteRules.InitialiserDicoStats()
        Assert.Equal(0, RouletteRules.DicoStats("5").Frequence)
        Assert.Equal(0, RouletteRules.DicoStatsBlackliste(StringTable.CachedText160().ToLower()).Frequence)

        RouletteRules.InitialiserDictionnaireEcarts()
        Assert.Equal(69, RouletteRules.ActuelsEcarts.Count)
        RouletteRules.ActuelsEcarts(StringTable.CachedText160().ToLower()) = 4
        Assert.Equal(4, RouletteRules.GetEcartActuel(StringTable.CachedText160().ToLower()))
        ' ActuelsEcarts is read by exact text: the lowercase key gives 4, while the original-case
        ' label gives 0.
        Assert.Equal(0, RouletteRules.GetEcartActuel(StringTable.CachedText160()))

        RouletteRules.InitialiserDonneesPourChance("rouge")
        RouletteRules.PalierActuel("rouge") = 3
        ' A second initialisation keeps the existing palier of 3, and losses start at 0.
        RouletteRules.InitialiserDonneesPourChance("rouge")
        Assert.Equal(3, RouletteRules.PalierActuel("rouge"))
        Assert.Equal(0D, RouletteRules.TotalPertes("rouge"))
    End Sub
End Class
