Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Works a window that the code under test shows modally: once a form that fits is up, a timer
''' of the same thread hands it to the action.
''' </summary>
Friend Module Ui

    Friend Sub WhenShown(ByVal fits As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim oTimer As New Timer With {.Interval = 50}
        AddHandler oTimer.Tick,
            Sub()
                For Each oForm As Form In Application.OpenForms
                    If oForm.Visible AndAlso fits(oForm) Then
                        oTimer.Stop()
                        act(oForm)
                        Exit For
                    End If
                Next
            End Sub
        oTimer.Start()
    End Sub

    ''' <summary>
    ''' Answers the next message box with the button; its text goes to sText.
    ''' </summary>
    Friend Sub AnswerMessageBox(ByVal answer As DialogResult, ByVal sText As List(Of String))
        WhenShown(AddressOf IsMessageBox, Sub(f) AnswerBox(f, answer, sText))
    End Sub

    Friend Function IsMessageBox(ByVal oForm As Form) As Boolean
        Return oForm.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>
    ''' Answers the message box that is up with the button; its text goes to sText.
    ''' </summary>
    Friend Sub AnswerBox(ByVal oBox As Form, ByVal answer As DialogResult, ByVal sText As List(Of String))
        sText.Add(CStr(oBox.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oBox)))
        ' Freed from its owner now: Mono's finalizer of a box still owned by a form whose fonts are
        ' gone crashes the process.
        oBox.Owner = Nothing
        oBox.DialogResult = answer
    End Sub

End Module
