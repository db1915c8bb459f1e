Imports System.IO
Imports System.Text

Public Class MP3Info
    Private mFileName As String

#Region "Methods"
#Region "Public Shared Methods"
    ''' <summary>
    ''' The last 128 bytes are 3 "TAG" + 30 title + 30 artist + 30 album + 4 year + 30 comment + 1
    ''' genre. A file shorter than 128 bytes makes the seek throw. Without "TAG", the returned tag
    ''' is left as constructed.
    ''' </summary>
    Public Shared Function GetID3v1Tag(Optional ByVal FileName As String = "") As ID3V1
        Dim ID3v1Info As New ID3V1
        Dim MP3FileStream As New FileStream(FileName, FileMode.Open, _
                                            FileAccess.Read, FileShare.ReadWrite)
        Dim MP3Reader As New BinaryReader(MP3FileStream)
        Dim Buffer() As Byte
        Try

            'Where? at the End and 128 Byte before that is the area needed
            MP3FileStream.Seek(-128, System.IO.SeekOrigin.End)

            'First 3 Bytes are read - it should be "TAG"
            If MP3Info.ByteToString(MP3Reader.ReadBytes(3)).ToUpper() = "TAG" Then
                'Tag found

                'Proceed by assigning the name of the Tag Version 1
                ID3v1Info.TagAvailable = True

                With ID3v1Info
                    'Various Parameters of the MP3 File are found out by read function
                    .Title = MP3Info.ByteToString(MP3Reader.ReadBytes(30)).Replace(vbNullChar, "")
                    .Artist = MP3Info.ByteToString(MP3Reader.ReadBytes(30)).Replace(vbNullChar, "")
                    .Album = MP3Info.ByteToString(MP3Reader.ReadBytes(30)).Replace(vbNullChar, "")
                    .Year = MP3Info.ByteToString(MP3Reader.ReadBytes(4)).Replace(vbNullChar, "")

                    'Try to read a Version 1.1 Tag or a normal 1 Tag
                    Buffer = MP3Reader.ReadBytes(30)

                    'More like a Version 1.1 Tag
                    If Buffer(28) = 0 And Buffer(29) <> 0 Then
                        ' A zero at byte 28 followed by a nonzero byte 29 marks version 1.1, with a
                        ' 28-byte comment and the track in byte 29. Track 0 therefore reads back as
                        ' version 1.0.
                        .TagVersion = ID3V1.ID3Version.ID3V11
                        .Comment = MP3Info.ByteToString(Buffer, 0, 28).Replace(vbNullChar, "")
                        .Track = Buffer(29)
                        'Any other case means version 1.0
                    Else
                        .TagVersion = ID3V1.ID3Version.ID3V10
                        .Comment = MP3Info.ByteToString(Buffer).Replace(vbNullChar, "")
                        .Track = 0
                    End If

                    ' The genre is the final byte, at file offset -1.
                    .Genre = MP3Reader.ReadByte()
                End With
            End If

        Finally
            MP3Reader.Close()
            MP3FileStream.Close()
        End Try

        Return ID3v1Info
    End Function

    ''' <summary>
    ''' An existing tag is overwritten in place. Otherwise 128 bytes are appended and the file
    ''' grows.
    ''' </summary>
    Public Shared Sub SetID3v1Tag(ByVal Tag As ID3V1, Optional ByVal FileName As String = "")
        Dim MP3FileStream As New FileStream(FileName, FileMode.Open, _
                                            FileAccess.ReadWrite, FileShare.ReadWrite)
        Dim MP3Reader As New BinaryReader(MP3FileStream)
        Dim MP3Writer As BinaryWriter
        Try
            'Seek the tag 
            'Sometimes file may have ID3V2 Tag and 
            'it might interfere with ID3V1 Tag. 
            'So seeking the Bytes and goes backward so that we can enter 
            'the exact place of the ID3V1 Tag if and then 
            'it writes over the Tag to modify it. 
            MP3FileStream.Seek(-128, System.IO.SeekOrigin.End)

            If MP3Info.ByteToString(MP3Reader.ReadBytes(3)).ToUpper() = "TAG" Then
                ' Step back over "TAG" so writing starts at the first tag byte.
                MP3FileStream.Seek(-3, System.IO.SeekOrigin.Current)
            Else
                MP3FileStream.Seek(0, System.IO.SeekOrigin.End)
            End If

            'The Reader is replaced by a new Writer
            MP3Writer = New BinaryWriter(MP3FileStream)

            'The MP3File stream is sent to the Writer
            'As needed the MP3 File settings will be changed to exact size 

            MP3Writer.Write("TAG".ToCharArray())
            ' Each value is encoded with the code page that ByteToString reads back, padded, and cut
            ' to its field's size in bytes, so longer text never shifts a later field.
            MP3Writer.Write(Encoding.Default.GetBytes(Tag.Title.PadRight(30, vbNullChar)), 0, 30)
            MP3Writer.Write(Encoding.Default.GetBytes(Tag.Artist.PadRight(30, vbNullChar)), 0, 30)
            MP3Writer.Write(Encoding.Default.GetBytes(Tag.Album.PadRight(30, vbNullChar)), 0, 30)
            MP3Writer.Write(Encoding.Default.GetBytes(Tag.Year.PadRight(4, vbNullChar)), 0, 4)
            'Now is the time to check if the Tag that will be written is Version 1 or Version 1.1
            'Byte 28 and 29 can t be filled the same time anymore
            Select Case Tag.TagVersion
                Case ID3V1.ID3Version.ID3V10
                    'Version 1 Tag so
                    'Write as long as string lenght reached 30
                    MP3Writer.Write(Encoding.Default.GetBytes(Tag.Comment.PadRight(30, vbNullChar)), 0, 30)
                Case ID3V1.ID3Version.ID3V11
                    'Version 1.1
                    'Write comment has long as is 28 but the 29th Byte will be zero which is important
                    MP3Writer.Write(Encoding.Default.GetBytes(Tag.Comment.PadRight(28, vbNullChar)), 0, 28)
                    MP3Writer.Write(CType(vbNullChar, Char))
                    MP3Writer.Write(Tag.Track)
            End Select

            'Finally the Genre
            MP3Writer.Write(Tag.Genre)
            MP3Writer.Flush()

            'Free the writer and the reader
            MP3Writer.Close()
        Finally
            MP3Reader.Close()
        End Try
    End Sub
    'The Minor point is that the bytes that are taken as inputs are meant to be Text and not as Unicode or Some Other method of Encoding

    Public Shared Function ByteToString(ByVal Expression() As Byte, _
                         Optional ByVal Index As Integer = 0, _
                         Optional ByVal Length As Integer = 0) As String
        'Function with 2 requirements and one needed is the array thing
        'So asking Index and Length given as Option elements and other
        'Default value is Zero [0] for both Index and Size
        If Length = 0 Then Length = Expression.Length
        ' Length 0 means the whole array, so a nonzero Index needs an explicit Length. Bytes
        ' decode with the system ANSI code page.
        Return Encoding.Default.GetString(Expression, Index, Length)

    End Function


#End Region 'Public Shared Methods
#End Region 'Methods
End Class
