' Replacement for the VideoLibrary (libvideo) package, which no registry here serves: only the members
' that Form1 calls. GetVideo asks <YOUTUBE_ADDRESS>/watch?v=<id> (unset: the video site) for the
' video's page, in form encoding: title=<title>&ext=<extension>&url=<stream address>&ciphered=<True|False>.

Public Class YouTube
    Public Shared ReadOnly [Default] As New YouTube

    Public Function GetVideo(url As String) As YouTubeVideo
        Dim address As String = If(Environment.GetEnvironmentVariable("YOUTUBE_ADDRESS"), "https://www.youtube.com")
        Dim id As String = HttpUtility.ParseQueryString(New Uri(url).Query)("v")
        Return New YouTubeVideo(HttpUtility.ParseQueryString(New WebClient().DownloadString(address + "/watch?v=" + id)))
    End Function
End Class

Public Class YouTubeVideo
    Public ReadOnly FullName As String
    Public ReadOnly IsEncrypted As Boolean
    Private ReadOnly streamAddress As String

    Friend Sub New(page As NameValueCollection)
        FullName = page("title") + "." + page("ext")
        IsEncrypted = CBool(page("ciphered"))
        streamAddress = page("url")
    End Sub

    Public Function GetBytes() As Byte()
        Return New WebClient().DownloadData(streamAddress)
    End Function
End Class
