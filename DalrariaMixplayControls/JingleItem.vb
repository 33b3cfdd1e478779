''' <summary>
''' Wraps an audio file as a Windows Media Player media object and takes its name, source path and
''' duration once, at construction. If the player returns no media, the name falls back to the file
''' name without extension, the path to the given file name, and the duration stays zero. The index
''' is set only through SetIndex, from within the assembly.
''' </summary>
Public Class JingleItem
    Private m_media As WMPLib.IWMPMedia
    Private m_name, m_path As String
    Private m_duration As Double
    Private m_index As Integer
    Public Sub New(ByVal fileName As String)
        Dim wmp As WMPLib.IWMPPlayer4 = New WMPLib.WindowsMediaPlayerClass
        m_media = wmp.newMedia(fileName)
        If m_media Is Nothing Then
            m_name = IO.Path.GetFileNameWithoutExtension(fileName)
            m_path = fileName
        Else
            m_name = m_media.name
            m_path = m_media.sourceURL
            m_duration = m_media.duration
        End If
    End Sub
    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal Value As String)
            ' An unchanged name is ignored; otherwise the new name is also written to the media
            ' object when one exists, so both names stay equal.
            If m_name.Equals(Value) Then Exit Property
            If m_media Is Nothing Then
                m_name = Value
            Else
                m_media.name = Value
                m_name = Value
            End If
        End Set
    End Property
    Public ReadOnly Property Path() As String
        Get
            Return m_path
        End Get
    End Property
    Public ReadOnly Property Duration() As Double
        Get
            Return m_duration
        End Get
    End Property
    Public ReadOnly Property DurationString() As String
        Get
            ' Only minutes and seconds are shown, so any whole hours in the duration are not
            ' displayed.
            Return Format(Date.FromOADate(m_duration / 86399.80646443352), "mm:ss")
        End Get
    End Property
    Public ReadOnly Property Index() As Integer
        Get
            Return m_index
        End Get
    End Property
    Public ReadOnly Property Media() As WMPLib.IWMPMedia
        Get
            Return m_media
        End Get
    End Property
    Friend Sub SetIndex(ByVal index As Integer)
        m_index = index
    End Sub
End Class
