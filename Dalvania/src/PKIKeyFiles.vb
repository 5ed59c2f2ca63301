Imports System.IO
Imports FTPandMail
Partial Class PKI

    ''' <summary>
    ''' Writes &lt;exe folder&gt;\Public_Keys\&lt;SysKey&gt;\&lt;FirstName&gt;_&lt;LastName&gt;.mpbx
    ''' as seven text fields, each ended by byte 0xFF, followed by the key text. ImportPublicKey
    ''' reads back exactly this layout, so the field order must match its Select Case. Errors are
    ''' shown rather than thrown.
    ''' </summary>
    Public Sub SavePublicKey(ByVal SysKey As String, ByVal PK As PublicKeys)
        Try

            Dim buf As FileStream
            Dim SysKeyPath As String
            Dim fn As String
            Dim str As String
            Dim byti() As Byte
            Dim i As Long

            SysKeyPath = CStr(GetSysKeyPath(SysKey))
            fn = SysKeyPath + "\" + PK.FirstName + "_" + PK.LastName
            fn = fn + ".mpbx"
            Dim keysRoot As String = Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).ToString + "\Public_Keys\"
            ' The system key folder must resolve inside Public_Keys, and the file must resolve
            ' inside that folder. For example, SysKey "..\Other" resolves to <exe folder>\Other
            ' and is rejected. An empty SysKey gives ...\Public_Keys\\, which trims to
            ' ...\Public_Keys and also fails, because the base gets a trailing separator.
            If Not IsInsideFolder(SysKeyPath.TrimEnd("\"c), keysRoot) OrElse Not IsInsideFolder(fn, SysKeyPath) Then
                Throw New ArgumentException("Invalid key name: " + SysKey)
            End If
            ' A field that itself contains Chr(&HFF) would shift every later field when the file
            ' is imported.
            str = PK.FirstName + Chr(&HFF)
            str = str + PK.LastName + Chr(&HFF)
            str = str + PK.Organisation + Chr(&HFF)
            str = str + PK.Email + Chr(&HFF)
            str = str + PK.Phone + Chr(&HFF)
            str = str + PK.Address + Chr(&HFF)
            str = str + SysKey + Chr(&HFF)
            str = str + PK.PublicKey
            byti = CType(PKIFunctions.ArrayFromString(str), Byte())
            ' FileMode.Create replaces an existing file, so a second key for the same first and
            ' last name overwrites the first.
            buf = New FileStream(fn, FileMode.Create)
            buf.Write(byti, 0, byti.Length)
            buf.Flush()
            buf.Close()

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each system key gets its own folder under Public_Keys, holding &lt;Name&gt;.mdxpb with Name,
    ''' 0xFF, Organisation, 0xFF, then MdxA and MdxB joined together. ImportSystemKey splits that
    ''' tail at 768 characters.
    ''' </summary>
    Public Sub SaveSystemKey(ByVal SysKey As SystemKeys)

        Dim path As String
        Dim i As Long
        Dim buf As FileStream
        Try
            path = Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).ToString
            path = path + "\Public_Keys\" + SysKey.Name
            If Not IsInsideFolder(path, Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).ToString + "\Public_Keys\") Then
                Throw New ArgumentException("Invalid key name: " + SysKey.Name)
            End If

            If Not Directory.Exists(path) Then
                Directory.CreateDirectory(path)
            Else 'delete all key if exist
                RemoveSystemKey(SysKey.Name)
                If Not Directory.Exists(path) Then
                    Directory.CreateDirectory(path)
                End If
            End If

            Dim fn As String = path + "\" + SysKey.Name

            fn = fn + ".mdxpb"
            Dim str As String


            str = SysKey.Name + Chr(&HFF) + SysKey.Organisation + Chr(&HFF)
            str = str + SysKey.MdxA + SysKey.MdxB
            Dim bytes() As Byte
            bytes = CType(PKIFunctions.ArrayFromString(str), Byte())

            buf = New FileStream(fn, FileMode.Create)
            buf.Write(bytes, 0, bytes.Length)
            buf.Flush()
            buf.Close()

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Both paths go through GetFullPath, so ".." segments are resolved before comparing. The
    ''' separator appended to the base stops a sibling such as "Public_Keys2" from matching
    ''' "Public_Keys". The comparison ignores case, as Windows paths do.
    ''' </summary>
    Private Function IsInsideFolder(ByVal target As String, ByVal baseFolder As String) As Boolean
        Dim baseFull As String = Path.GetFullPath(baseFolder)
        If Not baseFull.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            baseFull = baseFull + Path.DirectorySeparatorChar
        End If
        Return Path.GetFullPath(target).StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Sub RemovePK(ByVal PK As PublicKeys, ByVal SysKey As SystemKeys)
        Dim path As String
        Dim fn As String
        Dim fileinfo As FileInfo

        Try

            path = CStr(GetSysKeyPath(SysKey))
            ' The path from GetSysKeyPath already ends with a backslash, so the file name is
            ' appended directly.
            fn = path + PK.FirstName + "_" + PK.LastName
            fn = fn + ".mpbx"
            fileinfo = New FileInfo(fn)

            If fileinfo.Exists Then
                fileinfo.Delete()
            End If

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' With no As clause, this returns Object, so callers convert it with CStr. On an error it
    ''' shows the message and returns Nothing.
    ''' </summary>
    Public Function GetSysKeyPath(ByVal SysKey As SystemKeys)
        Try
            Dim ret As String
            ret = Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).ToString
            ret = ret + "\Public_Keys\" + SysKey.Name + "\"
            Return ret

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Function
    Public Function GetSysKeyPath(ByVal SysKeyName As String)
        Try
            Dim ret As String
            ret = Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).ToString
            ret = ret + "\Public_Keys\" + SysKeyName + "\"
            Return ret

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Function

    ''' <summary>
    ''' Returns the subfolder names of Public_Keys, one per system key. The call that creates the
    ''' folder exits early and returns Nothing.
    ''' </summary>
    Public Function GetSysKeys() As Array

        Try

            Dim str As String
            Dim str1() As String

            str = Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).ToString
            str = str + "\Public_Keys\"
            If Not Directory.Exists(str) Then
                Directory.CreateDirectory(str)
                Exit Function
            End If
            Dim dir As New DirectoryInfo(str)
            Dim Dirs() As DirectoryInfo
            Dirs = dir.GetDirectories
            ' With no subfolders this becomes ReDim str1(-1), a zero-length array rather than
            ' Nothing.
            ReDim str1(Dirs.Length - 1)
            Dim i As Long

            For i = 0 To Dirs.Length - 1
                str1(i) = Dirs(i).Name
            Next

            GetSysKeys = str1

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Function

    ''' <summary>
    ''' Collects the file names whose extension is .mpbx in any case, growing the array by one with
    ''' ReDim Preserve for each match. If nothing matches, ret is never allocated and Nothing is
    ''' returned. A missing folder throws inside the Try, which shows a message.
    ''' </summary>
    Public Function GetPublicKeys(ByVal SysKey As String) As Array

        Try

            Dim path As String
            Dim ret() As String
            Dim i As Long
            Dim j As Long
            Dim ext As String

            path = CStr(GetSysKeyPath(SysKey))
            Dim dir As New DirectoryInfo(path)
            Dim Files() As FileInfo
            Files = dir.GetFiles
            For i = 0 To Files.Length - 1
                ext = UCase(System.IO.Path.GetExtension(Files(i).Name))
                If ext = ".MPBX" Then
                    ReDim Preserve ret(j)
                    ret(j) = Files(i).Name
                    j = j + 1
                End If
            Next
            GetPublicKeys = ret

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try

    End Function
    Public Sub RemovePublicKey(ByVal SysKey As String, ByVal PK As String)
        Dim path As String
        Dim fn As String
        Dim fileinfo As FileInfo
        Dim res As Short

        Try

            path = CStr(GetSysKeyPath(SysKey))
            ' PK is a bare file name as listed by GetPublicKeys.
            fn = path + PK
            fileinfo = New FileInfo(fn)

            ' Chr(&HD) + Chr(&HA) puts the file name on its own line, and the file is only deleted
            ' on Yes.
            res = MsgBox("Are you sure you want to delete: " + Chr(&HD) + Chr(&HA) + PK, MsgBoxStyle.YesNo)
            If res = MsgBoxResult.Yes Then
                If fileinfo.Exists Then
                    fileinfo.Delete()
                End If
            End If
        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Sub
    Public Sub RemoveSystemKey(ByVal SysKey As String)
        Dim path As String
        Dim msg As String
        Dim dir As DirectoryInfo
        Dim res As Short

        Try

            path = CStr(GetSysKeyPath(SysKey))
            dir = New DirectoryInfo(path)
            If dir.Exists Then
                msg = "Are you sure you want to delete: " + SysKey + " and all of subkeys?" + Chr(&HD) + Chr(&HA)
                msg = msg + path + " Will be deleted!"
                res = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
                If res = MsgBoxResult.Yes Then
                    ' True deletes the folder recursively, with the .mdxpb file and all .mpbx
                    ' files.
                    dir.Delete(True)
                End If
            Else
                msg = "An error occurs! Couldn't delete: " + SysKey
            End If


        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Lets the user pick an .mpbx file, splits its first seven 0xFF-ended fields into a PublicKeys
    ''' object, and takes the remaining bytes as the key. It then saves through SavePublicKey, whose
    ''' folder checks apply to the system key name read from the file. A cancelled dialog leaves
    ''' FileName empty and exits.
    ''' </summary>
    Public Sub ImportPublicKey()

        Dim openfile As New OpenFileDialog
        Dim fn As String
        Dim buf As FileStream
        Dim lastIndex, i As Long
        Dim bytes() As Byte
        Dim bit As Byte
        Dim SeparatorNo As Integer
        Dim pos As Integer
        Dim fn1 As String
        Dim PK As PublicKeys

        Try

            openfile.Multiselect = False

            openfile.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            openfile.CheckPathExists = True
            openfile.Filter = "System keys|*.mpbx"
            openfile.ShowDialog()
            fn = openfile.FileName
            If fn.Length = 0 Then
                Exit Sub
            End If

            buf = New FileStream(fn, FileMode.OpenOrCreate)

            ' The whole file is read into one buffer, with lastIndex marking its last byte.
            ReDim bytes(buf.Length - 1)
            lastIndex = buf.Length - 1
            buf.Read(bytes, 0, buf.Length)

            buf.Flush()
            buf.Close()
            SeparatorNo = 0
            pos = 0
            PK = New PublicKeys


            ' After the seventh separator, pos points at the first byte of the key. A file with
            ' fewer than seven 0xFF bytes runs past the buffer, and the resulting exception is
            ' caught and shown.
            Do While SeparatorNo < 7
                bit = bytes(pos)

                If bit <> &HFF Then
                    ' Each byte becomes one character through Chr, with no multi-byte decoding.
                    fn1 = fn1 + Chr(bit)
                Else
                    SeparatorNo = SeparatorNo + 1
                    Select Case SeparatorNo
                        Case 1
                            PK.FirstName = fn1
                        Case 2
                            PK.LastName = fn1
                        Case 3
                            PK.Organisation = fn1
                        Case 4
                            PK.Email = fn1
                        Case 5
                            PK.Phone = fn1
                        Case 6
                            PK.Address = fn1
                        Case 7
                            PK.SystemCertificateName = fn1
                    End Select
                    fn1 = ""
                End If
                pos = pos + 1
            Loop
            SeparatorNo = 0
            For i = pos To lastIndex
                PK.PublicKey = PK.PublicKey + Chr(bytes(i))
            Next i
            SavePublicKey(PK.SystemCertificateName, PK)
        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Reads an .mdxpb file in the layout SaveSystemKey writes: two 0xFF-ended fields, then the key
    ''' material. Of the tail, the first 768 bytes go to MdxA and the rest to MdxB. For example, a
    ''' 1536-byte tail gives MdxA bytes 0 to 767 and MdxB bytes 768 to 1535.
    ''' </summary>
    Public Sub ImportSystemKey()
        Dim openFile As New OpenFileDialog
        Dim fn As String
        Dim buf As FileStream
        Dim i, x1 As Long
        Dim Seperatorno, pos As Integer

        Dim bytes() As Byte
        Dim bit As Byte
        Dim fn1 As String
        Dim SysKey As SystemKeys

        Try
            openFile.Multiselect = False
            openFile.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            openFile.CheckPathExists = True
            openFile.Filter = "System keys|*.mdxpb"
            openFile.ShowDialog()
            If openFile.FileName = "" Then
                Exit Sub
            End If

            fn = openFile.FileName
            buf = New FileStream(fn, FileMode.Open)
            x1 = buf.Length
            ReDim bytes(x1 - 1)

            buf.Read(bytes, 0, x1)
            buf.Close()
            SysKey = New SystemKeys
            Seperatorno = 0
            pos = 0
            Do While Seperatorno < 2
                bit = bytes(pos)

                If bit <> &HFF Then
                    fn1 = fn1 + Chr(bit)
                Else
                    Seperatorno = Seperatorno + 1
                    If Seperatorno = 1 Then
                        SysKey.Name = fn1
                    Else
                        SysKey.Organisation = fn1
                    End If
                    fn1 = ""
                End If
                pos = pos + 1
            Loop
            ' Seperatorno is reused as a counter over the tail bytes.
            Seperatorno = 0
            SysKey.MdxA = ""
            SysKey.MdxB = ""

            For i = pos To x1 - 1
                If Seperatorno < 768 Then
                    SysKey.MdxA = SysKey.MdxA + Chr(bytes(i))
                Else
                    SysKey.MdxB = SysKey.MdxB + Chr(bytes(i))
                End If
                Seperatorno = Seperatorno + 1
            Next i

            ' SaveSystemKey may ask to replace an existing system key of the same name.
            SaveSystemKey(SysKey)
        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a maximized, non-modal MailFrm with the public key file. When the file is missing,
    ''' nothing happens.
    ''' </summary>
    Public Sub MailPublicKey(ByVal SysKey As String, ByVal PK As String)
        Dim pkfile As String
        Dim SysKeyPath As String
        Dim frmx As MailFrm

        Try

            SysKeyPath = CStr(GetSysKeyPath(SysKey))
            pkfile = SysKeyPath + PK
            If System.IO.File.Exists(pkfile) Then
                frmx = New MailFrm(pkfile)
                frmx.WindowState = FormWindowState.Maximized
                frmx.FormBorderStyle = FormBorderStyle.Fixed3D
                frmx.ControlBox = True
                frmx.Show()
            End If

        Catch exp As Exception
            DisplayMesaj(exp.Message)

        End Try

    End Sub
    Public Sub MailPublicAndSystemKey(ByVal SysKey As String, ByVal PK As String)
        Dim pkfile As String
        Dim SysKeyPath As String
        Dim frmx As MailFrm
        ' Path(1) declares two elements: index 0 for the system key file and index 1 for the
        ' public key file.
        Dim Path(1) As String

        Try

            SysKeyPath = CStr(GetSysKeyPath(SysKey))
            pkfile = SysKeyPath + PK

            If System.IO.File.Exists(pkfile) Then
                Path(1) = pkfile
            Else
                MsgBox("File not found exception")
                Exit Sub
            End If

            ' The system key file sits in its own folder as <SysKey>.mdxpb, as SaveSystemKey
            ' writes it.
            Path(0) = SysKeyPath + SysKey + ".mdxpb"
            If Not System.IO.File.Exists(Path(0)) Then
                DisplayMesaj("File not found exception")
                Exit Sub
            End If
            frmx = New MailFrm(Path)

            frmx.WindowState = FormWindowState.Maximized
            frmx.FormBorderStyle = FormBorderStyle.Fixed3D
            frmx.ControlBox = True
            frmx.Show()

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Returns the same two paths that MailPublicAndSystemKey mails, system key file first. If
    ''' either file is missing, it shows a message and returns Nothing.
    ''' </summary>
    Public Function GEtSysAndPkKeys(ByVal SysKey As String, ByVal PK As String) As Array

        Try

            Dim pkfile As String
            Dim SysKeyPath As String
            Dim ret(1) As String

            SysKeyPath = CStr(GetSysKeyPath(SysKey))
            pkfile = SysKeyPath + PK
            If System.IO.File.Exists(pkfile) Then
                ret(1) = pkfile
            Else
                MsgBox("File not found exception")
                Exit Function
            End If

            ret(0) = SysKeyPath + SysKey + ".mdxpb"
            If Not System.IO.File.Exists(ret(0)) Then
                MsgBox("File not found exception")
                Exit Function
            End If
            Return ret

        Catch exp As Exception
            DisplayMesaj(exp.Message)
        End Try

    End Function

End Class
