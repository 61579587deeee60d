' Stand-in for the application server's client library HSXSERVERLib: a cluster of the
' stand-in's data file (ServerData).
Imports System.Runtime.InteropServices

Namespace HSXSERVERLib

    Public Class HsxServer
        Private ReadOnly sCluster As String

        Friend Sub New(ByVal sCluster As String)
            Me.sCluster = sCluster
        End Sub

        ''' <summary>
        ''' The cluster's application names come back in the first two values.
        ''' </summary>
        Public Sub EnumDataSources(<Out()> ByRef vNames As Object, <Out()> ByRef vDescriptions As Object, <Out()> ByRef vProviders As Object, <Out()> ByRef vServers As Object)
            vNames = ServerData.Clusters(sCluster)
            vDescriptions = vNames
            vProviders = Nothing
            vServers = Nothing
        End Sub
    End Class

End Namespace
