Option Explicit On
Option Strict On

Public Class SystemKeys
  Public Name As String
  Public Organisation As String
  Public MdxA As String
  Public MdxB As String

  ''' <summary>
  ''' Four random bytes are read as an unsigned value and reduced modulo 16777213, so the result
  ''' lies in 0 to 16777212.
  ''' </summary>
  Private Shared Function SecureParam() As Long
    Dim Buffer(3) As Byte
    Using Rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
      Rng.GetBytes(Buffer)
    End Using
    Return CLng(BitConverter.ToUInt32(Buffer, 0) Mod 16777213UI)
  End Function

  ''' <summary>
  ''' On failure the error is shown and MdxA and MdxB keep their previous values.
  ''' </summary>
  Public Sub GenerateCertificate()
    Try
      Dim MmtpMdxA(255) As Long
      Dim MmtpMdxB(255) As Long

      'Generarea cheiei Publice a programului
      Dim Param1, Param2 As Long

      Param1 = SecureParam()

      Param2 = SecureParam()

      MmtpMdxA = CType(PKIFunctions.RandomArray(Param1, Param2, 256), Long())

      'Generarea cheii Private a programului
      Param1 = SecureParam()

      Param2 = SecureParam()

      MmtpMdxB = CType(PKIFunctions.RandomArray(Param1, Param2, 256), Long())

      MdxA = PKIFunctions.StringFromLongs(MmtpMdxA)
      MdxB = PKIFunctions.StringFromLongs(MmtpMdxB)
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
      Dim MmtpFis As String = CStr(PKIObj.GetSysKeyPath(SysKeyName))
      MmtpFis &= SysKeyName & ".mdxpb"

      Dim FileLength As Long
      Dim MmtpFileContnet As System.IO.FileStream
      MmtpFileContnet = New System.IO.FileStream(MmtpFis, System.IO.FileMode.Open)

      FileLength = MmtpFileContnet.Length

      Dim MmtpContent(CInt(FileLength - 1)) As Byte

      MmtpFileContnet.Read(MmtpContent, 0, CType(FileLength, Int32))

      MmtpFileContnet.Close()
      Dim MmtpUnderstandChar As Byte
      Dim MmtpText As String = Nothing

      Dim I As Integer = 0
      Dim J As Integer = 0

      ' The file holds the name bytes, a 255 byte, the organisation bytes, another 255 byte, then
      ' the key text. A name or organisation therefore cannot contain byte 255. With fewer than
      ' two 255 bytes the loop runs past the array, and the error is shown.
      While I < 2
        MmtpUnderstandChar = MmtpContent(J)

        If MmtpUnderstandChar <> 255 Then
          MmtpText &= Chr(MmtpUnderstandChar)
        Else
          I += 1

          If I = 1 Then
            Name = MmtpText
          Else
            Organisation = MmtpText
          End If

          MmtpText = ""
        End If

        J += 1
      End While

      I = 0
      MdxA = ""
      MdxB = ""
      'Get the Longs
      Dim Pos As Long
      For Pos = J To (FileLength - 1)
        ' The first 768 characters after the header form MdxA; everything after them forms MdxB.
        If I < 256 * 3 Then
          MdxA &= Chr(MmtpContent(CInt(Pos)))
        Else
          MdxB &= Chr(MmtpContent(CInt(Pos)))
        End If
        I += 1
      Next
      System.Windows.Forms.Application.DoEvents()
    Catch Ex As Exception
      DisplayMesaj(Ex.Message)
    End Try
  End Sub

End Class
