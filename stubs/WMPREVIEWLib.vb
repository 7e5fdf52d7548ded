' Stand-in for the encoder's preview window (WMPREVIEWLib), ../shared/STANDINS.md section 2:
' shows each new picture of the video source in the window it is bound to.
Namespace WMPREVIEWLib

    Public Class WMEncDataView
        Private _window As Control
        Private _started As Boolean

        Public Sub SetViewProperties(ByVal stream As Integer, ByVal hwnd As Integer)
            _window = Control.FromHandle(New IntPtr(hwnd))
        End Sub

        Public Sub StartView(ByVal stream As Integer)
            _started = True
        End Sub

        Friend Sub Show(ByVal picture As Bitmap)
            If Not _started OrElse _window Is Nothing OrElse _window.IsDisposed Then Exit Sub
            Dim copy As New Bitmap(picture, _window.ClientSize)
            Dim box As PictureBox = TryCast(_window, PictureBox)
            If box IsNot Nothing Then
                If box.Image IsNot Nothing Then box.Image.Dispose()
                box.Image = copy
            Else
                _window.BackgroundImage = copy
            End If
        End Sub
    End Class

End Namespace
