' Stand-in for the Windows Media Player ActiveX control (AxWMPLib), which cannot be had here.
' It wraps the WMPLib stand-in's player, runs calls and raises its events on its own UI thread
' like the ActiveX control, and shows the current media's name and state as text.
Imports System.ComponentModel
Imports WMPLib

Namespace AxWMPLib

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer
        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class _WMPOCXEvents_OpenStateChangeEvent
        Public newState As Integer
        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Public Event PlayStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)
        Public Event OpenStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_OpenStateChangeEvent)

        Private WithEvents m_player As New WindowsMediaPlayerClass()
        Private m_controls As Controls

        Public Sub New()
            m_controls = New Controls(Me)
        End Sub

        ''' <summary>
        ''' OcxState, ContainingControl and Ctlenabled are plain stored values in this stub; the
        ''' real AxHost-based control applies OcxState to the ActiveX control, and BeginInit and
        ''' EndInit here are empty.
        ''' </summary>
        Public Property OcxState() As AxHost.State
        Public Property ContainingControl() As ContainerControl
        Public Property Ctlenabled() As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Ctlcontrols() As IWMPControls
            Get
                Return m_controls
            End Get
        End Property

        Public ReadOnly Property settings() As IWMPSettings
            Get
                Return m_player.settings
            End Get
        End Property

        Public ReadOnly Property playState() As WMPPlayState
            Get
                Return m_player.playState
            End Get
        End Property

        Public Property currentMedia() As IWMPMedia
            Get
                Return m_player.currentMedia
            End Get
            Set(ByVal value As IWMPMedia)
                Run(Sub()
                        m_player.currentMedia = value
                        ' The real control reports loading through several OpenStateChange events;
                        ' this stub raises one, always with the same value, at once.
                        RaiseEvent OpenStateChange(Me, New _WMPOCXEvents_OpenStateChangeEvent(13))
                        Invalidate()
                    End Sub)
            End Set
        End Property

        Public Property currentPlaylist() As IWMPPlaylist
            Get
                Return m_player.currentPlaylist
            End Get
            Set(ByVal value As IWMPPlaylist)
                Run(Sub() m_player.currentPlaylist = value)
            End Set
        End Property

        Public Function newMedia(ByVal bstrURL As String) As IWMPMedia
            Return m_player.newMedia(bstrURL)
        End Function

        Public Function newPlaylist(ByVal bstrName As String, ByVal bstrURL As String) As IWMPPlaylist
            Return m_player.newPlaylist(bstrName, bstrURL)
        End Function

        ' Calls from other threads wait for the control's own thread (its form's while it has no
        ' handle yet), as with the ActiveX control.
        Private Sub Run(ByVal action As MethodInvoker)
            Dim owner As Control = If(IsHandleCreated OrElse ContainingControl Is Nothing, Me, ContainingControl)
            If owner.InvokeRequired Then
                owner.Invoke(action)
            Else
                action()
            End If
        End Sub

        Private Sub m_player_PlayStateChange(ByVal NewState As Integer) Handles m_player.PlayStateChange
            Run(Sub()
                    RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(NewState))
                    Invalidate()
                End Sub)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim name As String = If(m_player.currentMedia Is Nothing, "", m_player.currentMedia.name)
            e.Graphics.DrawString(String.Format("{0}  [{1}]", name, m_player.playState), Font, Brushes.Black, 8, 8)
        End Sub

        ''' <summary>
        ''' Only play, pause, stop and next exist here; the real IWMPControls also has previous,
        ''' currentPosition and more.
        ''' </summary>
        Private Class Controls
            Implements IWMPControls

            Private m_owner As AxWindowsMediaPlayer

            Public Sub New(ByVal owner As AxWindowsMediaPlayer)
                m_owner = owner
            End Sub

            Public Sub play() Implements IWMPControls.play
                m_owner.Run(AddressOf m_owner.m_player.play)
            End Sub

            Public Sub pause() Implements IWMPControls.pause
                m_owner.Run(AddressOf m_owner.m_player.pause)
            End Sub

            Public Sub [stop]() Implements IWMPControls.stop
                m_owner.Run(AddressOf m_owner.m_player.stop)
            End Sub

            Public Sub [next]() Implements IWMPControls.next
                m_owner.Run(AddressOf m_owner.m_player.next)
            End Sub
        End Class
    End Class

End Namespace
