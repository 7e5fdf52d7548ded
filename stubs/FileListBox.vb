' Stand-in for the VB6 compatibility library's FileListBox
' (Microsoft.VisualBasic.Compatibility.VB6), ../shared/STANDINS.md section 5: a ListBox of the
' files of one folder that match Pattern.
Imports System.Text.RegularExpressions

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FileListBox
        Inherits ListBox
        Private _path As String = ""
        Private _pattern As String = "*.*"
        Public Property System As Boolean

        ''' <summary>Setting it lists that folder; a folder that does not exist raises an error.</summary>
        Public Property Path As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                If Not Directory.Exists(value.Replace("\", "/")) Then Throw New DirectoryNotFoundException("Path not found: " & value)
                _path = value
                Refresh()
            End Set
        End Property

        ''' <summary>";"-separated wildcards.</summary>
        Public Property Pattern As String
            Get
                Return _pattern
            End Get
            Set(ByVal value As String)
                _pattern = value
                If _path <> "" Then Refresh()
            End Set
        End Property

        ''' <summary>The selected file's name, "" when none.</summary>
        Public ReadOnly Property FileName As String
            Get
                If SelectedIndex < 0 Then Return ""
                Return CStr(Items(SelectedIndex))
            End Get
        End Property

        ''' <summary>Reads the folder again, keeping the selected name where it still exists.</summary>
        Public Overrides Sub Refresh()
            Dim selected As String = FileName
            Dim names As New List(Of String)
            If _path <> "" AndAlso Directory.Exists(_path.Replace("\", "/")) Then
                Dim wildcards = _pattern.Split(";"c).Select(Function(w) New Regex("^" & Regex.Escape(w.Trim()).Replace("\*", ".*").Replace("\?", ".") & "$", RegexOptions.IgnoreCase)).ToList()
                For Each file As String In Directory.GetFiles(_path.Replace("\", "/"))
                    Dim name As String = IO.Path.GetFileName(file)
                    If wildcards.Any(Function(w) w.IsMatch(name)) Then names.Add(name)
                Next
            End If
            names.Sort(StringComparer.OrdinalIgnoreCase)
            BeginUpdate()
            Items.Clear()
            Items.AddRange(names.ToArray())
            SelectedIndex = names.IndexOf(selected)
            EndUpdate()
            MyBase.Refresh()
        End Sub
    End Class

End Namespace
