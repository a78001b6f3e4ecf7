' The program's hidden texts. Their table is not in these sources: each entry returns its own
' name, which keeps every key distinct.
Namespace Localization
    ''' <summary>
    ''' Holds no state: every member is a Shared function with no parameters, and its result is the
    ''' compile-time name of that same function. A returned text can therefore be traced back to the
    ''' member that produced it. RouletteRulesTests checks the RouletteRules tables against these
    ''' results, and LicenceTests checks message-box texts against them, so a change here shows up
    ''' in both the rule tables and the dialogs.
    ''' </summary>
    Public Class StringTable
        ''' <summary>
        ''' Every name uses a three-digit, zero-padded number, so ordinal string order matches
        ''' numeric order. "CachedText069" sorts before "CachedText127", whereas an unpadded
        ''' "CachedText69" would sort after it because '6' compares greater than '1'.
        ''' </summary>
        Public Shared Function CachedText069() As String
            ' NameOf is resolved by the compiler, so the value is a constant literal that needs no
            ' lookup and cannot change at run time. Renaming the function changes the returned
            ' text, which breaks any comparison against a literal such as the "CachedText261" that
            ' LicenceTests expects.
            Return NameOf(CachedText069)
        End Function
        ''' <summary>
        ''' Each function is Shared with no parameters, so it is called as
        ''' StringTable.CachedText077() without an instance. Two calls return equal strings, which
        ''' lets results serve as dictionary keys across calls.
        ''' </summary>
        Public Shared Function CachedText077() As String
            Return NameOf(CachedText077)
        End Function
        ''' <summary>
        ''' RouletteRulesTests passes this value to RouletteRules.IsNumberInSpot with number 7 and
        ''' expects True both as returned and after ToLower. The spot lookup must keep matching it
        ''' whatever its case.
        ''' </summary>
        Public Shared Function CachedText081() As String
            Return NameOf(CachedText081)
        End Function
        Public Shared Function CachedText090() As String
            Return NameOf(CachedText090)
        End Function
        Public Shared Function CachedText091() As String
            Return NameOf(CachedText091)
        End Function
        Public Shared Function CachedText092() As String
            Return NameOf(CachedText092)
        End Function
        ''' <summary>
        ''' Every member name starts with the same "CachedText" and differs only in its three
        ''' digits. A prefix test matches every entry, so code that picks one entry has to compare
        ''' the whole string.
        ''' </summary>
        Public Shared Function CachedText127() As String
            Return NameOf(CachedText127)
        End Function
        Public Shared Function CachedText128() As String
            Return NameOf(CachedText128)
        End Function
        Public Shared Function CachedText129() As String
            Return NameOf(CachedText129)
        End Function
        Public Shared Function CachedText130() As String
            Return NameOf(CachedText130)
        End Function
        Public Shared Function CachedText131() As String
            Return NameOf(CachedText131)
        End Function
        Public Shared Function CachedText132() As String
            Return NameOf(CachedText132)
        End Function
        Public Shared Function CachedText133() As String
            Return NameOf(CachedText133)
        End Function
        Public Shared Function CachedText134() As String
            Return NameOf(CachedText134)
        End Function
        Public Shared Function CachedText135() As String
            Return NameOf(CachedText135)
        End Function
        Public Shared Function CachedText136() As String
            Return NameOf(CachedText136)
        End Function
        Public Shared Function CachedText137() As String
            Return NameOf(CachedText137)
        End Function
        Public Shared Function CachedText138() As String
            Return NameOf(CachedText138)
        End Function
        Public Shared Function CachedText139() As String
            Return NameOf(CachedText139)
        End Function
        Public Shared Function CachedText140() As String
            Return NameOf(CachedText140)
        End Function
        Public Shared Function CachedText141() As String
            Return NameOf(CachedText141)
        End Function
        Public Shared Function CachedText142() As String
            Return NameOf(CachedText142)
        End Function
        Public Shared Function CachedText143() As String
            Return NameOf(CachedText143)
        End Function
        Public Shared Function CachedText144() As String
            Return NameOf(CachedText144)
        End Function
        Public Shared Function CachedText145() As String
            Return NameOf(CachedText145)
        End Function
        Public Shared Function CachedText146() As String
            Return NameOf(CachedText146)
        End Function
        Public Shared Function CachedText147() As String
            Return NameOf(CachedText147)
        End Function
        Public Shared Function CachedText148() As String
            Return NameOf(CachedText148)
        End Function
        Public Shared Function CachedText149() As String
            Return NameOf(CachedText149)
        End Function
        Public Shared Function CachedText150() As String
            Return NameOf(CachedText150)
        End Function
        Public Shared Function CachedText151() As String
            Return NameOf(CachedText151)
        End Function
        Public Shared Function CachedText152() As String
            Return NameOf(CachedText152)
        End Function
        Public Shared Function CachedText153() As String
            Return NameOf(CachedText153)
        End Function
        Public Shared Function CachedText154() As String
            Return NameOf(CachedText154)
        End Function
        Public Shared Function CachedText155() As String
            Return NameOf(CachedText155)
        End Function
        ''' <summary>
        ''' LicenceTests expects ModuleLicence.checkLIcence to show one message box when it refuses
        ''' a non-empty licence value, and that box's text begins with this value.
        ''' </summary>
        Public Shared Function CachedText156() As String
            Return NameOf(CachedText156)
        End Function
        ''' <summary>
        ''' Title of that refusal box: the captured view starts with "CachedText157|CachedText156",
        ''' with the title before the bar and the message after it.
        ''' </summary>
        Public Shared Function CachedText157() As String
            Return NameOf(CachedText157)
        End Function
        Public Shared Function CachedText158() As String
            Return NameOf(CachedText158)
        End Function
        Public Shared Function CachedText159() As String
            Return NameOf(CachedText159)
        End Function
        ''' <summary>
        ''' RouletteRules.GetSpotLabel(7, "CachedText") returns this value, and its lowercase form
        ''' is the key used in DicoStatsBlackliste and ActuelsEcarts. After draws 17 then 5, its
        ''' frequency is 2, so both numbers fall in that spot. In ActuelsEcarts the lowercase key
        ''' finds a stored 4 while the original case finds 0, so callers must lowercase it first.
        ''' </summary>
        Public Shared Function CachedText160() As String
            Return NameOf(CachedText160)
        End Function
        Public Shared Function CachedText161() As String
            Return NameOf(CachedText161)
        End Function
        Public Shared Function CachedText162() As String
            Return NameOf(CachedText162)
        End Function
        Public Shared Function CachedText163() As String
            Return NameOf(CachedText163)
        End Function
        Public Shared Function CachedText164() As String
            Return NameOf(CachedText164)
        End Function
        Public Shared Function CachedText165() As String
            Return NameOf(CachedText165)
        End Function
        Public Shared Function CachedText166() As String
            Return NameOf(CachedText166)
        End Function
        Public Shared Function CachedText167() As String
            Return NameOf(CachedText167)
        End Function
        Public Shared Function CachedText168() As String
            Return NameOf(CachedText168)
        End Function
        Public Shared Function CachedText169() As String
            Return NameOf(CachedText169)
        End Function
        Public Shared Function CachedText170() As String
            Return NameOf(CachedText170)
        End Function
        Public Shared Function CachedText171() As String
            Return NameOf(CachedText171)
        End Function
        Public Shared Function CachedText172() As String
            Return NameOf(CachedText172)
        End Function
        ''' <summary>
        ''' RouletteRules.Ratios maps this value to 36, as RouletteRulesTests asserts.
        ''' </summary>
        Public Shared Function CachedText173() As String
            Return NameOf(CachedText173)
        End Function
        Public Shared Function CachedText174() As String
            Return NameOf(CachedText174)
        End Function
        Public Shared Function CachedText175() As String
            Return NameOf(CachedText175)
        End Function
        Public Shared Function CachedText176() As String
            Return NameOf(CachedText176)
        End Function
        ''' <summary>
        ''' RouletteRules.PIeces maps this value to 17, as RouletteRulesTests asserts.
        ''' </summary>
        Public Shared Function CachedText177() As String
            Return NameOf(CachedText177)
        End Function
        Public Shared Function CachedText178() As String
            Return NameOf(CachedText178)
        End Function
        Public Shared Function CachedText179() As String
            Return NameOf(CachedText179)
        End Function
        Public Shared Function CachedText180() As String
            Return NameOf(CachedText180)
        End Function
        Public Shared Function CachedText181() As String
            Return NameOf(CachedText181)
        End Function
        Public Shared Function CachedText182() As String
            Return NameOf(CachedText182)
        End Function
        Public Shared Function CachedText183() As String
            Return NameOf(CachedText183)
        End Function
        Public Shared Function CachedText184() As String
            Return NameOf(CachedText184)
        End Function
        Public Shared Function CachedText185() As String
            Return NameOf(CachedText185)
        End Function
        Public Shared Function CachedText186() As String
            Return NameOf(CachedText186)
        End Function
        Public Shared Function CachedText187() As String
            Return NameOf(CachedText187)
        End Function
        Public Shared Function CachedText188() As String
            Return NameOf(CachedText188)
        End Function
        Public Shared Function CachedText189() As String
            Return NameOf(CachedText189)
        End Function
        Public Shared Function CachedText190() As String
            Return NameOf(CachedText190)
        End Function
        Public Shared Function CachedText191() As String
            Return NameOf(CachedText191)
        End Function
        Public Shared Function CachedText192() As String
            Return NameOf(CachedText192)
        End Function
        Public Shared Function CachedText193() As String
            Return NameOf(CachedText193)
        End Function
        Public Shared Function CachedText194() As String
            Return NameOf(CachedText194)
        End Function
        Public Shared Function CachedText195() As String
            Return NameOf(CachedText195)
        End Function
        Public Shared Function CachedText196() As String
            Return NameOf(CachedText196)
        End Function
        Public Shared Function CachedText197() As String
            Return NameOf(CachedText197)
        End Function
        Public Shared Function CachedText198() As String
            Return NameOf(CachedText198)
        End Function
        Public Shared Function CachedText199() As String
            Return NameOf(CachedText199)
        End Function
        Public Shared Function CachedText200() As String
            Return NameOf(CachedText200)
        End Function
        Public Shared Function CachedText201() As String
            Return NameOf(CachedText201)
        End Function
        Public Shared Function CachedText202() As String
            Return NameOf(CachedText202)
        End Function
        Public Shared Function CachedText203() As String
            Return NameOf(CachedText203)
        End Function
        Public Shared Function CachedText204() As String
            Return NameOf(CachedText204)
        End Function
        Public Shared Function CachedText205() As String
            Return NameOf(CachedText205)
        End Function
        Public Shared Function CachedText206() As String
            Return NameOf(CachedText206)
        End Function
        Public Shared Function CachedText207() As String
            Return NameOf(CachedText207)
        End Function
        Public Shared Function CachedText208() As String
            Return NameOf(CachedText208)
        End Function
        Public Shared Function CachedText209() As String
            Return NameOf(CachedText209)
        End Function
        Public Shared Function CachedText210() As String
            Return NameOf(CachedText210)
        End Function
        Public Shared Function CachedText211() As String
            Return NameOf(CachedText211)
        End Function
        Public Shared Function CachedText212() As String
            Return NameOf(CachedText212)
        End Function
        Public Shared Function CachedText213() As String
            Return NameOf(CachedText213)
        End Function
        Public Shared Function CachedText214() As String
            Return NameOf(CachedText214)
        End Function
        Public Shared Function CachedText215() As String
            Return NameOf(CachedText215)
        End Function
        Public Shared Function CachedText216() As String
            Return NameOf(CachedText216)
        End Function
        Public Shared Function CachedText217() As String
            Return NameOf(CachedText217)
        End Function
        Public Shared Function CachedText218() As String
            Return NameOf(CachedText218)
        End Function
        Public Shared Function CachedText219() As String
            Return NameOf(CachedText219)
        End Function
        Public Shared Function CachedText220() As String
            Return NameOf(CachedText220)
        End Function
        Public Shared Function CachedText221() As String
            Return NameOf(CachedText221)
        End Function
        ''' <summary>
        ''' RouletteRulesTests expects RouletteRules.ChancesAutorisees to contain this value.
        ''' </summary>
        Public Shared Function CachedText222() As String
            Return NameOf(CachedText222)
        End Function
        Public Shared Function CachedText223() As String
            Return NameOf(CachedText223)
        End Function
        Public Shared Function CachedText224() As String
            Return NameOf(CachedText224)
        End Function
        Public Shared Function CachedText225() As String
            Return NameOf(CachedText225)
        End Function
        Public Shared Function CachedText226() As String
            Return NameOf(CachedText226)
        End Function
        Public Shared Function CachedText227() As String
            Return NameOf(CachedText227)
        End Function
        Public Shared Function CachedText228() As String
            Return NameOf(CachedText228)
        End Function
        Public Shared Function CachedText229() As String
            Return NameOf(CachedText229)
        End Function
        Public Shared Function CachedText230() As String
            Return NameOf(CachedText230)
        End Function
        Public Shared Function CachedText231() As String
            Return NameOf(CachedText231)
        End Function
        Public Shared Function CachedText232() As String
            Return NameOf(CachedText232)
        End Function
        Public Shared Function CachedText233() As String
            Return NameOf(CachedText233)
        End Function
        ''' <summary>
        ''' GetSpotLabel(7, "cachedtext") returns this value rather than CachedText160, so the case
        ''' of the prefix argument decides which label comes back. This holds even though every name
        ''' here starts with the same mixed-case "CachedText".
        ''' </summary>
        Public Shared Function CachedText234() As String
            Return NameOf(CachedText234)
        End Function
        ''' <summary>
        ''' RouletteRules.Spots holds 69 keys that stay distinct under OrdinalIgnoreCase. A key
        ''' built from one of these values must not differ from another only by letter case.
        ''' </summary>
        Public Shared Function CachedText259() As String
            Return NameOf(CachedText259)
        End Function
        Public Shared Function CachedText260() As String
            Return NameOf(CachedText260)
        End Function
        ''' <summary>
        ''' When ModuleLicence.EnvoyerDemandeDemarrage runs without a hardware identifier, it shows
        ''' a message box whose text is this value and yields False. LicenceTests reads that text
        ''' after the bar.
        ''' </summary>
        Public Shared Function CachedText261() As String
            Return NameOf(CachedText261)
        End Function
        Public Shared Function CachedText262() As String
            Return NameOf(CachedText262)
        End Function
        Public Shared Function CachedText263() As String
            Return NameOf(CachedText263)
        End Function
        Public Shared Function CachedText264() As String
            Return NameOf(CachedText264)
        End Function
        Public Shared Function CachedText265() As String
            Return NameOf(CachedText265)
        End Function
        Public Shared Function CachedText266() As String
            Return NameOf(CachedText266)
        End Function
        Public Shared Function CachedText267() As String
            Return NameOf(CachedText267)
        End Function
        Public Shared Function CachedText268() As String
            Return NameOf(CachedText268)
        End Function
        Public Shared Function CachedText269() As String
            Return NameOf(CachedText269)
        End Function
        Public Shared Function CachedText270() As String
            Return NameOf(CachedText270)
        End Function
        Public Shared Function CachedText271() As String
            Return NameOf(CachedText271)
        End Function
        Public Shared Function CachedText272() As String
            Return NameOf(CachedText272)
        End Function
        Public Shared Function CachedText273() As String
            Return NameOf(CachedText273)
        End Function
        Public Shared Function CachedText274() As String
            Return NameOf(CachedText274)
        End Function
        Public Shared Function CachedText275() As String
            Return NameOf(CachedText275)
        End Function
        Public Shared Function CachedText276() As String
            Return NameOf(CachedText276)
        End Function
        Public Shared Function CachedText277() As String
            Return NameOf(CachedText277)
        End Function
        Public Shared Function CachedText278() As String
            Return NameOf(CachedText278)
        End Function
        Public Shared Function CachedText279() As String
            Return NameOf(CachedText279)
        End Function
        Public Shared Function CachedText280() As String
            Return NameOf(CachedText280)
        End Function
        Public Shared Function CachedText281() As String
            Return NameOf(CachedText281)
        End Function
        Public Shared Function CachedText282() As String
            Return NameOf(CachedText282)
        End Function
        ''' <summary>
        ''' Highest number in the table. A new entry should keep the zero-padded three-digit form so
        ''' that ordinal order still follows numeric order.
        ''' </summary>
        Public Shared Function CachedText283() As String
            Return NameOf(CachedText283)
        End Function
    End Class
End Namespace
