''' <summary>
''' Contract for a search source: callers set keyword, category and paging limits through write-only
''' properties or Execute arguments, run Execute to get an array of result structures, then read
''' keywords, counts and page back.
''' </summary>
Public Interface Search

    ReadOnly Property CategoryEnumerator() As Dictionary(Of String, String)
    WriteOnly Property Keyword() As String
    WriteOnly Property Category() As String
    WriteOnly Property PageStart() As Integer
    WriteOnly Property PageEnd() As Integer
    WriteOnly Property PageCount() As Integer
    WriteOnly Property MaxCount() As Integer

    Function Execute() As [Structure]()
    Function Execute(ByVal Keyword As String) As [Structure]()
    Function Execute(ByVal Keyword As String, ByVal Category As String) As [Structure]()
    Function Execute(ByVal Keyword As String, ByVal Category As String, ByVal MaxCount As Integer) As [Structure]()
    ''' <summary>
    ''' Takes both a page count and a current page number.
    ''' </summary>
    Function Execute(ByVal Keyword As String, ByVal Category As String, ByVal pageCount As Integer, ByVal pageNow As Integer) As [Structure]()

    ReadOnly Property ResultKeywrd() As String()
    ReadOnly Property ResultCount() As Long
    ReadOnly Property ResultPage() As Integer

    ''' <summary>
    ''' Default member, so an instance can be indexed by name directly, next to the whole Parameters
    ''' table.
    ''' </summary>
    Default Property Parameter(ByVal Name As String) As Object
    ReadOnly Property Parameters() As Hashtable


    ReadOnly Property About() As About
End Interface
