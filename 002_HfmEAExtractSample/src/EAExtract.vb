' Builds, for each dimension slot, a list of member labels read from a parameters file, then
' connects to a Financial Management application and starts an asynchronous star-schema extract
' with those lists, polling until the server reports the task is done. Main drives the steps in a
' fixed order: load parameters and logger, fill vSelectedPOVMembers through SetPOVMemberArrays,
' then HFMConnect, StartExtract and WaitForCompletion. Each later step depends on module fields
' set by an earlier one, chiefly oStarSchema, which HFMConnect creates and the extract and polling
' calls use. Every step logs its progress through oLog, and a failing step ends the run.
Option Explicit On
Imports Msxml2
Imports HSVSESSIONLib
Imports System.Threading
Imports HSXSERVERLib
Imports HSVSTARSCHEMAACMLib
Imports HSXCLIENTLib
Imports System.Diagnostics
Imports HSVMETADATALib

Module EAExtract

    Private oClient As New HsxClient
    Dim oSession As HsvSession
    Dim oServer As HsxServer
    Private oStarSchema As HsvStarSchemaACM
    Private oMetadata As HsvMetadata
    Private sProduct As String
    ''' <summary>
    ''' Fourteen slots (0 to 13), each holding Nothing or an array of trimmed member labels; Main
    ''' fills slots 0 to 12, and StartExtract passes slot 12 right after slot 4.
    ''' </summary>
    Private vSelectedPOVMembers(13) As Object
    Private oLog As clsLogger
    Private oParams As clsParams

    ''' <summary>
    ''' Runs the extract that the parameters file named by the first argument describes, and logs
    ''' each step. It stops at the first step that fails.
    ''' </summary>
    Public Sub Main(ByVal args() As String)
        Dim bLoaded As Boolean
        Dim nDim As Integer
        Dim nIndex As Integer
        Dim vaMembers As Object

        oLog = New clsLogger
        oParams = New clsParams

        ' Parameters load before the logger starts because the log path comes from them; Main
        ' needs at least one argument, since args(0) is read unguarded.
        bLoaded = oParams.LoadParams(args(0))
        oLog.Initialize(oParams.sLogPath)
        If Not bLoaded Then
            oLog.WriteToLog("Unable to load the parameters file " & args(0))
            Exit Sub
        End If

        ' Slot 12 holds the parents of dimension 4's members.
        For nDim = 0 To 12
            vaMembers = oParams.GetPOVList(nDim)
            If Not IsNothing(vaMembers) Then
                For nIndex = 0 To UBound(vaMembers)
                    ' A failed member assignment ends Main before any connection is attempted.
                    If Not SetPOVMemberArrays(nDim, nIndex, vaMembers(nIndex)) Then Exit Sub
                Next
            End If
        Next

        ' StartExtract runs only after a successful connect because it uses the oStarSchema object
        ' created there, and polling starts only once the extract was accepted.
        If HFMConnect() Then
            If StartExtract() Then WaitForCompletion()
        End If
    End Sub

    Public Function HFMConnect() As Boolean

        ' Any run-time error jumps to the handler, which logs it; the function then returns the
        ' False set just below.
        On Error GoTo ErrHandlerExit

        HFMConnect = False

        oLog.WriteToLog("Starting HFMConnect...")

        sProduct = "Financial Management"

        oClient = New HsxClient
        If oClient Is Nothing Or Err.Number <> 0 Then
            oLog.WriteToLog("Unable to create the HsxClient object!  Error:" & Err.Description)
            Exit Function
        End If

        oClient.SetLogonInfoSSO(oParams.sDomain, oParams.sUser, "", oParams.sPass)
        If Err.Number <> 0 Then
            oLog.WriteToLog("Unable to set login information!  Error:" & Err.Description)
            Exit Function
        End If

        ' OpenApplication hands back the server and session objects through its last two
        ' arguments, so both are checked for Nothing afterwards.
        oClient.OpenApplication(oParams.sServer, sProduct, oParams.sApplication, oServer, oSession)
        If Err.Number <> 0 Or oSession Is Nothing Or oServer Is Nothing Then
            oLog.WriteToLog("OpenApplication failed!  Error:" & Err.Description)
            Exit Function
        End If

        ' The star-schema object is created through the session and then bound to it with
        ' SetSession before it can run an extract.
        oStarSchema = oSession.CreateObject("Hyperion.HsvStarSchemaACM")
        If oStarSchema Is Nothing Then
            oLog.WriteToLog("Failed to create the HsvStarSchemaACM object!  Error:" & Err.Description)
            Exit Function
        End If

        oStarSchema.SetSession(oSession)
        If Err.Number <> 0 Then
            oLog.WriteToLog("Failed to set the session on the HsvStarSchemaACM object!  Error:" & Err.Description)
            Exit Function
        End If

        oMetadata = oSession.Metadata
        If oMetadata Is Nothing Then
            oLog.WriteToLog("Failed to create the HsvMetadata object!  Error:" & Err.Description)
            Exit Function
        End If

        HFMConnect = True

        oLog.WriteToLog("Connected.")

        Exit Function

ErrHandlerExit:
        Dim sMsg As String

        sMsg = "An error occurred while trying to connect to HFM!" & vbCrLf & _
               "Error: " & Err.Description & vbCrLf & _
               "Number: " & Err.Number

        oLog.WriteToLog(sMsg)

    End Function

    ''' <summary>
    ''' Checks that a DSN and a table prefix are present, then requests the extract; True means the
    ''' request was accepted, not that the extract has finished.
    ''' </summary>
    Public Function StartExtract() As Boolean

        On Error GoTo ErrHandlerExit

        StartExtract = False

        Dim nFlags As Integer = 0

        oLog.WriteToLog("Starting call to CreateStarSchema...")

        If Len(oParams.sDSN) < 1 Then
            oLog.WriteToLog("Invalid DSN selected.")
            Exit Function
        End If

        If Len(oParams.sExtractPrefix) < 1 Then
            oLog.WriteToLog("Invalid table prefix selected.")
            Exit Function
        End If

        ' Argument order matters: slots 0 to 4, then slot 12, then slots 5 to 11; a slot left as
        ' Nothing is passed as Nothing.
        oStarSchema.CreateStarSchema(oParams.sDSN, oParams.sExtractPrefix, 0, 0, True, _
            vSelectedPOVMembers(0), _
            vSelectedPOVMembers(1), _
            vSelectedPOVMembers(2), _
            vSelectedPOVMembers(3), _
            vSelectedPOVMembers(4), _
            vSelectedPOVMembers(12), _
            vSelectedPOVMembers(5), vSelectedPOVMembers(6), _
            vSelectedPOVMembers(7), vSelectedPOVMembers(8), _
            vSelectedPOVMembers(9), vSelectedPOVMembers(10), _
            vSelectedPOVMembers(11))

        StartExtract = True

        oLog.WriteToLog("Asynchronous processing started.")

        Exit Function

ErrHandlerExit:
        Dim sMsg As String

        sMsg = "An error occurred while trying to start the HFM Extended Analytics Extract!" & vbCrLf & vbCrLf & _
               "Error: " & Err.Description & vbCrLf & _
               "Number: " & Err.Number

        oLog.WriteToLog(sMsg)

    End Function

    ''' <summary>
    ''' Polls the extract's status once a second until the server reports it is no longer running;
    ''' returns True only when the loop ends without an error.
    ''' </summary>
    Public Function WaitForCompletion() As Boolean

        On Error GoTo ErrHandlerExit

        WaitForCompletion = False

        Dim bTaskStillGoing As Boolean = True
        Dim nStatusFlags As Integer = 0
        Dim nCurrentTaskIndex As Integer = 0
        Dim fPercentComplete As Double = 0.0
        Dim fElapsedTimeInSeconds As Double = 0
        Dim sMsg As String

        oLog.WriteToLog("Starting process status loop...")

        ' Without a star-schema object there is nothing to poll, so this goes straight to the
        ' error handler and returns False.
        If oStarSchema Is Nothing Then
            GoTo ErrHandlerExit
        End If

        ' The flag starts True, so at least one poll happens; it changes only when
        ' GetAsynchronousTaskStatus writes it back, so the loop ends on that report or on an
        ' error.
        Do While bTaskStillGoing

            Thread.Sleep(1000)

            oLog.WriteToLog("Calling HsvStarSchemaACM::GetAsynchronousTaskStatus...")

            oStarSchema.GetAsynchronousTaskStatus(nStatusFlags, _
                                                  fPercentComplete, _
                                                  fElapsedTimeInSeconds, _
                                                  bTaskStillGoing, _
                                                  nCurrentTaskIndex)

        Loop

        oLog.WriteToLog("Process status loop completed.")

        WaitForCompletion = True

        Exit Function

ErrHandlerExit:
        sMsg = "An error occurred while running the process status timer!" & vbCrLf & vbCrLf & _
               "Error: " & Err.Description & vbCrLf & _
               "Number: " & Err.Number

        oLog.WriteToLog(sMsg)

    End Function

    ''' <summary>
    ''' Grows the label array for slot nDim by one entry per call, trimming the label. For members
    ''' "A", "B", "C" at nIndex 0, 1, 2: the first call creates a one-element array holding "A", the
    ''' next resizes to 0..1 keeping "A" and adds "B", the last resizes to 0..2. Returns False on
    ''' error so Main stops.
    ''' </summary>
    Public Function SetPOVMemberArrays(ByRef nDim As Integer, ByRef nIndex As Integer, _
        ByRef sMemberName As String) As Boolean

        On Error GoTo ErrHandlerExit

        SetPOVMemberArrays = False

        ' Nothing for a slot's first member, which selects the branch that creates a fresh array.
        Dim oPOVTemp As Object = vSelectedPOVMembers(nDim)

        oLog.WriteToLog("Adding dimension member " & sMemberName & " to dimension " & nDim)

        'Create/add new member to array

        If IsNothing(oPOVTemp) Then
            ' The first array always has one element at index 0, whatever nIndex is.
            ReDim oPOVTemp(0)
            oPOVTemp(0) = Trim(sMemberName)
        Else
            ReDim Preserve oPOVTemp(nIndex)
            oPOVTemp(nIndex) = Trim(sMemberName)
        End If

        If Err.Number <> 0 Then
            oLog.WriteToLog("Unable to set member label for index" & nIndex & _
                            "!  Error: " & Err.Description & "  Number: " & Err.Number)
            Exit Function
        End If

        ' ReDim produces a new array, so the slot must be reassigned or it keeps the old, shorter
        ' array.
        vSelectedPOVMembers(nDim) = oPOVTemp

        If Err.Number <> 0 Then
            oLog.WriteToLog("Unable to set member label for index" & nIndex & _
                            "!  Error: " & Err.Description & "  Number: " & Err.Number)
            Exit Function
        End If

        SetPOVMemberArrays = True

        Exit Function

ErrHandlerExit:
        Dim sMsg As String

        sMsg = "An error occurred while trying to set a POV member!" & vbCrLf & _
               "Error: " & Err.Description & vbCrLf & _
               "Number: " & Err.Number

        oLog.WriteToLog(sMsg)

    End Function

End Module
