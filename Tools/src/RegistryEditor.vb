' A Windows Forms browser and editor for the registry: a tree of hives and keys with a list of the
' selected key's values, plus buttons that delete the selected key or add a subkey under it.
' LoadNodes fills the hives and their first level at construction; selecting a deeper node calls
' GetRegKeys, which opens that key and its parent for writing, keeps them in MyKey and ParentKey,
' and lists the node's subkeys and values. The delete and create handlers act on those two fields,
' so they depend on the last selection. Messages go out through the Eroare event.
Imports Microsoft.Win32

Public Class RegistryEditor

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ' Load root nodes
        LoadNodes()
    End Sub

    ''' <summary>
    ''' The key last opened for writing by GetRegKeys, so CreateSubKey works on it. It stays Nothing
    ''' until a key below a hive is selected.
    ''' </summary>
    Public MyKey As RegistryKey
    ''' <summary>
    ''' The parent of MyKey, opened for writing, because DeleteSubKeyTree must be called on the
    ''' parent with the child's name. For a first-level key it is the hive's base key.
    ''' </summary>
    Private ParentKey As RegistryKey
    Public Event Eroare(ByVal ms As String)

    ''' <summary>
    ''' Adds one tree node per hive and that hive's first level of subkeys. Deeper levels are filled
    ''' only when a node is selected. Each root text must match a Case in GetRegKeys and, with its
    ''' underscores removed, a RegistryHive name, as in "Local_Machine" to LocalMachine.
    ''' </summary>
    Private Sub LoadNodes()
        Dim RootNodeName As String
        Dim RootNode, ChildNode As TreeNode
        Dim KeyList As String()
        Dim i As Integer
        Try
            ' Root Nodes
            ' ClassesRoot
            RootNodeName = "Classes_Root"
            ' Each hive has its own Try, so a hive that cannot be listed does not stop the rest.
            ' Its root node is added before GetSubKeyNames is called, so it still shows, just
            ' without children.
            Try
                RootNode = New TreeNode
                ' Hive nodes use image pair 0/1 and key nodes 2/3.
                RootNode.ImageIndex = 0
                RootNode.SelectedImageIndex = 1
                RootNode.Text = RootNodeName
                RegTree.Nodes.Add(RootNode)
                KeyList = Registry.ClassesRoot.GetSubKeyNames()
                For i = 0 To KeyList.Length - 1
                    ChildNode = New TreeNode(KeyList(i), 2, 3)
                    RootNode.Nodes.Add(ChildNode)
                Next
            Catch ex As Exception
            End Try

            ' CurrentConfig
            Try
                RootNodeName = "Current_Config"
                RootNode = New TreeNode
                RootNode.ImageIndex = 0
                RootNode.SelectedImageIndex = 1
                RootNode.Text = RootNodeName
                RegTree.Nodes.Add(RootNode)
                KeyList = Registry.CurrentConfig.GetSubKeyNames()
                For i = 0 To KeyList.Length - 1
                    ChildNode = New TreeNode(KeyList(i), 2, 3)
                    RootNode.Nodes.Add(ChildNode)
                Next
            Catch ex As Exception
            End Try

            ' CurrentUser
            Try
                RootNodeName = "Current_User"
                RootNode = New TreeNode
                RootNode.ImageIndex = 0
                RootNode.SelectedImageIndex = 1
                RootNode.Text = RootNodeName
                RegTree.Nodes.Add(RootNode)
                KeyList = Registry.CurrentUser.GetSubKeyNames()
                For i = 0 To KeyList.Length - 1
                    ChildNode = New TreeNode(KeyList(i), 2, 3)
                    RootNode.Nodes.Add(ChildNode)
                Next
            Catch ex As Exception
            End Try

            ' DynData
            Try
                RootNodeName = "Dyn_Data"
                RootNode = New TreeNode
                RootNode.ImageIndex = 0
                RootNode.SelectedImageIndex = 1
                RootNode.Text = RootNodeName
                RegTree.Nodes.Add(RootNode)
                KeyList = Registry.DynData.GetSubKeyNames()
                For i = 0 To KeyList.Length - 1
                    ChildNode = New TreeNode(KeyList(i), 2, 3)
                    RootNode.Nodes.Add(ChildNode)
                Next
            Catch ex As Exception
            End Try

            ' LocalMachine
            Try
                RootNodeName = "Local_Machine"
                RootNode = New TreeNode
                RootNode.ImageIndex = 0
                RootNode.SelectedImageIndex = 1
                RootNode.Text = RootNodeName
                RegTree.Nodes.Add(RootNode)
                KeyList = Registry.LocalMachine.GetSubKeyNames()
                For i = 0 To KeyList.Length - 1
                    ChildNode = New TreeNode(KeyList(i), 2, 3)
                    RootNode.Nodes.Add(ChildNode)
                Next
            Catch ex As Exception
            End Try

            ' PerformanceData
            Try
                RootNodeName = "Performance_Data"
                RootNode = New TreeNode
                RootNode.ImageIndex = 0
                RootNode.SelectedImageIndex = 1
                RootNode.Text = RootNodeName
                RegTree.Nodes.Add(RootNode)
                KeyList = Registry.PerformanceData.GetSubKeyNames()
                For i = 0 To KeyList.Length - 1
                    ChildNode = New TreeNode(KeyList(i), 2, 3)
                    RootNode.Nodes.Add(ChildNode)
                Next
            Catch ex As Exception
            End Try

            ' Users
            Try
                RootNodeName = "Users"
                RootNode = New TreeNode
                RootNode.ImageIndex = 0
                RootNode.SelectedImageIndex = 1
                RootNode.Text = RootNodeName
                RegTree.Nodes.Add(RootNode)
                KeyList = Registry.Users.GetSubKeyNames()
                For i = 0 To KeyList.Length - 1
                    ChildNode = New TreeNode(KeyList(i), 2, 3)
                    RootNode.Nodes.Add(ChildNode)
                Next
            Catch ex As Exception
            End Try
        Catch oEx As Exception
            RaiseEvent Eroare(oEx.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a node's FullPath into a hive plus a subkey path, opens that key and its parent, shows
    ''' its values, and replaces the node's children with its current subkeys. Selecting the same
    ''' node again reloads it. Any failure ends the method silently through the outer Catch.
    ''' </summary>
    Private Sub GetRegKeys(ByVal nod As TreeNode)
        Dim KeyNames As String()
        Dim KeyPath, SubKey, ParentSubKey As String
        Dim ChildNode As TreeNode
        Dim StartIndex As Integer
        Dim RegKey As RegistryKey
        Dim [NameSpace] As String
        Dim i As Integer
        Try
            SubKey = nod.FullPath
            ' FullPath joins node texts with the TreeView separator, "\" by default.
            ' "Local_Machine\SOFTWARE\Classes" gives NameSpace "Local_Machine", KeyPath
            ' "SOFTWARE\Classes" and ParentSubKey "SOFTWARE".
            StartIndex = SubKey.IndexOf("\")
            If StartIndex > 0 Then
                [NameSpace] = SubKey.Substring(0, StartIndex)
                KeyPath = SubKey.Substring(StartIndex + 1)
                SubKey = SubKey.Substring(StartIndex + 1)
                ' Obtain the name of the parent key
                StartIndex = SubKey.LastIndexOf("\")
                ' For a first-level path such as "SOFTWARE", LastIndexOf returns -1, so
                ' ParentSubKey stays Nothing and the hive is used as the parent further down.
                If StartIndex > 0 Then
                    ParentSubKey = SubKey.Substring(0, StartIndex)
                End If
                ' Both keys are closed before any key is opened again: Mono's registry shares one
                ' handle among the keys of a path, so closing an old key would close a new one too.
                If ParentKey IsNot Nothing Then ParentKey.Close()
                If MyKey IsNot Nothing Then MyKey.Close()
                ParentKey = Nothing
                ' OpenSubKey in order to be able to delete a key if necessary
                Select Case [NameSpace]
                    Case "Classes_Root"
                        RegKey = Registry.ClassesRoot.OpenSubKey(KeyPath, True)
                        KeyNames = RegKey.GetSubKeyNames
                        ' The parent is opened in its own Try so that a parent which cannot be
                        ' opened does not stop the selected key from loading. For a first-level
                        ' key, reading Length on Nothing throws here and is dropped.
                        Try
                            If ParentSubKey.Length > 0 Then
                                ParentKey = Registry.ClassesRoot.OpenSubKey(ParentSubKey, True)
                            End If
                        Catch oSEx As Exception
                        End Try
                    Case "Current_Config"
                        RegKey = Registry.CurrentConfig.OpenSubKey(KeyPath, True)
                        KeyNames = RegKey.GetSubKeyNames
                        Try
                            If ParentSubKey.Length > 0 Then
                                ParentKey = Registry.CurrentConfig.OpenSubKey(ParentSubKey, True)
                            End If
                        Catch oSEx As Exception
                        End Try
                    Case "Current_User"
                        RegKey = Registry.CurrentUser.OpenSubKey(KeyPath, True)
                        KeyNames = RegKey.GetSubKeyNames
                        Try
                            If ParentSubKey.Length > 0 Then
                                ParentKey = Registry.CurrentUser.OpenSubKey(ParentSubKey, True)
                            End If
                        Catch oSEx As Exception
                        End Try
                    Case "Dyn_Data"
                        RegKey = Registry.DynData.OpenSubKey(KeyPath, True)
                        KeyNames = RegKey.GetSubKeyNames
                        Try
                            If ParentSubKey.Length > 0 Then
                                ParentKey = Registry.DynData.OpenSubKey(ParentSubKey, True)
                            End If
                        Catch oSEx As Exception
                        End Try
                    Case "Local_Machine"
                        RegKey = Registry.LocalMachine.OpenSubKey(KeyPath, True)
                        KeyNames = RegKey.GetSubKeyNames
                        Try
                            If ParentSubKey.Length > 0 Then
                                ParentKey = Registry.LocalMachine.OpenSubKey(ParentSubKey, True)
                            End If
                        Catch oSEx As Exception
                        End Try
                    Case "Performance_Data"
                        RegKey = Registry.PerformanceData.OpenSubKey(KeyPath, True)
                        KeyNames = RegKey.GetSubKeyNames
                        Try
                            If ParentSubKey.Length > 0 Then
                                ParentKey = Registry.PerformanceData.OpenSubKey(ParentSubKey, True)
                            End If
                        Catch oSEx As Exception
                        End Try
                    Case "Users"
                        RegKey = Registry.Users.OpenSubKey(KeyPath, True)
                        KeyNames = RegKey.GetSubKeyNames
                        Try
                            If ParentSubKey.Length > 0 Then
                                ParentKey = Registry.Users.OpenSubKey(ParentSubKey, True)
                            End If
                        Catch oSEx As Exception
                        End Try
                End Select
                ' A first-level key's parent is the hive itself.
                If ParentSubKey Is Nothing Then ParentKey = RegistryKey.OpenBaseKey(CType([Enum].Parse(GetType(RegistryHive), [NameSpace].Replace("_", "")), RegistryHive), RegistryView.Default)
            End If
            MyKey = RegKey
            Label1.Text = MyKey.Name
            ' The value list is shown before the child nodes are rebuilt, so an error while
            ' listing values leaves the old children in place.
            PopulateListView(RegKey)
            If nod.GetNodeCount(True) > 0 Then
                nod.Nodes.Clear()
            End If
            If KeyNames.Length > 0 Then
                For i = 0 To KeyNames.Length - 1
                    ChildNode = New TreeNode(KeyNames(i), 2, 3)
                    nod.Nodes.Add(ChildNode)
                Next
            End If
        Catch oEx As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows one row per value of the key, in the columns name, key name and value as text.
    ''' Convert.ToString turns a missing value into an empty string.
    ''' </summary>
    Private Sub PopulateListView(ByVal key As RegistryKey)
        ListView1.Items.Clear()
        Dim ColorX As System.Drawing.Color

        ' This call sits outside the Try, so its exception reaches the caller's Catch.
        Dim ValueNames As String() = key.GetValueNames()
        Dim i As Integer
        Dim lvItem As ListViewItem

        Dim strValue As String
        Try
            If ValueNames.Length > 0 Then
                For i = 0 To ValueNames.Length - 1
                    ' Alternates the row shading: even rows use WhiteSmoke and odd rows Gainsboro.
                    If i Mod 2 = 0 Then
                        ColorX = Color.WhiteSmoke
                    Else
                        ColorX = Color.Gainsboro
                    End If
                    lvItem = New ListViewItem(ValueNames(i), 4)
                    lvItem.BackColor = ColorX
                    ListView1.Items.Add(lvItem)

                    ' Items(i) is the row just added, because the list was cleared at the start
                    ' and exactly one row is added per loop.
                    ListView1.Items(i).SubItems.Add(key.ToString)
                    strValue = Convert.ToString(key.GetValue(ValueNames(i)))
                    ListView1.Items(i).SubItems.Add(strValue)
                Next
            End If
        Catch oEx As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True for a hive node, whose FullPath has no separator. If reading the path fails, it
    ''' returns False, the Boolean default.
    ''' </summary>
    Private Function GetRoot(ByVal nod As TreeNode) As Boolean
        Dim [NameSpace] As String
        Dim StartIndex As Integer
        Try
            [NameSpace] = nod.FullPath
            StartIndex = [NameSpace].IndexOf("\")
            If StartIndex > 0 Then
                Return False
            Else
                Return True
            End If
        Catch oEx As Exception
        End Try
    End Function

    Private Sub RegTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles RegTree.AfterSelect
        Try
            ' Hive nodes open no key, so MyKey and ParentKey keep whatever key was selected
            ' before.
            If Not GetRoot(e.Node) Then
                GetRegKeys(e.Node)
            End If
        Catch oEx As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reports the selected row through Eroare as a three-line message. When the selection is
    ''' cleared, SelectedItems(0) throws and the Catch drops it, so only an actual selection raises
    ''' the event.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            Dim strMs As String
            strMs = "Key: " & ListView1.SelectedItems(0).SubItems(0).Text
            strMs = strMs & vbCrLf & "Full path: " & ListView1.SelectedItems(0).SubItems(1).Text
            strMs = strMs & vbCrLf & "Value " & ListView1.SelectedItems(0).SubItems(2).Text
            RaiseEvent Eroare(strMs)
        Catch oEx As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected key and all its subkeys through ParentKey. The tree node itself is not
    ''' removed; the parent is only collapsed, and selecting the parent again rebuilds its children
    ''' through GetRegKeys.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MsgBox("Are you sure?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation) <> MsgBoxResult.Ok Then
            Exit Sub
        End If
        Try
            Dim KeyName As String
            ' Takes the last segment of the key's full name, for example
            ' "HKEY_CURRENT_USER\Software\Foo" gives "Foo", which is the name DeleteSubKeyTree
            ' expects relative to the parent.
            KeyName = MyKey.Name.Substring(MyKey.Name.LastIndexOf("\") + 1)
            ParentKey.DeleteSubKeyTree(KeyName)
            RegTree.SelectedNode.Parent.Collapse()
        Catch oEx As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates a subkey named by TextBox3 under the selected node's key, or under the hive itself
    ''' when a hive node is selected.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MsgBox("Are you sure?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation) <> MsgBoxResult.Ok Then
            Exit Sub
        End If
        Try
            Dim KeyName As String
            KeyName = TextBox3.Text
            If GetRoot(RegTree.SelectedNode) Then
                ' A hive's node loads no key, so the subkey is created under the hive itself.
                RegistryKey.OpenBaseKey(CType([Enum].Parse(GetType(RegistryHive), RegTree.SelectedNode.Text.Replace("_", "")), RegistryHive), RegistryView.Default).CreateSubKey(KeyName)
            Else
                ' MyKey was opened writable in GetRegKeys, which CreateSubKey requires.
                MyKey.CreateSubKey(KeyName)
            End If
            Dim nod As TreeNode
            nod = New TreeNode(KeyName, 2, 3)
            RegTree.SelectedNode.Nodes.Add(nod)
            ' Selecting the new node raises AfterSelect, so GetRegKeys opens the new key and makes
            ' it MyKey, with its parent as ParentKey.
            RegTree.SelectedNode = nod
        Catch oEx As Exception
        End Try
    End Sub

End Class
