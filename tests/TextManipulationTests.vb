''' <summary>
''' Checks the title and artist text helpers against fixed inputs: dropping articles, turning "Last,
''' First" names around, swapping the first two words and collapsing runs of spaces. Each Fact
''' asserts exact output strings, so any change to these rules shows up as a mismatch.
''' </summary>
Public Class TextManipulationTests

    <Fact>
    Public Sub GBCleanTitleDropsLeadingTheAndTrailingArticles()
        Assert.Equal("Wall", GARRONO.GBCleanTitle("The Wall"))
        Assert.Equal("Beatles", GARRONO.GBCleanTitle("Beatles, The"))
        ' A trailing space after the article must still be dropped.
        Assert.Equal("Beatles", GARRONO.GBCleanTitle("Beatles, The "))
        ' Articles stack at the end, and both ", A" and ", The" are removed.
        Assert.Equal("Day", GARRONO.GBCleanTitle("Day, A, The"))
        ' A word that only begins with the letters "The" stays whole.
        Assert.Equal("Them", GARRONO.GBCleanTitle("Them"))
    End Sub

    <Fact>
    Public Sub GBCleanArtistDropsArticleThenFlipsLastFirst()
        Assert.Equal("Beatles", GARRONO.GBCleanArtist("Beatles, The"))
        ' The leading "The " goes first, then "Doe, Jane" turns into "Jane Doe".
        Assert.Equal("Jane Doe", GARRONO.GBCleanArtist("The Doe, Jane"))
        Assert.Equal("Jane Doe", GARRONO.GBCleanArtist("Doe, Jane"))
    End Sub

    <Fact>
    Public Sub CommaFlipEntireArtistFlipsEachSideOfTheFirstAmpersand()
        Assert.Equal("Jane Doe & Rick Roe", GARRONO.CommaFlipEntireArtist("Doe, Jane & Roe, Rick"))
        ' Only the first comma splits, so "Jane, Jr" is the part placed before "Doe".
        Assert.Equal("Jane, Jr Doe", GARRONO.CommaFlipEntireArtist("Doe, Jane, Jr"))
        Assert.Equal("Abba", GARRONO.CommaFlipEntireArtist("Abba"))
    End Sub

    <Fact>
    Public Sub CommaFlipReverseFirstTwoWordsSwapsTheFirstTwoWords()
        Assert.Equal("Doe, Jane Band", GARRONO.CommaFlipReverseFirstTwoWords("Jane Doe Band"))
        Assert.Equal("Doe, Jane", GARRONO.CommaFlipReverseFirstTwoWords("Jane Doe"))
        ' A single word has nothing to swap and comes back unchanged.
        Assert.Equal("Madonna", GARRONO.CommaFlipReverseFirstTwoWords("Madonna"))
    End Sub

    <Fact>
    Public Sub RemoveExtraSpacesLeavesSingleSpaces()
        Assert.Equal("a b c", GARRONO.RemoveExtraSpaces("a    b  c"))
    End Sub

End Class
