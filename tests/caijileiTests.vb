Public Class caijileiTests
    ' Writes body as UTF-8 to a temporary file and returns its file:// URI.
    Private Shared Function Page(ByVal body As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, body)
        Return New Uri(path).AbsoluteUri
    End Function

    <Fact>
    Public Sub GetsDecodesUtf8WhateverTheDeclaredCharset()
        ' The gbk declaration contradicts the UTF-8 bytes Page writes, so a match shows the
        ' declared charset is not used.
        Dim body As String = "<meta charset=""gbk""><p>采集</p>"
        Assert.Equal(body, CStr(New caiji.caijilei().gets(Page(body))))
    End Sub

    <Fact>
    Public Sub DuquReturnsTheFirstMarkedText()
        Assert.Equal("x", New caiji.caijilei().duqu(Page("<b>x</b><b>y</b>"), "<b>", "</b>"))
    End Sub

    <Fact>
    Public Sub JiequThrowsWithoutAMarker()
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() New caiji.caijilei().jiequ("<b>x", "<b>", "</b>"))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() New caiji.caijilei().jiequ("ab</b>", "<b>", "</b>"))
    End Sub
End Class
