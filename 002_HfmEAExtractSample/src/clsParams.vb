Option Strict Off
Option Explicit On

Friend Class clsParams
	
	Public sServer As String
	Public sProduct As String
	Public sApplication As String
	Public sDomain As String
	Public sUser As String
	Public sPass As String
	Public sDSN As String
	Public sExtractPrefix As String
	Public sLogPath As String
	
	''' <summary>
	''' Fourteen slots, indexes 0 to 13.
	''' </summary>
	Private vaPOVParams(13) As Object
	
	Private Sub Class_Initialize_Renamed()
		sLogPath = "C:\EABatchExtractLog.log"
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
		
	End Sub

	
	Public Function GetPOVList(ByRef nDim As Integer) As Object
		
		GetPOVList = vaPOVParams(nDim)
	End Function
	
	Private Function LoadLogParams(ByRef oLogInfo As MSXML2.IXMLDOMNode) As Boolean
		
		Dim index As Object
		
		On Error GoTo 1
		
		LoadLogParams = False
		For index = 0 To oLogInfo.childNodes.length - 1
			Select Case oLogInfo.childNodes.item(index).nodeName
				Case "LogPath"
					sLogPath = oLogInfo.childNodes.item(index).nodeTypedValue
			End Select
		Next 
		' A missing or empty LogPath node falls back to the default.
		If Len(sLogPath) < 1 Then sLogPath = "C:\EABatchExtractLog.log"
		LoadLogParams = True
		
		Exit Function
1: 
		
		LoadLogParams = False
	End Function
	
	Public Function SetPOVMemberArrays(ByRef nDim As Integer, ByRef nIndex As Integer, ByRef sLabel As String, ByRef sParent As String) As Boolean
		
		Dim vaTempLabel As Object
		Dim vaTempParent As Object
		
		On Error GoTo 1
		
		SetPOVMemberArrays = False
		
		' Slot 12 holds parent labels paired by index with dimension 4's labels; it is only
		' written when nDim is 4.
		vaTempParent = vaPOVParams(12)
		vaTempLabel = vaPOVParams(nDim)
		' The first member for a dimension is always stored at index 0, whatever nIndex is.
		If IsNothing(vaTempLabel) Then
			If nDim = 4 Then
				ReDim vaTempLabel(0)
				ReDim vaTempParent(0)
				vaTempLabel(0) = sLabel
				vaTempParent(0) = sParent
			Else
				ReDim vaTempLabel(0)
				vaTempLabel(0) = sLabel
			End If
		ElseIf nDim = 4 Then 
			
			' Preserve keeps earlier entries; a smaller nIndex truncates the list, a larger one
			' leaves unset gaps.
			ReDim Preserve vaTempLabel(nIndex)
			ReDim Preserve vaTempParent(nIndex)
			
			vaTempLabel(nIndex) = sLabel
			vaTempParent(nIndex) = sParent
		Else
			ReDim Preserve vaTempLabel(nIndex)
			vaTempLabel(nIndex) = sLabel
		End If
		
		If Err.Number = 0 Then
			vaPOVParams(nDim) = vaTempLabel
			If nDim = 4 Then vaPOVParams(12) = vaTempParent
			SetPOVMemberArrays = True
		Else
			SetPOVMemberArrays = False
			MsgBox(Err.Description)
		End If
		
		Exit Function
1: 
		SetPOVMemberArrays = False
		MsgBox(Err.Description)
		
	End Function
End Class
