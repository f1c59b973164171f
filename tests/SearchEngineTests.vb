''' <summary>
''' Checks that SearchEngine builds results-page URLs for Google in steps of a hundred and for
''' comma-separated engine entries.
''' </summary>
Public Class SearchEngineTests
    <Fact>
    Public Sub GoogleLinksGoByHundredUpToTheEnd()
        Dim pages = New SearchEngine().getgooglelink(0, 300, "red car&c#")
        Assert.Equal(3, pages.Count)
        For i = 0 To 2
            ' The query is URL-encoded and start steps through 0, 100 and 200, stopping before
            ' 300.
            Assert.Matches("^http://www\.google\.com/search\?q=red\+car%26c%23&num=100&.*&start=" & i * 100 & "&sa=N$", pages.GetString(i))
        Next
        Assert.Equal(0, New SearchEngine().getgooglelink(300, 300, "x").Count)
    End Sub

    <Fact>
    Public Sub EngineEntriesGiveLinksFromEngineXml()
        Dim names As New Chilkat.StringArray
        names.Append("ask,0,20")
        names.Append("none,0,20")
        names.Append("bing,10,30")
        Dim pages = New SearchEngine().getlink(names, "a&b")
        ' Ask 0 to 20 gives two pages, the unknown name none gives none, and bing 10 to 30 gives
        ' two.
        Assert.Equal(4, pages.Count)
        Assert.Equal("http://www.ask.com/web?q=a%26b&page=2", pages.GetString(1))
        Assert.Equal("http://www.bing.com/search?q=a%26b&first=11", pages.GetString(2))
        ' An entry without start and end fields throws.
        names.Append("bing")
        Assert.Throws(Of IndexOutOfRangeException)(Function() New SearchEngine().getlink(names, "a b"))
    End Sub
End Class
