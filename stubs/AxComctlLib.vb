' Stand-in for the ActiveX progress bar AxComctlLib.AxProgressBar, which Mono can't host: the
' Windows Forms ProgressBar with the members that frmProgress uses.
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
                Minimum = CInt(value)
            End Set
        End Property

        Public Property Max As Single
            Get
                Return Maximum
            End Get
            Set(ByVal value As Single)
                Maximum = CInt(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
