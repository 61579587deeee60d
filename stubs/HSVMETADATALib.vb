' Stand-in for the application server's client library HSVMETADATALib: the dimensions and
' accounts of the stand-in's data file (ServerData). Dimensions are flat: every member is a
' base member.
Imports System.Runtime.InteropServices

Namespace HSVMETADATALib

    Public Interface IHsvTreeInfo
        Function GetItemID(ByVal sLabel As String) As Integer
        Sub GetLabel(ByVal lItemID As Integer, <Out()> ByRef sLabel As String)
        Sub EnumAllMemberIDs(<Out()> ByRef vIDs As Object)
        Sub EnumBaseMemberIDs(ByVal lParentID As Integer, ByVal bFlag As Boolean, <Out()> ByRef vIDs As Object)
    End Interface

    Public Class HsvMetadata

        Public ReadOnly Property Dimension(ByVal lDimID As Integer) As IHsvTreeInfo
            Get
                Return New HsvTreeInfo(lDimID)
            End Get
        End Property

        ''' <summary>
        ''' The account dimension (6), which is also its tree.
        ''' </summary>
        Public ReadOnly Property Accounts As HsvAccounts
            Get
                Return New HsvAccounts
            End Get
        End Property

        Public Sub IsCustomMemberValidForAccount(ByVal lCustomDimID As Integer, ByVal lCustomID As Integer, ByVal lAccountID As Integer, <Out()> ByRef bValid As Boolean)
            ' The data file lists the Custom1 to Custom4 members an account is valid for in its
            ' fields 5 to 8.
            Dim sValid As String = ServerData.Accounts(ServerData.Members(6)(lAccountID))(lCustomDimID - 3)
            bValid = sValid = "*" OrElse Array.IndexOf(sValid.Split(","c), ServerData.Members(lCustomDimID)(lCustomID)) >= 0
        End Sub
    End Class

    Public Class HsvTreeInfo
        Implements IHsvTreeInfo

        Private ReadOnly lDimID As Integer

        Friend Sub New(ByVal lDimID As Integer)
            Me.lDimID = lDimID
        End Sub

        Public Function GetItemID(ByVal sLabel As String) As Integer Implements IHsvTreeInfo.GetItemID
            GetItemID = ServerData.Members(lDimID).IndexOf(sLabel)
            If GetItemID < 0 Then ServerData.Fail("No member " & sLabel & " in dimension " & lDimID)
        End Function

        Public Sub GetLabel(ByVal lItemID As Integer, <Out()> ByRef sLabel As String) Implements IHsvTreeInfo.GetLabel
            sLabel = ServerData.Members(lDimID)(lItemID)
        End Sub

        Public Sub EnumAllMemberIDs(<Out()> ByRef vIDs As Object) Implements IHsvTreeInfo.EnumAllMemberIDs
            vIDs = Enumerable.Range(0, ServerData.Members(lDimID).Count).ToArray()
        End Sub

        Public Sub EnumBaseMemberIDs(ByVal lParentID As Integer, ByVal bFlag As Boolean, <Out()> ByRef vIDs As Object) Implements IHsvTreeInfo.EnumBaseMemberIDs
            EnumAllMemberIDs(vIDs)
        End Sub
    End Class

    Public Class HsvAccounts
        Inherits HsvTreeInfo

        Friend Sub New()
            MyBase.New(6)
        End Sub

        Public Sub IsCalculated(ByVal lAccountID As Integer, <Out()> ByRef bCalculated As Boolean)
            bCalculated = Field(lAccountID, 3) = "1"
        End Sub

        Public Sub UsesLineItems(ByVal lAccountID As Integer, <Out()> ByRef bUsesLineItems As Boolean)
            bUsesLineItems = Field(lAccountID, 4) = "1"
        End Sub

        Public Sub GetAccountType(ByVal lAccountID As Integer, <Out()> ByRef iType As Short)
            iType = Short.Parse(Field(lAccountID, 2))
        End Sub

        Private Function Field(ByVal lAccountID As Integer, ByVal nField As Integer) As String
            Return ServerData.Accounts(ServerData.Members(6)(lAccountID))(nField)
        End Function
    End Class

End Namespace
