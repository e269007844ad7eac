''' <summary>
''' Holds one item's descriptive fields, content bytes and location, and derives a lowercase file
''' extension from its Path or, when Path is empty, its Url.
''' </summary>
Public Class [Structure]
    Public ID As Integer
    Public Title As String
    Public Description As String
    Public Keyword As String
    Public Content() As Byte
    Public Path As String
    Public Url As String
    Public Category As String
    Public [Date] As Date
    Public Size As Long
    Public Extend As Object

    Public ReadOnly Property Format() As String
        Get
            Dim R As String = Path
            If String.IsNullOrEmpty(R) Then R = Url
            If String.IsNullOrEmpty(R) Then
                R = ""
            Else
                ' Dropping the query string first makes a Url like "a/b.PDF?x=1" yield "pdf"
                ' instead of an extension containing "?x=1".
                If R.Contains("?") Then R = R.Split("?"c)(0)
                R = System.IO.Path.GetExtension(R)
                If Not String.IsNullOrEmpty(R) AndAlso R.StartsWith(".") Then R = R.Substring(1)
            End If
            Return R.ToLower
        End Get
    End Property

End Class
