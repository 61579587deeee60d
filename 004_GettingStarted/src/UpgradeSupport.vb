' Provides one Excel Global instance, created once and shared within the project.
Option Strict Off
Option Explicit On
Module UpgradeSupport
    Friend ExcelGlobal_definst As Excel.Global = New Excel.GlobalClass()
End Module
