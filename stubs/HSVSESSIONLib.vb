' Stand-in for the application server's client library HSVSESSIONLib: a session on an open
' application of the stand-in's data file (ServerData).
Imports System.Runtime.InteropServices
Imports HSVDATALib
Imports HSVMETADATALib
Imports HSVSTARSCHEMAACMLib

Namespace HSVSESSIONLib

    Public Class HsvSession
        Public ReadOnly Property Metadata As New HsvMetadata
        Public ReadOnly Property Data As New HsvData

        ''' <summary>
        ''' Creates the server-side object whose class name ends the ProgId; the star schema object
        ''' is the only one.
        ''' </summary>
        Public Function CreateObject(ByVal sProgId As String) As Object
            If sProgId.EndsWith(".HsvStarSchemaACM") Then Return New HsvStarSchemaACM
            Throw New COMException("Class not registered: " & sProgId, &H80040154)
        End Function
    End Class

End Namespace
