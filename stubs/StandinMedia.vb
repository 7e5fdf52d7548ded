' Stand-in media file (../shared/STANDINS.md section 1), shared by the encoder, the editor and
' the player stand-ins: a text header line, then one length-prefixed sample per second.
Imports System.Text

Friend Class StandinMedia
    Public Kind As String
    Public Width As Integer
    Public Height As Integer
    Public Bitrate As Integer
    Public Samples As New List(Of Byte())

    ''' <summary>Duration in seconds: one sample a second.</summary>
    Public ReadOnly Property Seconds As Integer
        Get
            Return Samples.Count
        End Get
    End Property

    ''' <summary>Parses the bytes of a stand-in media file; a trailing sample still being written is left out.</summary>
    Public Shared Function Parse(ByVal data As Byte()) As StandinMedia
        Dim lineEnd As Integer = Array.IndexOf(data, CByte(10))
        If lineEnd < 0 Then Throw New InvalidDataException("not a stand-in media file")
        Dim fields() As String = Encoding.ASCII.GetString(data, 0, lineEnd).Split(" "c)
        If fields.Length <> 5 OrElse fields(0) <> "STANDIN-MEDIA" OrElse (fields(1) <> "audio" AndAlso fields(1) <> "video") Then
            Throw New InvalidDataException("not a stand-in media file")
        End If
        Dim media As New StandinMedia With {.Kind = fields(1), .Width = CInt(fields(2)), .Height = CInt(fields(3)), .Bitrate = CInt(fields(4))}
        Dim pos As Integer = lineEnd + 1
        While pos + 4 <= data.Length
            Dim length As Integer = BitConverter.ToInt32(data, pos)
            If length < 0 OrElse pos + 4 + length > data.Length Then Exit While
            Dim sample(length - 1) As Byte
            Buffer.BlockCopy(data, pos + 4, sample, 0, length)
            media.Samples.Add(sample)
            pos += 4 + length
        End While
        Return media
    End Function

    Public Shared Function Read(ByVal path As String) As StandinMedia
        Using stream As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
            Dim data(CInt(stream.Length) - 1) As Byte
            Dim got As Integer = 0
            While got < data.Length
                Dim n As Integer = stream.Read(data, got, data.Length - got)
                If n = 0 Then Exit While
                got += n
            End While
            Return Parse(data)
        End Using
    End Function

    ''' <summary>Opens path for writing and writes the header line.</summary>
    Public Shared Function Create(ByVal path As String, ByVal kind As String, ByVal width As Integer, ByVal height As Integer, ByVal bitrate As Integer) As FileStream
        Dim stream As New FileStream(path, FileMode.Create, FileAccess.Write, FileShare.ReadWrite Or FileShare.Delete)
        Dim header() As Byte = Encoding.ASCII.GetBytes(String.Format("STANDIN-MEDIA {0} {1} {2} {3}" & vbLf, kind, width, height, bitrate))
        stream.Write(header, 0, header.Length)
        stream.Flush()
        Return stream
    End Function

    Public Shared Sub AppendSample(ByVal stream As Stream, ByVal sample As Byte())
        stream.Write(BitConverter.GetBytes(sample.Length), 0, 4)
        stream.Write(sample, 0, sample.Length)
        stream.Flush()
    End Sub

    Public Function Picture(ByVal index As Integer) As Bitmap
        Using ms As New MemoryStream(Samples(index)), image As Image = Image.FromStream(ms)
            Return New Bitmap(image)
        End Using
    End Function
End Class
