' Stand-in for the Windows Media Player control (AxWMPLib, WMPLib), ../shared/STANDINS.md
' section 4: plays stand-in media files from a path, or from an http(s) address as a live stream.
Imports System.ComponentModel
Imports System.Net
Imports System.Threading

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsScanForward = 4
        wmppsScanReverse = 5
        wmppsBuffering = 6
        wmppsWaiting = 7
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
        wmppsReconnecting = 11
    End Enum

    Public Class IWMPSettings
        Private _volume As Integer = 50
        Public Property rate As Double = 1.0
        ''' <summary>
        ''' Nothing here reads autoStart, so assigning URL never starts playback in this stub,
        ''' unlike Windows Media Player, where a true autoStart starts the new media by itself.
        ''' </summary>
        Public Property autoStart As Boolean = True
        Public Property enableErrorDialogs As Boolean = True

        Public Property volume As Integer
            Get
                Return _volume
            End Get
            Set(ByVal value As Integer)
                _volume = Math.Max(0, Math.Min(100, value))
            End Set
        End Property
    End Class

    Public Class IWMPMedia
        Friend ReadOnly Content As StandinMedia
        Private ReadOnly _url As String
        Friend ReadOnly Live As Boolean

        Friend Sub New(ByVal url As String, ByVal content As StandinMedia, ByVal live As Boolean)
            _url = url
            Me.Content = content
            Me.Live = live
        End Sub

        ''' <summary>Seconds; 0 for a live stream or when nothing is loaded.</summary>
        Public ReadOnly Property duration As Double
            Get
                If Content Is Nothing OrElse Live Then Return 0
                Return Content.Seconds
            End Get
        End Property

        Public ReadOnly Property imageSourceWidth As Integer
            Get
                Return If(Content Is Nothing, 0, Content.Width)
            End Get
        End Property

        Public ReadOnly Property imageSourceHeight As Integer
            Get
                Return If(Content Is Nothing, 0, Content.Height)
            End Get
        End Property

        Public Function getItemInfo(ByVal name As String) As String
            If name = "Title" AndAlso Content IsNot Nothing Then Return Path.GetFileNameWithoutExtension(_url.Split("?"c)(0).Replace("\", "/"))
            Return ""
        End Function
    End Class

    Public Class IWMPControls
        Private ReadOnly _player As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
            _player = player
        End Sub

        Public Sub play()
            _player.Play()
        End Sub

        Public Sub pause()
            If _player.playState = WMPPlayState.wmppsPlaying OrElse _player.IsScanning Then _player.SetState(WMPPlayState.wmppsPaused)
        End Sub

        Public Sub fastForward()
            If _player.currentMedia.duration > 0 Then _player.SetState(WMPPlayState.wmppsScanForward)
        End Sub

        Public Sub fastReverse()
            If _player.currentMedia.duration > 0 Then _player.SetState(WMPPlayState.wmppsScanReverse)
        End Sub

        ''' <summary>Seconds.</summary>
        Public Property currentPosition As Double
            Get
                Return _player.Position
            End Get
            Set(ByVal value As Double)
                _player.Position = Math.Max(0, Math.Min(_player.currentMedia.duration, value))
                _player.Invalidate()
            End Set
        End Property
    End Class

End Namespace

Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private Const ScanRate As Double = 5
        Private _url As String = ""
        Private _state As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Private _media As New WMPLib.IWMPMedia("", Nothing, False)
        Private _status As String = ""
        Private _lastTick As DateTime
        Private _fileLength As Long = -1
        Private _picture As Bitmap
        Private _pictureIndex As Integer = -1
        Private _pictureOf As StandinMedia
        Private _download As Thread
        Private _downloaded As StandinMedia
        Private _downloadError As String
        Private WithEvents _clock As New System.Windows.Forms.Timer With {.Interval = 100}
        Friend Position As Double
        Public Event StatusChange As EventHandler
        Public Property OcxState As AxHost.State
        Public ReadOnly Property settings As New WMPLib.IWMPSettings
        Public ReadOnly Property Ctlcontrols As WMPLib.IWMPControls

        Public Sub New()
            Ctlcontrols = New WMPLib.IWMPControls(Me)
            BackColor = Color.Black
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                Return _state
            End Get
        End Property

        Public ReadOnly Property currentMedia As WMPLib.IWMPMedia
            Get
                Return _media
            End Get
        End Property

        Public ReadOnly Property status As String
            Get
                Return _status
            End Get
        End Property

        ''' <summary>Setting it unloads what was loaded; nothing plays until Ctlcontrols.play().</summary>
        Public Property URL As String
            Get
                Return _url
            End Get
            Set(ByVal value As String)
                close()
                _url = If(value, "")
            End Set
        End Property

        Public Sub close()
            _clock.Stop()
            _download = Nothing
            _media = New WMPLib.IWMPMedia("", Nothing, False)
            Position = 0
            _fileLength = -1
            SetState(WMPLib.WMPPlayState.wmppsUndefined, "")
        End Sub

        Friend ReadOnly Property IsScanning As Boolean
            Get
                Return _state = WMPLib.WMPPlayState.wmppsScanForward OrElse _state = WMPLib.WMPPlayState.wmppsScanReverse
            End Get
        End Property

        Friend Sub SetState(ByVal state As WMPLib.WMPPlayState, Optional ByVal status As String = Nothing)
            _state = state
            _status = If(status, StateText(state))
            Invalidate()
            RaiseEvent StatusChange(Me, EventArgs.Empty)
        End Sub

        Private Shared Function StateText(ByVal state As WMPLib.WMPPlayState) As String
            Select Case state
                Case WMPLib.WMPPlayState.wmppsPlaying : Return "Playing"
                Case WMPLib.WMPPlayState.wmppsPaused : Return "Paused"
                Case WMPLib.WMPPlayState.wmppsStopped : Return "Stopped"
                Case WMPLib.WMPPlayState.wmppsScanForward : Return "Fast forward"
                Case WMPLib.WMPPlayState.wmppsScanReverse : Return "Fast reverse"
                Case WMPLib.WMPPlayState.wmppsTransitioning : Return "Connecting..."
                Case WMPLib.WMPPlayState.wmppsMediaEnded : Return "Finished"
                Case WMPLib.WMPPlayState.wmppsReady : Return "Ready"
                Case Else : Return ""
            End Select
        End Function

        Friend Sub Play()
            If _media.Content IsNot Nothing Then
                If _state = WMPLib.WMPPlayState.wmppsMediaEnded Then Position = 0
                StartClock()
                SetState(WMPLib.WMPPlayState.wmppsPlaying)
                Exit Sub
            End If
            If _url = "" Then Exit Sub
            SetState(WMPLib.WMPPlayState.wmppsTransitioning)
            Dim address As String = _url
            ' An http or https address is downloaded whole on a background thread and shown only
            ' once the download has ended, unlike Windows Media Player, which starts playing a
            ' stream while it is still buffering.
            If address.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse address.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                _downloaded = Nothing
                _downloadError = Nothing
                _download = New Thread(Sub() Download(address)) With {.IsBackground = True}
                _download.Start()
                StartClock()
                Exit Sub
            End If
            Try
                Dim file As String = address.Replace("\", "/")
                If address.StartsWith("mms://", StringComparison.OrdinalIgnoreCase) OrElse address.Contains("://") Then Throw New NotSupportedException("this kind of address is not supported")
                _media = New WMPLib.IWMPMedia(address, StandinMedia.Read(file), False)
                _fileLength = New FileInfo(file).Length
            Catch ex As Exception
                SetState(WMPLib.WMPPlayState.wmppsReady, "Cannot play " & address & ": " & ex.Message)
                Exit Sub
            End Try
            Position = 0
            StartClock()
            SetState(WMPLib.WMPPlayState.wmppsPlaying)
        End Sub

        Private Sub Download(ByVal address As String)
            Try
                Using client As New WebClient
                    _downloaded = StandinMedia.Parse(client.DownloadData(address))
                End Using
            Catch ex As Exception
                _downloadError = ex.Message
            End Try
        End Sub

        Private Sub StartClock()
            _lastTick = DateTime.Now
            _clock.Start()
        End Sub

        Private Sub _clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _clock.Tick
            Dim now As DateTime = DateTime.Now
            Dim elapsed As Double = (now - _lastTick).TotalSeconds
            _lastTick = now
            If _state = WMPLib.WMPPlayState.wmppsTransitioning AndAlso _download IsNot Nothing Then
                If _download.IsAlive Then Exit Sub
                _download = Nothing
                If _downloaded Is Nothing OrElse _downloaded.Seconds = 0 Then
                    SetState(WMPLib.WMPPlayState.wmppsReady, "Cannot play " & _url & ": " & If(_downloadError, "no pictures"))
                    _clock.Stop()
                    Exit Sub
                End If
                _media = New WMPLib.IWMPMedia(_url, _downloaded, True)
                Position = 0
                SetState(WMPLib.WMPPlayState.wmppsPlaying)
                Exit Sub
            End If
            Select Case _state
                Case WMPLib.WMPPlayState.wmppsPlaying : Position += elapsed * settings.rate
                Case WMPLib.WMPPlayState.wmppsScanForward : Position += elapsed * ScanRate
                Case WMPLib.WMPPlayState.wmppsScanReverse : Position = Math.Max(0, Position - elapsed * ScanRate)
                Case Else : Exit Sub
            End Select
            If Not _media.Live AndAlso Position >= _media.duration Then
                ' A file that is still growing (a recording being written) plays on.
                Dim file As String = _url.Replace("\", "/")
                Dim length As Long = New FileInfo(file).Length
                If length <> _fileLength Then
                    _fileLength = length
                    _media = New WMPLib.IWMPMedia(_url, StandinMedia.Read(file), False)
                End If
                If Position >= _media.duration Then
                    Position = _media.duration
                    _clock.Stop()
                    SetState(WMPLib.WMPPlayState.wmppsMediaEnded)
                End If
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(Color.Black)
            Dim content As StandinMedia = _media.Content
            If content Is Nothing OrElse content.Kind <> "video" OrElse content.Seconds = 0 Then Exit Sub
            Dim index As Integer = CInt(Math.Floor(Position))
            If _media.Live Then index = index Mod content.Seconds
            index = Math.Max(0, Math.Min(content.Seconds - 1, index))
            If index <> _pictureIndex OrElse _pictureOf IsNot content Then
                If _picture IsNot Nothing Then _picture.Dispose()
                _picture = content.Picture(index)
                _pictureIndex = index
                _pictureOf = content
            End If
            e.Graphics.DrawImage(_picture, ClientRectangle)
        End Sub
    End Class

End Namespace
