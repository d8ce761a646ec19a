''' <summary>
''' What Form1 keeps in settings.xml through XmlSerializer.
''' </summary>
Public Class Settings
    Public TargetUser As String = String.Empty
    Public GetStatusTotal As Integer = 200
    ' One page of the timeline; the API hands out at most 200 statuses a request.
    Public GetStatusOnce As Integer = 200
    Public XmlFileName_LastView As String = String.Empty
    ' Where the statuses/... requests go; settings.xml can point it at a stand-in on this machine.
    Public BaseUrl As String = "https://twitter.com"
    Public Credentials As New UserCredentials
End Class

''' <summary>
''' The login user name and password, handed to HttpWebRequest. NetworkCredential is not used
''' because its password does not come back through XmlSerializer under Mono.
''' </summary>
Public Class UserCredentials
    Implements System.Net.ICredentials

    Public UserName As String = String.Empty
    Public Password As String = String.Empty

    Public Function GetCredential(ByVal uri As Uri, ByVal authType As String) As System.Net.NetworkCredential Implements System.Net.ICredentials.GetCredential
        Return New System.Net.NetworkCredential(UserName, Password)
    End Function
End Class
