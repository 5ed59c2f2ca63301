''' <summary>
''' Builds, reads and scrambles a fixed 200-byte record: bytes 0 to 19 hold the space-padded name,
''' bytes 20 and 21 the character codes of the encryption and hash choices, then the IV and the hash
''' back to back, then random filler. WriteHeader fills Header from the fields and ReadHeader does
''' the reverse, sizing the IV and hash from the two choices, so the arrays written must have those
''' sizes. HeaderEncrypt and HeaderDecrypt each replace Header with a keyed rearrangement XORed with
''' keyed bytes. Each method shows any exception through DisplayMesaj instead of throwing.
''' </summary>
Public Class CryptHeader
    Public FileName As String
    Public EncAlg As Integer
    Public HashAlg As Integer
    Public HashContent As Byte()
    Public EncIV As Byte()
    Public Header() As Byte = New Byte(199) {}
    Public Sub WriteHeader()
        Try
            Dim j As Integer
            Dim b() As Byte = New Byte(20) {}
            ' Padding with spaces lets ReadHeader strip them again; only the first 20 bytes of b
            ' are copied, so a longer name is cut.
            If FileName.Length < 20 Then FileName = FileName.PadRight(20, " ")
            b = Matrix.ArrayFromString(FileName)

            Array.Copy(b, 0, Header, 0, 20)

            ' Stores the code of the number's first character: EncAlg 2 becomes "2", code 50, and
            ' ReadHeader turns 50 back into 2 with Chr and Val, so only 0 to 9 read back as
            ' written.
            Header(20) = Asc(CType(EncAlg, String))
            Header(21) = Asc(CType(HashAlg, String))
            j = 22


            Array.Copy(EncIV, 0, Header, j, EncIV.Length)
            j = j + EncIV.Length

            Array.Copy(HashContent, 0, Header, j, HashContent.Length)
            j = j + HashContent.Length

            ' Everything after the hash up to byte 199 is random filler.
            Randomize()
            While j < 200
                Header(j) = Int(Rnd() * 256)
                j = j + 1
            End While
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Public Sub ReadHeader()
        Try
            Dim LenOff As Integer
            Dim Offset As Integer
            Dim FileNameByte As Byte() = New Byte(20) {}
            Array.Copy(Header, 0, FileNameByte, 0, 20)
            Me.FileName = Matrix.StringFromArray(FileNameByte)
            Dim i As Integer
            i = 19
            ' Walks back from byte 19 removing trailing spaces, undoing WriteHeader's padding;
            ' spaces inside the name stay.
            While FileName(i) = " "
                FileName = FileName.Substring(0, i)
                i = i - 1
            End While
            EncAlg = Val(Chr(Header(20)))

            HashAlg = Val(Chr(Header(21)))

            ' For EncAlg 0 the IV is 16 bytes at 22 to 37; 1 to 3 give 8 bytes at 22 to 29.
            Select Case EncAlg
                Case 0
                    EncIV = New Byte(15) {}
                Case 1
                    EncIV = New Byte(7) {}
                Case 2
                    EncIV = New Byte(7) {}
                Case 3
                    EncIV = New Byte(7) {}
                Case Else
                    EncIV = New Byte(32) {}
            End Select
            LenOff = EncIV.Length
            Offset = 22
            Array.Copy(Header, Offset, EncIV, 0, LenOff)
            Offset = Offset + LenOff


            ' The hash follows the IV: with EncAlg 0 and HashAlg 1, 21 bytes are read from 38 to
            ' 58.
            Select Case HashAlg
                Case 0
                    HashContent = New Byte(16) {}
                Case 1
                    HashContent = New Byte(20) {}
                Case 2
                    HashContent = New Byte(48) {}
                Case 3
                    HashContent = New Byte(32) {}
                Case 4
                    HashContent = New Byte(64) {}
            End Select
            LenOff = HashContent.Length


            Array.Copy(Header, Offset, HashContent, 0, LenOff)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Sub HeaderDecrypt(ByVal Key() As Byte)
        Try

            Dim j As Int64
            Dim Decrypting As Byte
            Dim BytesRand(199) As Byte
            Dim VectorKey(199) As Int64
            Dim h(199) As Byte
            VectorKey = CType(Matrix.Permut(Key, 200), Int64())
            BytesRand = CType(Matrix.RandomArrayDX(Key, 200), Byte())
            j = 0
            Do
                Decrypting = BytesRand(j)
                ' Reads the position HeaderEncrypt moved byte j to and XORs it with the same keyed
                ' byte, giving back byte j when both use the same key.
                h(j) = Header(VectorKey(j))
                h(j) = h(j) Xor Decrypting
                j = j + 1
            Loop Until j > 199
            Header = h
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub

    Public Sub HeaderEncrypt(ByVal Key() As Byte)
        Try
            Dim j As Int64
            Dim Encrypting As Byte
            Dim BytesRand(199) As Byte
            Dim VectorKey(199) As Int64
            Dim g(199) As Byte

            VectorKey = CType(Matrix.Permut(Key, 200), Int64())
            BytesRand = CType(Matrix.RandomArrayDX(Key, 200), Byte())

            j = 0
            Do
                Encrypting = BytesRand(j)
                Encrypting = BytesRand(j)
                ' Byte j is XORed and moved to VectorKey(j); g is fully filled only if VectorKey
                ' holds each of 0 to 199 once.
                g(VectorKey(j)) = Header(j) Xor Encrypting
                j = j + 1
            Loop Until j > 199
            Header = g
        Catch exerr As Exception
            DisplayMesaj(exerr.Message)
        End Try
    End Sub
End Class
