''' <summary>
''' Computes an MD5 or SHA-family digest of a file's contents or of a byte array, and returns either
''' the raw digest bytes or its Base64 text. The file overloads read the bytes through GetBytes. All
''' four public methods then pass the bytes and an algorithm code to GenerateHashDigest. Each call
''' overwrites the shared hash_ field with its latest digest.
''' </summary>
Public Class Hash

    Dim hash_() As Byte
    Private Function GetBytes(ByVal FileInput As String)
        Try
            ' FileMode.Open requires the file to exist, so a missing path throws here and its
            ' message goes to DisplayMesaj, with Nothing returned.
            Dim fStream As New IO.FileStream(FileInput, System.IO.FileMode.Open)
            Dim byteDataToHash(fStream.Length) As Byte
            fStream.Read(byteDataToHash, 0, fStream.Length)
            fStream.Close()
            Return byteDataToHash
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function
    Private Function _
    GenerateHashDigest(ByVal ByteSource() As Byte, _
                       ByVal Algorithm As Integer) As Array

        Try
            ' Algorithm codes are 0 MD5 (16 bytes), 1 SHA-1 (20), 2 SHA-384 (48), 3 SHA-256 (32)
            ' and 4 SHA-512 (64). Codes 2 and 3 are not in size order.
            Select Case Algorithm
                Case 0  '//MD5

                    Dim Md5Provider = _
                        New System.Security. _
                        Cryptography.MD5CryptoServiceProvider()

                    hash_ = Md5Provider.ComputeHash(ByteSource)
                Case 1
                    Dim sha1Provider As _
                        New Security.Cryptography.SHA1CryptoServiceProvider
                    hash_ = sha1Provider.ComputeHash(ByteSource)
                Case 2

                    Dim SHA384Provider As New System.Security. _
                        Cryptography.SHA384Managed()
                    hash_ = SHA384Provider.ComputeHash(ByteSource)
                Case 3

                    Dim SHA256Provider As New System.Security. _
                        Cryptography.SHA256Managed()
                    hash_ = SHA256Provider.ComputeHash(ByteSource)
                Case 4

                    Dim SHA512Provider As New System.Security. _
                        Cryptography.SHA512Managed()
                    hash_ = SHA512Provider.ComputeHash(ByteSource)

            End Select
            Return hash_
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Function


    Public Function GetHashBytes( _
            ByVal FileInput As String, _
            ByVal Algorithm As Integer) As Array
        Dim source() As Byte
        ' The file read sits outside the Try, but GetBytes catches its own errors and yields
        ' Nothing.
        source = GetBytes(FileInput)
        Try
            hash_ = GenerateHashDigest( _
                                      source, _
                                      Algorithm)

            Return hash_
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Hashes bytes already in memory and skips the file read.
    ''' </summary>
    Public Function GetHashBytes( _
       ByVal ByteSource() As Byte, _
       ByVal Algorithm As Integer) As Array
        Try
            hash_ = GenerateHashDigest( _
                                      ByteSource, _
                                      Algorithm)

            Return hash_
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Function

    Public Function GetHashString( _
           ByVal ByteSource() As Byte, _
           ByVal Algorithm As Integer) As String
        Try
            hash_ = GenerateHashDigest( _
                                      ByteSource, _
                                      Algorithm)

            ' Base64 text of the digest: a 16-byte MD5 gives 24 characters, and a 32-byte SHA-256
            ' gives 44, since ceil(32/3) is 11 groups of 4.
            Return Convert.ToBase64String(hash_)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Function
    Public Function GetHashString( _
        ByVal FileInput As String, _
        ByVal Algorithm As Integer) As String
        Dim source() As Byte
        source = GetBytes(FileInput)
        Try
            hash_ = GenerateHashDigest( _
                                      source, _
                                      Algorithm)

            ' Same Base64 encoding as the byte-array overload, applied here to the file's digest.
            Return Convert.ToBase64String(hash_)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Function
End Class
