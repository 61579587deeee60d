' Keeps state shared by the forms: the logon credentials, the open session and one set of label
' strings for each member dimension. DestroyObjects drops the session reference.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Module getStart
	
	Structure memberLabels
		
		Dim sScenario As String
		
		Dim sView As String
		
		Dim sYear As String
		
		Dim sPeriod As String
		
		Dim sEntity As String
		
		Dim sParent As String
		
		Dim sValue As String
		
		Dim sIcp As String
		
		Dim sCustom1 As String
		
		Dim sCustom2 As String
		
		Dim sCustom3 As String
		
		Dim sCustom4 As String
	End Structure
	
	
	Public g_cSession As HSVSESSIONLib.HsvSession
	
	Public g_sUser As String
	Public g_sDomain As String
	Public g_sPassword As String
	
	Public tMemLabels As memberLabels
	
	
	''' <summary>
	''' Credentials are kept, so a later logon can reuse them.
	''' </summary>
	Public Sub DestroyObjects()


		g_cSession = Nothing
		
	End Sub
End Module
