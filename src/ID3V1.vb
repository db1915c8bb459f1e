''' <summary>
''' Holds the values of one ID3v1 tag as a plain data record, with no file access of its own; the
''' tests show MP3Info.GetID3v1Tag filling one from a file and MP3Info.SetID3v1Tag writing one into
''' a file. Each property only gets or sets its backing field, so no lengths are checked here: a
''' 35-character title is accepted and is cut to 30 bytes only when written.
''' </summary>
Public Class ID3V1
    ''' <summary>
    ''' ID3V10 is the first member and so the default of TagVersion; the tests read a track back
    ''' only from an ID3V11 tag, while a 30-character comment reads back as ID3V10 with track 0.
    ''' </summary>
    Public Enum ID3Version
        ID3V10
        ID3V11
    End Enum

    Private _TagAvailable As Boolean
    ''' <summary>
    ''' Text fields start as empty strings, so a new tag reports empty text rather than Nothing.
    ''' </summary>
    Private _Title As String = ""
    Private _Artist As String = ""
    Private _Album As String = ""
    Private _Year As String = ""
    Private _Comment As String = ""
    ''' <summary>
    ''' Track and Genre are single bytes, holding 0 to 255, and stay 0 unless set.
    ''' </summary>
    Private _Track As Byte
    Private _Genre As Byte
    Private _TagVersion As ID3Version

    Public Property TagAvailable() As Boolean
        Get
            Return _TagAvailable
        End Get
        Set(ByVal Value As Boolean)
            _TagAvailable = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            _Title = Value
        End Set
    End Property

    Public Property Artist() As String
        Get
            Return _Artist
        End Get
        Set(ByVal Value As String)
            _Artist = Value
        End Set
    End Property

    Public Property Album() As String
        Get
            Return _Album
        End Get
        Set(ByVal Value As String)
            _Album = Value
        End Set
    End Property

    Public Property Year() As String
        Get
            Return _Year
        End Get
        Set(ByVal Value As String)
            _Year = Value
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return _Comment
        End Get
        Set(ByVal Value As String)
            _Comment = Value
        End Set
    End Property

    Public Property Track() As Byte
        Get
            Return _Track
        End Get
        Set(ByVal Value As Byte)
            _Track = Value
        End Set
    End Property

    Public Property Genre() As Byte
        Get
            Return _Genre
        End Get
        Set(ByVal Value As Byte)
            _Genre = Value
        End Set
    End Property

    Public Property TagVersion() As ID3Version
        Get
            Return _TagVersion
        End Get
        Set(ByVal Value As ID3Version)
            _TagVersion = Value
        End Set
    End Property
End Class
