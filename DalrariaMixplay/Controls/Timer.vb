' Wraps the framework timer so its Start and Stop also set an active flag and raise an event
' afterwards.
Option Strict On
Option Explicit On 

Imports System.Runtime.InteropServices.Marshal

Namespace Controls

    Public Class Timer
        Inherits System.Timers.Timer

        Public Event Stoped(ByVal sender As Timer, ByVal e As EventArgs)

        Public Event Started(ByVal sender As Timer, ByVal e As EventArgs)

        ''' <summary>
        ''' Changed only by Start and Stop here, so it can differ from Enabled.
        ''' </summary>
        Private m_IsActive As Boolean

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal interval As Double)
            MyBase.New(interval)
        End Sub

        ''' <summary>
        ''' Hides, not overrides, the base method: calls through a base-typed reference skip the
        ''' flag and event.
        ''' </summary>
        Public Overloads Sub Start()
            MyBase.Start()
            m_IsActive = True
            RaiseEvent Started(Me, New EventArgs)

        End Sub

        Public Overloads Sub [Stop]()
            MyBase.Stop()
            m_IsActive = False
            RaiseEvent Stoped(Me, New EventArgs)
        End Sub

        Public ReadOnly Property IsActive() As Boolean
            Get
                Return Me.m_IsActive
            End Get
        End Property
    End Class

End Namespace
