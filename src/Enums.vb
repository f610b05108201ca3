''' <summary>
''' Declares three Friend enumerations with no explicit values, so each member takes the Integer one
''' higher than the member before it, starting at zero. Inserting, removing or reordering a member
''' therefore changes the stored number of every member after it.
''' </summary>
Friend Enum FileTypes
    ''' <summary>
    ''' As the zero member, MP3G is also what an unassigned FileTypes variable holds.
    ''' </summary>
    MP3G
    MP3GZIP
    MP3
    MP4
    MPEG
    WAV
    WMA
    WMV
    AVI
    KAR
    KFN
    KMF
    KOK
    MID
    BIN
    VOB
    DAT
    OTS
    DIVX
    FLV
    GVI
    FLAC
    RA
End Enum

''' <summary>
''' Numbering restarts at zero here, so MP3G_Standard is 0 and MP3G_TAD is 7.
''' </summary>
Friend Enum TitleFormats
    MP3G_Standard
    MP3G_Baltimore
    MP3G_ATD
    MP3G_DTA
    MP3_AT
    MP3_TA
    MP3G_D_AT
    MP3G_TAD
End Enum

''' <summary>
''' This enum defines all of the field processing types such as cut / past, etc.
''' </summary>
Friend Enum FPTs

    ''' <summary>
    ''' Blank lines between groups do not affect numbering: AppendText is 0, ChangeTitle is 5 and
    ''' CommaAAddToArtist is 6.
    ''' </summary>
    AppendText
    ChangeArtist
    ChangeDiscID_Entire
    ChangeDiscID_1Dash
    ChangeDiscID_2Dash
    ChangeTitle

    CommaAAddToArtist
    CommaAAddToTitle
    CommaADeleteFromArtist
    CommaADeleteFromTitle

    CommaFlipArtistStraight
    CommaFlipArtistReverse

    CommaTheAddToArtist
    CommaTheAddToTitle
    CommaTheDeleteFromArtist
    CommaTheDeleteFromTitle

    CommitCPChanges
    Convert
    Copy
    CorrectSingleDigitTracks

    Delete
    Edit
    Export

    FolderNameExtract
    ForceCapsArtist
    ForceCapsBoth
    ForceCapsTitle
    ForceALLCAPSArtist
    ForceALLCAPSTitle
    ForceLowerCaseArtist
    ForceLowerCaseTitle

    Move
    MoveField

    MP3IDTagsWrite
    MP3IDTagsRead
    MP3IDTagsRemove

    Play

    Replace

    ShiftLeft
    ShiftRight
    SplitField

    SwapAT
    SwapAD
    SwapTD

    Trim
End Enum
