Imports System.Net
Imports System.Text

''' <summary>Writes and reads stand-in media files (../shared/STANDINS.md section 1) for the tests.</summary>
Public Module TestMedia

    ''' <summary>
    ''' Each call makes a separate folder under the temp path, named with a dash-free GUID, so tests
    ''' never share files; nothing here deletes it.
    ''' </summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "lpr-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A video of the given seconds, one plain picture a second.</summary>
    Public Function Bytes(ByVal seconds As Integer, Optional ByVal width As Integer = 32, Optional ByVal height As Integer = 24) As Byte()
        Using stream As New MemoryStream
            ' The header is one ASCII line ended by a line feed; Read finds its end at the first
            ' byte 10 and splits its fields on single spaces.
            Dim header() As Byte = Encoding.ASCII.GetBytes(String.Format("STANDIN-MEDIA video {0} {1} 384000" & vbLf, width, height))
            stream.Write(header, 0, header.Length)
            For i As Integer = 0 To seconds - 1
                Using picture As New Bitmap(width, height), png As New MemoryStream
                    Using g As Graphics = Graphics.FromImage(picture)
                        ' Red steps by 40 a second and wraps at 256, so second 6 is red 240 and
                        ' second 7 is red 24 (280 Mod 256), so neighbouring pictures always
                        ' differ.
                        g.Clear(Color.FromArgb((i * 40) Mod 256, 0, 0))
                    End Using
                    picture.Save(png, Imaging.ImageFormat.Png)
                    ' Each PNG is preceded by its length as a four-byte integer in machine byte
                    ' order, which Read uses to step from sample to sample.
                    stream.Write(BitConverter.GetBytes(CInt(png.Length)), 0, 4)
                    png.WriteTo(stream)
                End Using
            Next
            Return stream.ToArray()
        End Using
    End Function

    Public Function Write(ByVal file As String, ByVal seconds As Integer) As String
        IO.File.WriteAllBytes(file, Bytes(seconds))
        Return file
    End Function

    ''' <summary>The header's fields and the samples of a stand-in media file.</summary>
    Public Function Read(ByVal file As String, ByRef header() As String) As List(Of Byte())
        Dim data() As Byte = IO.File.ReadAllBytes(file)
        ' A file with no line feed gives -1 here, and GetString then throws instead of returning
        ' an empty header.
        Dim lineEnd As Integer = Array.IndexOf(data, CByte(10))
        header = Encoding.ASCII.GetString(data, 0, lineEnd).Split(" "c)
        Dim samples As New List(Of Byte())
        Dim pos As Integer = lineEnd + 1
        ' Reads as long as a whole length prefix remains; a sample cut short at the end comes back
        ' shorter, because Take stops at the array's end.
        While pos + 4 <= data.Length
            Dim length As Integer = BitConverter.ToInt32(data, pos)
            samples.Add(data.Skip(pos + 4).Take(length).ToArray())
            pos += 4 + length
        End While
        Return samples
    End Function

    Public Function Picture(ByVal sample() As Byte) As Bitmap
        Using stream As New MemoryStream(sample)
            ' Copying into a new Bitmap keeps the picture usable after the stream is disposed,
            ' which an image read straight from the stream would not be.
            Return New Bitmap(Image.FromStream(stream))
        End Using
    End Function
End Module

''' <summary>Serves one stand-in media file over http on 127.0.0.1, as a channel would.</summary>
Public Class MediaServer
    Implements IDisposable
    Private ReadOnly _listener As New HttpListener
    Public ReadOnly Url As String

    Public Sub New(ByVal content() As Byte, Optional ByVal port As Integer = 0)
        ' A port of 0 is replaced by a free loopback port, found by binding a TcpListener to port
        ' 0 and then releasing it for the HttpListener.
        If port = 0 Then
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            port = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
        End If
        Url = "http://127.0.0.1:" & port & "/live"
        ' The prefix is the root, so every path, not only /live, gets the same bytes.
        _listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        _listener.Start()
        Dim serve As New Threading.Thread(Sub()
                                              Try
                                                  ' Dispose closes the listener, GetContext then
                                                  ' throws, and the empty Catch ends the background
                                                  ' thread.
                                                  While _listener.IsListening
                                                      Dim context As HttpListenerContext = _listener.GetContext()
                                                      context.Response.OutputStream.Write(content, 0, content.Length)
                                                      context.Response.Close()
                                                  End While
                                              Catch ex As Exception
                                              End Try
                                          End Sub) With {.IsBackground = True}
        serve.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _listener.Close()
    End Sub
End Class
