' Stand-in for the ActiveX progress bar AxComctlLib.AxProgressBar, which Mono can't host: the
' Windows Forms ProgressBar with the members that frmProgress uses. As in the ActiveX bar, Max must
' exceed Min: setting either otherwise raises error 380 (invalid property value).
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace AxComctlLib

    Public Class AxProgressBar
        Inherits ProgressBar
        Implements ISupportInitialize

        ''' <summary>
        ''' Kept only: there is no ActiveX control to hand it to.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public Property Min As Single
            Get
                Return Minimum
            End Get
            Set(ByVal value As Single)
                If value >= Maximum Then Err.Raise(380)
                Minimum = CInt(value)
            End Set
        End Property

        Public Property Max As Single
            Get
                Return Maximum
            End Get
            Set(ByVal value As Single)
                If value <= Minimum Then Err.Raise(380)
                Maximum = CInt(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
