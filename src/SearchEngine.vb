' Builds lists of search-results page URLs by putting a URL-encoded query into URL templates, one
' URL per results page. One function uses a fixed Google template, stepping by 100 results. The
' other reads each engine's template and step size from Engine.xml in the startup folder.
Imports Chilkat

Public Class SearchEngine
    Public Function getgooglelink(ByVal startind As Integer, ByVal endind As Integer, ByVal searchkey As String) As StringArray
        Dim links As New Chilkat.StringArray
        Dim i As Integer
        searchkey = Net.WebUtility.UrlEncode(searchkey)
        Dim url As String = "http://www.google.com/search?q=[car]&num=100&hl=en&lr=&ie=UTF-8&oe=UTF-8&as_qdr=all&start=[start]&sa=N"
        ' Each URL's start offset is taken from this range; for example, startind 0 and endind 250
        ' yield offsets 0, 100 and 200.
        For i = startind To endind - 1 Step 100
            Dim link As String = url.Replace("[car]", searchkey)
            link = link.Replace("[start]", i)
            links.Append(link)
        Next

        Return links

    End Function
    Public Function getlink(ByVal enginenames As Chilkat.StringArray, ByVal searchkey As String) As StringArray
        Dim links As New Chilkat.StringArray
        Dim i, j, step_ As Integer
        searchkey = Net.WebUtility.UrlEncode(searchkey)
        Dim xdoc As New Chilkat.Xml

        xdoc.LoadXmlFile(Application.StartupPath & "\Engine.xml")
        xdoc.FirstChild2()
        For i = 0 To enginenames.Count - 1
            Dim entry As String = enginenames.GetString(i)
            ' Each entry has the form "name,start,end"; the name selects the engine record, and
            ' start and end bound the loop below.
            Dim name As String = entry.Split(",")(0)
            Dim start As Integer = entry.Split(",")(1)
            Dim end_ As Integer = entry.Split(",")(2)
            Dim rec As Chilkat.Xml = xdoc.FindNextRecord("name", name)
            If rec Is Nothing Then Continue For
            Dim url As String = rec.GetChildContent("url")
            step_ = rec.GetChildContent("step")
            ' For example, with start 0, end 30 and step 10, j takes the values 0, 10 and 20,
            ' giving [start] values of 1, 11 and 21 and [ind] values of 1, 2 and 3.
            For j = start To end_ - 1 Step step_
                Dim link As String = url.Replace("[car]", searchkey)
                link = link.Replace("[start]", j + 1)
                link = link.Replace("[ind]", CInt(j / 10) + 1)
                links.Append(link)

            Next
        Next
        Return links

    End Function

End Class
