' Keeps draw statistics and bet tables for the numbers 0 to 36 as Shared members, keyed by
' localized strings. Spots maps each bet name to the numbers it covers. InitialiserDicoStats
' builds one StatistiqueNumero per single number and one per spot. EnregistrerNouveauTirage then
' logs each drawn number, updates the per-number gaps and counts, and bumps the count of every
' spot holding that number. InitialiserDictionnaireEcarts fills a separate lowercase gap table
' that GetEcartActuel falls back on, and InitialiserDonneesPourChance seeds the per-bet loss,
' level and last-stake tables. Every member is Shared, so all callers read and change the same
' collections.
Namespace welvitec
Public Class RouletteRules

    ''' <summary>
    ''' Counter pair for one tracked key. Ecart is the number of draws since the key last came out,
    ''' and Frequence is how many times it has come out. Both start at 0.
    ''' </summary>
    Public Class StatistiqueNumero
        Public Property Numero As String
        Public Property Ecart As Integer = 0
        Public Property Frequence As Integer = 0
    End Class
    ''' <summary>
    ''' Per-number statistics keyed "0" to "36", built by InitialiserDicoStats.
    ''' EnregistrerNouveauTirage indexes every one of these 37 keys directly, so the table must be
    ''' fully built before a draw is recorded.
    ''' </summary>
    Public Shared DicoStats As New Dictionary(Of String, StatistiqueNumero)
    ''' <summary>
    ''' Per-spot statistics keyed by the lowercased Spots key. The dictionary uses the default
    ''' case-sensitive comparer, so lookups must use the lowercased form. EnregistrerNouveauTirage
    ''' updates only Frequence here; Ecart stays as created.
    ''' </summary>
    Public Shared DicoStatsBlackliste As New Dictionary(Of String, StatistiqueNumero)

    ''' <summary>
    ''' Cleared on every call to InitialiserDicoStats, including the automatic call made from
    ''' EnregistrerNouveauTirage.
    ''' </summary>
    Public Shared DicoSnapshotsGain As New Dictionary(Of String, Integer)
    ''' <summary>
    ''' Every number passed to EnregistrerNouveauTirage is appended in call order.
    ''' InitialiserDicoStats does not clear it, so the history outlives a statistics reset.
    ''' </summary>
    Public Shared HistoriqueChronologique As New List(Of Integer)

    Public Shared MiseAfaire As Decimal
    Public Shared multiplicateurGain As Decimal

    ''' <summary>
    ''' Integer factor per bet key: 2, 3, 6, 9, 12, 18 or 36. The initializer calls Add, so if two
    ''' keys produced the same string the type initializer would throw.
    ''' </summary>
    Public Shared ReadOnly Ratios As New Dictionary(Of String, Integer) From {
        {Localization.StringTable.CachedText081(), 2},
        {Localization.StringTable.CachedText158(), 2},
        {Localization.StringTable.CachedText159(), 2},
        {Localization.StringTable.CachedText160(), 2},
        {Localization.StringTable.CachedText161(), 2},
        {Localization.StringTable.CachedText162(), 2},
        {Localization.StringTable.CachedText163(), 3},
        {Localization.StringTable.CachedText164(), 3},
        {Localization.StringTable.CachedText165(), 3},
        {Localization.StringTable.CachedText166(), 3},
        {Localization.StringTable.CachedText167(), 3},
        {Localization.StringTable.CachedText168(), 3},
        {Localization.StringTable.CachedText169(), 6},
        {Localization.StringTable.CachedText170(), 12},
        {Localization.StringTable.CachedText171(), 9},
        {Localization.StringTable.CachedText172(), 18},
        {Localization.StringTable.CachedText173(), 36},
        {Localization.StringTable.CachedText174(), 36},
        {Localization.StringTable.CachedText175(), 36},
        {Localization.StringTable.CachedText176(), 36}
    }
    ''' <summary>
    ''' Piece count per bet key. It is 1 for most keys, 17 for CachedText177 (whose Spots entry
    ''' holds 17 numbers) and 6 for CachedText178 (whose Spots entry holds 12 numbers).
    ''' </summary>
    Public Shared ReadOnly PIeces As New Dictionary(Of String, Integer) From {
            {Localization.StringTable.CachedText081(), 1},
            {Localization.StringTable.CachedText158(), 1},
            {Localization.StringTable.CachedText159(), 1},
            {Localization.StringTable.CachedText160(), 1},
            {Localization.StringTable.CachedText161(), 1},
            {Localization.StringTable.CachedText162(), 1},
            {Localization.StringTable.CachedText163(), 1},
            {Localization.StringTable.CachedText164(), 1},
            {Localization.StringTable.CachedText165(), 1},
            {Localization.StringTable.CachedText166(), 1},
            {Localization.StringTable.CachedText167(), 1},
            {Localization.StringTable.CachedText168(), 1},
            {Localization.StringTable.CachedText169(), 1},
            {Localization.StringTable.CachedText170(), 1},
            {Localization.StringTable.CachedText171(), 1},
            {Localization.StringTable.CachedText172(), 1},
            {Localization.StringTable.CachedText173(), 1},
           {Localization.StringTable.CachedText177(), 17},
            {Localization.StringTable.CachedText178(), 6}
        }

    ''' <summary>
    ''' Every value is 1. The keys overlap Spots and ChancesAutorisees but are not identical to
    ''' either. The initializer uses Add, so a repeated key string would throw when the class is
    ''' first touched. The field is not ReadOnly and can be reassigned.
    ''' </summary>
    Public Shared nbElementsChance As New Dictionary(Of String, Byte) From {
        {Localization.StringTable.CachedText179(), 1},
        {Localization.StringTable.CachedText180(), 1},
        {Localization.StringTable.CachedText181(), 1},
        {Localization.StringTable.CachedText182(), 1},
        {Localization.StringTable.CachedText183(), 1},
        {Localization.StringTable.CachedText184(), 1},
        {Localization.StringTable.CachedText185(), 1},
        {Localization.StringTable.CachedText186(), 1},
        {Localization.StringTable.CachedText187(), 1},
        {Localization.StringTable.CachedText188(), 1},
        {Localization.StringTable.CachedText189(), 1},
        {Localization.StringTable.CachedText190(), 1},
        {Localization.StringTable.CachedText191(), 1},
        {Localization.StringTable.CachedText192(), 1},
        {Localization.StringTable.CachedText193(), 1},
        {Localization.StringTable.CachedText194(), 1},
        {Localization.StringTable.CachedText195(), 1},
        {Localization.StringTable.CachedText196(), 1},
        {Localization.StringTable.CachedText197(), 1},
        {Localization.StringTable.CachedText198(), 1},
        {Localization.StringTable.CachedText199(), 1},
        {Localization.StringTable.CachedText200(), 1},
        {Localization.StringTable.CachedText201(), 1},
        {Localization.StringTable.CachedText202(), 1},
        {Localization.StringTable.CachedText203(), 1},
        {Localization.StringTable.CachedText204(), 1},
        {Localization.StringTable.CachedText205(), 1},
        {Localization.StringTable.CachedText206(), 1},
        {Localization.StringTable.CachedText207(), 1},
        {Localization.StringTable.CachedText208(), 1},
        {Localization.StringTable.CachedText209(), 1},
        {Localization.StringTable.CachedText210(), 1},
        {Localization.StringTable.CachedText166(), 1},
        {Localization.StringTable.CachedText167(), 1},
        {Localization.StringTable.CachedText168(), 1},
        {Localization.StringTable.CachedText163(), 1},
        {Localization.StringTable.CachedText164(), 1},
        {Localization.StringTable.CachedText165(), 1},
        {Localization.StringTable.CachedText171(), 1},
        {Localization.StringTable.CachedText081(), 1},
        {Localization.StringTable.CachedText158(), 1},
        {Localization.StringTable.CachedText159(), 1},
        {Localization.StringTable.CachedText160(), 1},
        {Localization.StringTable.CachedText161(), 1},
        {Localization.StringTable.CachedText162(), 1},
        {Localization.StringTable.CachedText173(), 1},
        {Localization.StringTable.CachedText211(), 1},
        {Localization.StringTable.CachedText212(), 1},
        {Localization.StringTable.CachedText213(), 1},
        {Localization.StringTable.CachedText214(), 1},
        {Localization.StringTable.CachedText215(), 1},
        {Localization.StringTable.CachedText216(), 1},
        {Localization.StringTable.CachedText217(), 1},
        {Localization.StringTable.CachedText218(), 1},
        {Localization.StringTable.CachedText219(), 1},
        {Localization.StringTable.CachedText220(), 1},
        {Localization.StringTable.CachedText221(), 1},
        {Localization.StringTable.CachedText222(), 1}
    }
    ''' <summary>
    ''' Membership test for allowed bet keys, using the default case-sensitive comparison. Unlike
    ''' the dictionaries, a HashSet initializer silently drops a repeated string. Keys CachedText169
    ''' to 178 and 223 to 233 are not members even where Spots defines them.
    ''' </summary>
    Public Shared ReadOnly ChancesAutorisees As New HashSet(Of String) From { ' Chances de table
        Localization.StringTable.CachedText081(),
        Localization.StringTable.CachedText158(),
        Localization.StringTable.CachedText159(),
        Localization.StringTable.CachedText160(),
        Localization.StringTable.CachedText161(),
        Localization.StringTable.CachedText162(),
        Localization.StringTable.CachedText163(),
        Localization.StringTable.CachedText164(),
        Localization.StringTable.CachedText165(),
        Localization.StringTable.CachedText166(),
        Localization.StringTable.CachedText167(),
        Localization.StringTable.CachedText168(),
        Localization.StringTable.CachedText179(), Localization.StringTable.CachedText180(), Localization.StringTable.CachedText181(), Localization.StringTable.CachedText182(),
        Localization.StringTable.CachedText183(), Localization.StringTable.CachedText184(), Localization.StringTable.CachedText185(), Localization.StringTable.CachedText186(),
        Localization.StringTable.CachedText187(), Localization.StringTable.CachedText188(), Localization.StringTable.CachedText189(), Localization.StringTable.CachedText190(),
        Localization.StringTable.CachedText191(), Localization.StringTable.CachedText192(), Localization.StringTable.CachedText193(), Localization.StringTable.CachedText194(),
        Localization.StringTable.CachedText195(), Localization.StringTable.CachedText196(), Localization.StringTable.CachedText197(), Localization.StringTable.CachedText198(),
        Localization.StringTable.CachedText199(), Localization.StringTable.CachedText200(), Localization.StringTable.CachedText201(), Localization.StringTable.CachedText202(),
        Localization.StringTable.CachedText203(), Localization.StringTable.CachedText204(), Localization.StringTable.CachedText205(), Localization.StringTable.CachedText206(),
        Localization.StringTable.CachedText207(), Localization.StringTable.CachedText208(), Localization.StringTable.CachedText209(), Localization.StringTable.CachedText210(),
        Localization.StringTable.CachedText211(), Localization.StringTable.CachedText212(), Localization.StringTable.CachedText213(), Localization.StringTable.CachedText214(),
        Localization.StringTable.CachedText215(), Localization.StringTable.CachedText216(), Localization.StringTable.CachedText217(), Localization.StringTable.CachedText218(),
        Localization.StringTable.CachedText219(), Localization.StringTable.CachedText220(), Localization.StringTable.CachedText221(), Localization.StringTable.CachedText222()
    }
    ''' <summary>
    ''' The three tables below share one key per bet. They are seeded together by
    ''' InitialiserDonneesPourChance, with totals at 0 and the level at 1.
    ''' </summary>
    Public Shared TotalPertes As New Dictionary(Of String, Decimal)
    Public Shared PalierActuel As New Dictionary(Of String, Integer)
    Public Shared DerniereMiseJouee As New Dictionary(Of String, Decimal)
    ''' <summary>
    ''' Bet name to covered numbers. Lookups here ignore case through
    ''' StringComparer.OrdinalIgnoreCase, unlike the lowercased copies in ActuelsEcarts and
    ''' DicoStatsBlackliste. The first two entries are generated as the even numbers 2 to 36 and the
    ''' odd numbers 1 to 35, so neither holds 0. The lists go from 18 numbers down to 3, and several
    ''' of them contain 0.
    ''' </summary>
    Public Shared Spots As New Dictionary(Of String, Integer())(StringComparer.OrdinalIgnoreCase) From {
        {Localization.StringTable.CachedText159(), Enumerable.Range(1, 18).Select(Function(n) n * 2).ToArray()},
        {Localization.StringTable.CachedText160(), Enumerable.Range(0, 18).Select(Function(n) n * 2 + 1).ToArray()},
        {Localization.StringTable.CachedText081(), {1, 3, 5, 7, 9, 12, 14, 16, 18, 19, 21, 23, 25, 27, 30, 32, 34, 36}},
        {Localization.StringTable.CachedText158(), {2, 4, 6, 8, 10, 11, 13, 15, 17, 20, 22, 24, 26, 28, 29, 31, 33, 35}},
        {Localization.StringTable.CachedText177(), {22, 18, 29, 7, 28, 12, 35, 3, 26, 0, 32, 15, 19, 4, 21, 2, 25}},
        {Localization.StringTable.CachedText178(), {27, 13, 36, 11, 30, 8, 23, 10, 5, 24, 16, 33}},
        {Localization.StringTable.CachedText223(), {1, 20, 14, 31, 9, 17, 34, 6}},
        {Localization.StringTable.CachedText161(), {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18}},
        {Localization.StringTable.CachedText162(), {19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36}},
        {Localization.StringTable.CachedText163(), {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}},
        {Localization.StringTable.CachedText164(), {13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}},
        {Localization.StringTable.CachedText165(), {25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36}},
        {Localization.StringTable.CachedText166(), {1, 4, 7, 10, 13, 16, 19, 22, 25, 28, 31, 34}},
        {Localization.StringTable.CachedText167(), {2, 5, 8, 11, 14, 17, 20, 23, 26, 29, 32, 35}},
        {Localization.StringTable.CachedText168(), {3, 6, 9, 12, 15, 18, 21, 24, 27, 30, 33, 36}},
        {Localization.StringTable.CachedText179(), {1, 2, 3, 4, 5, 6}},
        {Localization.StringTable.CachedText180(), {7, 8, 9, 10, 11, 12}},
        {Localization.StringTable.CachedText181(), {13, 14, 15, 16, 17, 18}},
        {Localization.StringTable.CachedText182(), {19, 20, 21, 22, 23, 24}},
        {Localization.StringTable.CachedText183(), {25, 26, 27, 28, 29, 30}},
        {Localization.StringTable.CachedText184(), {31, 32, 33, 34, 35, 36}},
        {Localization.StringTable.CachedText185(), {10, 11, 12, 13, 14, 15}},
        {Localization.StringTable.CachedText186(), {16, 17, 18, 19, 20, 21}},
        {Localization.StringTable.CachedText187(), {22, 23, 24, 25, 26, 27}},
        {Localization.StringTable.CachedText188(), {28, 29, 30, 31, 32, 33}},
        {Localization.StringTable.CachedText211(), {1, 2, 3}},
        {Localization.StringTable.CachedText212(), {4, 5, 6}},
        {Localization.StringTable.CachedText213(), {7, 8, 9}},
        {Localization.StringTable.CachedText214(), {10, 11, 12}},
        {Localization.StringTable.CachedText215(), {13, 14, 15}},
        {Localization.StringTable.CachedText216(), {16, 17, 18}},
        {Localization.StringTable.CachedText217(), {19, 20, 21}},
        {Localization.StringTable.CachedText218(), {22, 23, 24}},
        {Localization.StringTable.CachedText219(), {25, 26, 27}},
        {Localization.StringTable.CachedText220(), {28, 29, 30}},
        {Localization.StringTable.CachedText221(), {31, 32, 33}},
        {Localization.StringTable.CachedText222(), {34, 35, 36}},
        {Localization.StringTable.CachedText189(), {0, 1, 2, 3}},  ' 0123
        {Localization.StringTable.CachedText190(), {1, 2, 4, 5}},  ' 1245s
        {Localization.StringTable.CachedText191(), {2, 3, 5, 6}},  ' 2356s
        {Localization.StringTable.CachedText192(), {5, 6, 8, 9}},  ' 5689s
        {Localization.StringTable.CachedText193(), {7, 8, 10, 11}},  ' 781011s
        {Localization.StringTable.CachedText194(), {8, 9, 11, 12}},  ' 8 9 11 12s
        {Localization.StringTable.CachedText195(), {10, 11, 13, 14}},  ' 10111314s
        {Localization.StringTable.CachedText196(), {11, 12, 14, 15}},  ' 11 12 14 15s
        {Localization.StringTable.CachedText197(), {13, 14, 16, 17}},  ' 13141617s
        {Localization.StringTable.CachedText198(), {14, 15, 17, 18}},  ' 14 15 17 18s
        {Localization.StringTable.CachedText199(), {16, 17, 19, 20}},  ' 16171920s
        {Localization.StringTable.CachedText200(), {17, 18, 20, 21}},  ' 17 18 20 21s
        {Localization.StringTable.CachedText201(), {19, 20, 22, 23}},  ' 19202223s
        {Localization.StringTable.CachedText202(), {20, 21, 23, 24}},  ' 20 21 23 24s
        {Localization.StringTable.CachedText203(), {22, 23, 25, 26}},  ' 22232526s
        {Localization.StringTable.CachedText204(), {23, 24, 26, 27}},  ' 23 24 26 27s
        {Localization.StringTable.CachedText205(), {25, 26, 28, 29}},  ' 25262829s
        {Localization.StringTable.CachedText206(), {26, 27, 29, 30}},  ' 26 27 29 30s
        {Localization.StringTable.CachedText207(), {28, 29, 31, 32}},  ' 28293132s
        {Localization.StringTable.CachedText208(), {29, 30, 32, 33}},  ' 29 30 32 33s
        {Localization.StringTable.CachedText209(), {31, 32, 34, 35}},  ' 31323435s
        {Localization.StringTable.CachedText210(), {32, 33, 35, 36}},  ' 32 33 35 36s
        {Localization.StringTable.CachedText224(), {0, 10, 20, 30}},  ' 0 10 20 30
        {Localization.StringTable.CachedText225(), {1, 11, 21, 31}},  ' 1 11 21 31
        {Localization.StringTable.CachedText226(), {2, 12, 22, 32}},  ' 2 12 22 32
        {Localization.StringTable.CachedText227(), {3, 13, 23, 33}},  ' 3 13 23 33
        {Localization.StringTable.CachedText228(), {4, 14, 24, 34}},  ' 4 14 24 34
        {Localization.StringTable.CachedText229(), {5, 15, 25, 35}},  ' 5 15 25 35
        {Localization.StringTable.CachedText230(), {6, 16, 26, 36}},  ' 6 16 26 36
        {Localization.StringTable.CachedText231(), {7, 17, 27}},     ' 7 17 27
        {Localization.StringTable.CachedText232(), {8, 18, 28}},     ' 8 18 28
        {Localization.StringTable.CachedText233(), {9, 19, 29}}     ' 9 19 29
        }
    ''' <summary>
    ''' Lowercased Spots key to a gap value. InitialiserDictionnaireEcarts sets every entry to 0,
    ''' and EnregistrerNouveauTirage never changes these values.
    ''' </summary>
    Public Shared ActuelsEcarts As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' Rebuilds the gap table from scratch, so every spot returns to 0 and entries for keys no
    ''' longer in Spots are dropped.
    ''' </summary>
    Public Shared Sub InitialiserDictionnaireEcarts()
        ActuelsEcarts.Clear()
        For Each clef In Spots.Keys
            ' Keys are lowercased because ActuelsEcarts compares case-sensitively. Callers of
            ' GetEcartActuel must therefore pass lowercase spot names.
            Dim cleMin = clef.ToLower()
            ' ToLower is culture-aware, so two Spots keys could lowercase to the same string. This
            ' guard keeps Add from throwing in that case and keeps the first one.
            If Not ActuelsEcarts.ContainsKey(cleMin) Then
                ActuelsEcarts.Add(cleMin, 0)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Resets all statistics to zero: 37 single-number entries, one entry per spot and an empty
    ''' snapshot table. The indexer assignments overwrite rather than throw, so the method can be
    ''' called repeatedly.
    ''' </summary>
    Public Shared Sub InitialiserDicoStats()
        DicoStats.Clear()
        DicoStatsBlackliste.Clear()
        DicoSnapshotsGain.Clear()

        ' Numéros simples (0-36)
        For i As Integer = 0 To 36
            DicoStats(i.ToString()) = New StatistiqueNumero With {.Numero = i.ToString()}
        Next
        ' Spots is read at call time, so spots added to it later get no statistics entry until
        ' this method runs again.
        For Each paire In Spots
            Dim nomBlack As String = paire.Key.ToLower()
            DicoStatsBlackliste(nomBlack) = New StatistiqueNumero With {.Numero = nomBlack, .Frequence = 0}
        Next
    End Sub

    ''' <summary>
    ''' Records one draw. For numbers 0 to 36, the drawn number's gap goes to 0 and its count goes
    ''' up by one, while the other 36 gaps each go up by one. A value outside 0 to 36 still goes
    ''' into the history, but it raises all 37 gaps and matches no spot.
    ''' </summary>
    Public Shared Sub EnregistrerNouveauTirage(numeroSortant As Integer)
        ' La chronologie
        HistoriqueChronologique.Add(numeroSortant)

        ' Sécurité : les statistiques sont créées si elles ne le sont pas encore
        If DicoStats.Count = 0 OrElse DicoStatsBlackliste.Count = 0 Then
            InitialiserDicoStats()
        End If

        Dim numSortantStr As String = numeroSortant.ToString()

        ' Numéros simples (0-36)
        Dim clef As String

        ' Loops over fixed keys rather than over DicoStats, so every key "0" to "36" must exist.
        ' After a partial clear by other code, the indexer would throw KeyNotFoundException.
        For i As Integer = 0 To 36
            clef = i.ToString()

            ' This is a string comparison against the drawn number's text. Because both sides come
            ' from Integer.ToString, a value like 7 matches key "7" exactly.
            If clef = numSortantStr Then
                DicoStats(clef).Ecart = 0
                DicoStats(clef).Frequence += 1
            Else
                DicoStats(clef).Ecart += 1
            End If
        Next

        ' Groupes de Spots
        For Each kvp In Spots
            ' A number counts for every spot that contains it, not just one. For example, drawing
            ' 0 increments exactly three spots: CachedText177, CachedText189 {0,1,2,3} and
            ' CachedText224 {0,10,20,30}.
            If kvp.Value.Contains(numeroSortant) Then
                Dim cleBlack = kvp.Key.ToLower()
                ' This key must exist in DicoStatsBlackliste, which holds as long as Spots has not
                ' gained keys since InitialiserDicoStats last ran.
                DicoStatsBlackliste(cleBlack).Frequence += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Looks up a current gap. Single numbers are checked first, then spot names. Trim removes
    ''' surrounding spaces, but case is kept, so a spot name must be lowercase to match
    ''' ActuelsEcarts. A Nothing slug throws NullReferenceException at Trim.
    ''' </summary>
    Public Shared Function GetEcartActuel(slug As String) As Integer
        ' Nettoyage du slug pour éviter les erreurs de frappe
        Dim cle As String = slug.Trim()

        ' 1. Vérifie d'abord si c'est un numéro standard (0-36)
        If DicoStats.ContainsKey(cle) Then
            ' For example, after draws 5 then 9, GetEcartActuel("5") returns 1 and
            ' GetEcartActuel("9") returns 0.
            Return DicoStats(cle).Ecart
        End If

        ' 2. Vérifie si c'est un tapis spécial
        If ActuelsEcarts.ContainsKey(cle) Then
            ' These values come only from InitialiserDictionnaireEcarts, so they stay at 0 unless
            ' other code writes them.
            Return ActuelsEcarts(cle)
        End If

        ' 3. Retour par défaut en cas de clé inconnue
        Return 0
    End Function
    ''' <summary>
    ''' The lookup ignores case because Spots does, so any casing of a bet name works here. An
    ''' unknown name returns False instead of throwing.
    ''' </summary>
    Public Shared Function IsNumberInSpot(numero As Integer, spotName As String) As Boolean
        If Spots.ContainsKey(spotName) Then
            Return Spots(spotName).Contains(numero)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the first key, in dictionary enumeration order, that begins with prefixe and
    ''' contains numero. StartsWith here is case-sensitive and culture-aware, unlike the Spots
    ''' comparer. An empty prefix matches every key, so the result is simply the first spot holding
    ''' the number.
    ''' </summary>
    Public Shared Function GetSpotLabel(numero As Integer, prefixe As String) As String
        For Each clef In Spots.Keys
            If clef.StartsWith(prefixe) AndAlso Spots(clef).Contains(numero) Then
                Return clef
            End If
        Next
        ' Fallback label when no spot matches, for example a number outside 0 to 36, or 0 with a
        ' prefix that no spot holding 0 begins with.
        Return Localization.StringTable.CachedText234()
    End Function
    ''' <summary>
    ''' Idempotent seeding for one bet key. Missing entries get a loss total of 0, a level of 1 and
    ''' a last stake of 0, and existing values are left untouched. The three tables compare keys
    ''' case-sensitively, so different casings create separate entries.
    ''' </summary>
    Public Shared Sub InitialiserDonneesPourChance(cle As String)
        If Not TotalPertes.ContainsKey(cle) Then
            TotalPertes.Add(cle, 0D)
        End If
        If Not PalierActuel.ContainsKey(cle) Then
            PalierActuel.Add(cle, 1)
        End If
        If Not DerniereMiseJouee.ContainsKey(cle) Then
            DerniereMiseJouee.Add(cle, 0D)
        End If
    End Sub
End Class
End Namespace
