' Tests for frmMAIN's private naming rules, called through reflection on one shared instance that
' is never shown. ParseSong and FormatCheck leave their results in modMain's shared fields, which
' are read right after each call, so the order of calls matters. AutoCaps is set at the start of
' the parse tests because it decides whether parsed fields are capitalised.
Imports System.Reflection
Imports GARRONO

''' <summary>The name rules the field commands and the import rest on (frmMAIN's own methods).</summary>
Public Class NameRuleTests

    Private Shared ReadOnly Main As New frmMAIN

    Private Shared Function CallMain(ByVal name As String, ParamArray args() As Object) As Object
        ' Only non-public instance methods are looked up. A missing name makes GetMethod return
        ' Nothing and the call fails.
        Return GetType(frmMAIN).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, args)
    End Function

    Private Shared Function Caps(ByVal name As String, ByVal text As String) As String
        ' The text goes in through an array because the method changes its argument in place.
        ' Reflection copies a ByRef parameter's new value back into the args array.
        Dim args() As Object = {text}
        CallMain(name, args)
        Return CStr(args(0))
    End Function

    <Fact>
    Public Sub AutoCapitalizeRaisesWordStartsAndMcAndForcedLowersTheRestFirst()
        Assert.Equal("McDonald's Band", Caps("AutoCapitalize", "mcdonald's band"))
        Assert.Equal("Rock-N-Roll (Live) A.B_C", Caps("AutoCapitalize", "rock-n-roll (live) a.b_c"))
        ' Only letters at word starts are raised. The "b" after an apostrophe stays lower and
        ' existing capitals such as "ABBA" are kept, whereas the forced variant lowers everything
        ' first.
        Assert.Equal("O'brien ABBA", Caps("AutoCapitalize", "o'brien ABBA"))
        Assert.Equal("", Caps("AutoCapitalize", ""))
        Assert.Equal("John McCracken-Smith", Caps("ForcedAutoCapitalize", "JOHN MCCRACKEN-SMITH"))
    End Sub

    <Fact>
    Public Sub EveryTitleFormatAssemblesAndParsesBack()
        GARRONO.My.MySettings.Default.AutoCaps = True
        Dim expected As New Dictionary(Of TitleFormats, String) From {
            {TitleFormats.MP3G_Standard, "SC1234-05 - Abba - Waterloo"}, {TitleFormats.MP3G_Baltimore, "Waterloo - Abba SC1234-05"},
            {TitleFormats.MP3G_ATD, "Abba - Waterloo - SC1234-05"}, {TitleFormats.MP3G_DTA, "SC1234-05 - Waterloo - Abba"},
            {TitleFormats.MP3_AT, "Abba - Waterloo"}, {TitleFormats.MP3_TA, "Waterloo - Abba"},
            {TitleFormats.MP3G_D_AT, "SC1234-05 Abba - Waterloo"}, {TitleFormats.MP3G_TAD, "Waterloo - Abba - SC1234-05"}}
        For Each kv In expected
            Dim discID As String = If(kv.Key = TitleFormats.MP3_AT OrElse kv.Key = TitleFormats.MP3_TA, "", "SC1234-05")
            Assert.Equal(kv.Value, CallMain("AssembleFileName", kv.Key, "Abba", "Waterloo", discID))
            ' The name is lowercased but the disc ID is restored to upper case, so the test shows
            ' AutoCaps rebuilds the artist and title in each layout.
            Assert.Equal(kv.Value, CallMain("ParseSong", kv.Key, LCase(kv.Value).Replace("sc1234", "SC1234")))
            ' An empty disc ID is expected for the two MP3-only layouts, which have no disc field.
            Assert.Equal({discID, "Abba", "Waterloo"}, {modMain.sDiscID, modMain.sArtist, modMain.sTitle})
        Next
    End Sub

    <Fact>
    Public Sub ParsingCopesWithOtherSeparatorsAndMissingFields()
        ' AutoCaps is off, so the parsed fields keep their case and "!" marks a field the name
        ' does not contain.
        GARRONO.My.MySettings.Default.AutoCaps = False
        Dim cases As New Dictionary(Of String, String()) From {
            {"AB12 - Song", {"AB12", "!", "Song"}},
            {"AB12 Artist - Song", {"AB12", "Artist", "Song"}},
            {"SC1 -- Abba -- Waterloo", {"SC1", "Abba", "Waterloo"}},
            {"AB-12-Song", {"AB-12", "!", "Song"}},
            {"AB-12-Artist-Song", {"AB-12", "Artist", "Song"}},
            {"AB-12-Artist-Song-Part-Two", {"AB-12", "Artist", "Song-Part-Two"}},
            {"SC1_-_Abba_-_Waterloo", {"SC1", "Abba", "Waterloo"}},
            {"Just A Title", {"!", "!", "Just A Title"}}}
        For Each kv In cases
            CallMain("ParseSong", TitleFormats.MP3G_Standard, kv.Key)
            Assert.Equal(kv.Value, {modMain.sDiscID, modMain.sArtist, modMain.sTitle})
        Next
        ' The other layouts with single dashes.
        For Each kv In New Dictionary(Of TitleFormats, String) From {{TitleFormats.MP3G_DTA, "SC1-Waterloo-Abba"},
                {TitleFormats.MP3G_ATD, "Abba-Waterloo-SC1"}, {TitleFormats.MP3G_TAD, "Waterloo-Abba-SC1"}, {TitleFormats.MP3G_D_AT, "SC1 Abba-Waterloo"}}
            CallMain("ParseSong", kv.Key, kv.Value)
            Assert.Equal({"SC1", "Abba", "Waterloo"}, {modMain.sDiscID, modMain.sArtist, modMain.sTitle})
        Next
        ' A layout that needs two separators leaves the whole name as the title.
        CallMain("ParseSong", TitleFormats.MP3G_ATD, "Abba - Waterloo")
        Assert.Equal({"!", "!", "Abba - Waterloo"}, {modMain.sDiscID, modMain.sArtist, modMain.sTitle})
    End Sub

    <Fact>
    Public Sub FormatCheckCountsTheSeparatorItFinds()
        ' " - " is found twice, at 1-based positions 8 and 17 in "AB12-03 - Artist - Song", and
        ' those starts are stored in iSP.
        Assert.Equal(2, CallMain("FormatCheck", "AB12-03 - Artist - Song"))
        Assert.Equal(" - ", modMain.sSeparator)
        Assert.Equal({8, 17}, {modMain.iSP(1), modMain.iSP(2)})
        Assert.Equal(2, CallMain("FormatCheck", "A -- B -- C"))
        Assert.Equal(" -- ", modMain.sSeparator)
        ' " -- " occurs only once here, so the count falls back to single dashes. There are three
        ' of them, at positions 3, 4 and 7.
        Assert.Equal(3, CallMain("FormatCheck", "A -- B-C"))
        Assert.Equal("-", modMain.sSeparator)
        Assert.Equal(0, CallMain("FormatCheck", "NoDash"))
    End Sub

End Class
