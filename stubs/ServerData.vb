' Stand-in for the application server itself: the data that the stand-ins of its client
' libraries (HSXCLIENTLib, HSXSERVERLib, HSVSESSIONLib, HSVMETADATALib, HSVDATALib,
' HSVSTARSCHEMAACMLib) serve. It is read from one plain, editable file when a client library is
' first used: the file that SERVER_STANDIN_DATA names, else ServerData.txt beside the program.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices

Friend Module ServerData

    Friend Const E_FAIL As Integer = &H80004005

    ''' <summary>
    ''' The dimension of each of a cell's thirteen members, in the order GetCell takes them.
    ''' </summary>
    Friend ReadOnly CellDims() As Integer = {0, 1, 2, 3, 4, 4, 5, 6, 7, 8, 9, 10, 11}

    Friend ReadOnly Clusters As New Dictionary(Of String, String())
    Friend ReadOnly Users As New Dictionary(Of String, String)
    Friend ReadOnly Members(11) As List(Of String)
    Friend ReadOnly Accounts As New Dictionary(Of String, String())
    Friend ReadOnly Cells As New Dictionary(Of String, Double)
    Friend ReadOnly Texts As New Dictionary(Of String, String)

    Sub New()
        Dim sPath As String = Environment.GetEnvironmentVariable("SERVER_STANDIN_DATA")
        If String.IsNullOrEmpty(sPath) Then sPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServerData.txt")
        For Each sLine As String In File.ReadAllLines(sPath)
            Dim sFields() As String = sLine.Split("|"c)
            Select Case sFields(0)
                Case "cluster"
                    Clusters(sFields(1)) = sFields(2).Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                Case "user"
                    Users(sFields(1)) = sFields(2)
                Case "dimension"
                    Members(CInt(sFields(1))) = New List(Of String)(sFields(2).Split(","c))
                Case "account"
                    Accounts(sFields(1)) = sFields
                Case "cell"
                    Cells(LabelsToKey(sFields)) = Double.Parse(sFields(14), CultureInfo.InvariantCulture)
                Case "text"
                    Texts(LabelsToKey(sFields)) = sFields(14)
            End Select
        Next
    End Sub

    Friend Function CellKey(ByVal ParamArray lIDs() As Integer) As String
        Return String.Join(",", lIDs)
    End Function

    Private Function LabelsToKey(ByVal sFields() As String) As String
        Dim lIDs(12) As Integer
        For i As Integer = 0 To 12
            lIDs(i) = Members(CellDims(i)).IndexOf(sFields(i + 1))
            If lIDs(i) < 0 Then Throw New InvalidDataException("No member " & sFields(i + 1) & " in dimension " & CellDims(i))
        Next
        Return CellKey(lIDs)
    End Function

    ''' <summary>
    ''' The labels of a cell's members, split by '|', as the data file and the extract write them.
    ''' </summary>
    Friend Function KeyToLabels(ByVal sKey As String) As String
        Dim sLabels() As String = sKey.Split(","c)
        For i As Integer = 0 To 12
            sLabels(i) = Members(CellDims(i))(CInt(sLabels(i)))
        Next
        Return String.Join("|", sLabels)
    End Function

    ''' <summary>
    ''' Raises a failure the way the server's libraries do, as a COM error.
    ''' </summary>
    Friend Sub Fail(ByVal sMessage As String)
        Throw New COMException(sMessage, E_FAIL)
    End Sub

End Module
