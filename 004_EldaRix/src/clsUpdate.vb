''' <summary>
''' Carries a version string, release notes and a URL as public fields.
''' </summary>
Public Class clsUpdate

    Public Version As String
    Public ReleaseNotes As String
    Public URL As String

End Class
