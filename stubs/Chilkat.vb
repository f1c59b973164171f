' Stand-in for the Chilkat library, which no registry here serves: the members BackLinkFinder calls.
Public Class StringArray
    Private ReadOnly items As New List(Of String)

    Public Sub Append(ByVal str As String)
        items.Add(str)
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return items.Count
        End Get
    End Property

    Public Function GetString(ByVal index As Integer) As String
        Return items(index)
    End Function
End Class

Public Class Xml
    Private node As XElement

    Public Sub LoadXmlFile(ByVal path As String)
        node = XElement.Load(path)
    End Sub

    Public Sub FirstChild2()
        ' Throws when the node has no child elements, unlike Chilkat, whose FirstChild2 returns
        ' False instead.
        node = node.Elements().First()
    End Sub

    Public Function FindNextRecord(ByVal tag As String, ByVal content As String) As Xml
        Dim found = {node}.Concat(node.ElementsAfterSelf()).FirstOrDefault(Function(e) e.Element(tag)?.Value = content)
        Return If(found Is Nothing, Nothing, New Xml With {.node = found})
    End Function

    Public Function GetChildContent(ByVal tag As String) As String
        Return node.Element(tag)?.Value
    End Function
End Class
