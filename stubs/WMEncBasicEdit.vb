' Stand-in for Windows Media Encoder's basic editor (WMEncoderLib.WMEncBasicEdit),
' ../shared/STANDINS.md section 3: copies a span of a stand-in media file into a new one.
Namespace WMEncoderLib

    Public Class WMEncBasicEdit
        Public Event OnStateChange(ByVal enumState As WMENC_BASICEDIT_STATE)
        Private _mediaFile As String
        Private _media As StandinMedia
        Private _output As FileStream
        Private _next, _last, _first As Integer
        Private WithEvents _timer As Timer
        Public Property OutputFile As String
        ''' <summary>
        ''' Index is stored here but never read, so the output file gets no index, whereas the real
        ''' editor indexes the file it writes when this is True.
        ''' </summary>
        Public Property Index As Boolean
        ''' <summary>Milliseconds.</summary>
        Public Property MarkIn As Double
        ''' <summary>Milliseconds.</summary>
        Public Property MarkOut As Double
        Public ReadOnly Property ProgressPercent As Integer
        Public ReadOnly Property RunState As WMENC_BASICEDIT_STATE = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED

        Public Property MediaFile As String
            Get
                Return _mediaFile
            End Get
            Set(ByVal value As String)
                _media = StandinMedia.Read(value)
                _mediaFile = value
            End Set
        End Property

        ''' <summary>Milliseconds.</summary>
        Public ReadOnly Property Duration As Double
            Get
                Return _media.Seconds * 1000.0
            End Get
        End Property

        Public Sub Start()
            _first = Math.Max(0, CInt(Math.Floor(MarkIn / 1000)))
            _last = Math.Min(_media.Seconds, CInt(Math.Ceiling(MarkOut / 1000)))
            _next = _first
            _output = StandinMedia.Create(OutputFile, _media.Kind, _media.Width, _media.Height, _media.Bitrate)
            _ProgressPercent = 0
            _RunState = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING
            RaiseEvent OnStateChange(WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING)
            _timer = New Timer With {.Interval = 20}
            _timer.Start()
        End Sub

        ' Copies one sample a tick, so the progress can be watched.
        Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
            If _next < _last Then
                StandinMedia.AppendSample(_output, _media.Samples(_next))
                _next += 1
                _ProgressPercent = CInt(100 * (_next - _first) / Math.Max(1, _last - _first))
            Else
                _ProgressPercent = 100
                [Stop]()
            End If
        End Sub

        ''' <summary>Ends the copy; what was written stays.</summary>
        Public Sub [Stop]()
            If _RunState = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED Then Exit Sub
            _timer.Dispose()
            _output.Close()
            _RunState = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED
            RaiseEvent OnStateChange(WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED)
        End Sub
    End Class

    Public Class WMEncBasicEditClass
        Inherits WMEncBasicEdit
    End Class

End Namespace
