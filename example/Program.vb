Module Program

    ''' <summary>
    ''' Plays the client: Program folder keyword [maxCount]. Prints the plug-in's About, each hit's
    ''' Title and Format, then ResultCount.
    ''' </summary>
    Sub Main(ByVal Args As String())
        Dim Plugin As Search = New FolderSearch
        Plugin("Folder") = Args(0)
        Console.WriteLine(Plugin.About.ToString)
        Dim MaxCount As Integer = If(Args.Length > 2, CInt(Args(2)), 0)
        For Each Hit As [Structure] In Plugin.Execute(Args(1), Plugin.CategoryEnumerator.Keys.First, MaxCount)
            Console.WriteLine("{0} {1}", Hit.Title, Hit.Format)
        Next
        Console.WriteLine("ResultCount: {0}", Plugin.ResultCount)
    End Sub

End Module
