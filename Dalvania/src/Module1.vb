' Entry point of a Windows Forms archiving tool. Each start first writes file associations and
' Explorer context-menu verbs into the registry, then routes the command line to a form. With no
' arguments the switch window runs. A two-character first argument selects an archive, encryption
' or disc-burning form, with the remaining arguments as operands. Longer arguments are read as a
' three-character prefix plus a path, which is the shape the registered menu commands produce;
' anything else falls through to LaunchApplication, which picks a form by file extension.
Option Strict On
Imports System.Diagnostics
Imports Microsoft.Win32
Module Module1
    ''' <summary>
    ''' MyKey is the walking cursor of CreateContextualMenus: each verb block reassigns it from a
    ''' root key, then moves it down through Shell, the verb key and Command. ParentKey holds the
    ''' extension key in AssociateKeyExtension.
    ''' </summary>
    Private MyKey, ParentKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' ApplicationPath is filled by AssociateKeyExtension and feeds the icon and open-command
    ''' strings it writes.
    ''' </summary>
    Private ApplicationPath, ApplicationStartupPath, ApplicationGUID As String ' the path to the executable file
    Private ApplicationIcon As Integer
    Private ApplicationExe As String
    Private Extension1, Extension2, Extension3, Extension4 As String
    ''' <summary>
    ''' Windows Forms dialogs and shell interaction need a single-threaded apartment on the main
    ''' thread.
    ''' </summary>
    <STAThread()> _
    Public Sub Main(ByVal Arguments() As String)
        ' Registry failures are swallowed here, so a user who cannot write the registry still
        ' reaches the argument handling below.
        Try
            ' Must run before CreateContextualMenus. The menus open "Dalvania_archive" and
            ' "Dalvania_secure_archive" with OpenSubKey, which returns Nothing until this creates
            ' them, and those verbs are then skipped.
            AssociateKeyExtension()
            CreateContextualMenus()
        Catch ex As System.Exception
        End Try
        Try
            If Arguments.Length = 0 Then
                Application.Run(New SwitchInterface())
            Else
                Dim switch As String
                ' Only a first argument of exactly two characters is a switch. A first argument of
                ' length 0 or 1 goes to Case Else, where Substring(0, 3) throws; the handler at
                ' the end then shows that message.
                Select Case Arguments(0).Length
                    Case 2
                        switch = Arguments(0).ToUpper
                        Select Case switch
                            Case "C1"
                                Dim f() As String
                                ' ReDim takes an upper bound, so Length - 3 gives Length - 2 slots
                                ' for everything after the output name. For example,
                                ' {"C1","out","a","b"} gives f = {"a","b"}, and {"C1","out"} gives
                                ' an empty array.
                                ReDim f(Arguments.Length - 3)
                                Array.Copy(Arguments, 2, f, 0, Arguments.Length - 2)
                                Dim ar1 As Archive = New Archive(Arguments(1), f)
                            Case "D1"
                                ' D1, C2, D2 and C4 read exactly two operands. If one is missing,
                                ' IndexOutOfRangeException reaches the outer handler.
                                Dim ar1 As Archive = New Archive(Arguments(1), Arguments(2), False)
                            Case "C2"
                                Dim ar1 As Archive = New Archive(Arguments(1), Arguments(2), True)
                            Case "C3"
                                Dim f() As String
                                ReDim f(Arguments.Length - 3)
                                Array.Copy(Arguments, 2, f, 0, Arguments.Length - 2)
                                Dim EncrFrm As EncryptFrm = New EncryptFrm(Arguments(1), f)
                            Case "D2"
                                Dim EncrFrm As EncryptFrm = New EncryptFrm(Arguments(1), Arguments(2), False)
                            Case "C4"
                                Dim EncrFrm As EncryptFrm = New EncryptFrm(Arguments(1), Arguments(2), True)
                            Case "CD"
                                Dim strs() As String
                                ' CD and CE pass every argument after the switch: {"CD","a","b"}
                                ' gives strs = {"a","b"}.
                                ReDim strs(Arguments.Length - 2)
                                Array.Copy(Arguments, 1, strs, 0, Arguments.Length - 1)
                                Dim BurnFrm As BurnCDFrm = New BurnCDFrm(strs, True)
                            Case "CE"
                                Dim strs() As String
                                ReDim strs(Arguments.Length - 2)
                                Array.Copy(Arguments, 1, strs, 0, Arguments.Length - 1)
                                Dim BurnFrm As BurnCDFrm = New BurnCDFrm(strs, False)
                                ' Only CE displays its form here, as a fixed modal dialog. The
                                ' other two-letter cases just construct their object.
                                BurnFrm.FormBorderStyle = FormBorderStyle.FixedDialog
                                BurnFrm.ControlBox = True
                                BurnFrm.WindowState = FormWindowState.Normal
                                BurnFrm.ShowDialog()
                        End Select
                    ' The menu commands put the letter inside the quoted %1 argument, so the first
                    ' argument looks like " A C:\docs\a.txt", with a leading space. The
                    ' three-character prefix is the switch, and Substring(3) leaves the path.
                    Case Else
                        Dim oldSwitch As String = Arguments(0)
                        switch = oldSwitch.Substring(0, 3)
                        Select Case switch.ToUpper
                            Case " A "
                                Dim vFiles() As String, i As Integer
                                ' Every argument is stripped, not just the first, so each one must
                                ' carry a three-character prefix. An argument shorter than three
                                ' characters throws.
                                ReDim vFiles(Arguments.Length - 1)
                                For i = 0 To Arguments.Length - 1
                                    vFiles(i) = Arguments(i).Substring(3)
                                Next
                                Dim ar As Archive = New Archive(vFiles)
                            Case " X "
                                Dim vFiles() As String, i As Integer
                                ReDim vFiles(Arguments.Length - 1)
                                For i = 0 To Arguments.Length - 1
                                    vFiles(i) = Arguments(i).Substring(3)
                                Next
                                Dim ar As Archive = New Archive(vFiles, True)
                            Case " B "
                                Dim vFiles() As String, i As Integer
                                ReDim vFiles(Arguments.Length - 1)
                                For i = 0 To Arguments.Length - 1
                                    vFiles(i) = Arguments(i).Substring(3)
                                Next
                                Dim EncrFrm As EncryptFrm = New EncryptFrm(vFiles)
                            Case " V "
                                ' V is the only prefix that starts a message loop, with
                                ' SteganoForm as the main form.
                                Dim f As New SteganoForm(Arguments(0).Substring(3))
                                Application.Run(f)
                            Case " W "
                                Dim fileShredder As New Shredder
                                Dim fileToShred As String = Arguments(0).Substring(3)
                                ' A file is tested before a folder. Only these two branches reach
                                ' the success message, because the third one leaves through Exit
                                ' Select.
                                If IO.File.Exists(fileToShred) Then
                                    fileShredder.DeleteFile(fileToShred, 10)
                                ElseIf IO.Directory.Exists(fileToShred) Then
                                    fileShredder.DeleteFolder(fileToShred, 10)
                                Else
                                    ' Tells that the path isn't there instead of a success.
                                    fileShredder.DeleteFile(fileToShred, 10)
                                    Exit Select
                                End If
                                Dim vMsg As New MsgBoxFrm("Successfully delete: " & vbNewLine & fileToShred)
                                vMsg.ShowDialog()
                            Case " Z "
                                Dim vFiles() As String
                                Dim source1 As String = Arguments(0).Substring(3)
                                Dim Add1 As AddFolder = New AddFolder
                                Dim dest1 As String
                                ' The archive name depends on the source kind. File
                                ' "C:\docs\a.txt" gives "C:\docs\a.zip", while folder
                                ' "C:\docs\pics" gives "C:\docs\pics.zip" beside the folder.
                                If IO.File.Exists(source1) Then
                                    ReDim vFiles(0)
                                    vFiles(0) = source1
                                    Add1.AddFiles(vFiles)
                                    dest1 = IO.Path.ChangeExtension(source1, "zip")
                                ElseIf IO.Directory.Exists(source1) Then
                                    Add1.AddFolder(source1, True)
                                    dest1 = source1 & ".zip"
                                Else
                                    ' A path that is neither a file nor a folder ends the run with
                                    ' no message.
                                    Application.Exit()
                                    Exit Sub
                                End If
                                ' CancelFrm is shown modelessly while CreateArchive runs and is
                                ' closed once it returns.
                                Dim cancel1 As New CancelFrm
                                cancel1.Show()
                                Dim ZipInstance1 As New ZipFiles
                                ' FileReturns and FileNamess are what AddFiles or AddFolder
                                ' collected above, so the add step must come first.
                                ZipInstance1.CreateArchive(Add1.FileReturns, Add1.FileNamess, dest1)
                                Application.DoEvents()
                                cancel1.Close()
                                Dim vMsg1 As New MsgBoxFrm("Successfully create archive " & vbNewLine & dest1)
                                vMsg1.ShowDialog()
                            Case " U "
                                Dim source1 As String = Arguments(0).Substring(3)
                                ' The archive unpacks into its own folder: "C:\docs\a.zip" gives
                                ' "C:\docs".
                                Dim dest1 As String = IO.Path.GetDirectoryName(source1)

                                If IO.File.Exists(source1) Then
                                    Dim cancel1 As New CancelFrm
                                    cancel1.Show()
                                    ' DoEvents lets the just-shown CancelFrm process pending paint
                                    ' messages before extraction starts.
                                    Application.DoEvents()
                                    Dim zipper1 As New ZipFiles
                                    zipper1.ExtractArchive(source1, dest1)
                                    cancel1.Close()
                                    Dim vMsg1 As New MsgBoxFrm("Successfully unpacked archive: " & source1 & " in " & vbNewLine & dest1)
                                    vMsg1.ShowDialog()
                                Else
                                    ' A missing archive ends the run silently.
                                    Exit Sub
                                End If
                            Case " C "
                                ' The "to current folder" verbs send the C prefix, which selects
                                ' the two-argument overload.
                                LaunchApplication(Arguments(0).Substring(3), True)
                            Case Else
                                ' The plain open command yields arguments like " C:\docs\a.zxc".
                                ' Its prefix " C:" matches no case, so the whole argument, leading
                                ' space included, goes here.
                                LaunchApplication(oldSwitch)
                        End Select
                End Select
            End If
        Catch ex As System.Exception
            ' Any exception from the dispatch, such as a missing operand or a too-short argument,
            ' is shown as a message box instead of ending the process.
            DisplayMesaj(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a path in the form that matches its extension, as a fixed, maximized modal dialog.
    ''' </summary>
    Private Sub LaunchApplication(ByVal vs As String)
        ' Failures here, such as invalid path characters in FileInfo, are swallowed with no
        ' message, unlike in Main.
        Try
            Dim vFile As New IO.FileInfo(vs)
            ' Lower-casing makes the test case-insensitive: ".ZXC" also opens an archive.
            If vFile.Extension.ToLower = ".zxc" Then
                Dim ar As New Archive(vs)
                ar.FormBorderStyle = FormBorderStyle.FixedDialog
                ar.WindowState = FormWindowState.Maximized
                ar.ControlBox = True
                ar.ShowDialog()
            ElseIf vFile.Extension.ToLower = ".exc" Then
                Dim Encrfrm1 As New EncryptFrm(vs)
                Encrfrm1.FormBorderStyle = FormBorderStyle.FixedDialog
                Encrfrm1.ControlBox = True
                Encrfrm1.WindowState = FormWindowState.Maximized
                Encrfrm1.ShowDialog()
            Else
                ' Any other extension opens DinamicFrm3, and the path is not passed to it.
                Dim frm As New DinamicFrm3
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.ControlBox = True
                frm.WindowState = FormWindowState.Maximized
                frm.ShowDialog()
            End If
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same extension choice as the overload above, but .zxc and .exc go to the constructors that
    ''' take True, and those objects are not shown from here.
    ''' </summary>
    Private Sub LaunchApplication(ByVal vs As String, ByVal b As Boolean)
        Try
            Dim vFile As New IO.FileInfo(vs)
            If vFile.Extension.ToLower = ".zxc" Then
                Dim ar As New Archive(vs, True)
            ElseIf vFile.Extension.ToLower = ".exc" Then
                Dim Encrfrm1 As New EncryptFrm(vs, True)
            Else
                Dim frm As New DinamicFrm3
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.ControlBox = True
                frm.WindowState = FormWindowState.Maximized
                frm.ShowDialog()
            End If
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Registers Explorer context-menu verbs. Each verb is a Shell\&lt;verb&gt;\Command chain whose
    ''' default value is a command line that Main parses by its prefix letter.
    ''' </summary>
    Private Sub CreateContextualMenus()
        ' Builds "<exe>"" %1", e.g. "C:\Dalvania\Dalvania.exe"" %1". Main relies on this quoting for the
        ' shape of its first argument.
        Dim v1 As String = """" & Application.ExecutablePath & """" & """" & " %1" & """"
        ' With Resume Next, if OpenSubKey returns Nothing, every later call in that block fails
        ' and is skipped until the next OpenSubKey reassigns MyKey. A missing root key therefore
        ' drops only its own verbs.
        On Error Resume Next
        ' CreateSubKey opens an existing key, so each run rewrites the same verbs rather than
        ' adding copies. Renaming a verb key would leave the old entry in place.
        MyKey = Registry.ClassesRoot.OpenSubKey("Dalvania_secure_archive", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Unpack Dalvania secure archive")
        ' The verb key's default value is the menu text Explorer shows. The key name only has to
        ' be unique under Shell, which is why the suffixes 1 and 2 appear.
        MyKey.SetValue(String.Empty, "Unpack Dalvania secure archive")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v1)
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("Dalvania_archive", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Unpack Dalvania archive")
        MyKey.SetValue(String.Empty, "Unpack Dalvania archive")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v1)
        ' v2 and the later vN strings all follow the v1 shape, with a letter before %1, for
        ' example "<exe>"" C %1".
        Dim v2 As String = """" & Application.ExecutablePath & """"
        v2 &= """" & " C %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("Dalvania_secure_archive", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Unpack Dalvania secure archive1")
        MyKey.SetValue(String.Empty, "Decrypt and unpack to current folder")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v2)
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("Dalvania_archive", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Unpack Dalvania archive1")
        MyKey.SetValue(String.Empty, "Unpack to current folder")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v2)
        Dim v3 As String = """" & Application.ExecutablePath & """"
        v3 &= """" & " A %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("*", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Add to Dalvania archive")
        MyKey.SetValue(String.Empty, "Add file to Dalvania archive")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v3)
        MyKey = Registry.ClassesRoot.OpenSubKey("Folder", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Add to Dalvania archive")
        MyKey.SetValue(String.Empty, "Add folder to Dalvania archive")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v3)
        Dim v4 As String = """" & Application.ExecutablePath & """"
        v4 &= """" & " X %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("*", True)
        MyKey = MyKey.CreateSubKey("Shell")
        ' The double space in this key name is part of its identity; changing it would register a
        ' second, separate verb.
        MyKey = MyKey.CreateSubKey("Add to  existing Dalvania archive")
        MyKey.SetValue(String.Empty, "Add file to existing Dalvania archive")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v4)
        MyKey = Registry.ClassesRoot.OpenSubKey("Folder", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Add to  existing Dalvania archive")
        MyKey.SetValue(String.Empty, "Add folder to  existing Dalvania archive")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v4)
        Dim v41 As String = """" & Application.ExecutablePath & """"
        v41 &= """" & " B %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("*", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Add to Dalvania secure archive")
        MyKey.SetValue(String.Empty, "Add file to Dalvania secure archive")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v41)
        MyKey = Registry.ClassesRoot.OpenSubKey("Folder", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Add to Dalvania secure archive")
        MyKey.SetValue(String.Empty, "Add folder to Dalvania secure archive")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v41)
        Dim v42 As String = """" & Application.ExecutablePath & """"
        v42 &= """" & " V %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("*", True)
        MyKey = MyKey.CreateSubKey("Shell")
        ' This "encrypt and hide" verb sends the V prefix, which Main routes to SteganoForm.
        MyKey = MyKey.CreateSubKey("Add to Dalvania secure archive2")
        MyKey.SetValue(String.Empty, "Encrypt and hide file using Dalvania")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v42)
        MyKey = Registry.ClassesRoot.OpenSubKey("Folder", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Add to Dalvania secure archive2")
        MyKey.SetValue(String.Empty, "Encrypt and hide folder using Dalvania")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v42)
        Dim v5 As String = """" & Application.ExecutablePath & """"
        v5 &= """" & " W %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("*", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Delete with Dalvania")
        MyKey.SetValue(String.Empty, "Secure delete file using Dalvania (DoD standard)")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v5)
        MyKey = Registry.ClassesRoot.OpenSubKey("Folder", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Delete with Dalvania")
        MyKey.SetValue(String.Empty, "Secure delete folder using Dalvania (DoD standard)")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v5)
        Dim v6 As String = """" & Application.ExecutablePath & """"
        v6 &= """" & " Z %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("*", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Zip it with Dalvania")
        MyKey.SetValue(String.Empty, "Add file to Zip archive using Dalvania")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v6)
        MyKey = Registry.ClassesRoot.OpenSubKey("Folder", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Zip it with Dalvania")
        MyKey.SetValue(String.Empty, "Add folder to Zip archive using Dalvania")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v6)
        Dim v7 As String = """" & Application.ExecutablePath & """"
        v7 &= """" & " U %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey("WINRAR.zip", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Unpack Zip archive using Dalvania")
        MyKey.SetValue(String.Empty, "Unpack Zip archive using Dalvania")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v7)
        Dim v9 As String = """" & Application.ExecutablePath & """"
        v9 &= """" & " U %1" & """"
        '-
        MyKey = Registry.ClassesRoot.OpenSubKey(".zip", True)
        MyKey = MyKey.CreateSubKey("Shell")
        MyKey = MyKey.CreateSubKey("Unpack Zip archive using Dalvania")
        MyKey.SetValue(String.Empty, "Unpack Zip archive using Dalvania")
        MyKey = MyKey.CreateSubKey("Command")
        MyKey.SetValue(String.Empty, v9)
    End Sub
    ''' <summary>
    ''' Creates the class keys that CreateContextualMenus later attaches verbs to, and links the
    ''' .zxc and .exc extensions to them.
    ''' </summary>
    Private Sub AssociateKeyExtension()
        ' Resume Next keeps a failed write, for example to LocalMachine without administrator
        ' rights, from stopping the remaining registrations.
        On Error Resume Next
        ApplicationPath = Application.ExecutablePath()
        ' Set sub key
        ParentKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(".zxc")
        ' The extension key's default value names the class key, and Explorer looks up the icon
        ' and open command there.
        ParentKey.SetValue(String.Empty, "Dalvania_archive")

        ' DefaultIcon
        Dim Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("Dalvania_archive")
        ' You can customize the icon here.
        Dim SubKey As Microsoft.Win32.RegistryKey = Key.CreateSubKey("DefaultIcon")
        ' The icon string takes the form "file,index"; index 1 in the executable is used for .zxc,
        ' and index 2 below for .exc.
        SubKey.SetValue(String.Empty, ApplicationPath & ",1")

        ' Shell\Open\Command
        SubKey = Key.CreateSubKey("Shell")
        SubKey = SubKey.CreateSubKey("Open")
        SubKey = SubKey.CreateSubKey("Command")
        ' Double-clicking an archive sends the plain %1 form, which reaches Main's Case Else and
        ' then opens the Archive form by extension.
        SubKey.SetValue(String.Empty, """" & ApplicationPath & """" & """" & " %1" & """")


        ' Register by CurrentUser
        Key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\.zxc")
        ' The per-user FileExts entries name the executable as the handler for both extensions.
        Key.SetValue("Application", "Dalvania.exe")

        Key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\.exc")
        Key.SetValue("Application", "Dalvania.exe")

        ' Register by LocalMachine
        Key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Classes\Applications\Dalvania.exe")
        ' Shell\Open\Command
        SubKey = Key.CreateSubKey("Shell")
        SubKey = SubKey.CreateSubKey("Open")
        SubKey = SubKey.CreateSubKey("Command")
        SubKey.SetValue(String.Empty, """" & ApplicationPath & """" & """" & " %1" & """")

        ParentKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(".exc")
        ParentKey.SetValue(String.Empty, "Dalvania_secure_archive")

        ' DefaultIcon
        Key = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("Dalvania_secure_archive")
        ' You can customize the icon here.
        SubKey = Key.CreateSubKey("DefaultIcon")
        SubKey.SetValue(String.Empty, ApplicationPath & ",2")

        ' Shell\Open\Command
        SubKey = Key.CreateSubKey("Shell")
        SubKey = SubKey.CreateSubKey("Open")
        SubKey = SubKey.CreateSubKey("Command")
        SubKey.SetValue(String.Empty, """" & ApplicationPath & """" & """" & " %1" & """")

    End Sub
    ''' <summary>
    ''' Shows a message modally. Any failure is swallowed, so a call from Main's handler cannot
    ''' throw a second exception out of Main.
    ''' </summary>
    Public Sub DisplayMesaj(ByVal ms As String)
        Try
            Dim vmesaj As New MsgBoxFrm(ms)
            vmesaj.ShowDialog()
        Catch ex As System.Exception

        End Try
    End Sub
End Module
