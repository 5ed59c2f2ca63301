' Holds a key's Name, Organisation and two key strings, MdxA and MdxB, and fills them by
' generating new ones or by loading a .mdxpb file. GenerateCertificate builds each key string from
' a 256-element Long array from PKIFunctions.RandomArray. The named constructor reads the file,
' splits a header into Name and Organisation, and divides the remaining bytes between MdxA and
' MdxB. Both report exceptions through DisplayMesaj instead of throwing.
Option Explicit On
Option Strict On

Public Class SystemKeys
  Public Name As String
  Public Organisation As String
  Public MdxA As String
  Public MdxB As String

  Private Shared Function SecureParam() As Long
    Dim Buffer(3) As Byte
    Using Rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
      Rng.GetBytes(Buffer)
    End Using
    ' Four random bytes read as an unsigned 32-bit value and reduced modulo 16777213 give a result
    ' from 0 to 16777212.
    Return CLng(BitConverter.ToUInt32(Buffer, 0) Mod 16777213UI)
  End Function

  Public Sub GenerateCertificate()
    Try
      Dim longsA(255) As Long
      Dim longsB(255) As Long

      'Generarea cheiei Publice a programului
      Dim Param1, Param2 As Long

      Param1 = SecureParam()

      Param2 = SecureParam()

      ' Each array gets a fresh pair of draws.
      longsA = CType(PKIFunctions.RandomArray(Param1, Param2, 256), Long())

      'Generarea cheii Private a programului
      Param1 = SecureParam()

      Param2 = SecureParam()

      longsB = CType(PKIFunctions.RandomArray(Param1, Param2, 256), Long())

      MdxA = PKIFunctions.StringFromLongs(longsA)
      MdxB = PKIFunctions.StringFromLongs(longsB)
    Catch ex As Exception
      DisplayMesaj(ex.Message)
    End Try
  End Sub

  Public Sub New()
    MyBase.New()
  End Sub

  Public Sub New(ByVal SysKeyName As String)
    MyBase.New()
    Try
      Dim PKIObj As New Dalvania.PKI
      Dim keyFile As String = CStr(PKIObj.GetSysKeyPath(SysKeyName))
      ' The path is used as a plain prefix, so it must end with a separator.
      keyFile &= SysKeyName & ".mdxpb"

      Dim FileLength As Long
      Dim keyStream As System.IO.FileStream
      keyStream = New System.IO.FileStream(keyFile, System.IO.FileMode.Open)

      FileLength = keyStream.Length

      Dim content(CInt(FileLength - 1)) As Byte

      keyStream.Read(content, 0, CType(FileLength, Int32))

      keyStream.Close()
      Dim currentByte As Byte
      Dim field As String = Nothing

      Dim I As Integer = 0
      Dim J As Integer = 0

      ' Byte 255 ends a field. The first field is Name and the second is Organisation. For 65 66
      ' 255 67 255, Name is "AB", Organisation is "C", and J ends at 5.
      While I < 2
        currentByte = content(J)

        If currentByte <> 255 Then
          field &= Chr(currentByte)
        Else
          I += 1

          If I = 1 Then
            Name = field
          Else
            Organisation = field
          End If

          field = ""
        End If

        J += 1
      End While

      I = 0
      MdxA = ""
      MdxB = ""
      'Get the Longs
      Dim Pos As Long
      ' Each remaining byte becomes one character. The first 768 go to MdxA and the rest to MdxB.
      For Pos = J To (FileLength - 1)
        If I < 256 * 3 Then
          MdxA &= Chr(content(CInt(Pos)))
        Else
          MdxB &= Chr(content(CInt(Pos)))
        End If
        I += 1
      Next
      System.Windows.Forms.Application.DoEvents()
    Catch Ex As Exception
      DisplayMesaj(Ex.Message)
    End Try
  End Sub

End Class
