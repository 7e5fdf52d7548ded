Imports System.Runtime.InteropServices
Imports System.IO, System.Diagnostics, Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Globalization, System.Reflection, System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these items' events with Handles clauses, and if a field
    ''' is reassigned the handlers move to the new object.
    ''' </summary>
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
    Private ChannelsName_String() As String
    Private ChannelsURL_String() As String
    Private DoNotResize_Boolean As Boolean
    Private MouseRestric_Process As Process
    Private ShowCam_Encoder As WMEncoderLib.WMEncoder
    Private ProfileMgr As WMEncoderLib.WMEncProfileManager
    Private VolumeMouseDown_Boolean As Boolean = False
    Private VolumeMousePos_Point As Point
    Private ProgressMouseDown_Boolean As Boolean = False
    Private ProgressMousePos_Point As Point
    ''' <summary>
    ''' Being declared with Dim at class level, this field is Private; its type is Object() so each
    ''' of the eight names is held as a boxed String.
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
    ''' Unlike RandomClass, no instance is created here, so this stays Nothing until a Stopwatch is
    ''' assigned to it.
    ''' </summary>
    Private WatchRecTime As Stopwatch

    ''' <summary>
    ''' Field initializers such as RandomClass and the item-name array run before this body, so they
    ''' are already set when InitializeComponent executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False on the finalizer path, where managed objects must not be
        ' touched, so components is released only on an explicit Dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form still releases its own resources whether or
        ' not components was disposed.
        MyBase.Dispose(disposing)
    End Sub
End Class
