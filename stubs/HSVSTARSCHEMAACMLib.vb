' Stand-in for the application server's extended-analytics library HSVSTARSCHEMAACMLib: instead
' of star schema tables in a database, an extract writes the chosen cells of the stand-in's data
' file (ServerData) as lines of a plain text file, <DSN>_<prefix>.txt in the current folder.
Imports System.IO
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports HSVSESSIONLib

Namespace HSVSTARSCHEMAACMLib

    Public Enum EA_TASK_STATUS_FLAGS
        STF_INITIALIZE
        STF_ASYNCH_TASK_WAITING
        STF_ASYNCH_TASK_QUEUED
        STF_EXPORT_METADATA
        STF_EXPORT_DATA
        STF_TASK_COMPLETED
        STF_TASK_COMPLETED_WITH_ERRORS
        STF_TASK_CANCELED
    End Enum

    Public Class HsvStarSchemaACM
        Private Const RECORDS_PER_STEP As Integer = 4

        Private oSession As HsvSession
        Private eStatus As EA_TASK_STATUS_FLAGS
        Private sRecords As List(Of String)
        Private nExported As Integer
        Private lLastError As Integer
        Private sFile As String

        Public Sub SetSession(ByVal oSession As Object)
            Me.oSession = oSession
        End Sub

        ''' <summary>
        ''' Starts the extract of every cell whose members lie in the thirteen lists (scenarios,
        ''' years, periods, views, entities, parents, values, accounts, intercompany partners and
        ''' Custom1 to Custom4); Nothing for a list means all its members. A label that the
        ''' application lacks makes the task end with errors. GetAsynchronousTaskStatus moves it on.
        ''' </summary>
        Public Sub CreateStarSchema(ByVal sDSN As String, ByVal sPrefix As String, ByVal lOption1 As Integer, ByVal lOption2 As Integer, ByVal bOverwrite As Boolean,
                                    ByVal vScenarios As Object, ByVal vYears As Object, ByVal vPeriods As Object, ByVal vViews As Object, ByVal vEntities As Object, ByVal vParents As Object,
                                    ByVal vValues As Object, ByVal vAccounts As Object, ByVal vICPs As Object, ByVal vCustom1 As Object, ByVal vCustom2 As Object, ByVal vCustom3 As Object, ByVal vCustom4 As Object)
            Dim vLists() As Object = {vScenarios, vYears, vPeriods, vViews, vEntities, vParents, vValues, vAccounts, vICPs, vCustom1, vCustom2, vCustom3, vCustom4}
            Dim oChosen(12) As HashSet(Of String)

            lLastError = 0
            For i As Integer = 0 To 12
                If vLists(i) IsNot Nothing Then
                    oChosen(i) = New HashSet(Of String)
                    For Each vLabel As Object In vLists(i)
                        Try
                            oChosen(i).Add(CStr(oSession.Metadata.Dimension(ServerData.CellDims(i)).GetItemID(CStr(vLabel))))
                        Catch ex As COMException
                            lLastError = ex.ErrorCode
                        End Try
                    Next
                End If
            Next

            sRecords = New List(Of String)
            For Each oCell As KeyValuePair(Of String, Double) In ServerData.Cells
                Dim sIDs() As String = oCell.Key.Split(","c)
                If Enumerable.Range(0, 13).All(Function(i) oChosen(i) Is Nothing OrElse oChosen(i).Contains(sIDs(i))) Then
                    sRecords.Add(ServerData.KeyToLabels(oCell.Key) & "|" & oCell.Value.ToString(CultureInfo.InvariantCulture))
                End If
            Next

            sFile = sDSN & "_" & sPrefix & ".txt"
            If bOverwrite Then File.WriteAllText(sFile, "")
            nExported = 0
            eStatus = CType(-1, EA_TASK_STATUS_FLAGS)
        End Sub

        ''' <summary>
        ''' Moves the task one step: through the statuses up to STF_EXPORT_DATA, then a few records
        ''' a call, then to its end. Running stays True until the task has ended.
        ''' </summary>
        Public Sub GetAsynchronousTaskStatus(ByRef lStatus As Integer, ByRef dTotalRecords As Double, ByRef dCurrentRecord As Double, ByRef bRunning As Boolean, ByRef lError As Integer)
            If eStatus < EA_TASK_STATUS_FLAGS.STF_EXPORT_DATA Then
                eStatus += 1
            ElseIf eStatus = EA_TASK_STATUS_FLAGS.STF_EXPORT_DATA Then
                Dim nCount As Integer = Math.Min(RECORDS_PER_STEP, sRecords.Count - nExported)
                File.AppendAllLines(sFile, sRecords.GetRange(nExported, nCount))
                nExported += nCount
                If nExported = sRecords.Count Then
                    eStatus = If(lLastError = 0, EA_TASK_STATUS_FLAGS.STF_TASK_COMPLETED, EA_TASK_STATUS_FLAGS.STF_TASK_COMPLETED_WITH_ERRORS)
                End If
            End If
            lStatus = eStatus
            dTotalRecords = sRecords.Count
            dCurrentRecord = nExported
            bRunning = eStatus < EA_TASK_STATUS_FLAGS.STF_TASK_COMPLETED
            lError = lLastError
        End Sub

        Public Sub QuitAsynchronousTask()
            eStatus = EA_TASK_STATUS_FLAGS.STF_TASK_CANCELED
        End Sub
    End Class

End Namespace
