' Stand-in for the application server's client library HSXCLIENTLib: logs on and opens an
' application against the stand-in's data file (ServerData); no server is contacted.
Imports System.Runtime.InteropServices
Imports HSVSESSIONLib
Imports HSXSERVERLib

Namespace HSXCLIENTLib

    Public Class HsxClient
        Private sUser As String
        Private sPassword As String

        Public Function EnumRegisteredClusterNames() As Object
            Return ServerData.Clusters.Keys.ToArray()
        End Function

        Public Function GetServerOnCluster(ByVal sCluster As String) As HsxServer
            If Not ServerData.Clusters.ContainsKey(sCluster) Then ServerData.Fail("Unknown cluster: " & sCluster)
            Return New HsxServer(sCluster)
        End Function

        Public Sub SetLogonInfoSSO(ByVal sDomain As String, ByVal sUser As String, ByVal sToken As String, ByVal sPassword As String)
            Me.sUser = sUser
            Me.sPassword = sPassword
        End Sub

        Public Sub OpenApplication(ByVal sCluster As String, ByVal sProduct As String, ByVal sApplication As String, <Out()> ByRef oServer As Object, <Out()> ByRef oSession As Object)
            Dim cServer As HsxServer = GetServerOnCluster(sCluster)
            Dim sKnownPassword As String = Nothing
            If Array.IndexOf(ServerData.Clusters(sCluster), sApplication) < 0 Then ServerData.Fail("Unknown application: " & sApplication)
            If sUser Is Nothing OrElse Not ServerData.Users.TryGetValue(sUser, sKnownPassword) OrElse sKnownPassword <> sPassword Then
                ServerData.Fail("Invalid user name or password.")
            End If
            oServer = cServer
            oSession = New HsvSession()
        End Sub
    End Class

    Public Class HsxClientClass
        Inherits HsxClient
    End Class

End Namespace
