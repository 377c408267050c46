''' <summary>
''' Serializable printer setting holding a printer name, a paper type, and a width and height that
''' the size routines fill from fixed pairs. paperSet turns True once a printer name and a size have
''' both been given, in either order, and no member ever resets it to False.
''' </summary>
<Serializable()> _
Public Class PrintConfig
    Private i_w As Integer = 0
    Private i_h As Integer = 0
    Private s_printer As String = ""
    Private setted As Boolean = False
    Private typePaper As String
    Public Property nameOfPrinter() As String
        Get
            Return s_printer
        End Get
        Set(ByVal value As String)
            s_printer = value
            ' For example, K80Size followed by nameOfPrinter = "x": i_h is 433, so paperSet
            ' becomes True.
            If i_h > 0 And i_h > 0 Then setted = True
        End Set
    End Property
    Public ReadOnly Property paperWidth() As Integer
        Get
            Return i_w
        End Get
    End Property
    Public ReadOnly Property paperHeight() As Integer
        Get
            Return i_h
        End Get
    End Property
    Public ReadOnly Property paperType() As String
        Get
            Return typePaper
        End Get
    End Property
    Public ReadOnly Property paperSet() As Boolean
        Get
            Return setted
        End Get
    End Property
    Public Sub A5Size()
        i_w = 800
        i_h = 830
        ' An empty printer name leaves paperSet as it was.
        If s_printer <> "" Then setted = True
        typePaper = "A5"
    End Sub
    Public Sub K80Size()
        i_w = 315
        i_h = 433
        If s_printer <> "" Then setted = True
        typePaper = "K80"
    End Sub
    Public Sub K75Size()
        i_w = 295
        i_h = 433
        If s_printer <> "" Then setted = True
        typePaper = "K75"
    End Sub
    Public Sub K57Size()
        i_w = 224
        i_h = 394
        If s_printer <> "" Then setted = True
        typePaper = "K57"
    End Sub
End Class
