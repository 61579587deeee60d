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
		On Error GoTo 1
		
		Initialize = False
		CloseFile()
		
		oFile = CreateObject("Scripting.FileSystemObject")
		If oFile Is Nothing Then GoTo l3
		' Passing True overwrites any existing file, so each run starts a fresh log.
		logFile = oFile.CreateTextFile(sFilename, True)
		If logFile Is Nothing Then GoTo l2
		Initialize = True
		
		Exit Function
l2: 
		
		oFile = Nothing
		logFile = Nothing
l3: 
		Initialize = False
		Exit Function
1: 
		
		Initialize = False
	End Function
	
	Public Function WriteToLog(ByRef sText As String) As Boolean
		On Error GoTo 1
		
		WriteToLog = False
		' Writes are dropped and False returned until Initialize has succeeded.
		If logFile Is Nothing Then GoTo l3
		logFile.WriteLine(sText)
		WriteToLog = True
		
		Exit Function
l3: 
		WriteToLog = False
		Exit Function
1: 
		
		WriteToLog = False
	End Function
	
	
End Class
