' Stand-in for the scripting runtime's FileSystemObject (ProgId Scripting.FileSystemObject),
' which CreateObject finds through its ProgId attribute: text files over System.IO.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        ''' <summary>
        ''' Each line is written through to the file, so it is whole even if Close is never called.
        ''' </summary>
        Public Function CreateTextFile(ByVal sFilename As String, ByVal bOverwrite As Boolean) As TextStream
            Return New TextStream(New StreamWriter(New FileStream(sFilename, If(bOverwrite, FileMode.Create, FileMode.CreateNew))) With {.AutoFlush = True})
        End Function

    End Class

    Public Class TextStream
        Private ReadOnly oWriter As StreamWriter

        Friend Sub New(ByVal oWriter As StreamWriter)
            Me.oWriter = oWriter
        End Sub

        Public Sub WriteLine(ByVal sText As String)
            oWriter.WriteLine(sText)
        End Sub

        Public Sub Close()
            oWriter.Close()
        End Sub
    End Class

End Namespace
