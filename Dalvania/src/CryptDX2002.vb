''' <summary>
''' Encrypts and decrypts a file in fixed-size blocks: each block is XORed with a keystream byte
''' array, and its bytes are moved to positions given by an index table derived from Key. The
''' keystream starts from IV, and each later block's keystream comes from the previous one, so
''' blocks must be processed in order from the start of the file. Key, IV and BlockLength must be
''' set before either method is called, and DecryptFile reproduces the input only when given the
''' same three values.
''' </summary>
Public Class CryptDX2002
    ''' <summary>
    ''' Key seeds the index table through Matrix.Permut, and IV seeds the first block's keystream
    ''' through Matrix.RandomArrayDX.
    ''' </summary>
    Public Key() As Byte
    Public IV() As Byte
    Public BlockLength As Long

    Public Sub EncryptFile(ByVal FileInput As String, ByVal FileOutput As String)
        Dim InBlock() As Byte
        Dim Encrypting As Byte
        Dim FileLength As Long
        Dim InStream, OutStream As System.IO.FileStream
        Dim j, IVLength As Long
        Dim BytesRand() As Byte
        Dim BlockIndex, CurrentLength As Long
        Dim VectorKey() As Long
        Dim BlockCount As Long
        Dim OutBlock() As Byte
        Try
            InStream = New System.IO.FileStream(FileInput, System.IO.FileMode.Open)
            OutStream = New System.IO.FileStream(FileOutput, System.IO.FileMode.OpenOrCreate)
            FileLength = InStream.Length
            OutStream.Position = 0
            ' Int floors the quotient, so the loop runs BlockCount + 1 times. For example, 600
            ' bytes with BlockLength 257 give BlockCount 2 and blocks of 257, 257 and 600 - 514 =
            ' 86 bytes, while 514 bytes leave a final block of 0.
            BlockCount = Int(FileLength / BlockLength)
            IVLength = IV.Length
            For BlockIndex = 0 To BlockCount
                System.Windows.Forms.Application.DoEvents()
                If BlockIndex < BlockCount Then
                    CurrentLength = BlockLength
                Else
                    CurrentLength = FileLength - BlockLength * BlockIndex
                End If
                If BlockIndex = 0 Then
                    ReDim BytesRand(CurrentLength - 1)
                    BytesRand = CType(Matrix.RandomArrayDX(IV, CurrentLength), Byte())
                Else
                    ' ReDim Preserve cuts the previous keystream down to the current block's
                    ' length before it seeds the next keystream.
                    ReDim Preserve BytesRand(CurrentLength - 1)
                    BytesRand = CType(Matrix.RandomArrayDX(BytesRand, CurrentLength), Byte())
                End If
                ReDim InBlock(CurrentLength - 1)
                InStream.Read(InBlock, 0, CurrentLength)
                ' The table is built only for the first and the last block; blocks in between
                ' reuse the first block's table, whose length equals BlockLength.
                If BlockIndex = 0 Or BlockIndex = BlockCount Then
                    ReDim VectorKey(CurrentLength - 1)
                    VectorKey = CType(Matrix.Permut(Key, CurrentLength), Long())
                End If
                ReDim OutBlock(CurrentLength - 1)
                For j = 0 To CurrentLength - 1
                    Encrypting = BytesRand(j)
                    ' Byte j lands at position VectorKey(j), so the block can be recovered only
                    ' when VectorKey holds each index from 0 to CurrentLength - 1 exactly once.
                    OutBlock(VectorKey(j)) = InBlock(j) Xor Encrypting
                Next
                OutStream.Write(OutBlock, 0, CurrentLength)
                System.Windows.Forms.Application.DoEvents()
            Next
            InStream.Close()
            OutStream.Flush()
            OutStream.Close()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            ' Errors are passed to DisplayMesaj and not rethrown, so callers cannot tell a failed
            ' file from a finished one.
            DisplayMesaj(ex.Message)
        Finally
            If Not InStream Is Nothing Then InStream.Close()
            If Not OutStream Is Nothing Then OutStream.Close()
        End Try
    End Sub

    Public Sub DecryptFile(ByVal FileInput As String, ByVal FileOutput As String)
        Dim InBlock() As Byte
        Dim Decrypting As Byte
        Dim FileLength As Long
        Dim InStream, OutStream As System.IO.FileStream
        Dim j, IVLength As Long
        Dim BytesRand() As Byte
        Dim BlockIndex, CurrentLength As Long
        Dim VectorKey() As Long
        Dim BlockCount As Long
        Dim OutBlock() As Byte
        Try
            InStream = New System.IO.FileStream(FileInput, System.IO.FileMode.Open)
            OutStream = New System.IO.FileStream(FileOutput, System.IO.FileMode.OpenOrCreate)
            FileLength = InStream.Length
            OutStream.Position = 0
            BlockCount = Int(FileLength / BlockLength)
            IVLength = IV.Length
            For BlockIndex = 0 To BlockCount
                System.Windows.Forms.Application.DoEvents()
                If BlockIndex < BlockCount Then
                    CurrentLength = BlockLength
                Else
                    CurrentLength = FileLength - BlockLength * BlockIndex
                End If
                If BlockIndex = 0 Then
                    ReDim BytesRand(CurrentLength - 1)
                    BytesRand = CType(Matrix.RandomArrayDX(IV, CurrentLength), Byte())
                Else
                    ReDim Preserve BytesRand(CurrentLength - 1)
                    BytesRand = CType(Matrix.RandomArrayDX(BytesRand, CurrentLength), Byte())
                End If
                ReDim InBlock(CurrentLength - 1)
                InStream.Read(InBlock, 0, CurrentLength)
                If BlockIndex = 0 Or BlockIndex = BlockCount Then
                    ReDim VectorKey(CurrentLength - 1)
                    VectorKey = CType(Matrix.Permut(Key, CurrentLength), Long())
                End If
                ReDim OutBlock(CurrentLength - 1)
                For j = 0 To CurrentLength - 1
                    Decrypting = BytesRand(j)
                    ' Reverses EncryptFile: reading from VectorKey(j) undoes the scatter, then XOR
                    ' with the same keystream byte restores the plain byte.
                    OutBlock(j) = InBlock(VectorKey(j))
                    OutBlock(j) = OutBlock(j) Xor Decrypting
                Next
                OutStream.Write(OutBlock, 0, CurrentLength)
            Next
            InStream.Close()
            OutStream.Flush()
            OutStream.Close()
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        Finally
            If Not InStream Is Nothing Then InStream.Close()
            If Not OutStream Is Nothing Then OutStream.Close()
        End Try
    End Sub
End Class
