' Stand-in for the two type names of a spreadsheet program's type library that
' 004_GettingStarted/src/UpgradeSupport.vb declares; nothing calls a member of them.
Namespace Excel

    Public Interface [Global]
    End Interface

    Public Class GlobalClass
        Implements [Global]
    End Class

End Namespace
