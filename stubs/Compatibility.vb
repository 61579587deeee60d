' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not
' on this machine: the two members of VB6 that the programs call.
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility

    Public Module VB6

        Public Function GetItemString(ByVal oList As ComboBox, ByVal nIndex As Integer) As String
            Return oList.GetItemText(oList.Items(nIndex))
        End Function

        ''' <summary>
        ''' A shallow copy of the array; Nothing stays Nothing.
        ''' </summary>
        Public Function CopyArray(ByVal aSource As Array) As Array
            If aSource Is Nothing Then Return Nothing
            Return CType(aSource.Clone(), Array)
        End Function

    End Module

End Namespace
