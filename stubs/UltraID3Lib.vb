' Stand-in for HundredMilesSoftware.UltraID3Lib, which no package registry serves. Only the members
' frmMAIN calls; it hands the reading and writing of ID3v1 and ID3v2.3 tags on to TagLibSharp.
Namespace HundredMilesSoftware.UltraID3Lib

    Public Class ID3Tag
        Private _trackNum As String = ""

        Public Property Title As String = ""
        Public Property Artist As String = ""
        Public Property Album As String = ""
        Public Property Comments As String = ""
        Public Property WriteFlag As Boolean

        ''' <summary>The track number as text, "" when the tag has none.</summary>
        Public ReadOnly Property TrackNum As String
            Get
                Return _trackNum
            End Get
        End Property

        Public Sub SetTrackNum(ByVal track As String)
            _trackNum = track
        End Sub

        Friend Sub Load(ByVal tag As TagLib.Tag)
            If tag Is Nothing Then Exit Sub
            Title = If(tag.Title, "")
            Artist = If(tag.FirstPerformer, "")
            Album = If(tag.Album, "")
            Comments = If(tag.Comment, "")
            _trackNum = If(tag.Track = 0, "", tag.Track.ToString())
        End Sub

        Friend Sub Save(ByVal tag As TagLib.Tag)
            tag.Title = Title
            tag.Performers = If(Artist = "", New String() {}, New String() {Artist})
            tag.Album = Album
            tag.Comment = Comments
            Dim track As UInteger
            tag.Track = If(UInteger.TryParse(_trackNum, track), track, 0UI)
        End Sub
    End Class

    Public Class UltraID3
        Private _path As String

        Public ReadOnly Property ID3v1Tag As New ID3Tag
        Public ReadOnly Property ID3v23Tag As New ID3Tag

        Public Sub Read(ByVal path As String)
            _path = path
            Using f As TagLib.File = TagLib.File.Create(path, "audio/mpeg", TagLib.ReadStyle.None)
                ID3v1Tag.Load(f.GetTag(TagLib.TagTypes.Id3v1, False))
                ID3v23Tag.Load(f.GetTag(TagLib.TagTypes.Id3v2, False))
            End Using
        End Sub

        ''' <summary>Writes the tags whose WriteFlag is set to the file last read.</summary>
        Public Sub Write()
            Using f As TagLib.File = TagLib.File.Create(_path, "audio/mpeg", TagLib.ReadStyle.None)
                If ID3v1Tag.WriteFlag Then ID3v1Tag.Save(f.GetTag(TagLib.TagTypes.Id3v1, True))
                If ID3v23Tag.WriteFlag Then
                    Dim v2 As TagLib.Id3v2.Tag = CType(f.GetTag(TagLib.TagTypes.Id3v2, True), TagLib.Id3v2.Tag)
                    v2.Version = 3
                    ID3v23Tag.Save(v2)
                End If
                f.Save()
            End Using
        End Sub
    End Class

End Namespace
