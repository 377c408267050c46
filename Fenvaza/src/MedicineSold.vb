''' <summary>
''' Plain data holder: six private fields, each read and written through a matching public property
''' that stores and returns the value unchanged, with no validation or other logic.
''' </summary>
Public Class MedicineSold
    ''' <summary>
    ''' Integer fields start at 0 and string fields at Nothing until their property is set.
    ''' </summary>
    Private pstt As Integer
    Private pmathuoc As String
    Private pslban As Integer
    Private pten_hluong As String
    Private psolo As String
    Private puser As String

    Public Property stt As Integer
        Get
            Return pstt
        End Get
        Set(value As Integer)
            pstt = value
        End Set
    End Property

    Public Property mathuoc As String
        Get
            Return pmathuoc
        End Get
        Set(value As String)
            pmathuoc = value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted here, including zero or negative values.
    ''' </summary>
    Public Property slban As Integer
        Get
            Return pslban
        End Get
        Set(value As Integer)
            pslban = value
        End Set
    End Property

    Public Property ten_hluong As String
        Get
            Return pten_hluong
        End Get
        Set(value As String)
            pten_hluong = value
        End Set
    End Property

    Public Property solo As String
        Get
            Return psolo
        End Get
        Set(value As String)
            psolo = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other string properties, a value of Nothing is stored as given and later returned
    ''' as Nothing.
    ''' </summary>
    Public Property user As String
        Get
            Return puser
        End Get
        Set(value As String)
            puser = value
        End Set
    End Property
End Class
