''' <summary>
''' A search plug-in over the files of the folder in Parameter("Folder"): a hit is a file whose name holds the Keyword.
''' </summary>
Public Class FolderSearch
    Implements Search

    ''' <summary>
    ''' Empty by default, so a search run before Keyword is set matches every file, since any name
    ''' contains the empty string.
    ''' </summary>
    Private KeywordValue As String = ""
    ''' <summary>
    ''' Copied into every hit's Category. Nothing checks it against CategoryEnumerator, so any
    ''' string set here passes through.
    ''' </summary>
    Private CategoryValue As String = "File"
    ''' <summary>
    ''' MaxCountValue of zero or less means no limit, because Execute trims only when it is above
    ''' zero.
    ''' </summary>
    Private PageStartValue, PageEndValue, PageCountValue, PageNow, MaxCountValue As Integer
    ''' <summary>
    ''' Overwritten by every Execute, so ResultCount reflects only the latest call.
    ''' </summary>
    Private CountValue As Long
    ''' <summary>
    ''' Execute reads "Folder" from here. A missing key yields Nothing, which makes the
    ''' DirectoryInfo constructor throw.
    ''' </summary>
    Private ReadOnly ParameterTable As New Hashtable
    Private ReadOnly AboutValue As New About With {.Application_Name = "FolderSearch", .Application_Version = "1.0",
        .Author_Name = "Example Author", .Application_Update = New Date(2026, 12, 16)}

    Public ReadOnly Property CategoryEnumerator() As Dictionary(Of String, String) Implements Search.CategoryEnumerator
        Get
            ' The only key, "File", equals CategoryValue's default.
            Return New Dictionary(Of String, String) From {{"File", "Files of the folder"}}
        End Get
    End Property

    Public WriteOnly Property Keyword() As String Implements Search.Keyword
        Set(ByVal Value As String)
            KeywordValue = Value
        End Set
    End Property

    Public WriteOnly Property Category() As String Implements Search.Category
        Set(ByVal Value As String)
            CategoryValue = Value
        End Set
    End Property

    Public WriteOnly Property PageStart() As Integer Implements Search.PageStart
        Set(ByVal Value As Integer)
            PageStartValue = Value
        End Set
    End Property

    Public WriteOnly Property PageEnd() As Integer Implements Search.PageEnd
        Set(ByVal Value As Integer)
            PageEndValue = Value
        End Set
    End Property

    Public WriteOnly Property PageCount() As Integer Implements Search.PageCount
        Set(ByVal Value As Integer)
            PageCountValue = Value
        End Set
    End Property

    ''' <summary>
    ''' The most hits Execute returns; 0 returns them all.
    ''' </summary>
    Public WriteOnly Property MaxCount() As Integer Implements Search.MaxCount
        Set(ByVal Value As Integer)
            MaxCountValue = Value
        End Set
    End Property

    Public Function Execute() As [Structure]() Implements Search.Execute
        ' Only the folder's top level is listed, and Contains compares ordinally with case, so
        ' keyword "a" matches "ab.Pdf" but not "A.txt".
        Dim Found = New DirectoryInfo(ParameterTable("Folder")).GetFiles().Where(Function(F) F.Name.Contains(KeywordValue)).ToArray
        ' Counted before trimming: in the test, three names hold "a", MaxCount 2 returns two hits,
        ' yet ResultCount is 3.
        CountValue = Found.Length
        ' Take keeps the first files in the order GetFiles returns them, which the file system
        ' decides.
        If MaxCountValue > 0 Then Found = Found.Take(MaxCountValue).ToArray
        ' IDs run from 1 in the returned order and restart with each search.
        Return Found.Select(Function(F, I) New [Structure] With {.ID = I + 1, .Title = F.Name, .Path = F.FullName,
            .Size = F.Length, .Date = F.LastWriteTime, .Category = CategoryValue}).ToArray
    End Function

    ''' <summary>
    ''' Each overload stores its extra arguments in fields and delegates down, so a MaxCount given
    ''' by an earlier call still applies here.
    ''' </summary>
    Public Function Execute(ByVal Keyword As String) As [Structure]() Implements Search.Execute
        KeywordValue = Keyword
        Return Execute()
    End Function

    Public Function Execute(ByVal Keyword As String, ByVal Category As String) As [Structure]() Implements Search.Execute
        CategoryValue = Category
        Return Execute(Keyword)
    End Function

    Public Function Execute(ByVal Keyword As String, ByVal Category As String, ByVal MaxCount As Integer) As [Structure]() Implements Search.Execute
        MaxCountValue = MaxCount
        Return Execute(Keyword, Category)
    End Function

    ''' <summary>
    ''' pageNow is kept only for ResultPage; the search runs through Execute(Keyword, Category) with
    ''' whatever MaxCount an earlier call left.
    ''' </summary>
    Public Function Execute(ByVal Keyword As String, ByVal Category As String, ByVal pageCount As Integer, ByVal pageNow As Integer) As [Structure]() Implements Search.Execute
        PageCountValue = pageCount
        Me.PageNow = pageNow
        Return Execute(Keyword, Category)
    End Function

    Public ReadOnly Property ResultKeywrd() As String() Implements Search.ResultKeywrd
        Get
            ' Always one element: the keyword of the last search, or the one last set through
            ' Keyword.
            Return {KeywordValue}
        End Get
    End Property

    ''' <summary>
    ''' How many files matched in the last search, before MaxCount cut them.
    ''' </summary>
    Public ReadOnly Property ResultCount() As Long Implements Search.ResultCount
        Get
            Return CountValue
        End Get
    End Property

    Public ReadOnly Property ResultPage() As Integer Implements Search.ResultPage
        Get
            Return PageNow
        End Get
    End Property

    Default Public Property Parameter(ByVal Name As String) As Object Implements Search.Parameter
        Get
            ' Returns Nothing for an unknown name, since a Hashtable lookup does not throw on a
            ' missing key.
            Return ParameterTable(Name)
        End Get
        Set(ByVal Value As Object)
            ' Overwrites any value already stored under the same name.
            ParameterTable(Name) = Value
        End Set
    End Property

    Public ReadOnly Property Parameters() As Hashtable Implements Search.Parameters
        Get
            ' Hands out the live table, so a caller's changes reach Execute.
            Return ParameterTable
        End Get
    End Property

    Public ReadOnly Property About() As About Implements Search.About
        Get
            Return AboutValue
        End Get
    End Property

End Class
