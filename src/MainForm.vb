Imports System.Runtime.InteropServices
Imports System.IO, System.Diagnostics, Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Globalization, System.Reflection, System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents m_M_HelpOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_SystemWideHotkey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerShowHelp As System.Windows.Forms.Timer
    Friend WithEvents TimerTrialVersionLimited As System.Windows.Forms.Timer
    Friend WithEvents m_M_LivePlaybackRecScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_M_RecordTimeLength As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerLimitedUserDefinition As System.Windows.Forms.Timer
    Friend WithEvents m_RecFileList_AverageSplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_RecFileList_GetPartOf As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' One Random per form instance. Creating new instances in quick succession on .NET Framework
    ''' seeds them from the clock, and they can return identical sequences.
    ''' </summary>
    Private RandomClass As New Random
    Private RandomNumber As Integer
    Private toBeDeletedChannel_String As String
    Private ChannelsAccount_Integer As Integer
    ''' <summary>
    ''' Both arrays are Nothing until assigned, so reading Length or an element before then throws.
    ''' </summary>
    Private ChannelsName_String() As String
    Private ChannelsURL_String() As String
    Private DoNotResize_Boolean As Boolean
    Private MouseRestric_Process As Process
    ''' <summary>
    ''' The encoder and profile manager stay Nothing until assigned, so any member call before then
    ''' throws.
    ''' </summary>
    Private ShowCam_Encoder As WMEncoderLib.WMEncoder
    Private ProfileMgr As WMEncoderLib.WMEncProfileManager
    ''' <summary>
    ''' Both mouse-down flags start False, and both point fields start at Point.Empty (0, 0) until
    ''' assigned.
    ''' </summary>
    Private VolumeMouseDown_Bollean As Boolean = False
    Private VolumeMousePos_Point As Point
    Private ProgressMouseDown_Bollean As Boolean = False
    Private ProgressMousePos_Point As Point
    ''' <summary>
    ''' Without an access modifier, Dim at class level makes this field Private. It holds eight
    ''' names, so valid indexes run from 0 to 7.
    ''' </summary>
    Dim MediaInfo_ItemName_String() As Object = {"Description", "Rating", "Copyright", "Genre", "Composer", "Album", "Artist", "Title"}
    Private MediaInfo_UShort As UShort
    Private MediaInfo_String As String
    Private Min_Size As Size
    Private Max_Size As Size
    Private ImageSizeH_Integer As Integer
    Private ImageSizeW_Integer As Integer
    Private OutputSizeW_Integer As Integer
    Private OutputSizeH_Integer As Integer
    Private Direction_String As String
    ''' <summary>
    ''' Only declared here, so WatchRecTime is Nothing until a Stopwatch is assigned.
    ''' </summary>
    Private WatchRecTime As Stopwatch

    ''' <summary>
    ''' InitializeComponent must run before anything touches a control field. Until then every
    ''' WithEvents field is Nothing, and any Handles clause is attached only when its field is
    ''' assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only when disposing is True, meaning Dispose was called
        ' from code and not from the finalizer. The container stays Nothing when nothing was added
        ' to it, so the Nothing check stops a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whatever the disposing flag is. Skipping it would leave the base form's window
        ' handle and its own resources unreleased.
        MyBase.Dispose(disposing)
    End Sub
End Class
