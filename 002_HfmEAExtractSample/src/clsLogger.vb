Option Strict Off
Option Explicit On

Partial Friend Class clsLogger
	Private oFile As Object
	Private logFile As Object
	
	Private Sub Class_Terminate_Renamed()
		CloseFile()
	End Sub
	
	Public Function Initialize(ByRef sFilename As String) As Boolean
		' Any error yields False instead of raising.
		On Error GoTo ErrHandler
		
		Initialize = False
		CloseFile()
		
		oFile = CreateObject("Scripting.FileSystemObject")
		If oFile Is Nothing Then GoTo Failed
		' Passing True overwrites any existing file, so each run starts a fresh log.
		logFile = oFile.CreateTextFile(sFilename, True)
		If logFile Is Nothing Then GoTo ReleaseObjects
		Initialize = True
		
		Exit Function
ReleaseObjects: 
		
		oFile = Nothing
		logFile = Nothing
Failed: 
		Initialize = False
		Exit Function
ErrHandler: 
		
		Initialize = False
	End Function
	
	Public Function WriteToLog(ByRef sText As String) As Boolean
		On Error GoTo ErrHandler
		
		WriteToLog = False
		' Writes are dropped and False returned until Initialize has succeeded.
		If logFile Is Nothing Then GoTo Failed
		logFile.WriteLine(sText)
		WriteToLog = True
		
		Exit Function
Failed: 
		WriteToLog = False
		Exit Function
ErrHandler: 
		
		WriteToLog = False
	End Function
	
	''' <summary>
	''' Closes the log file, if one is open, and releases it and the file system object.
	''' </summary>
	Private Sub CloseFile()
		' It also runs from Finalize, where the file's stream may already be gone.
		On Error Resume Next
		
		If Not logFile Is Nothing Then logFile.Close()
		logFile = Nothing
		oFile = Nothing
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
	
End Class
