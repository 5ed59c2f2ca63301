Imports System.IO
''' <summary>
''' Holds one party's contact details and public key, filled either by reading a key record file in
''' the constructor or by building the key in GeneratePKI.
''' </summary>
Public Class PublicKeys
    Public FirstName As String
    Public LastName As String
    Public Organisation As String
    Public Email As String
    Public Phone As String
    Public Address As String
    Public SystemCertificateName As String
    Public Key1 As String
    Public Key2 As String
    Public PublicKey As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Reads the file Name from the folder that PKI.GetSysKeyPath gives for Syskey; the two strings
    ''' are joined as they are, with no separator added. Any failure is shown through DisplayMesaj,
    ''' and every field not yet reached stays unset.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Syskey As String)

        Try

            Dim Pki As New PKI
            Dim SysKeyPath As String = Pki.GetSysKeyPath(Syskey)
            Dim Path As String = SysKeyPath + Name
            Dim fs As New FileStream(Path, FileMode.Open)
            ' The buffer holds the whole file, and limit is the index of its last byte.
            Dim B(0 To fs.Length - 1) As Byte
            Dim limit As Integer = fs.Length - 1
            fs.Read(B, 0, fs.Length)
            fs.Flush()
            fs.Close()

            Dim I As Integer = 0
            Dim k As Integer = 0
            Dim C As Byte
            Dim S As String

            While I < 7

                C = B(k)
                If C = 255 Then
                    I = I + 1


                    Select Case I
                        Case 1
                            FirstName = S
                        Case 2
                            LastName = S
                        Case 3
                            Organisation = S
                        Case 4
                            Email = S
                        Case 5
                            Phone = S
                        Case 6
                            Address = S
                        Case 7
                            SystemCertificateName = S
                    End Select
                    S = ""
                Else
                    S = S + Chr(C)
                End If
                k = k + 1
            End While

            ' k now sits just past the seventh 255, so every byte up to limit is appended to
            ' PublicKey one character each. If nothing follows, the loop does not run.
            Dim X As Long
            I = 0
            For X = k To limit
                PublicKey = PublicKey + Chr(B(X))
            Next
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Derives two 256-entry Long arrays from Key1 and Key2 with SysKey's MdxA and MdxB, combines
    ''' them with PKIFunctions.product, and stores the string form in PublicKey. The parameters hide
    ''' the Key1 and Key2 fields, so those fields are left unchanged.
    ''' </summary>
    Public Sub GeneratePKI(ByVal SysKey As SystemKeys, ByVal Key1 As String, ByVal Key2 As String)
        Try

            Dim A(0 To 255) As Long
            Dim Pk As New PKI

            A = Pk.GenPublicKeyAB(Key1, SysKey.MdxA)

            Dim B(0 To 255) As Long
            B = Pk.GenPublicKeyAB(Key2, SysKey.MdxB)


            Dim S(0 To 255) As Long
            S = PKIFunctions.product(A, B, 16777213, 15)
            Me.PublicKey = PKIFunctions.StringFromLongs(S)
        Catch ex As Exception
            DisplayMesaj(ex.Message)
        End Try
    End Sub
End Class
