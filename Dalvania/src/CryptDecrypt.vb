''' <summary>
''' Wraps an encrypted file with a 200-byte trailer holding the algorithm numbers, the IV and a hash
''' of the ciphertext, then reverses that on decryption. Encrypt writes the body through
''' CryptoDefinitions, hashes it, and appends the trailer encrypted with a key derived from the same
''' password for algorithm 5. Decrypt reads and decrypts that trailer first, checks the hash on a
''' temporary copy of the body, then decrypts the body with the stored IV. timp receives the elapsed
''' time from a Cronos started at the beginning of each call.
''' </summary>
Public Class CryptDecrypt
    Public timp As String, FileOutRet As String
    Public Sub Encrypt(ByVal FileIn As String, ByVal FileOut As String, ByVal EncAlg As Integer, ByVal EncHash As Integer, ByVal EncryptionKey As String)
        Try
            Dim c As New Cronos
            Dim crypt As New CryptoDefinitions
            Dim EncryptedFile As System.IO.FileStream
            Dim hashcontent As Hash
            Dim myHeader As New CryptHeader
            crypt.GenerateKeys(EncryptionKey, EncAlg)
            myHeader.EncAlg = EncAlg
            myHeader.HashAlg = EncHash

            ' GenerateKeys fills the IV with random bytes, so the trailer must carry it for
            ' Decrypt to rebuild the same cipher state or keystream.
            myHeader.EncIV = New Byte(crypt.IV.Length - 1) {}
            Array.Copy(crypt.IV, 0, myHeader.EncIV, 0, crypt.IV.Length)

            If EncAlg < 4 Then
                crypt.EnCrypt(EncAlg, FileIn, FileOut)
            Else
                crypt.EnCryptDX(EncAlg, FileIn, FileOut)
            End If
            Application.DoEvents()

            c.GetTimer()
            Me.timp = c.ElapsedTime

            Application.DoEvents()
            myHeader.FileName = "D" & System.IO.Path.GetFileName(FileIn)
            hashcontent = New Hash
            ' The hash covers the encrypted body only, since the trailer is appended afterwards.
            myHeader.HashContent = hashcontent.GetHashBytes(FileOut, EncHash)
            Application.DoEvents()

            c.GetTimer()
            Me.timp = c.ElapsedTime
            myHeader.WriteHeader()
            Application.DoEvents()
            EncryptedFile = New System.IO.FileStream(FileOut, System.IO.FileMode.OpenOrCreate)
            Dim PositionTarget As Long = EncryptedFile.Length
            Dim crypt2 As New CryptoDefinitions
            crypt2.GenerateKeys(EncryptionKey, 5)
            myHeader.HeaderEncrypt(crypt2.key)
            Application.DoEvents()

            ' Seeking to the current length appends the 200 header bytes after the body instead of
            ' overwriting it.
            EncryptedFile.Position = PositionTarget
            EncryptedFile.Write(myHeader.Header, 0, 200)
            EncryptedFile.Flush()
            EncryptedFile.Close()


            c.GetTimer()
            Me.timp = c.ElapsedTime
            c = Nothing
            crypt = Nothing
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    Public Sub Decrypt(ByVal FileIn As String, ByVal FileOut As String, ByVal EncryptionKey As String)
        Dim encryp As System.IO.FileStream = Nothing
        Try
            Dim c As New Cronos
            encryp = New System.IO.FileStream(FileIn, System.IO.FileMode.Open)
            ' The last 200 bytes are the trailer; a file shorter than that makes the position
            ' negative, and the exception ends in the catch block.
            encryp.Position = encryp.Length - 200
            Dim hdr As New CryptHeader
            encryp.Read(hdr.Header, 0, 200)

            Dim crypt2 As New CryptoDefinitions
            crypt2.GenerateKeys(EncryptionKey, 5)
            hdr.HeaderDecrypt(crypt2.key)

            hdr.ReadHeader()

            Dim crypt1 As New CryptoDefinitions
            crypt1.GenerateKeys(EncryptionKey, hdr.EncAlg)
            Dim FileInTempName As String = System.IO.Path.GetTempFileName()

            Dim myStreamTemp As New System.IO.FileStream(FileInTempName, System.IO.FileMode.OpenOrCreate)

            ' Everything but the trailer is copied to a temporary file so the cipher routines,
            ' which read a whole input file, never see the trailer bytes.
            Dim LenToCopy As Long = encryp.Length - 200
            encryp.Position = 0
            Dim ByteTemp As Byte() = New Byte(LenToCopy - 1) {}
            encryp.Read(ByteTemp, 0, LenToCopy)
            myStreamTemp.Write(ByteTemp, 0, LenToCopy)
            myStreamTemp.Flush()
            myStreamTemp.Close()

            encryp.Flush()
            encryp.Close()
            System.Windows.Forms.Application.DoEvents()

            Dim verhash As Hash
            verhash = New Hash
            Dim HashFromFile As Byte() = verhash.GetHashBytes(FileInTempName, hdr.HashAlg)
            System.Windows.Forms.Application.DoEvents()

            Dim i As Integer

            For i = 0 To HashFromFile.Length - 1

                ' Compares only HashFromFile.Length bytes, and any mismatch stops before anything
                ' is decrypted. A wrong password can also end here, because the trailer fields
                ' come from a header decrypted with that password.
                If HashFromFile(i) <> hdr.HashContent(i) Then

                    MsgBox("Incorect hash! The document was altered or the password is incorect!")

                    System.IO.File.Delete(FileInTempName)
                    Return

                End If

            Next

            crypt1.IV = hdr.EncIV

            If hdr.EncAlg < 4 Then
                crypt1.DeCrypt(hdr.EncAlg, FileInTempName, FileOut)
            Else
                crypt1.DeCryptDX(hdr.EncAlg, FileInTempName, FileOut)
            End If
            c.GetTimer()
            Me.timp = c.ElapsedTime

            Dim delfile As IO.FileInfo
            delfile = New IO.FileInfo(FileInTempName)
            delfile.Delete()

            Me.FileOutRet = FileOut
        Catch ex As Exception
            If encryp IsNot Nothing Then encryp.Close()
            DisplayMesaj(ex.Message)
        End Try

    End Sub

End Class
