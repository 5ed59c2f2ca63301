''' <summary>
''' Turns string keys and system matrices into key-matrix strings, checks a stored public key, and
''' derives an encryption key. GenPublicKeyAB is the shared step. Each of the other two methods
''' calls it twice, with MdxA and MdxB taken from a SystemKeys built from SysKey. They then combine
''' the results with PKIFunctions.product using the same two constant arguments. Values cross method
''' boundaries as strings through LongsFromString and StringFromLongs, and errors are shown through
''' DisplayMesaj instead of being rethrown.
''' </summary>
Public Class PKI

    Public Function GenPublicKeyAB(ByVal Key As String, ByVal Mat As String) As Array

        Dim i As Long
        Dim MatLong() As Long
        Dim KeyArray() As Long

        Try

            ReDim KeyArray(Key.Length \ 3)
            KeyArray = CType(PKIFunctions.LongsFromString(Key), Long())
            MatLong = CType(PKIFunctions.LongsFromString(Mat), Long())

            ' Each key value in turn is applied through power to the running result, so the output
            ' depends on the order of values in Key.
            For i = 0 To KeyArray.Length - 1
                MatLong = CType(PKIFunctions.power(MatLong, KeyArray(i), &HFFFFFD, &HF), Long())
            Next

            GenPublicKeyAB = MatLong

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Function
    Public Function VerifyPublicKey(ByVal Key1 As String, ByVal key2 As String, ByVal MyKey As String, ByVal SysKey As String) As Boolean

        Try

            Dim Amat() As Long
            Dim Bmat() As Long
            Dim AxB() As Long
            Dim AxBString As String
            Dim AMatString, bMatString As String
            Dim myKeyAxBString As String


            Dim mySystemKey As New SystemKeys(SysKey)

            AMatString = mySystemKey.MdxA
            ReDim Amat(255)
            Amat = CType(GenPublicKeyAB(Key1, AMatString), Long())

            ReDim Bmat(255)
            bMatString = mySystemKey.MdxB
            Bmat = CType(GenPublicKeyAB(key2, bMatString), Long())

            ReDim AxB(255)
            ' Multiplies A by B; the result must serialize exactly like the public key stored for
            ' MyKey for the string comparison below to succeed.
            AxB = CType(PKIFunctions.product(Amat, Bmat, &HFFFFFD, &HF), Long())
            AxBString = PKIFunctions.StringFromLongs(AxB)

            Dim myKeyAxB As New PublicKeys(MyKey, SysKey)
            myKeyAxBString = myKeyAxB.PublicKey
            If myKeyAxBString = AxBString Then
                VerifyPublicKey = True
            Else
                VerifyPublicKey = False
            End If

        Catch exp As Exception
            DisplayMesaj(exp.Message)

        End Try


    End Function
    Public Function GenerateEncryptionKey(ByVal Key1 As String, ByVal key2 As String, ByVal PkOpp As String, ByVal SysKey As String) As String

        Try

            Dim Amat() As Long
            Dim Bmat() As Long
            Dim AxBxCmat() As Long
            Dim AxBxCString As String
            Dim AMatString, bMatString, CMatString As String
            Dim Cmat() As Long

            Dim mySystemKey As New SystemKeys(SysKey)
            Dim CPk As New PublicKeys(PkOpp, SysKey)

            AMatString = mySystemKey.MdxA
            bMatString = mySystemKey.MdxB
            Amat = CType(GenPublicKeyAB(Key1, AMatString), Long())
            Bmat = CType(GenPublicKeyAB(key2, bMatString), Long())

            CMatString = CPk.PublicKey
            Cmat = CType(PKIFunctions.LongsFromString(CMatString), Long())

            ' Computes A times C first, then multiplies that by B.
            AxBxCmat = CType(PKIFunctions.product(Amat, Cmat, &HFFFFFD, &HF), Long())
            AxBxCmat = CType(PKIFunctions.product(AxBxCmat, Bmat, &HFFFFFD, &HF), Long())

            AxBxCString = PKIFunctions.StringFromLongs(AxBxCmat)
            Return AxBxCString

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Function


End Class
