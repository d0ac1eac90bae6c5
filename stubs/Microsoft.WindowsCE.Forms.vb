' Stand-in for Microsoft.WindowsCE.Forms (the .NET Compact Framework's device library): the soft
' input panel (on-screen keyboard) of a Windows Mobile device. A desktop has no such panel; this
' plain stand-in keeps its state and reports the screen's working area as the visible desktop.
Imports System.ComponentModel

Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits Component

        Private _enabled As Boolean

        ''' <summary>Raised when Enabled changes, as the device raises it when the keyboard opens or closes.</summary>
        Public Event EnabledChanged As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>Whether the soft keyboard is shown.</summary>
        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                If value <> _enabled Then
                    _enabled = value
                    RaiseEvent EnabledChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        ''' <summary>The part of the screen the keyboard leaves free: here the whole working area.</summary>
        Public ReadOnly Property VisibleDesktop() As Rectangle
            Get
                Return Screen.PrimaryScreen.WorkingArea
            End Get
        End Property

    End Class

End Namespace
