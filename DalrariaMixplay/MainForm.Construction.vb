Option Strict On
Option Explicit On

Imports System.Threading
Imports SortRoutines
Imports Dalraria.Mixplay.Data
Imports System.Collections
Imports System.Timers
Imports WMP = WMPLib
Imports Dalraria.Mixplay.Mpa
Imports System.Media

' Основная форма приложения.

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Поля "
    Private WithEvents m_Timer As Dalraria.Mixplay.Controls.Timer
    ''' <summary>
    ''' This player is created with the form, apart from the two designer players.
    ''' </summary>
    Private WithEvents PreJinglePlayer As New WMP.WindowsMediaPlayerClass()
    Private WithEvents m_полезныесоветы As Dalraria.Mixplay.Services.Tips
    ''' <summary>
    ''' A System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set. Handlers that touch controls must then marshal to the UI thread.
    ''' </summary>
    Private WithEvents m_limitTimer As Timers.Timer
    ''' <summary>
    ''' This stays False unless the first command-line argument is "/t".
    ''' </summary>
    Private TurnOnBroadcast As Boolean = False
#End Region

#Region " Конструктор "
    Public Sub New()
        MyBase.New()

        ' Разбираем привязанные ключи командной строки.
        If Environment.GetCommandLineArgs.Length > 1 Then
            ' Only the first argument is checked, and lower-casing it makes "/T" match too. Any
            ' other argument, or none, leaves broadcasting off.
            Dim t As String = Environment.GetCommandLineArgs(1).ToLower

            If t = "/t" Then
                TurnOnBroadcast = True
            End If
        End If

        'Вызов требуется для поддержки конструктора форм Windows Forms.
        InitializeComponent()

        ' With autoStart off, giving a player a URL does not start playback, so each player must
        ' be started explicitly. This must follow InitializeComponent, which creates both players.
        MediaPlayer1.settings.autoStart = False
        MediaPlayer2.settings.autoStart = False

        ' получаем параметры ...
        m_Parameters = New ParameterClass(Me)

        ' ... и задаем в соответствии с ними размеры/положение
        Me.WindowState = m_Parameters.WindowState

        ' Получаем внутренний список информационных панелей.
        m_InfoPanels = New Hashtable

        ' The Hashtable is keyed by each panel's Name, and Add throws on a duplicate key. Every
        ' panel therefore needs a distinct Name by the time InitializeComponent has run.
        With m_InfoPanels
            .Add(SchedulerInfoPanel.Name, SchedulerInfoPanel)
            .Add(UpdateInfoPanel.Name, UpdateInfoPanel)
            .Add(TipInfoPanel.Name, TipInfoPanel)
            .Add(FileInfoPanel.Name, FileInfoPanel)
            .Add(PlaylistInfoPanel.Name, PlaylistInfoPanel)
        End With

        SchedulerInfoPanel.Height = 128

        ' Получаем путь к плейлисту джинглов.
        m_JingleFileName = System.IO.Path.GetFullPath(System.Configuration.ConfigurationSettings.AppSettings("JinglePlaylist"))

        m_Timer = New Dalraria.Mixplay.Controls.Timer(1000)
        m_Timer.SynchronizingObject = Me
    End Sub

    ' Форма переопределяет метод Dispose для очистки списка компонентов.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization, and managed components must
        ' not be touched.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class is always disposed, whichever path is taken.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Элементы управления "
    'Обязательно для конструктора форм Windows Forms

#End Region

End Class
