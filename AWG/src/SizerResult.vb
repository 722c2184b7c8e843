''' <summary>
''' Holds the totals of one folder walk as plain read-write properties: folders counted, files
''' counted, total bytes of those files, and the count and bytes of the subset of files Sizer
''' selects by extension. Sizes are Double because Sizer adds each file's Long length through CDbl;
''' counts are Integer. The parameterless constructor leaves everything at zero, the same state
''' Sizer's Start resets to before each run. The five-argument constructor sets all fields at once,
''' in that order.
''' </summary>
Public Class SizerResult
    Private _FoldersCount As Integer = 0
    Private _FilesCount As Integer = 0
    Private _FilesSize As Double = 0
    Private _FilesAWGCount As Integer = 0
    Private _FilesAWGSize As Double = 0

    Public Sub New()
    End Sub
    Public Sub New(ByVal FoldersCount As Integer, ByVal FilesCount As Integer, ByVal FilesSize As Double, ByVal FilesAWGCount As Integer, ByVal FilesAWGSize As Double)
        Me._FoldersCount = FoldersCount
        Me._FilesCount = FilesCount
        Me._FilesSize = FilesSize
        Me._FilesAWGCount = FilesAWGCount
        Me._FilesAWGSize = FilesAWGSize
    End Sub

    Public Property FoldersCount() As Integer
        Get
            Return _FoldersCount
        End Get
        Set(ByVal Value As Integer)
            _FoldersCount = Value
        End Set
    End Property

    Public Property FilesCount() As Integer
        Get
            Return _FilesCount
        End Get
        Set(ByVal Value As Integer)
            _FilesCount = Value
        End Set
    End Property

    Public Property FilesSize() As Double
        Get
            Return _FilesSize
        End Get
        Set(ByVal Value As Double)
            _FilesSize = Value
        End Set
    End Property

    Public Property FilesAWGCount() As Integer
        Get
            Return _FilesAWGCount
        End Get
        Set(ByVal Value As Integer)
            _FilesAWGCount = Value
        End Set
    End Property

    Public Property FilesAWGSize() As Double
        Get
            Return _FilesAWGSize
        End Get
        Set(ByVal Value As Double)
            _FilesAWGSize = Value
        End Set
    End Property

End Class
