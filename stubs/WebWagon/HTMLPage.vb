' Stand-in for the WebWagon library, which no registry serves: only the members that frmmain calls.
' LoadSource downloads a page (WebClient honours http_proxy), Source is its text, GetHRefs its href values.
Imports System.Net
Imports System.Text.RegularExpressions

Namespace WebWagon
    Public Class HTMLPage
        Private pageSource As String = String.Empty

        Public Sub LoadSource(ByVal url As String)
            Using client As New WebClient()
                pageSource = client.DownloadString(url)
            End Using
        End Sub

        Public ReadOnly Property Source As String
            Get
                Return pageSource
            End Get
        End Property

        ' Every href attribute's value, in page order, exactly as written.
        Public Function GetHRefs() As String()
            Dim found = Regex.Matches(pageSource, "href\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+))", RegexOptions.IgnoreCase)
            Dim hrefs(found.Count - 1) As String
            For i = 0 To found.Count - 1
                hrefs(i) = found(i).Groups(1).Value & found(i).Groups(2).Value & found(i).Groups(3).Value
            Next
            Return hrefs
        End Function
    End Class
End Namespace
