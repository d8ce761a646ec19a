''' <summary>
''' What a fetch button hands to BackgroundWorker1: the document the pages are merged into, and
''' which timeline to request.
''' </summary>
Public Class BGWtwitterRequestParam
    Public XmlDocument As Xml.XmlDocument
    Public TwitterRequestParam As New TwitterRequestParam
End Class

Public Class TwitterRequestParam
    ' "user_timeline" or "friends_timeline"
    Public RequestUrl As String
End Class
