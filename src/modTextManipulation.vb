''' <summary>
''' String helpers that normalise titles and artist names. They strip a leading "The " or a trailing
''' ", The" or ", A", flip "Last, First" names, swap the first two words, collapse runs of spaces
''' and cap length at 30. GBCleanArtist strips the articles and then hands off to
''' CommaFlipEntireArtist. That splits on the first "&amp;" and flips each half through
''' CommaFlipArtist. Position arithmetic uses 1-based Mid, InStr and Len.
''' </summary>
Module modTextManipulation

    ''' <summary>
    ''' The checks run in a fixed order and each works on the previous result; "The Best, A" becomes
    ''' "Best, A" and then "Best".
    ''' </summary>
    Public Function GBCleanTitle(ByVal Title As String) As String
        'Begin Clean 4 characters
        If Len(Title) > 3 Then
            If Mid(Title, 1, 4) = "The " Then
                Title = Mid(Title, 5, Len(Title) - 4)
            End If
        End If
        'End Clean 4 characters

        'Begin Clean 5 characters
        If Len(Title) > 5 Then
            ' This takes the last five characters; for "Doors, The" (length 10), Mid from 6 for 5
            ' gives ", The".
            If Mid(Title, Len(Title) - 4, 5) = ", The" Then
                Title = Mid(Title, 1, Len(Title) - 5)
                Title = Trim(Title) 'make sure of no trailing space
            End If
        End If
        'End Clean 5 characters

        'Begin Clean 6 characters
        If Len(Title) > 6 Then
            ' This catches a trailing space, which the five-character check misses because its
            ' last five characters are " The ".
            If Mid(Title, Len(Title) - 5, 6) = ", The " Then
                Title = Mid(Title, 1, Len(Title) - 6)
                Title = Trim(Title) 'make sure of no trailing space
            End If
        End If
        'End Clean 6 characters

        'Begin Clean 3 characters
        If Len(Title) > 3 Then
            If Mid(Title, Len(Title) - 2, 3) = ", A" Then
                Title = Mid(Title, 1, Len(Title) - 3)
                Title = Trim(Title) 'make sure of no trailing space
            End If
        End If
        'End Clean 3 characters

        'Clean up remaining spaces
        Return Trim(Title)
    End Function

    ''' <summary>
    ''' Applies the same first two checks as GBCleanTitle, without the ", A" and ", The " cases,
    ''' then flips names around commas.
    ''' </summary>
    Public Function GBCleanArtist(ByVal Artist As String) As String

        'Begin Clean 4 characters
        If Len(Artist) > 3 Then
            If Mid(Artist, 1, 4) = "The " Then
                Artist = Mid(Artist, 5, Len(Artist) - 4)
            End If
        End If
        'End Clean 4 characters

        'Begin Clean 5 characters
        If Len(Artist) > 5 Then
            If Mid(Artist, Len(Artist) - 4, 5) = ", The" Then
                Artist = Mid(Artist, 1, Len(Artist) - 5)
                Artist = Trim(Artist) 'make sure of no trailing space
            End If
        End If
        'End Clean 5 characters

        Return CommaFlipEntireArtist(Artist)

    End Function


    Public Function CommaFlipEntireArtist(ByVal Artist As String) As String
        ' Only the first "&" splits the name; "Smith, Bob & Jones, Ann" becomes "Bob Smith & Ann
        ' Jones".
        If InStr(Artist, "&") > 0 Then
            Dim First, Second As String
            First = Trim(Mid(Artist, 1, InStr(Artist, "&") - 1))
            Second = Trim(Mid(Artist, InStr(Artist, "&") + 1, Len(Artist) - InStr(Artist, "&")))

            Artist = CommaFlipArtist(First) & " & " & CommaFlipArtist(Second)
        Else
            Artist = CommaFlipArtist(Artist)
        End If
        Return Trim(Artist)
    End Function

    Private Function CommaFlipArtist(ByVal Name As String) As String
        Dim iCom As Integer
        Dim sFirst, S2 As String

        ' Only the first comma is used; "A, B, C" gives "B, C" plus "A", which is "B, C A".
        If InStr(Name, ",") > 0 Then
            For iCom = 1 To Len(Name)
                If Mid(Name, iCom, 1) = "," Then Exit For
            Next
            sFirst = Trim(Mid(Name, iCom + 1))
            S2 = Trim(Mid(Name, 1, iCom - 1))
            Name = sFirst & " " & S2
            Return Name
        Else
            Return Name
        End If
    End Function

    ''' <summary>
    ''' Swaps the first two words and puts a comma between them. "Bob Smith Jr" has spaces at 4 and
    ''' 10, giving "Smith, Bob" plus " Jr". A single word is returned unchanged.
    ''' </summary>
    Public Function CommaFlipReverseFirstTwoWords(ByVal Artist As String) As String
        Dim iSpaceCount As Integer
        Dim iSpace1 As Integer = 0, iSpace2 As Integer = 0
        iSpaceCount = 0
        Dim sOutPut As String = "", sFirst As String = "", sSecond As String = ""
        Dim i As Integer

        If Artist = "" Then Return Artist
        For i = 1 To Artist.Length
            If Mid(Artist, i, 1) = " " Then
                iSpaceCount += 1
                If iSpaceCount = 1 Then iSpace1 = i
                If iSpaceCount = 2 Then
                    iSpace2 = i
                    Exit For
                End If
            End If
            ' With only one space, iSpace2 points past the end, so the second word runs to the end
            ' and the tail is empty; "Bob Smith" gives "Smith, Bob".
            If i = Artist.Length Then
                iSpace2 = i + 1
            End If
            If i = Artist.Length And iSpaceCount = 0 Then
                Return Artist
            End If
        Next

        sFirst = Mid(Artist, 1, iSpace1 - 1)
        sSecond = Mid(Artist, iSpace1 + 1, iSpace2 - iSpace1 - 1)
        sOutPut = sSecond & ", " & sFirst
        Artist = sOutPut & Mid(Artist, iSpace2, Artist.Length - iSpace2 + 1)
        Return Artist
    End Function

    Public Function RemoveExtraSpaces(ByVal SS As String) As String

        ' The loop repeats because one pass only halves a run; four spaces become two, then one.
        Do While InStr(SS, "  ") <> 0
            SS = Replace(SS, "  ", " ")
        Loop
        Return SS
    End Function

    ''' <summary>
    ''' Strings longer than 30 characters are cut to their first 30.
    ''' </summary>
    Public Function TrimTo30(ByVal S As String) As String
        If S.Length <= 30 Then
            Return S
        Else
            Return Mid(S, 1, 30)
        End If
    End Function
End Module
