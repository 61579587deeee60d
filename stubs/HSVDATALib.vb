' Stand-in for the application server's client library HSVDATALib: reads and writes the cells of
' the stand-in's data file (ServerData). A cell written is kept in memory, not in the file.
Imports System.Runtime.InteropServices

Namespace HSVDATALib

    Public Class HsvData

        ''' <summary>
        ''' The status is 0 when the cell holds data, else CELL_NO_DATA.
        ''' </summary>
        Private Const CELL_NO_DATA As Integer = 1

        Public Sub GetCell(ByVal lScenario As Integer, ByVal lYear As Integer, ByVal lPeriod As Integer, ByVal lView As Integer, ByVal lEntity As Integer, ByVal lParent As Integer, ByVal lValue As Integer, ByVal lAccount As Integer, ByVal lICP As Integer, ByVal lCustom1 As Integer, ByVal lCustom2 As Integer, ByVal lCustom3 As Integer, ByVal lCustom4 As Integer, <Out()> ByRef dData As Double, <Out()> ByRef lStatus As Integer)
            Dim sKey As String = ServerData.CellKey(lScenario, lYear, lPeriod, lView, lEntity, lParent, lValue, lAccount, lICP, lCustom1, lCustom2, lCustom3, lCustom4)
            lStatus = If(ServerData.Cells.TryGetValue(sKey, dData), 0, CELL_NO_DATA)
        End Sub

        Public Sub SetCell(ByVal lScenario As Integer, ByVal lYear As Integer, ByVal lPeriod As Integer, ByVal lView As Integer, ByVal lEntity As Integer, ByVal lParent As Integer, ByVal lValue As Integer, ByVal lAccount As Integer, ByVal lICP As Integer, ByVal lCustom1 As Integer, ByVal lCustom2 As Integer, ByVal lCustom3 As Integer, ByVal lCustom4 As Integer, ByVal dData As Double, ByVal bFlag As Boolean)
            ServerData.Cells(ServerData.CellKey(lScenario, lYear, lPeriod, lView, lEntity, lParent, lValue, lAccount, lICP, lCustom1, lCustom2, lCustom3, lCustom4)) = dData
        End Sub

        Public Sub GetTextCell(ByVal lScenario As Integer, ByVal lYear As Integer, ByVal lPeriod As Integer, ByVal lView As Integer, ByVal lEntity As Integer, ByVal lParent As Integer, ByVal lValue As Integer, ByVal lAccount As Integer, ByVal lICP As Integer, ByVal lCustom1 As Integer, ByVal lCustom2 As Integer, ByVal lCustom3 As Integer, ByVal lCustom4 As Integer, ByVal lOption1 As Integer, ByVal lOption2 As Integer, <Out()> ByRef sData As String, <Out()> ByRef lStatus As Integer)
            Dim sKey As String = ServerData.CellKey(lScenario, lYear, lPeriod, lView, lEntity, lParent, lValue, lAccount, lICP, lCustom1, lCustom2, lCustom3, lCustom4)
            lStatus = If(ServerData.Texts.TryGetValue(sKey, sData), 0, CELL_NO_DATA)
        End Sub

        Public Sub SetTextCell(ByVal lScenario As Integer, ByVal lYear As Integer, ByVal lPeriod As Integer, ByVal lView As Integer, ByVal lEntity As Integer, ByVal lParent As Integer, ByVal lValue As Integer, ByVal lAccount As Integer, ByVal lICP As Integer, ByVal lCustom1 As Integer, ByVal lCustom2 As Integer, ByVal lCustom3 As Integer, ByVal lCustom4 As Integer, ByVal lOption As Integer, ByVal sData As String)
            ServerData.Texts(ServerData.CellKey(lScenario, lYear, lPeriod, lView, lEntity, lParent, lValue, lAccount, lICP, lCustom1, lCustom2, lCustom3, lCustom4)) = sData
        End Sub
    End Class

End Namespace
