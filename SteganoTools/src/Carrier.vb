Imports System.IO
''' <summary>
''' The hidden data follows the carrier picture's own bytes, so the file still opens as that picture:
''' picture bytes, payload bytes, payload length (8 bytes, little endian), the 8-byte Marker.
''' </summary>
Friend Module Carrier
    Private ReadOnly Marker As Byte() = System.Text.Encoding.ASCII.GetBytes("DALVSTEG")

    ''' <summary>
    ''' True when the file opens as a picture.
    ''' </summary>
    Public Function IsPicture(ByVal FileName As String) As Boolean
        Try
            Using img As Image = Image.FromFile(FileName)
                Return img.Width > 0
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub HideFile(ByVal CarrierFile As String, ByVal Payload As String, ByVal OutputFile As String)
        Dim picture As Byte() = File.ReadAllBytes(CarrierFile)
        Dim data As Byte() = File.ReadAllBytes(Payload)
        Using fs As New FileStream(OutputFile, FileMode.Create, FileAccess.Write)
            fs.Write(picture, 0, picture.Length)
            fs.Write(data, 0, data.Length)
            fs.Write(BitConverter.GetBytes(CLng(data.Length)), 0, 8)
            fs.Write(Marker, 0, Marker.Length)
        End Using
    End Sub

    ''' <summary>
    ''' The length of the hidden data, or -1 when the file carries none.
    ''' </summary>
    Public Function HiddenLength(ByVal CarrierFile As String) As Long
        Using fs As New FileStream(CarrierFile, FileMode.Open, FileAccess.Read)
            If fs.Length < 16 Then Return -1
            Dim tail(15) As Byte
            fs.Position = fs.Length - 16
            fs.Read(tail, 0, 16)
            For i As Integer = 0 To 7
                If tail(8 + i) <> Marker(i) Then Return -1
            Next
            Dim length As Long = BitConverter.ToInt64(tail, 0)
            If length < 0 OrElse length > fs.Length - 16 Then Return -1
            Return length
        End Using
    End Function

    ''' <summary>
    ''' Writes the hidden bytes, exactly, to OutputFile.
    ''' </summary>
    Public Sub ExtractFile(ByVal CarrierFile As String, ByVal OutputFile As String)
        Dim length As Long = HiddenLength(CarrierFile)
        If length < 0 Then Throw New InvalidDataException("No hidden data was found in " & CarrierFile)
        Using fs As New FileStream(CarrierFile, FileMode.Open, FileAccess.Read)
            Using output As New FileStream(OutputFile, FileMode.Create, FileAccess.Write)
                fs.Position = fs.Length - 16 - length
                Dim buffer(65535) As Byte
                Dim left As Long = length
                Do While left > 0
                    Dim read As Integer = fs.Read(buffer, 0, CInt(Math.Min(buffer.Length, left)))
                    If read <= 0 Then Throw New EndOfStreamException()
                    output.Write(buffer, 0, read)
                    left -= read
                Loop
            End Using
        End Using
    End Sub
End Module
