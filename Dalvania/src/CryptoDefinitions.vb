Imports System.Security.Cryptography

''' <summary>
''' Turns a password into key bytes and a random IV, then encrypts or decrypts whole files with
''' either a .NET symmetric algorithm (numbers 0 to 3) or CryptDX2002 (numbers 4 to 7). GenerateKeys
''' must run first because every cipher method reads key and IV from the instance, and decryption
''' needs IV replaced by the value saved at encryption time. Each cipher method calls VerifyFiles
''' first, which deletes any existing output file, and reports failures through DisplayMesaj instead
''' of throwing.
''' </summary>
Public Class CryptoDefinitions
    Public key() As Byte
    Public IV() As Byte
    ''' <summary>
    ''' Algorithms 0 to 3 select Rijndael, DES, RC2 and TripleDES. The key and IV lengths that
    ''' GenerateKeys sets for the same number fit each algorithm, for example 32 and 16 bytes for
    ''' Rijndael.
    ''' </summary>
    Public Sub EnCrypt(ByVal Algorithm As Integer, ByVal FileInput As String, ByVal FileOutput As String)
        Try
            If Not Me.VerifyFiles(FileInput, FileOutput) Then
                Exit Sub
            End If

            Dim SymEnc As SymmetricAlgorithm

            Select Case Algorithm
                Case 0
                    SymEnc = New System.Security.Cryptography.RijndaelManaged()
                Case 1
                    SymEnc = New System.Security.Cryptography.DESCryptoServiceProvider()
                Case 2
                    SymEnc = New System.Security.Cryptography.RC2CryptoServiceProvider()
                Case 3
                    SymEnc = New System.Security.Cryptography.TripleDESCryptoServiceProvider()
            End Select

            SymEnc.Key = Me.key
            SymEnc.IV = Me.IV

            Dim plainFileText As New System.IO.FileStream(FileInput, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' The whole input is read into one array in memory, so file size is bounded by
            ' available memory and array limits.
            Dim PlainText(plainFileText.Length - 1) As Byte
            plainFileText.Read(PlainText, 0, plainFileText.Length)

            plainFileText.Close()

            Dim encFileText As New System.IO.FileStream(FileOutput, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            encFileText.SetLength(0)

            Dim Crypt_Text As New CryptoStream(encFileText, _
                SymEnc.CreateEncryptor(), _
                System.Security.Cryptography.CryptoStreamMode.Write)

            Crypt_Text.Write(PlainText, 0, PlainText.Length)
            ' FlushFinalBlock writes the padded last block; without it the ciphertext would be cut
            ' short and DeCrypt would fail.
            Crypt_Text.FlushFinalBlock()
            Crypt_Text.Close()
            System.Windows.Forms.Application.DoEvents()

        Catch e As Exception
            DisplayMesaj(e.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Algorithms 4 to 7 map to block lengths 257, 1023, 8191 and 100000 bytes. DeCryptDX must use
    ''' the same mapping, or block boundaries and keystreams would not line up.
    ''' </summary>
    Public Sub EnCryptDX(ByVal Algorithm As Integer, ByVal FileInput As String, ByVal FileOutput As String)
        Try
            If Not Me.VerifyFiles(FileInput, FileOutput) Then
                Exit Sub
            End If
            Dim CryptDX As New CryptDX2002
            Select Case Algorithm
                Case 4
                    CryptDX.BlockLength = 257
                Case 5
                    CryptDX.BlockLength = 1023
                Case 6
                    CryptDX.BlockLength = 8191
                Case 7
                    CryptDX.BlockLength = 100000
            End Select
            CryptDX.Key = Me.key
            CryptDX.IV = Me.IV
            CryptDX.EncryptFile(FileInput, FileOutput)
            System.Windows.Forms.Application.DoEvents()
        Catch e As Exception
            DisplayMesaj(e.Message)
        End Try
    End Sub
    Public Sub DeCryptDX(ByVal Algorithm As Integer, ByVal FileInput As String, ByVal FileOutput As String)
        Try
            If Not Me.VerifyFiles(FileInput, FileOutput) Then
                Exit Sub
            End If
            Dim CryptDX As New CryptDX2002
            Select Case Algorithm
                Case 4
                    CryptDX.BlockLength = 257
                Case 5
                    CryptDX.BlockLength = 1023
                Case 6
                    CryptDX.BlockLength = 8191
                Case 7
                    CryptDX.BlockLength = 100000
            End Select
            CryptDX.Key = Me.key
            CryptDX.IV = Me.IV
            CryptDX.DecryptFile(FileInput, FileOutput)
            System.Windows.Forms.Application.DoEvents()
        Catch e As Exception
            DisplayMesaj(e.Message)
        End Try
    End Sub
    Public Sub DeCrypt(ByVal Algorithm As Integer, ByVal FileInput As String, ByVal FileOutput As String)
        Try
            If Not Me.VerifyFiles(FileInput, FileOutput) Then
                Exit Sub
            End If

            Dim SymDec As SymmetricAlgorithm

            Select Case Algorithm
                Case 0
                    SymDec = New System.Security.Cryptography.RijndaelManaged()
                Case 1
                    SymDec = New System.Security.Cryptography.DESCryptoServiceProvider()
                Case 2
                    SymDec = New System.Security.Cryptography.RC2CryptoServiceProvider()
                Case 3
                    SymDec = New System.Security.Cryptography.TripleDESCryptoServiceProvider()
            End Select

            Dim encFileText As New System.IO.FileStream(FileInput, IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim CrypterText(encFileText.Length - 1) As Byte
            encFileText.Read(CrypterText, 0, encFileText.Length)

            encFileText.Close()

            SymDec.Key = Me.key
            SymDec.IV = Me.IV

            Dim plainFileText As New System.IO.FileStream(FileOutput, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            plainFileText.SetLength(0)

            Dim Decrypted_Text As New CryptoStream(plainFileText, _
                SymDec.CreateDecryptor(), _
                System.Security.Cryptography.CryptoStreamMode.Write)

            Try
                ' Closing the CryptoStream flushes the last block and strips padding. A wrong key
                ' or IV usually fails here with a padding error, which the outer catch reports,
                ' and the Finally block still closes the output file.
                Decrypted_Text.Write(CrypterText, 0, CrypterText.Length)
                Decrypted_Text.Close()
            Finally
                plainFileText.Close()
            End Try

            System.Windows.Forms.Application.DoEvents()

        Catch e As Exception
            DisplayMesaj(e.Message)
        End Try

    End Sub
    ''' <summary>
    ''' ReDim n gives n + 1 elements. Keys are therefore 32, 8, 16 and 24 bytes for 0 to 3 and 33,
    ''' 65, 129 and 257 bytes for 4 to 7, while IVs are 16, 8, 8 and 8 bytes and then 33 bytes.
    ''' </summary>
    Public Sub GenerateKeys(ByVal password As String, ByVal alg As Integer)
        Try
            Select Case alg
                Case 0
                    ReDim Me.key(31)
                    ReDim Me.IV(15)
                Case 1
                    ReDim Me.key(7)
                    ReDim Me.IV(7)
                Case 2
                    ReDim Me.key(15)
                    ReDim Me.IV(7)
                Case 3
                    ReDim Me.key(23)
                    ReDim Me.IV(7)
                Case 4
                    ReDim Me.key(32)
                    ReDim Me.IV(32)
                Case 5
                    ReDim Me.key(64)
                    ReDim Me.IV(32)
                Case 6
                    ReDim Me.key(128)
                    ReDim Me.IV(32)
                Case 7
                    ReDim Me.key(256)
                    ReDim Me.IV(32)
            End Select

            Dim seedvector(Me.key.Length) As Long
            seedvector = Matrix.LongsFromString(password)
            ' The key comes only from the password and the length chosen above; Decrypt calls this
            ' again with the same password and relies on getting the same bytes.
            Me.key = CType(Matrix.RandomArray(seedvector, Me.key.Length), Byte())

            Using rng As New RNGCryptoServiceProvider()
                ' The IV is fresh random bytes on every call, so after GenerateKeys a decryptor
                ' must overwrite IV with the one saved at encryption.
                rng.GetBytes(Me.IV)
            End Using
            System.Windows.Forms.Application.DoEvents()
        Catch e As Exception
            DisplayMesaj(e.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when the input is missing or any file step throws. Otherwise it deletes an
    ''' existing output file and returns True, so callers overwrite outputs without asking.
    ''' </summary>
    Private Function VerifyFiles(ByVal FileInput As String, ByVal FileOutput As String) As Boolean
        Try
            Dim InputFile As New System.IO.FileInfo(FileInput)
            If Not InputFile.Exists Then
                DisplayMesaj("An error occurs: didn't find " & FileInput)

                Return False
            End If
            Dim OutputFile As New System.IO.FileInfo(FileOutput)

            If OutputFile.Exists Then
                OutputFile.Delete()
            End If

            Return True

        Catch ex As Exception
            DisplayMesaj(ex.Message)

            Return False


        End Try
    End Function

End Class
