Public Class LibraryTests

    ''' <summary>
    ''' The summary holds six lines, with the date cut to yyyy-MM-dd; the email and both messages stay out.
    ''' </summary>
    <Fact>
    Public Sub AboutSummary()
        Dim A As New About With {
            .Application_Name = "Finder", .Application_Version = "2.5", .Application_Homepage = "http://finder.example",
            .Author_Name = "Lin", .Author_Homepage = "http://lin.example", .Author_Email = "lin@mail.example",
            .Author_Message = "hello author", .Application_Message = "hello app",
            .Application_Update = New Date(2026, 3, 4, 15, 30, 45)}
        Dim Expected As String = String.Join(vbNewLine, {"插件:Finder", "版本:2.5", "网址:http://finder.example",
            "作者:Lin", "主页:http://lin.example", "最后更新:2026-03-04"})
        Assert.Equal(Expected, A.ToString)
    End Sub

    ''' <summary>
    ''' Format comes from Path before Url, drops a query, the dot and the case, and is empty without an extension.
    ''' </summary>
    <Fact>
    Public Sub StructureFormat()
        Assert.Equal("pdf", New [Structure] With {.Path = "/docs/Report.PDF", .Url = "http://x.example/a.html"}.Format)
        Assert.Equal("html", New [Structure] With {.Path = "", .Url = "http://x.example/Page.HTML?id=1"}.Format)
        Assert.Equal("zip", New [Structure] With {.Url = "http://x.example/setup.zip?v=1.2"}.Format)
        Assert.Equal("", New [Structure] With {.Path = "/docs/readme"}.Format)
        Assert.Equal("", New [Structure]().Format)
    End Sub

    ''' <summary>
    ''' The example plug-in, called through Search: hits hold the keyword, MaxCount cuts them, ResultCount counts all.
    ''' </summary>
    <Fact>
    Public Sub PluginThroughSearch()
        Dim Plugin As Search = New FolderSearch
        Plugin("Folder") = Directory.CreateTempSubdirectory().FullName
        For Each Name As String In {"a.TXT", "ab.Pdf", "abc", "notes.md"}
            File.WriteAllText(Path.Combine(Plugin("Folder"), Name), Name)
        Next
        Dim Hits = Plugin.Execute("a", "File", 0).Select(Function(H) H.Title & " " & H.Format).Order
        Assert.Equal({"a.TXT txt", "ab.Pdf pdf", "abc "}, Hits)
        Assert.Equal(2, Plugin.Execute("a", "File", 2).Length)
        Assert.Equal(3L, Plugin.ResultCount)
        Directory.Delete(Plugin("Folder"), True)
    End Sub

End Class
