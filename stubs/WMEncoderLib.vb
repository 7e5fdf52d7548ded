' Stand-in for Windows Media Encoder 9 (WMEncoderLib), ../shared/STANDINS.md sections 2 and 3:
' records stand-in media files from the screen, a stand-in camera and a silent sound device,
' and splits or cuts them (WMEncBasicEdit). Only the members the program calls are here.
Imports System.Runtime.InteropServices
Imports System.Xml

Namespace WMEncoderLib

    Public Enum WMENC_SOURCE_TYPE
        WMENC_AUDIO = 1
        WMENC_VIDEO = 2
    End Enum

    Public Enum WMENC_CONTENT_MODE
        WMENC_CONTENT_MODE_LIVE = 1
    End Enum

    Public Enum WMENC_ENCODER_STATE
        WMENC_ENCODER_RUNNING = 1
        WMENC_ENCODER_STOPPED = 2
    End Enum

    Public Enum WMENC_BASICEDIT_STATE
        WMENC_BASICEDIT_RUNNING = 1
        WMENC_BASICEDIT_START = 1
        WMENC_BASICEDIT_STOP = 2
        WMENC_BASICEDIT_STOPPED = 2
    End Enum

    ''' <summary>The program only declares a variable of this type.</summary>
    Public Class WMEncProfileManager
    End Class

    Public Class WMEncoder
        ' The error number the program maps to "camera not found".
        Friend Const DeviceNotFound As Integer = -1072889742
        Friend Shared ReadOnly AudioDevices() As String = {"Default_Audio_Device", "Line_In"}
        Friend Shared ReadOnly VideoDevices() As String = {"Default_Video_Device"}

        Public ReadOnly Property SourceGroupCollection As New IWMEncSourceGroupCollection
        Public ReadOnly Property ProfileCollection As New IWMEncProfileCollection
        Public ReadOnly Property File As New IWMEncFile
        Private _state As WMENC_ENCODER_STATE = WMENC_ENCODER_STATE.WMENC_ENCODER_STOPPED
        Private WithEvents _timer As Timer
        Private _output As FileStream
        Private _group As IWMEncSourceGroup2
        Private _kind As String
        Private _size As Size

        Public ReadOnly Property RunState As WMENC_ENCODER_STATE
            Get
                Return _state
            End Get
        End Property

        Public ReadOnly Property SourcePluginInfoManager As IWMEncSourcePluginInfoManager
            Get
                Return New IWMEncSourcePluginInfoManager
            End Get
        End Property

        Public ReadOnly Property DeviceControlPluginInfoManager As IWMEncDeviceControlPluginInfoManager
            Get
                Return New IWMEncDeviceControlPluginInfoManager
            End Get
        End Property

        ''' <summary>
        ''' PrepareToEncode does nothing in this stub, whereas Windows Media Encoder prepares its
        ''' encoding resources before Start when the argument is True.
        ''' </summary>
        Public Sub PrepareToEncode(ByVal prepare As Boolean)
        End Sub

        Public Sub Start()
            If _state = WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING Then Exit Sub
            If SourceGroupCollection.Groups.Count = 0 Then Throw New COMException("No source group.")
            _group = SourceGroupCollection.Groups(0)
            Dim profile As IWMEncProfile = _group.BaseProfile
            If profile Is Nothing Then Throw New COMException("The source group has no profile.")
            For Each source As IWMEncSource In _group.Sources
                If String.IsNullOrEmpty(source.Input) Then Throw New COMException("A source has no input.")
                source.CheckDevice()
            Next
            _kind = profile.MajorType
            _size = Size.Empty
            Dim video As IWMEncVideoSource2 = _group.Video
            If _kind = "video" AndAlso video IsNot Nothing Then
                _size = _group.OutputSize(video.PictureSize)
            End If
            If Not String.IsNullOrEmpty(File.LocalFileName) Then
                _output = StandinMedia.Create(File.LocalFileName, _kind, _size.Width, _size.Height, profile.Bitrate)
            End If
            _state = WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING
            TakeSample()
            _timer = New Timer With {.Interval = 1000}
            _timer.Start()
        End Sub

        Public Sub [Stop]()
            If _timer IsNot Nothing Then _timer.Dispose()
            _timer = Nothing
            If _output IsNot Nothing Then _output.Close()
            _output = Nothing
            _state = WMENC_ENCODER_STATE.WMENC_ENCODER_STOPPED
        End Sub

        Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
            TakeSample()
        End Sub

        ' One second of the recording: the picture (scaled to the output size), or silence.
        Private Sub TakeSample()
            Dim sample() As Byte
            If _kind = "video" Then
                Dim video As IWMEncVideoSource2 = _group.Video
                Using picture As Bitmap = video.Capture(), scaled As New Bitmap(picture, _size), ms As New MemoryStream
                    video.ShowInPreviews(scaled)
                    scaled.Save(ms, Imaging.ImageFormat.Png)
                    sample = ms.ToArray()
                End Using
            Else
                sample = New Byte(_group.BaseProfile.Bitrate \ 8 - 1) {}
            End If
            If _output IsNot Nothing Then StandinMedia.AppendSample(_output, sample)
        End Sub
    End Class

    Public Class IWMEncFile
        Public Property LocalFileName As String
    End Class

    Public Class IWMEncSourceGroupCollection
        Friend ReadOnly Groups As New List(Of IWMEncSourceGroup2)

        ''' <summary>
        ''' The name argument is ignored here; in Windows Media Encoder it becomes the new source
        ''' group's name.
        ''' </summary>
        Public Function Add(ByVal name As String) As IWMEncSourceGroup2
            Dim group As New IWMEncSourceGroup2
            Groups.Add(group)
            Return group
        End Function
    End Class

    Public Class IWMEncSourceGroup2
        Friend ReadOnly Sources As New List(Of IWMEncSource)
        ''' <summary>An IWMEncProfile, or a WMEncProfile2 that may set the picture size.</summary>
        Public Property Profile As Object

        Public Function AddSource(ByVal type As WMENC_SOURCE_TYPE) As Object
            Dim source As IWMEncSource
            If type = WMENC_SOURCE_TYPE.WMENC_VIDEO Then source = New IWMEncVideoSource2 Else source = New IWMEncAudioSource
            Sources.Add(source)
            Return source
        End Function

        Friend ReadOnly Property BaseProfile As IWMEncProfile
            Get
                If TypeOf Profile Is WMEncProfile2 Then Return CType(Profile, WMEncProfile2).Copied
                Return CType(Profile, IWMEncProfile)
            End Get
        End Property

        Friend ReadOnly Property Video As IWMEncVideoSource2
            Get
                Return Sources.OfType(Of IWMEncVideoSource2)().FirstOrDefault()
            End Get
        End Property

        ''' <summary>The audience's size where one was set, else the profile's; 0 means the source's.</summary>
        Friend Function OutputSize(ByVal source As Size) As Size
            Dim w As Integer = BaseProfile.Width, h As Integer = BaseProfile.Height
            If TypeOf Profile Is WMEncProfile2 Then
                Dim audience As IWMEncAudienceObj = CType(Profile, WMEncProfile2).Audience(0)
                If audience.VideoWidth(0) > 0 Then w = audience.VideoWidth(0)
                If audience.VideoHeight(0) > 0 Then h = audience.VideoHeight(0)
            End If
            If w <= 0 Then w = source.Width
            If h <= 0 Then h = source.Height
            Return New Size(w, h)
        End Function
    End Class

    Public MustInherit Class IWMEncSource
        Friend Input As String

        Public Sub SetInput(ByVal input As String)
            Me.Input = input
        End Sub

        Friend Function DeviceName() As String
            If Input.StartsWith("DEVICE://", StringComparison.OrdinalIgnoreCase) Then Return Input.Substring(9)
            Return Nothing
        End Function

        Friend MustOverride Sub CheckDevice()
    End Class

    Public Class IWMEncAudioSource
        Inherits IWMEncSource
        Public Property ContentMode As WMENC_CONTENT_MODE

        Friend Overrides Sub CheckDevice()
            If Array.IndexOf(WMEncoder.AudioDevices, DeviceName()) < 0 Then Throw New COMException("No such sound device.", WMEncoder.DeviceNotFound)
        End Sub
    End Class

    Public Class IWMEncVideoSource2
        Inherits IWMEncSource
        Private _width, _height As Integer
        Public Property CroppingTopMargin As Integer
        Public Property CroppingBottomMargin As Integer
        Public Property CroppingLeftMargin As Integer
        Public Property CroppingRightMargin As Integer
        Public ReadOnly Property PreviewCollection As New IWMEncDataViewCollection

        Private ReadOnly Property IsCamera As Boolean
            Get
                Return DeviceName() IsNot Nothing
            End Get
        End Property

        Public Property Width As Integer
            Get
                If IsCamera Then Return 320
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
            End Set
        End Property

        Public Property Height As Integer
            Get
                If IsCamera Then Return 240
                Return _height
            End Get
            Set(ByVal value As Integer)
                _height = value
            End Set
        End Property

        Friend Overrides Sub CheckDevice()
            If IsCamera AndAlso Array.IndexOf(WMEncoder.VideoDevices, DeviceName()) < 0 Then Throw New COMException("No such camera.", WMEncoder.DeviceNotFound)
        End Sub

        Friend ReadOnly Property PictureSize As Size
            Get
                If IsCamera Then Return New Size(Width, Height)
                Return New Size(Math.Max(1, Width - CroppingLeftMargin - CroppingRightMargin), Math.Max(1, Height - CroppingTopMargin - CroppingBottomMargin))
            End Get
        End Property

        ''' <summary>The screen rectangle inside the cropping margins, or the stand-in camera's picture.</summary>
        Friend Function Capture() As Bitmap
            Dim picture As New Bitmap(PictureSize.Width, PictureSize.Height)
            Using g As Graphics = Graphics.FromImage(picture)
                If IsCamera Then
                    g.Clear(Color.DarkSlateGray)
                    g.DrawString(DeviceName() & vbCrLf & DateTime.Now.ToString("HH:mm:ss"), SystemFonts.DefaultFont, Brushes.White, 10, 10)
                Else
                    g.CopyFromScreen(CroppingLeftMargin, CroppingTopMargin, 0, 0, picture.Size)
                End If
            End Using
            Return picture
        End Function

        Friend Sub ShowInPreviews(ByVal picture As Bitmap)
            For Each view As WMPREVIEWLib.WMEncDataView In PreviewCollection.Views
                view.Show(picture)
            Next
        End Sub
    End Class

    Public Class IWMEncDataViewCollection
        Friend ReadOnly Views As New List(Of WMPREVIEWLib.WMEncDataView)

        ''' <summary>Returns the view's stream number.</summary>
        Public Function Add(ByVal view As Object) As Integer
            Views.Add(CType(view, WMPREVIEWLib.WMEncDataView))
            Return Views.Count
        End Function
    End Class

    Public Class IWMEncProfile
        Public Property Name As String
        Friend MajorType As String
        Friend Bitrate As Integer
        Friend Width As Integer
        Friend Height As Integer
    End Class

    Public Class IWMEncProfileCollection
        Private ReadOnly _profiles As New List(Of IWMEncProfile)
        Public Property ProfileDirectory As String

        ''' <summary>Reads the *.prx files of ProfileDirectory, sorted by file name.</summary>
        Public Sub Refresh()
            _profiles.Clear()
            Dim files() As String = Directory.GetFiles(ProfileDirectory.Replace("\", "/"), "*.prx")
            Array.Sort(files, StringComparer.Ordinal)
            For Each path As String In files
                Dim doc As New XmlDocument
                doc.Load(path)
                Dim config As XmlElement = CType(doc.SelectSingleNode("/profile/streamconfig"), XmlElement)
                _profiles.Add(New IWMEncProfile With {
                    .Name = doc.DocumentElement.GetAttribute("name"),
                    .MajorType = config.GetAttribute("majortype"),
                    .Bitrate = CInt(config.GetAttribute("bitrate")),
                    .Width = If(config.HasAttribute("width"), CInt(config.GetAttribute("width")), 0),
                    .Height = If(config.HasAttribute("height"), CInt(config.GetAttribute("height")), 0)})
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _profiles.Count
            End Get
        End Property

        Public Function Item(ByVal index As Integer) As IWMEncProfile
            Return _profiles(index)
        End Function
    End Class

    Public Class WMEncProfile2
        Friend Copied As IWMEncProfile
        Private ReadOnly _audience As New IWMEncAudienceObj

        Public Sub LoadFromIWMProfile(ByVal profile As IWMEncProfile)
            Copied = New IWMEncProfile With {.Name = profile.Name, .MajorType = profile.MajorType, .Bitrate = profile.Bitrate, .Width = profile.Width, .Height = profile.Height}
        End Sub

        ''' <summary>
        ''' The index is ignored and the same audience object is always returned, whereas Windows
        ''' Media Encoder returns the profile's audience at that index.
        ''' </summary>
        Public Function Audience(ByVal index As Integer) As IWMEncAudienceObj
            Return _audience
        End Function
    End Class

    Public Class IWMEncAudienceObj
        Private ReadOnly _widths As New Dictionary(Of Integer, Integer)
        Private ReadOnly _heights As New Dictionary(Of Integer, Integer)

        Public Property VideoWidth(ByVal stream As Integer) As Integer
            Get
                Return If(_widths.ContainsKey(stream), _widths(stream), 0)
            End Get
            Set(ByVal value As Integer)
                _widths(stream) = value
            End Set
        End Property

        Public Property VideoHeight(ByVal stream As Integer) As Integer
            Get
                Return If(_heights.ContainsKey(stream), _heights(stream), 0)
            End Get
            Set(ByVal value As Integer)
                _heights(stream) = value
            End Set
        End Property
    End Class

    Public Class IWMEncPluginInfo
        Public ReadOnly Property SchemeType As String
        Public ReadOnly Property MediaType As WMENC_SOURCE_TYPE
        Private ReadOnly _devices() As String

        Friend Sub New(ByVal scheme As String, ByVal type As WMENC_SOURCE_TYPE, ByVal devices() As String)
            SchemeType = scheme
            MediaType = type
            _devices = devices
        End Sub

        Public ReadOnly Property Resources As Boolean
            Get
                Return _devices.Length > 0
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _devices.Length
            End Get
        End Property

        Public Function Item(ByVal index As Integer) As String
            Return _devices(index)
        End Function
    End Class

    Public Class IWMEncSourcePluginInfoManager
        ''' <summary>
        ''' The plug-ins and their devices are a fixed list in this stub, whereas Windows Media
        ''' Encoder reports the source plug-ins and devices installed on the machine.
        ''' </summary>
        Private ReadOnly _plugins() As IWMEncPluginInfo = {
            New IWMEncPluginInfo("DEVICE", WMENC_SOURCE_TYPE.WMENC_AUDIO, WMEncoder.AudioDevices),
            New IWMEncPluginInfo("DEVICE", WMENC_SOURCE_TYPE.WMENC_VIDEO, WMEncoder.VideoDevices),
            New IWMEncPluginInfo("ScreenCap", WMENC_SOURCE_TYPE.WMENC_VIDEO, {"ScreenCapture1"})}

        Public ReadOnly Property Count As Integer
            Get
                Return _plugins.Length
            End Get
        End Property

        Public Function Item(ByVal index As Integer) As IWMEncPluginInfo
            Return _plugins(index)
        End Function
    End Class

    ''' <summary>The program only keeps a reference to it.</summary>
    Public Class IWMEncDeviceControlPluginInfoManager
    End Class

End Namespace
