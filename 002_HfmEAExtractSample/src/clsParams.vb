' Holds the logon, extract, log and point-of-view settings for an extract run, filled from an XML
' parameters file. LoadParams parses the file and passes each top-level section to a loader that
' matches on its name. Most loaders copy child element text into the public fields. The POV loader
' builds one label array per dimension through SetPOVMemberArrays, and GetPOVList reads those
' arrays back. The log path starts at a default from the constructor and is restored to it if the
' file supplies an empty one.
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
	''' Indexed by dimension number: each slot holds that dimension's member labels as an array, and
	''' slot 12 holds the parents of dimension 4's members, in the same order as its labels.
	''' </summary>
	Private vaPOVParams(13) As Object
	
	Private Sub Class_Initialize_Renamed()
		sLogPath = "C:\EABatchExtractLog.log"
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
		
	End Sub

	
	''' <summary>
	''' Returns the label array stored for nDim, or Nothing when no member of that dimension was
	''' loaded; passing 12 gives dimension 4's parents.
	''' </summary>
	Public Function GetPOVList(ByRef nDim As Integer) As Object
		
		GetPOVList = vaPOVParams(nDim)
	End Function
	
	''' <summary>
	''' Loads the XML parameters file: its Logon, Extract, POV and Log sections. False when the
	''' file can't be read or a section fails.
	''' </summary>
	Public Function LoadParams(ByRef sFilename As String) As Boolean
		
		Dim oDoc As MSXML2.DOMDocument
		Dim oSection As MSXML2.IXMLDOMNode
		Dim index As Object
		
		On Error GoTo ErrHandler
		
		LoadParams = False
		oDoc = New MSXML2.DOMDocument
		oDoc.async = False
		' With async off, load returns only after parsing, so False here means the file couldn't
		' be read or parsed, and no section is looked at.
		If Not oDoc.load(sFilename) Then Exit Function
		For index = 0 To oDoc.documentElement.childNodes.length - 1
			oSection = oDoc.documentElement.childNodes.item(index)
			' Sections are handled in document order and unknown names are skipped; the first
			' failing section ends the load, leaving values set by earlier sections in place.
			Select Case oSection.nodeName
				Case "Logon"
					If Not LoadLogonParams(oSection) Then Exit Function
				Case "Extract"
					If Not LoadExtractParams(oSection) Then Exit Function
				Case "POV"
					If Not LoadPOVParams(oSection) Then Exit Function
				Case "Log"
					If Not LoadLogParams(oSection) Then Exit Function
			End Select
		Next 
		LoadParams = True
		
		Exit Function
ErrHandler: 
		
		LoadParams = False
	End Function
	
	Private Function LoadLogonParams(ByRef oLogonInfo As MSXML2.IXMLDOMNode) As Boolean
		
		Dim index As Object
		
		On Error GoTo ErrHandler
		
		LoadLogonParams = False
		For index = 0 To oLogonInfo.childNodes.length - 1
			Select Case oLogonInfo.childNodes.item(index).nodeName
				Case "Server"
					sServer = oLogonInfo.childNodes.item(index).nodeTypedValue
				Case "Application"
					sApplication = oLogonInfo.childNodes.item(index).nodeTypedValue
				Case "Domain"
					sDomain = oLogonInfo.childNodes.item(index).nodeTypedValue
				Case "User"
					sUser = oLogonInfo.childNodes.item(index).nodeTypedValue
				Case "Password"
					sPass = oLogonInfo.childNodes.item(index).nodeTypedValue
			End Select
		Next 
		LoadLogonParams = True
		
		Exit Function
ErrHandler: 
		
		LoadLogonParams = False
	End Function
	
	Private Function LoadExtractParams(ByRef oExtractInfo As MSXML2.IXMLDOMNode) As Boolean
		
		Dim index As Object
		
		On Error GoTo ErrHandler
		
		LoadExtractParams = False
		For index = 0 To oExtractInfo.childNodes.length - 1
			Select Case oExtractInfo.childNodes.item(index).nodeName
				Case "DSN"
					sDSN = oExtractInfo.childNodes.item(index).nodeTypedValue
				Case "Prefix"
					sExtractPrefix = oExtractInfo.childNodes.item(index).nodeTypedValue
			End Select
		Next 
		LoadExtractParams = True
		
		Exit Function
ErrHandler: 
		
		LoadExtractParams = False
	End Function
	
	''' <summary>
	''' Each Member element holds its Dimension, its Label and, for dimension 4, its Parent; the
	''' members of a dimension are numbered from 0 in the order they come.
	''' </summary>
	Private Function LoadPOVParams(ByRef oPOVInfo As MSXML2.IXMLDOMNode) As Boolean
		
		Dim index As Object
		Dim item As Object
		Dim oMember As MSXML2.IXMLDOMNode
		' Next free index for each dimension from 0 to 11; a Dimension value outside that range
		' raises an error, which makes the whole POV section fail.
		Dim nCount(11) As Integer
		Dim nDim As Integer
		Dim sLabel As String
		Dim sParent As String
		
		On Error GoTo ErrHandler
		
		LoadPOVParams = False
		For index = 0 To oPOVInfo.childNodes.length - 1
			oMember = oPOVInfo.childNodes.item(index)
			If oMember.nodeName = "Member" Then
				' Cleared for each member so that a missing Label or Parent element gives an empty
				' string rather than the previous member's value.
				sLabel = ""
				sParent = ""
				For item = 0 To oMember.childNodes.length - 1
					Select Case oMember.childNodes.item(item).nodeName
						Case "Dimension"
							nDim = oMember.childNodes.item(item).nodeTypedValue
						Case "Label"
							sLabel = oMember.childNodes.item(item).nodeTypedValue
						Case "Parent"
							sParent = oMember.childNodes.item(item).nodeTypedValue
					End Select
				Next 
				If Not SetPOVMemberArrays(nDim, nCount(nDim), sLabel, sParent) Then Exit Function
				' The count moves on only after the member was stored, so indexes stay contiguous
				' from 0.
				nCount(nDim) = nCount(nDim) + 1
			End If
		Next 
		LoadPOVParams = True
		
		Exit Function
ErrHandler: 
		
		LoadPOVParams = False
	End Function
	
	Private Function LoadLogParams(ByRef oLogInfo As MSXML2.IXMLDOMNode) As Boolean
		
		Dim index As Object
		
		On Error GoTo ErrHandler
		
		LoadLogParams = False
		For index = 0 To oLogInfo.childNodes.length - 1
			Select Case oLogInfo.childNodes.item(index).nodeName
				Case "LogPath"
					sLogPath = oLogInfo.childNodes.item(index).nodeTypedValue
			End Select
		Next 
		' An empty LogPath element would leave the path blank, so the constructor's default is put
		' back.
		If Len(sLogPath) < 1 Then sLogPath = "C:\EABatchExtractLog.log"
		LoadLogParams = True
		
		Exit Function
ErrHandler: 
		
		LoadLogParams = False
	End Function
	
	Public Function SetPOVMemberArrays(ByRef nDim As Integer, ByRef nIndex As Integer, ByRef sLabel As String, ByRef sParent As String) As Boolean
		
		Dim vaTempLabel As Object
		Dim vaTempParent As Object
		
		On Error GoTo ErrHandler
		
		SetPOVMemberArrays = False
		
		' Works on copies so the stored arrays change only when every step succeeds; the parent
		' array is read for every dimension but written back only for dimension 4.
		vaTempParent = vaPOVParams(12)
		vaTempLabel = vaPOVParams(nDim)
		' The slot of a dimension with no members yet is Nothing, so a one-element array is built
		' for its first member.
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
			
			' ReDim Preserve grows the array to nIndex+1 elements and keeps the earlier entries.
			' For example, dimension 4 members A (parent P) and then B (parent Q) give slot 4 =
			' {A, B} and slot 12 = {P, Q}.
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
ErrHandler: 
		SetPOVMemberArrays = False
		MsgBox(Err.Description)
		
	End Function
End Class
