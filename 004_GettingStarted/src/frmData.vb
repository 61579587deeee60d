' Reads and writes one data cell through the session's HsvData object, with every coordinate
' except the account fixed when the form loads. On load, GetMemberLabels copies
' dimension-name/label pairs from members.txt into getStart.tMemLabels, and GetMemberID turns each
' label into a member ID kept in the form's fields. Choosing income or expense calls ShowAccounts,
' which fills the combo through GetAccountsToUse. It uses the custom-member IDs already loaded, so
' load must come first. The Get and Set buttons turn the chosen account label into an ID and pass
' it to GetCell or SetCell together with the stored IDs.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmData
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' These twelve fields hold member IDs set once in frmData_Load; each GetCell and SetCell call
	''' passes them unchanged as the cell's coordinates.
	''' </summary>
	Private lView As Integer
	Private lScenario As Integer
	Private lYear As Integer
	Private lEntity As Integer
	Private lPeriod As Integer
	Private lParent As Integer
	Private lICP As Integer
	Private lValue As Integer
	Private lCustom1 As Integer
	Private lCustom3 As Integer
	Private lCustom2 As Integer
	Private lCustom4 As Integer
	
	
	''' <summary>
	''' Enables the combo and both data buttons, then empties the account list and shown value so
	''' each refill in ShowAccounts starts from nothing.
	''' </summary>
	Private Sub ConfigFormControls()
		If Not ComboAccts.Enabled Then
			ComboAccts.Enabled = True
		End If
		If Not cmbGetData.Enabled Then
			cmbGetData.Enabled = True
		End If
		If Not cmbSetData.Enabled Then
			cmbSetData.Enabled = True
		End If
		ComboAccts.Items.Clear()
		lblGetData.Text = ""
	End Sub
	
	Private Sub cmbClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbClose.Click
		' Objects held by getStart are released first, since End below stops the program at once
		' after Close.
		getStart.DestroyObjects()
		Me.Close()
		End
	End Sub
	
	Private Sub cmbGetData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbGetData.Click
		On Error GoTo GetDataErrHandler
		
		Dim cData As HSVDATALib.HsvData
		Dim dData As Double
		Dim lIndex As Integer
		Dim lStatus As Integer
		Dim sMsg As String
		
		cData = getStart.g_cSession.Data
		With cData
			' Dimension 6 is the dimension GetAccountsToUse lists accounts from.
			lIndex = GetMemberID(6, Trim(ComboAccts.Text))
			
			'ex:  .GetCell (Scenario, Year, Period, View, Entity, _
			'    Parent, ValueDimID, MemberID, ICP, Custom1, Custom2, _
			'    Custom3, Custom4, Data, STATUS)
			
			.GetCell(lScenario, lYear, lPeriod, lView, lEntity, lParent, lValue, lIndex, lICP, lCustom1, lCustom2, lCustom3, lCustom4, dData, lStatus)
			' Str puts a leading space before a non-negative number, so 12.5 shows as " 12.5".
			lblGetData.Text = Str(dData)
		End With
		cData = Nothing
		
		Exit Sub
' A failure in GetCell lands here and the form stays open with the label unchanged.
GetDataErrHandler: 
		sMsg = "An error occurred while attempting to get data." & vbCrLf & vbCrLf
		sMsg = sMsg & "Error number: " & Hex(Err.Number)
		MsgBox(sMsg)
	End Sub
	
	Private Sub cmbSetData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSetData.Click
		On Error GoTo SetDTErrHandler
		Dim cData As HSVDATALib.HsvData
		Dim dData As Double
		Dim lIndex As Integer
		Dim lStatus As Integer
		Dim sMsg As String
		
		cData = getStart.g_cSession.Data
		With cData
			' CDbl in the SetCell call below is evaluated before the call, so empty or non-numeric
			' text jumps to SetDTErrHandler without writing anything and leaves the text box as
			' typed.
			lIndex = GetMemberID(6, Trim(ComboAccts.Text))
			
			' .SetCell (Scenario, Year, Period, View, Entity, _
			'    Parent, ValueDimID, MemberID, ICP, Custom1, Custom2, _
			'    Custom3, Custom4, Data, Status)
			
			.SetCell(lScenario, lYear, lPeriod, lView, lEntity, lParent, lValue, lIndex, lICP, lCustom1, lCustom2, lCustom3, lCustom4, CDbl(Trim(txtSetData.Text)), False)
			' Reading the cell back makes the label show the value the session returns after the
			' write, not the typed text.
			.GetCell(lScenario, lYear, lPeriod, lView, lEntity, lParent, lValue, lIndex, lICP, lCustom1, lCustom2, lCustom3, lCustom4, dData, lStatus)
			' Assigning the Double straight to Text converts it implicitly under Option Strict
			' Off, without the leading space that Str adds in cmbGetData_Click.
			lblGetData.Text = dData
			txtSetData.Text = ""
		End With
		
		Exit Sub
SetDTErrHandler: 
		sMsg = "An error occurred while attempting to set data." & vbCrLf & vbCrLf
		sMsg = sMsg & "Error number: " & Hex(Err.Number)
		MsgBox(sMsg)
	End Sub
	
	''' <summary>
	''' Closed while the Logon form is hidden (by its title bar), it closes that form as well, which
	''' ends the program.
	''' </summary>
	Private Sub frmData_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		If Not frmLogon.Visible Then frmLogon.Close()
	End Sub
	
	Private Sub optIncome_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Only the button that becomes checked acts, so the unchecking event of the other option
		' does nothing.
		If optIncome.Checked Then ShowAccounts(0)
	End Sub
	
	Private Sub optExpense_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If optExpense.Checked Then ShowAccounts(1)
	End Sub
	
	''' <summary>
	''' Lists the eligible accounts of the type (0 revenue, 1 expense) and shows the first; with
	''' none the list stays empty.
	''' </summary>
	Private Sub ShowAccounts(ByVal iType As Short)
		Dim sAccts() As String
		
		ConfigFormControls()
		' lCustom1 to lCustom4 come from frmData_Load; called earlier they would still be zero.
		sAccts = GetAccountsToUse(iType, lCustom1, lCustom2, lCustom3, lCustom4)
		If Not sAccts Is Nothing Then
			ComboAccts.Items.AddRange(sAccts)
			' Setting index 0 raises SelectedIndexChanged, which clears lblGetData again.
			ComboAccts.SelectedIndex = 0
		End If
	End Sub
	
	Private Sub ComboAccts_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboAccts.SelectedIndexChanged
		lblGetData.Text = ""
	End Sub
	
	''' <summary>
	''' Scans every member of dimension 6 and keeps the labels of accounts that are not calculated,
	''' do not use line items, are valid for all four given custom members and have type iTypeToUse.
	''' The result keeps the dimension's enumeration order. The ByRef arguments are only read.
	''' </summary>
	Public Function GetAccountsToUse(ByRef iTypeToUse As Short, ByRef lCust1 As Integer, ByRef lCust2 As Integer, ByRef lCust3 As Integer, ByRef lCust4 As Integer) As String()
		On Error GoTo GetAcctErrHandler
		Dim bIsCalc As Boolean
		Dim bCust1 As Boolean
		Dim bCust2 As Boolean
		Dim bCust3 As Boolean
		Dim bCust4 As Boolean
		Dim bUsesLineItems As Boolean
		Dim sLabel As String
		Dim iType As Short
		Dim i As Short
		Dim sMsg As String
		Dim varMemList As Object
		Dim cMetadata As HSVMETADATALib.HsvMetadata
		Dim cTree As HSVMETADATALib.IHsvTreeInfo
		Dim cAccounts As HSVMETADATALib.HsvAccounts
		Dim iAcctCount As Short ' The number of eligible accounts
		Dim sAcctList() As String ' The array of eligible accounts
		
		iAcctCount = 0
		varMemList = Nothing
		sLabel = Nothing
		sAcctList = Nothing
		
		cMetadata = getStart.g_cSession.Metadata
		cTree = cMetadata.Dimension(6)
		cTree.EnumAllMemberIDs(varMemList)
		cAccounts = cMetadata.Accounts
		
		' The checks are nested, so the four validity queries run only for non-calculated accounts
		' without line items.
		For i = LBound(varMemList) To UBound(varMemList)
			
			' See what type the account is
			cAccounts.IsCalculated(varMemList(i), bIsCalc)
			
			' If the account is not calculated, we have more to do.
			If Not bIsCalc Then
				cAccounts.UsesLineItems(varMemList(i), bUsesLineItems)
				
				' If the account does not use line items, we have more work to do.
				If Not bUsesLineItems Then
					
					' See if an account is valid for a list of members
					cMetadata.IsCustomMemberValidForAccount(8, lCust1, varMemList(i), bCust1)
					' Dimensions 8 to 11 pair with lCust1 to lCust4, the same IDs frmData_Load
					' uses for Custom1 to Custom4.
					cMetadata.IsCustomMemberValidForAccount(9, lCust2, varMemList(i), bCust2)
					cMetadata.IsCustomMemberValidForAccount(10, lCust3, varMemList(i), bCust3)
					cMetadata.IsCustomMemberValidForAccount(11, lCust4, varMemList(i), bCust4)
					
					If bCust1 And bCust2 And bCust3 And bCust4 Then
						cAccounts.GetAccountType(varMemList(i), iType)
						
						If iType = iTypeToUse Then
							cTree.GetLabel(varMemList(i), sLabel)
							' The array grows by one slot per match: with iAcctCount at 2 it
							' becomes indices 0 to 2 and the label goes into slot 2.
							ReDim Preserve sAcctList(iAcctCount)
							sAcctList(iAcctCount) = sLabel
							iAcctCount = iAcctCount + 1
						End If
					End If
				End If
			End If
		Next i
		
		' With no match sAcctList is still Nothing from its initialisation, a case ShowAccounts
		' tests for.
		GetAccountsToUse = VB6.CopyArray(sAcctList)
		cMetadata = Nothing
		cTree = Nothing
		
		Exit Function
' Unlike the Get and Set handlers, a metadata failure here ends the program after the message.
GetAcctErrHandler: 
		sMsg = "An error occurred while attempting to get a member label. Relaunch and try again." & vbCrLf & vbCrLf
		sMsg = sMsg & "Error number: " & Hex(Err.Number)
		MsgBox(sMsg)
		
		'Shutdown
		End
	End Function
	
	''' <summary>
	''' Looks the label up in the tree of the given dimension with GetItemID. Any error shows a
	''' message and ends the program, so callers never see a failed lookup.
	''' </summary>
	Public Function GetMemberID(ByRef lDimensionID As Integer, ByRef sLabel As String) As Integer
		On Error GoTo GetMemberIDHandler
		
		Dim cMetadata As HSVMETADATALib.HsvMetadata
		Dim cTree As HSVMETADATALib.IHsvTreeInfo
		Dim sMsg As String
		
		cMetadata = getStart.g_cSession.Metadata
		
		cTree = cMetadata.Dimension(lDimensionID)
		
		GetMemberID = cTree.GetItemID(sLabel)
		
		cMetadata = Nothing
		cTree = Nothing
		
		Exit Function
GetMemberIDHandler: 
		sMsg = "An error occurred while attempting to get a member label. Relaunch and try again." & vbCrLf & vbCrLf
		sMsg = sMsg & "Error number: " & Hex(Err.Number)
		MsgBox(sMsg)
		
		'Shutdown
		End
	End Function
	
	''' <summary>
	''' members.txt is read as a flat sequence of fields, a dimension name followed by its label.
	''' Names are trimmed and lower-cased before matching, unknown names are skipped, and a repeated
	''' name keeps its last label. No handler is set here, so a missing file or bad read reaches
	''' DimErrHandler in frmData_Load.
	''' </summary>
	Public Sub GetMemberLabels()
		Dim Member As String
		Dim MbrLabel As String
		Dim sMember As String
		
		Member = vbNullString
		MbrLabel = vbNullString
		
		FileOpen(1, My.Application.Info.DirectoryPath & "\members.txt", OpenMode.Input, OpenAccess.Read)
		
		Do Until EOF(1)
			' Each Input reads one field, so an odd number of fields makes the second read fail at
			' end of file.
			Input(1, Member)
			Input(1, MbrLabel)
			
			sMember = LCase(Trim(Member))
			If sMember = "scenario" Then
				getStart.tMemLabels.sScenario = MbrLabel
			ElseIf sMember = "view" Then 
				getStart.tMemLabels.sView = MbrLabel
			ElseIf sMember = "intercompany" Then 
				getStart.tMemLabels.sIcp = MbrLabel
			ElseIf sMember = "entity" Then 
				getStart.tMemLabels.sEntity = MbrLabel
			ElseIf sMember = "parent" Then 
				getStart.tMemLabels.sParent = MbrLabel
			ElseIf sMember = "value" Then 
				getStart.tMemLabels.sValue = MbrLabel
			ElseIf sMember = "custom1" Then 
				getStart.tMemLabels.sCustom1 = MbrLabel
			ElseIf sMember = "custom2" Then 
				getStart.tMemLabels.sCustom2 = MbrLabel
			ElseIf sMember = "custom3" Then 
				getStart.tMemLabels.sCustom3 = MbrLabel
			ElseIf sMember = "custom4" Then 
				getStart.tMemLabels.sCustom4 = MbrLabel
			ElseIf sMember = "year" Then 
				getStart.tMemLabels.sYear = MbrLabel
			ElseIf sMember = "period" Then 
				getStart.tMemLabels.sPeriod = MbrLabel
			End If
		Loop 
		
		FileClose(1)
	End Sub
	
	Public Sub frmData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo DimErrHandler
		
		Dim sMsg As String
		
		' Labels must be loaded before the lookups below. The first argument is the dimension ID,
		' for example 0 for scenario, 1 for year and 7 for ICP.
		GetMemberLabels()
		lScenario = GetMemberID(0, getStart.tMemLabels.sScenario)
		lView = GetMemberID(3, getStart.tMemLabels.sView)
		lICP = GetMemberID(7, getStart.tMemLabels.sIcp)
		lEntity = GetMemberID(4, getStart.tMemLabels.sEntity)
		' Parent is resolved in dimension 4, the same dimension as entity.
		lParent = GetMemberID(4, getStart.tMemLabels.sParent)
		lValue = GetMemberID(5, getStart.tMemLabels.sValue)
		lCustom1 = GetMemberID(8, getStart.tMemLabels.sCustom1)
		lCustom2 = GetMemberID(9, getStart.tMemLabels.sCustom2)
		lCustom3 = GetMemberID(10, getStart.tMemLabels.sCustom3)
		lCustom4 = GetMemberID(11, getStart.tMemLabels.sCustom4)
		lYear = GetMemberID(1, getStart.tMemLabels.sYear)
		lPeriod = GetMemberID(2, getStart.tMemLabels.sPeriod)
		
		Exit Sub
DimErrHandler: 
		sMsg = "An error occurred while attempting to get dimension members." & vbCrLf & vbCrLf
		sMsg = sMsg & "Error number: " & Hex(Err.Number)
		MsgBox(sMsg)
		
		'Shutdown
		End
	End Sub
End Class
