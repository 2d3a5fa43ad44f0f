''' <summary>
''' Downloads a page as UTF-8 text and returns the text between the first start marker and the next
''' end marker; duqu chains gets into jiequ.
''' </summary>
Public Class caijilei
    Public Function gets(ByVal url As String)
        Dim Client As Net.WebClient, StrHtml As Object
        Client = New Net.WebClient
        Using Client
            StrHtml = System.Text.Encoding.UTF8.GetString(Client.DownloadData(url))
        End Using
        Return StrHtml
    End Function
    Public Function duqu(ByVal url As String, ByVal kaishi As String, ByVal jieshu As String) As String
        Dim temp As String = gets(url)
        Return jiequ(temp, kaishi, jieshu)
    End Function
    Public Function jiequ(ByVal strTemp As String, ByVal kaishi As String, ByVal jieshu As String) As String
        ' A missing start marker makes IndexOf return -1, so iStart falls below Len(kaishi) and
        ' the check throws; with "a[x]b", "[" and "]", iStart is 2, iEnd is 2, giving "x".
        Dim iStart As Integer = strTemp.IndexOf(kaishi) + Len(kaishi)
        If iStart < Len(kaishi) Then Throw New ArgumentOutOfRangeException("kaishi")
        Dim iEnd As Integer = strTemp.IndexOf(jieshu, iStart) - 1
        Return strTemp.Substring(iStart, iEnd - iStart + 1)
    End Function
End Class
