''' <summary>
''' Checks MP3Info's ID3v1 round trip on temporary files filled with zero bytes. A file with no tag
''' reads back with TagAvailable false. Writing a tag appends 128 bytes, and writing again
''' overwrites those same bytes instead of appending more. The second test checks that a comment
''' filling all 30 bytes reads back as version 1.0 with no track.
''' </summary>
Public Class MP3InfoTests
    Private Function MakeFile(ByVal size As Integer) As String
        Dim name As String = Path.GetTempFileName()
        File.WriteAllBytes(name, New Byte(size - 1) {})
        Return name
    End Function

    <Fact>
    Public Sub WritesAVersion11TagOnceAndOverwritesItInPlace()
        Dim name As String = MakeFile(1000)
        Assert.False(MP3Info.GetID3v1Tag(name).TagAvailable)

        Dim tag As New ID3V1
        tag.Title = "Title"
        tag.Artist = "Artist"
        tag.Album = "Album"
        tag.Year = "1999"
        tag.Comment = "Comment"
        tag.Track = 7
        tag.Genre = 17
        tag.TagVersion = ID3V1.ID3Version.ID3V11
        MP3Info.SetID3v1Tag(tag, name)
        ' 1000 data bytes plus the 128-byte tag gives 1128.
        Assert.Equal(1128, New FileInfo(name).Length)

        Dim back As ID3V1 = MP3Info.GetID3v1Tag(name)
        Assert.True(back.TagAvailable)
        Assert.Equal(ID3V1.ID3Version.ID3V11, back.TagVersion)
        Assert.Equal({"Title", "Artist", "Album", "1999", "Comment"}, {back.Title, back.Artist, back.Album, back.Year, back.Comment})
        Assert.Equal(CByte(7), back.Track)
        Assert.Equal(CByte(17), back.Genre)

        tag.Title = "Other"
        MP3Info.SetID3v1Tag(tag, name)
        ' Still 1128 after a second write, so the existing tag was found and replaced where it
        ' was.
        Assert.Equal(1128, New FileInfo(name).Length)
        Assert.Equal("Other", MP3Info.GetID3v1Tag(name).Title)

        ' A title longer than its field is cut to 30 bytes, and the fields after it stay in place.
        tag.Title = New String("t"c, 35)
        MP3Info.SetID3v1Tag(tag, name)
        Assert.Equal(1128, New FileInfo(name).Length)
        back = MP3Info.GetID3v1Tag(name)
        ' Only the title is shortened; the other fields still read back unchanged, so no field has
        ' shifted.
        Assert.Equal({New String("t"c, 30), "Artist", "Album", "1999", "Comment"}, {back.Title, back.Artist, back.Album, back.Year, back.Comment})
        Assert.Equal(CByte(7), back.Track)
    End Sub

    <Fact>
    Public Sub ReadsAVersion10TagWithAFullComment()
        Dim name As String = MakeFile(500)
        Dim tag As New ID3V1
        tag.Comment = New String("c"c, 30)
        tag.TagAvailable = True
        MP3Info.SetID3v1Tag(tag, name)

        Dim back As ID3V1 = MP3Info.GetID3v1Tag(name)
        Assert.Equal(ID3V1.ID3Version.ID3V10, back.TagVersion)
        Assert.Equal(New String("c"c, 30), back.Comment)
        ' With all 30 comment bytes used, no byte is left for a track, so the tag reads as 1.0 and
        ' Track as 0.
        Assert.Equal(CByte(0), back.Track)
    End Sub
End Class
