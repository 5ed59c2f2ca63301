Imports System.Text

Imports System.Net
Imports System.Net.Sockets

Public Class FtpFunctions

    ''' <summary>
    ''' Error codes passed as Integer to ErrorOccured: transport failures run 1 to 9, protocol and
    ''' input problems start at 30 (ServerImproper is 31, DownUpLoadFailure 36).
    ''' </summary>
    Public Enum EC
        NoError = 0
        BuildConnectionFailed
        ConnectionClosingFailed
        DirListFailed
        ProttectedChannelFailed
        DownloadFailed
        UploadFailed
        FTPCommandFailed
        FTPGetFileFailed
        FTPPutFileFailed
        InvalidEntry = 30
        ServerImproper
        ServerRejectedUser
        ServerRejectedPass
        ServerDeniedDirList
        InvalidFileLength
        DownUpLoadFailure
        UnknownError = 9999
    End Enum
    'Raised when an error occured in an FTP-event
    Public Event ErrorOccured(ByVal ErrorCode As Integer, ByVal ErrMessage As String)
    'Raised while data is being received from an FTP-Server
    Public Event Transferring(ByVal intTransferred As Integer, ByVal intTotalFile As Integer)
    'Raised when the FTP-Object is preparing to write commands to an FTP-Server
    Public Event ServerCalled(ByVal CallMsg As String)
    'Raised when the FTP-Object receives a response from an FTP-Server
    Public Event ServerReplied(ByVal ServerReply As String)

    Public Delegate Sub DnsCallback(ByVal ar As IAsyncResult)

    ''' <summary>
    ''' Control connection; mNetStream is its stream and carries every command and reply.
    ''' </summary>
    Private mTCPClient As New TcpClient
    Private mNetStream As NetworkStream
    ''' <summary>
    ''' Buffer shared by all methods for both sending commands and receiving data; each method
    ''' resizes or replaces it before use, so its contents never carry over between calls.
    ''' </summary>
    Private mBytes() As Byte
    ''' <summary>
    ''' Byte count of the last Read, shared by GetResponse and the data-transfer methods.
    ''' </summary>
    Private intBytesRec As Long

    Private mDataStream As NetworkStream
    ''' <summary>
    ''' Data connection; cmdPasv2Port replaces it with a new TcpClient for each transfer, and the
    ''' transfer methods close it when the data has been read or written.
    ''' </summary>
    Private mTCPData As New TcpClient

    Private mServerAddr As IPAddress
    Private mFTPPort As Integer = 21
    Private mConnected As Boolean = False

    Private mFTPResponse As String
    ''' <summary>
    ''' Holds the text after the first line of a single-line reply when two replies arrived in one
    ''' read, so the next GetResponse returns it without touching the socket.
    ''' </summary>
    Private mPendingReply As String = ""

    Public ReadOnly Property ServerAddress() As IPAddress
        Get
            Return mServerAddr
        End Get
    End Property

    Public ReadOnly Property FTPPort() As Integer
        Get
            Return mFTPPort
        End Get
    End Property

    Public ReadOnly Property Connected() As Boolean
        Get
            Return mConnected
        End Get
    End Property

    ''' <summary>
    ''' Read-and-clear: returns every reply collected by GetResponse since the last read, then
    ''' empties the store.
    ''' </summary>
    Public ReadOnly Property FTPResponse() As String
        Get
            Dim tempStr As String = mFTPResponse
            mFTPResponse = ""
            Return tempStr
        End Get
    End Property

    Public Sub New(ByVal ServerAddr As IPAddress, ByVal FtpPort As Integer)
        'Construct Connection
        BuildConnection(ServerAddr, FtpPort)
    End Sub

    Public Sub New(ByVal ServerAddr As String, ByVal FtpPort As Integer)
        'Find and set the IP-Address of the Host and fix
        'the connection
        Try
            ' Connects to the first address Dns.Resolve returns for the name; a failed lookup or
            ' connect shows the exception text in a message box.
            BuildConnection(Dns.Resolve(ServerAddr).AddressList(0), FtpPort)
        Catch e As Exception
            MsgBox(e.ToString)
            Dispose()
        End Try
    End Sub

    Protected Sub Dispose()
        If mConnected = False Then Close()
    End Sub

    Private Sub BuildConnection(ByVal ServerAddr As IPAddress, ByVal FtpPort As Integer)
        ' Ports outside 1 to 65535 raise InvalidEntry and no connection is attempted.
        If FtpPort <= 0 Or FtpPort > 65535 Then
            RaiseEvent ErrorOccured(EC.InvalidEntry, "Port number must be between 1 and 65535!")
        Else
            mServerAddr = ServerAddr
            mFTPPort = FtpPort

            Try
                mTCPClient.Connect(ServerAddr, FtpPort)
                mNetStream = mTCPClient.GetStream

                'Check the response from the server for the status of the connection
                Dim strResponse As String = GetResponse()
                ' The greeting must start with "220 "; a "220-" greeting continues on further
                ' lines, so one more reply is read to consume them.
                If strResponse.Substring(0, 4) <> "220 " Then
                    If strResponse.Substring(0, 3) = "220" Then GetResponse() _
                    Else RaiseEvent ErrorOccured(EC.ServerImproper, "Serever replied improperly during connection!")
                End If
                ' mConnected becomes True once the connect and greeting read succeed, whether or
                ' not ServerImproper was raised; only an exception leaves it False.
                mConnected = True
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.BuildConnectionFailed, e.ToString)
            End Try
        End If

    End Sub

#Region "Not Yet Protected"
    ''' <summary>
    ''' Sends QUIT and reads the reply before closing the socket; mConnected is cleared in Finally,
    ''' so the object counts as disconnected even when the exchange fails.
    ''' </summary>
    Public Sub Close()
        If mConnected Then
            mBytes = Nothing
            Try
                'Send a quit to the server and disconnect
                mBytes = System.Text.Encoding.ASCII.GetBytes("QUIT" & vbCrLf)
                mNetStream.Write(mBytes, 0, mBytes.Length)
                Me.GetResponse()
                mTCPClient.Close()
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.ConnectionClosingFailed, e.ToString)
            Finally
                mConnected = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns one server reply, raising ServerReplied for it and appending it to mFTPResponse.
    ''' </summary>
    Private Function GetResponse() As String
        Dim responseMsg As String = mPendingReply
        ' Keeps reading while nothing has been collected yet or more bytes are waiting; a Read of
        ' 0 bytes means the server closed the connection and ends the loop.
        Do While responseMsg = "" Or mNetStream.DataAvailable
            ReDim mBytes(mTCPClient.ReceiveBufferSize)
            intBytesRec = mNetStream.Read(mBytes, 0, mTCPClient.ReceiveBufferSize)
            responseMsg &= Encoding.ASCII.GetString(mBytes, 0, intBytesRec)
            If intBytesRec = 0 Then Exit Do
        Loop
        ' A second reply read together with this one (e.g. 226 with 150) is kept for the next call
        mPendingReply = ""
        Dim lineEnd As Integer = responseMsg.IndexOf(vbLf)
        ' Only a reply whose fourth character is a space (a final line, not "nnn-") is split at
        ' its first line feed. For "150 Opening\r\n226 Done\r\n" the caller gets the 150 line and
        ' "226 Done\r\n" waits in mPendingReply.
        If responseMsg.Length > 4 AndAlso responseMsg.Chars(3) = " "c AndAlso lineEnd > 0 AndAlso lineEnd < responseMsg.Length - 1 Then
            mPendingReply = responseMsg.Substring(lineEnd + 1)
            responseMsg = responseMsg.Substring(0, lineEnd + 1)
        End If
        If responseMsg.Length > 0 Then

            RaiseEvent ServerReplied(responseMsg)
        End If
        mFTPResponse &= responseMsg

        Return responseMsg
    End Function

    ''' <summary>
    ''' Logs in with USER then PASS; an empty ID becomes "anonymous". USER must be answered with
    ''' "331 " and PASS with "230 ", otherwise an error is raised and the login stops.
    ''' </summary>
    Public Sub IdVerify(ByVal strID As String, ByVal strPW As String)
        If mConnected Then
            If strID.Length = 0 Then strID = "anonymous"
            Dim strMsg As String = "USER " & strID & vbCrLf
            RaiseEvent ServerCalled(strMsg)
            mBytes = Encoding.ASCII.GetBytes(strMsg)
            mNetStream.Write(mBytes, 0, mBytes.Length)
            strMsg = Me.GetResponse()
            If strMsg.Substring(0, 4) <> "331 " Then
                RaiseEvent ErrorOccured(EC.ServerRejectedUser, "Server rejected user " & strID & "!")
                Exit Sub
            End If

            strMsg = "PASS " & strPW & vbCrLf
            RaiseEvent ServerCalled(strMsg)
            mBytes = Encoding.ASCII.GetBytes(strMsg)
            mNetStream.Write(mBytes, 0, mBytes.Length)
            strMsg = Me.GetResponse()
            If strMsg.Substring(0, 4) <> "230 " Then
                RaiseEvent ErrorOccured(EC.ServerRejectedPass, "Incorrect password! Server rejected password...")
                Exit Sub
            End If
            Application.DoEvents()
            ' Consumes any further lines the server sends after a successful login so they are not
            ' taken as the reply to the next command.
            If mNetStream.DataAvailable Then Me.GetResponse()
        End If
    End Sub

    ''' <summary>
    ''' Returns the listing text received on a passive data connection; the passive connection must
    ''' be opened before LIST is sent, so cmdPasv2Port runs first.
    ''' </summary>
    Public Function DirList(Optional ByVal cDirectory As String = "..") As String
        Dim memoryBytes As IO.MemoryStream
        memoryBytes = New System.IO.MemoryStream

        If mConnected Then
            Try
                Dim intDataPort As Integer = Me.cmdPasv2Port
                Dim strMsg As String
                ' The default ".." is a marker, not a path: it sends "LIST -aL" for the current
                ' directory.
                If cDirectory = ".." Then
                    strMsg = "LIST -aL" & vbCrLf
                Else
                    strMsg = "LIST " & cDirectory & vbCrLf
                End If
                RaiseEvent ServerCalled(strMsg)
                mBytes = Encoding.ASCII.GetBytes(strMsg)
                mNetStream.Write(mBytes, 0, mBytes.Length)

                ' Reads the preliminary reply (normally 150) before the data; the completion reply
                ' is read after the data connection has delivered everything.
                strMsg = GetResponse()

                memoryBytes = GetInfo(intDataPort)

                DirList = System.Text.Encoding.ASCII.GetString(memoryBytes.ToArray, 0, CInt(memoryBytes.Length))

                strMsg = GetResponse()
                ' A listing still returns its text when the completion reply is not "226 "; only
                ' the ServerDeniedDirList event reports the problem.
                If strMsg.Substring(0, 4) <> "226 " Then RaiseEvent ErrorOccured(EC.ServerDeniedDirList, "Server denied DirListCommand!")
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.DirListFailed, e.ToString)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Sends PASV, works out the data port from the reply and opens mTCPData and mDataStream on it;
    ''' the returned port is informational because the connection is already open.
    ''' </summary>
    Public Function cmdPasv2Port() As Integer
        If mConnected Then
            Dim strMsg As String
            mBytes = Nothing
            'Send PASV Command to the server
            Const PasvCmd = "PASV" & vbCrLf
            RaiseEvent ServerCalled(PasvCmd)
            mBytes = System.Text.Encoding.ASCII.GetBytes(PasvCmd)
            Try
                'Write the bytes to the server and get the response
                mNetStream.Write(mBytes, 0, mBytes.Length)
                strMsg = GetResponse()

                ' If the first reply is not the "227 " answer, one more reply is read, which
                ' appends the 227 text to mFTPResponse.
                If strMsg.Substring(0, 4) <> "227 " Then GetResponse()

                ' trying to capture the port server assigned
                ' to the client
                strMsg = mFTPResponse
                Dim i1, i2 As Integer
                i2 = strMsg.LastIndexOf(",")
                i1 = strMsg.LastIndexOf(")")
                ' The low port byte is the text between the last comma and ")". For
                ' "(192,168,1,2,19,137)" that is 137.
                cmdPasv2Port = CInt(strMsg.Substring(i2 + 1, i1 - i2 - 1))
                ' The copy starts one character later, so the old comma index i1 lies one past the
                ' copy's end, which is why the length below subtracts 2.
                strMsg = strMsg.Substring(1, i2 - 1)
                i1 = i2
                i2 = strMsg.LastIndexOf(",")
                ' The high byte is the number before that comma, multiplied by 256: 19 * 256 + 137
                ' = 5001.
                cmdPasv2Port += 256 * CInt(strMsg.Substring(i2 + 1, i1 - i2 - 2))
                ' now we get the assigned port number and create a
                ' new connection at the port
                mTCPData = New TcpClient(mServerAddr.ToString, cmdPasv2Port)
                ' 1 << 14 sets a 16384-byte receive buffer, the chunk size used by the read loops.
                mTCPData.ReceiveBufferSize = 1 << 14
                mDataStream = mTCPData.GetStream
            Catch e As Exception
                MsgBox(e.Message, , "FendaRa")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Reads a download from the data connection into memory. BytesWillRec 0 means the size is
    ''' unknown and reading goes on until the server closes; a positive size stops once that many
    ''' bytes have arrived; a negative one raises InvalidFileLength.
    ''' </summary>
    Private Function OtherPortGet(ByVal intDataPort As Integer, Optional ByVal BytesWillRec As Long = 0) As IO.MemoryStream
        Dim intTotalRec As Long
        Dim memoryBytes As IO.MemoryStream
        memoryBytes = New System.IO.MemoryStream

        If BytesWillRec >= 0 Then
            Try
                ReDim mBytes(mTCPData.ReceiveBufferSize)
                intBytesRec = mDataStream.Read(mBytes, 0, mTCPData.ReceiveBufferSize)
                memoryBytes.Write(mBytes, 0, intBytesRec)
                intTotalRec = intBytesRec
                ' Transferring reports the running total against BytesWillRec; with an unknown
                ' size the total is reported against 0.
                RaiseEvent Transferring(intTotalRec, BytesWillRec)
                ' get the rest of the data if filesize is unknown, until the server closes the connection
                If BytesWillRec = 0 Then
                    While intBytesRec > 0
                        ReDim mBytes(mTCPData.ReceiveBufferSize)
                        intBytesRec = mDataStream.Read(mBytes, 0, mTCPData.ReceiveBufferSize)
                        memoryBytes.Write(mBytes, 0, intBytesRec)
                        intTotalRec += intBytesRec
                        RaiseEvent Transferring(intTotalRec, BytesWillRec)

                        Beep()

                        Application.DoEvents()
                    End While 'intBytesRec > 0

                Else    ' get and write the rest of the data with filesize predetermined
                    ' For a 40000-byte file and 16384-byte reads this takes at least three reads:
                    ' 16384, 32768, then 40000.
                    While intTotalRec < BytesWillRec
                        ReDim mBytes(mTCPData.ReceiveBufferSize)
                        intBytesRec = mDataStream.Read(mBytes, 0, mTCPData.ReceiveBufferSize)
                        memoryBytes.Write(mBytes, 0, intBytesRec)
                        intTotalRec += intBytesRec
                        RaiseEvent Transferring(intTotalRec, BytesWillRec)
                    End While   'intTotalRec < BytesWillRec
                End If  'BytesWillRec = 0
                OtherPortGet = memoryBytes
                ' Each passive connection serves one transfer and is closed here.
                mTCPData.Close()
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.DownloadFailed, e.ToString)
            End Try
        Else
            RaiseEvent ErrorOccured(EC.InvalidFileLength, "Invalid file length!")
        End If
    End Function

    Private Function OtherPortPut1(ByVal intDataPort As Integer, _
    ByVal strFN As String, Optional ByVal BytesWillRec As Long = 0) As IO.MemoryStream
        Dim intTotalRec As Long
        Dim intBytesSend As Integer
        Dim fStream As IO.FileStream
        Dim memoryBytes As IO.MemoryStream
        memoryBytes = New System.IO.MemoryStream

        If BytesWillRec >= 0 Then
            Try
                ' ReDim takes the upper bound, so the buffer is one byte longer than the file.
                ReDim mBytes(FileLen(strFN))
                fStream = System.IO.File.OpenRead(strFN)
                intBytesRec = fStream.Read(mBytes, 0, FileLen(strFN))

                ' Sends in chunks of &H4000 (16384) bytes, shortening the last one to what
                ' remains: a 40000-byte buffer goes out as 16384, 16384 and 7232.
                intBytesSend = &H4000
                While intTotalRec < mBytes.Length
                    If (mBytes.Length - intTotalRec) < &H4000 Then
                        intBytesSend = mBytes.Length - intTotalRec
                    End If
                    memoryBytes.Write(mBytes, CInt(intTotalRec), intBytesSend)
                    memoryBytes.WriteTo(mDataStream)
                    intTotalRec += intBytesSend
                    Application.DoEvents()
                End While   'intTotalRec < mBytes.Length
                mDataStream.Close()
                OtherPortPut1 = memoryBytes
                mTCPData.Close()
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.UploadFailed, e.ToString)
            End Try
        Else
            RaiseEvent ErrorOccured(EC.InvalidFileLength, "Invalid declared file length!")
        End If
    End Function

    ''' <summary>
    ''' Uploads a whole local file through the open data connection in one write and returns the
    ''' bytes sent.
    ''' </summary>
    Private Function OtherPortPut(ByVal intDataPort As Integer, _
    ByVal strFN As String, Optional ByVal BytesWillRec As Long = 0) As IO.MemoryStream
        Dim intTotalRec As Long
        Dim fStream As IO.FileStream
        Dim memoryBytes As IO.MemoryStream
        memoryBytes = New System.IO.MemoryStream

        If BytesWillRec >= 0 Then
            Try
                ' ReDim takes the upper bound, so a 1000-byte file gets a 1001-byte array.
                ReDim mBytes(FileLen(strFN))
                fStream = System.IO.File.OpenRead(strFN)
                intBytesRec = fStream.Read(mBytes, 0, FileLen(strFN))
                fStream.Close()

                ' Writing Length - 1 bytes sends exactly the file's size, 1000 bytes in the
                ' example, leaving out the extra element ReDim added.
                memoryBytes.Write(mBytes, 0, mBytes.Length - 1)
                memoryBytes.WriteTo(mDataStream)
                ' Closing the data stream is what tells the server the upload has ended, before
                ' the completion reply is read.
                mDataStream.Close()
                OtherPortPut = memoryBytes
                mTCPData.Close()
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.UploadFailed, e.ToString)
            End Try
        Else
            RaiseEvent ErrorOccured(EC.InvalidFileLength, "Invalid declared file length!")
        End If
    End Function

    ''' <summary>
    ''' Appends CRLF, sends the command and returns one reply; when not connected or after an
    ''' exception the result is Nothing.
    ''' </summary>
    Public Function FtpCommand(ByVal strCommand As String) As String
        If mConnected Then
            Try
                mBytes = Nothing

                RaiseEvent ServerCalled(strCommand & vbCrLf)
                mBytes = Encoding.ASCII.GetBytes(strCommand & vbCrLf)
                mNetStream.Write(mBytes, 0, mBytes.Length)
                Return Me.GetResponse()

            Catch e As Exception
                RaiseEvent ErrorOccured(EC.FTPCommandFailed, e.ToString)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Downloads strFile into strDest in binary mode and also returns the bytes. intSize is the
    ''' expected size, or 0 to read until the server closes the data connection.
    ''' </summary>
    Public Function FtpGetFile(ByVal strFile As String, ByVal strDest As String, ByVal intSize As Long) As IO.MemoryStream
        Dim intDataPort As Integer
        Dim bytWholeFile() As Byte
        Dim memoryBytes As IO.MemoryStream
        memoryBytes = New System.IO.MemoryStream

        If mConnected Then
            Try
                FtpCommand("TYPE I")
                intDataPort = cmdPasv2Port()

                ' FtpCommand consumes the preliminary RETR reply, so the GetResponse below reads
                ' the completion reply.
                FtpCommand("RETR " & strFile)

                memoryBytes = OtherPortGet(intDataPort, intSize)
                bytWholeFile = memoryBytes.ToArray
                Dim strTemp As String
                Dim fStream As System.IO.FileStream
                ' File.Create overwrites any existing file at strDest.
                fStream = System.IO.File.Create(strDest)
                fStream.Write(bytWholeFile, 0, bytWholeFile.Length)
                fStream.Close()
                FtpGetFile = memoryBytes

                strTemp = GetResponse()
                If strTemp.Substring(0, 4) <> "226 " Then
                    RaiseEvent ErrorOccured(EC.DownUpLoadFailure, "Transfer failure!")
                End If
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.FTPGetFileFailed, e.ToString)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Uploads the local file strFile to strDest on the server and returns the bytes sent; intSize
    ''' must not be negative.
    ''' </summary>
    Public Function FtpPutFile(ByVal strFile As String, ByVal strDest As String, ByVal intSize As Long) As IO.MemoryStream
        Dim i1, i2 As Short
        Dim memoryBytes As IO.MemoryStream
        memoryBytes = New System.IO.MemoryStream
        Dim strMsg As String
        Dim intDataPort As Integer
        If mConnected Then
            Try
                strMsg = FtpCommand("TYPE I")

                intDataPort = Me.cmdPasv2Port

                strMsg = FtpCommand("STOR " & strDest)
                ' Takes the text after the last "(" in the collected replies up to the next space;
                ' strMsg is then replaced by the completion reply read after the upload.
                i1 = mFTPResponse.LastIndexOf(")", mFTPResponse.Length - 1)
                i2 = mFTPResponse.LastIndexOf("(", CInt(i1))
                i1 = mFTPResponse.IndexOf(" ", CInt(i2))
                strMsg = mFTPResponse.Substring(CInt(i2 + 1), CInt(i1 - i2) - 1)
                memoryBytes = OtherPortPut(intDataPort, strFile, intSize)
                FtpPutFile = memoryBytes
                strMsg = Me.GetResponse()
                If strMsg.Substring(0, 4) <> "226 " Then RaiseEvent ErrorOccured(EC.DownUpLoadFailure, "Transfer failure!")
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.FTPPutFileFailed, e.ToString)
            End Try
        End If

    End Function

    ''' <summary>
    ''' Returns the listing line(s) for one name using the same passive-connection sequence as
    ''' DirList.
    ''' </summary>
    Public Function FileDet(ByVal strFN As String) As String
        Dim memoryBytes As IO.MemoryStream
        memoryBytes = New System.IO.MemoryStream
        If mConnected Then
            Try
                Dim intDataPort As Integer = Me.cmdPasv2Port
                Dim strMsg As String = "LIST " & strFN & vbCrLf
                RaiseEvent ServerCalled(strMsg)
                mBytes = Encoding.ASCII.GetBytes(strMsg)
                mNetStream.Write(mBytes, 0, mBytes.Length)

                memoryBytes = GetInfo(intDataPort)
                FileDet = System.Text.Encoding.ASCII.GetString(memoryBytes.ToArray, 0, CInt(memoryBytes.Length))
                strMsg = GetResponse()
                ' Here the preliminary reply is read only after the data connection has closed, so
                ' the check expects "150 " rather than "226 "; a completion reply that arrived
                ' together with it stays in mPendingReply.
                If strMsg.Substring(0, 4) <> "150 " Then RaiseEvent ErrorOccured(EC.ServerDeniedDirList, "Server denied DirListCommand!")
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.DirListFailed, e.ToString)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Reads the same way as OtherPortGet but raises no Transferring events; it is used for
    ''' listings, whose size is not known in advance.
    ''' </summary>
    Private Function GetInfo(ByVal intDataPort As Integer, Optional ByVal BytesWillRec As Long = 0) As IO.MemoryStream
        Dim intTotalRec As Long
        Dim memoryBytes As IO.MemoryStream
        memoryBytes = New System.IO.MemoryStream

        If BytesWillRec >= 0 Then
            Try
                ReDim mBytes(mTCPData.ReceiveBufferSize)
                intBytesRec = mDataStream.Read(mBytes, 0, mTCPData.ReceiveBufferSize)
                memoryBytes.Write(mBytes, 0, intBytesRec)
                intTotalRec = intBytesRec
                ' get the rest of the data if filesize is unknown, until the server closes the connection
                If BytesWillRec = 0 Then
                    While intBytesRec > 0
                        ReDim mBytes(mTCPData.ReceiveBufferSize)
                        intBytesRec = mDataStream.Read(mBytes, 0, mTCPData.ReceiveBufferSize)
                        memoryBytes.Write(mBytes, 0, intBytesRec)
                        intTotalRec += intBytesRec
                        Beep()
                        Application.DoEvents()
                    End While 'intBytesRec > 0

                Else    ' get and write the rest of the data with filesize predetermined
                    While intTotalRec < BytesWillRec
                        ReDim mBytes(mTCPData.ReceiveBufferSize)
                        intBytesRec = mDataStream.Read(mBytes, 0, mTCPData.ReceiveBufferSize)
                        memoryBytes.Write(mBytes, 0, intBytesRec)
                        intTotalRec += intBytesRec
                    End While   'intTotalRec < BytesWillRec
                End If  'BytesWillRec = 0
                GetInfo = memoryBytes
                mTCPData.Close()
            Catch e As Exception
                RaiseEvent ErrorOccured(EC.DownloadFailed, e.ToString)
            End Try
        Else
            RaiseEvent ErrorOccured(EC.InvalidFileLength, "Invalid file length!")
        End If
    End Function

    ''' <summary>
    ''' bCreate True sends MKD and counts "257 " as success; False sends RMD and counts "250 ".
    ''' </summary>
    Public Function FolderOp(ByVal cName As String, Optional ByVal bCreate As Boolean = True) As Boolean
        Dim bSuccess As Boolean
        If bCreate Then
            bSuccess = FtpCommand("MKD " & cName).Substring(0, 4) = "257 "
        Else
            bSuccess = FtpCommand("RMD " & cName).Substring(0, 4) = "250 "
        End If
        Return bSuccess
    End Function

    Public Function RenameFile(ByVal cOldName As String, ByVal cNewName As String) As Boolean
        Dim bSuccess As Boolean
        ' RNFR must be answered with "350 " and RNTO with "250 "; And evaluates both sides, so
        ' RNTO is sent even when RNFR was refused, yet the result is False.
        bSuccess = FtpCommand("RNFR " & cOldName).Substring(0, 4) = "350 "
        bSuccess = bSuccess And FtpCommand("RNTO " & cNewName).Substring(0, 4) = "250 "
        Return bSuccess
    End Function

    Public Function DeleteFile(ByVal cFileName As String) As Boolean
        ' DELE succeeds only on a "250 " reply.
        Return FtpCommand("DELE " & cFileName).Substring(0, 4) = "250 "
    End Function

#End Region


End Class
