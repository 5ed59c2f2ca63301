' Shows a tree of five information categories and fills a two-column list with name/value rows for
' whichever category is selected. Selecting a node clears the list and calls exactly one loader.
' Most loaders add rows through AddNameValuePair, which shades alternate rows, while LoadSysInf
' adds its rows directly. Logical drives are read asynchronously through WMI, so a shared observer
' field marks which query's results may still be shown, and the callback moves itself onto the UI
' thread before touching the list. Failures are caught locally and reach the host only as the
' message text of the Eroare event.
Imports System.Management

Public Class EnvironCtrl

    ''' <summary>
    ''' Raised from every Catch block with the exception's message. The control never displays
    ''' errors itself, so a host that does not handle this event sees a partly filled or empty list
    ''' and nothing else.
    ''' </summary>
    Public Event Eroare(ByVal ms As String)
    ' Observer of the logical drives query whose rows belong in the list at the moment.
    Private m_objCurrentObs As ManagementOperationObserver
    ''' <summary>
    ''' LoadTree must run after InitializeComponent, because TreeView1 does not exist until the
    ''' designer code has created it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        LoadTree()
    End Sub

    ''' <summary>
    ''' Adds five root nodes whose order fixes their Index values 0 to 4, which
    ''' TreeView1_AfterSelect maps to loaders. Reordering or inserting nodes here changes which
    ''' loader each node runs. The two numbers on each node are the normal and selected image
    ''' indexes.
    ''' </summary>
    Private Sub LoadTree()
        Dim Node As TreeNode
        Node = New TreeNode("System properties", 0, 0)
        TreeView1.Nodes.Add(Node)
        Node = New TreeNode("Special folders", 1, 1)
        TreeView1.Nodes.Add(Node)
        Node = New TreeNode("Logical drives", 2, 2)
        TreeView1.Nodes.Add(Node)
        Node = New TreeNode("Environment variables", 3, 3)
        TreeView1.Nodes.Add(Node)
        Node = New TreeNode("System informations", 4, 4)
        TreeView1.Nodes.Add(Node)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ListView1.Items.Clear()
        ' Clearing the observer before any loader runs means drive rows still arriving from an
        ' earlier Logical drives selection fail the check in OnEnumObjectReady and are dropped.
        ' Without this, they could be added under another category.
        m_objCurrentObs = Nothing
        ' e.Node.Index is the node's position among the root nodes. For example, "Special folders"
        ' is second, so its index is 1 and LoadSpecialFolders runs. Any index outside 0 to 4
        ' leaves the list empty.
        Select Case e.Node.Index
            Case 0
                'load system info
                LoadSystemInfo()
            Case 1
                'load special folders
                LoadSpecialFolders()
            Case 2
                'load logical drives
                LoadLogicalDrives()
            Case 3
                'load environment variables
                LoadEnvVar()
            Case 4
                'load systems informations
                LoadSysInf()
        End Select

    End Sub

    ''' <summary>
    ''' Environment values come first, followed by WMI queries in a fixed order. A WMI class can
    ''' return several instances, so one label may appear more than once. Because all sections share
    ''' one Try, an exception ends the whole method: rows already added stay, and later sections are
    ''' skipped.
    ''' </summary>
    Private Sub LoadSystemInfo()
        Try
            AddNameValuePair("Computer name", Environment.MachineName)
            AddNameValuePair("User name", Environment.UserName)
            AddNameValuePair("User domain name", Environment.UserDomainName)
            AddNameValuePair("System directory", Environment.SystemDirectory)
            AddNameValuePair("Current directory", Environment.CurrentDirectory)
            AddNameValuePair("Command line", Environment.CommandLine)
            AddNameValuePair("Operating system", Environment.OSVersion.ToString)

            Dim MOS As ManagementObjectSearcher
            Dim mObj As System.Management.ManagementObject
            MOS = New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
            For Each mObj In MOS.Get
                ' A WMI property that is Nothing makes ToString throw, which the Catch turns into
                ' an Eroare event.
                AddNameValuePair("OS: Name: ", mObj("name").ToString)
                AddNameValuePair("OS: Version: ", mObj("version").ToString)
                AddNameValuePair("OS: Manufacturer: ", mObj("manufacturer").ToString)
                AddNameValuePair("OS: Windows Directory: ", mObj("windowsdirectory").ToString)
            Next

            'bios version
            Dim Query As SelectQuery
            Dim searcher As ManagementObjectSearcher
            Query = New SelectQuery("Win32_bios")
            searcher = New ManagementObjectSearcher(Query)
            For Each mObj In searcher.Get()
                AddNameValuePair("Bios version: ", mObj("version").ToString)
            Next

            'ComputerSystemManufacturer
            MOS = New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
            For Each mObj In MOS.Get
                AddNameValuePair("Computer system: Manufacturer: ", mObj("manufacturer").ToString)
                AddNameValuePair("Computer system: Model: ", mObj("model").ToString)
                AddNameValuePair("Computer system: System Type: ", mObj("systemtype").ToString)
                ' This value is shown exactly as WMI returns it, with no conversion. Drive sizes,
                ' by contrast, are converted to gigabytes in OnEnumObjectReady.
                AddNameValuePair("Computer system: Total Physical Memory: ", mObj("totalphysicalmemory").ToString)
            Next

            'check the processor
            Query = New SelectQuery("Win32_processor")
            searcher = New ManagementObjectSearcher(Query)
            ' One row is added per instance returned, so a machine reporting two processors gets
            ' two "Processor:" rows.
            For Each mObj In searcher.Get()
                AddNameValuePair("Processor: ", mObj("caption").ToString)
            Next

            'time zone
            Query = New SelectQuery("Win32_timezone")
            searcher = New ManagementObjectSearcher(Query)
            For Each mObj In searcher.Get()
                AddNameValuePair("Time zone: ", mObj("caption").ToString)
            Next
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs names and values by position. Enum.GetNames and Enum.GetValues both list the members
    ''' in the same order, sorted by value, so b(a) and c(a) describe the same member. Aliases that
    ''' share a value each get their own row.
    ''' </summary>
    Private Sub LoadSpecialFolders()
        Dim a As Integer
        Dim b As String()
        Dim c As Integer()
        Try
            b = System.Enum.GetNames(GetType(System.Environment.SpecialFolder))
            ' The cast to Integer() relies on SpecialFolder having Integer as its underlying type.
            c = CType(System.Enum.GetValues(GetType(System.Environment.SpecialFolder)), Integer())
            For a = 0 To b.Length - 1
                AddNameValuePair(b(a), System.Environment.GetFolderPath(CType(c(a), System.Environment.SpecialFolder)))
            Next
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The keys are copied into an array sized to the key count. With no variables, ReDim
    ''' aResult(-1) gives an empty array and the loop adds nothing. Each value is read again by name
    ''' rather than taken from the dictionary.
    ''' </summary>
    Private Sub LoadEnvVar()
        Dim aResult() As String
        Dim myvar As System.Collections.ICollection
        Dim j As Integer

        Try
            myvar = System.Environment.GetEnvironmentVariables.Keys
            ReDim aResult(myvar.Count - 1)
            myvar.CopyTo(aResult, 0)
            For j = 0 To myvar.Count - 1
                AddNameValuePair(aResult(j), System.Environment.GetEnvironmentVariable(aResult(j)))
            Next
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns as soon as the query starts. Rows arrive later, one per ObjectReady event on the new
    ''' observer. Storing that observer in m_objCurrentObs makes it the only source whose rows
    ''' OnEnumObjectReady will accept.
    ''' </summary>
    Private Sub LoadLogicalDrives()
        Dim m_objCls As ManagementClass
        Dim m_objOpObs As ManagementOperationObserver

        Try
            m_objCls = New ManagementClass("Win32_LogicalDisk")
            m_objOpObs = New ManagementOperationObserver()
            m_objCurrentObs = m_objOpObs

            'aici definim numele delegatului ce va fi apelat
            ' dupa ce toate obiectele vor fi incarcate, folosim un event procedure
            'pentru asta trebuie sa avem un event sub in clasa

            AddHandler m_objOpObs.ObjectReady, AddressOf OnEnumObjectReady
            ' Passing an observer makes GetInstances asynchronous, so an error found later during
            ' enumeration does not reach this Catch.
            m_objCls.GetInstances(m_objOpObs)

        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Formats one Win32_LogicalDisk instance as a row: the drive name in the first column and the
    ''' label, size and free space in the second. It may be called on a WMI thread. All list access
    ''' happens only after the call has been moved onto the control's thread.
    ''' </summary>
    Public Sub OnEnumObjectReady(ByVal sender As Object, ByVal e As ObjectReadyEventArgs)
        Dim Size As String
        Dim FreeSpace As String
        Dim x As Single
        Dim txtLabel As String
        If Me.InvokeRequired Then
            ' BeginInvoke queues the same call with the same sender on the UI thread and returns
            ' at once. Because sender is passed through unchanged, the observer check below still
            ' works after the hop.
            Me.BeginInvoke(New ObjectReadyEventHandler(AddressOf OnEnumObjectReady), sender, e)
            Return
        End If
        ' Drops results from any observer that is no longer current, either because another node
        ' was selected or because a newer drive query started.
        If sender IsNot m_objCurrentObs Then Return
        Try
            ' When VolumeName has no value, the size and free-space text is skipped and only the
            ' drive name row is added.
            If Not IsNothing(e.NewObject.Item("VolumeName")) Then
                If e.NewObject("VolumeName").ToString().Length > 0 Then
                    txtLabel = "Label: " & e.NewObject("VolumeName").ToString() & "; "
                End If
                ' Bytes are divided by 1073741824 (1024^3) and truncated to two decimals. For
                ' example, 500107862016 becomes 465.7614, then 46576.14 after multiplying by 100,
                ' then 46576 after Int, and finally 465.76 Gbytes. Int truncates rather than
                ' rounds.
                x = CSng(Val(e.NewObject("Size").ToString()) / 1073741824)
                x = Int(x * 100)
                x = x / 100
                Size = x.ToString() & " Gbytes"
                txtLabel = txtLabel & "Size: " & Size & "; "
                ' The comparison is on the text of the value, so a free space of exactly "0" omits
                ' the Free space part.
                If e.NewObject("FreeSpace").ToString() <> "0" Then
                    x = CSng(Val(e.NewObject("FreeSpace").ToString()) / 1073741824)
                    x = Int(x * 100)
                    x = x / 100
                    FreeSpace = x.ToString & " Gbytes"
                    txtLabel = txtLabel & "Free space: " & " " & FreeSpace & "; "
                End If
            End If
            AddNameValuePair(e.NewObject.Item("Name").ToString, txtLabel)
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds rows straight to the list with image index 4, so these rows get neither the image index
    ''' 1 nor the alternating colors that AddNameValuePair applies. One failing property ends the
    ''' method and skips every row after it.
    ''' </summary>
    Private Sub LoadSysInf()
        Try
            Dim Itm As ListViewItem

            Itm = ListView1.Items.Add("ArrangeDirection", 4)
            Itm.SubItems.Add(SystemInformation.ArrangeDirection.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("ArrangeStartingPosition", 4)
            Itm.SubItems.Add(SystemInformation.ArrangeStartingPosition.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("BootMode", 4)
            Itm.SubItems.Add(SystemInformation.BootMode.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("Border3DSize", 4)
            Itm.SubItems.Add(SystemInformation.Border3DSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("BorderSize", 4)
            Itm.SubItems.Add(SystemInformation.BorderSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("CaptionButtonSize", 4)
            Itm.SubItems.Add(SystemInformation.CaptionButtonSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("CaptionHeight", 4)
            Itm.SubItems.Add(SystemInformation.CaptionHeight.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("ComputerName", 4)
            Itm.SubItems.Add(SystemInformation.ComputerName.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("CursorSize", 4)
            Itm.SubItems.Add(SystemInformation.CursorSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("DbcsEnabled", 4)
            Itm.SubItems.Add(SystemInformation.DbcsEnabled.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("DebugOS", 4)
            Itm.SubItems.Add(SystemInformation.DebugOS.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("DoubleClickSize", 4)
            Itm.SubItems.Add(SystemInformation.DoubleClickSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("DoubleClickTime", 4)
            Itm.SubItems.Add(SystemInformation.DoubleClickTime.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("DragFullWindows", 4)
            Itm.SubItems.Add(SystemInformation.DragFullWindows.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("DragSize", 4)
            Itm.SubItems.Add(SystemInformation.DragSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("FixedFrameBorderSize", 4)
            Itm.SubItems.Add(SystemInformation.FixedFrameBorderSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("FrameBorderSize", 4)
            Itm.SubItems.Add(SystemInformation.FrameBorderSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("HighContrast", 4)
            Itm.SubItems.Add(SystemInformation.HighContrast.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("HorizontalScrollBarArrowWidth", 4)
            Itm.SubItems.Add(SystemInformation.HorizontalScrollBarArrowWidth.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("HorizontalScrollBarHeight", 4)
            Itm.SubItems.Add(SystemInformation.HorizontalScrollBarHeight.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("HorizontalScrollBarThumbWidth", 4)
            Itm.SubItems.Add(SystemInformation.HorizontalScrollBarThumbWidth.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("IconSize", 4)
            Itm.SubItems.Add(SystemInformation.IconSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("IconSpacingSize", 4)
            Itm.SubItems.Add(SystemInformation.IconSpacingSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("KanjiWindowHeight", 4)
            Itm.SubItems.Add(SystemInformation.KanjiWindowHeight.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MaxWindowTrackSize", 4)
            Itm.SubItems.Add(SystemInformation.MaxWindowTrackSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MenuButtonSize", 4)
            Itm.SubItems.Add(SystemInformation.MenuButtonSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MenuCheckSize", 4)
            Itm.SubItems.Add(SystemInformation.MenuCheckSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MenuFont", 4)
            Itm.SubItems.Add(SystemInformation.MenuFont.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MenuHeight", 4)
            Itm.SubItems.Add(SystemInformation.MenuHeight.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MidEastEnabled", 4)
            Itm.SubItems.Add(SystemInformation.MidEastEnabled.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MinimizedWindowSize", 4)
            Itm.SubItems.Add(SystemInformation.MinimizedWindowSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MinimizedWindowSpacingSize", 4)
            Itm.SubItems.Add(SystemInformation.MinimizedWindowSpacingSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MinimumWindowSize", 4)
            Itm.SubItems.Add(SystemInformation.MinimumWindowSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MinWindowTrackSize", 4)
            Itm.SubItems.Add(SystemInformation.MinWindowTrackSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MonitorCount", 4)
            Itm.SubItems.Add(SystemInformation.MonitorCount.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MonitorsSameDisplayFormat", 4)
            Itm.SubItems.Add(SystemInformation.MonitorsSameDisplayFormat.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MouseButtons", 4)
            Itm.SubItems.Add(SystemInformation.MouseButtons.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MouseButtonsSwapped", 4)
            Itm.SubItems.Add(SystemInformation.MouseButtonsSwapped.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MousePresent", 4)
            Itm.SubItems.Add(SystemInformation.MousePresent.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MouseWheelPresent", 4)
            Itm.SubItems.Add(SystemInformation.MouseWheelPresent.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("MouseWheelScrollLines", 4)
            Itm.SubItems.Add(SystemInformation.MouseWheelScrollLines.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("NativeMouseWheelSupport", 4)
            Itm.SubItems.Add(SystemInformation.NativeMouseWheelSupport.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("Network", 4)
            Itm.SubItems.Add(SystemInformation.Network.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("PenWindows", 4)
            Itm.SubItems.Add(SystemInformation.PenWindows.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("PrimaryMonitorMaximizedWindowSize", 4)
            Itm.SubItems.Add(SystemInformation.PrimaryMonitorMaximizedWindowSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("PrimaryMonitorSize", 4)
            Itm.SubItems.Add(SystemInformation.PrimaryMonitorSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("RightAlignedMenus", 4)
            Itm.SubItems.Add(SystemInformation.RightAlignedMenus.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("Secure", 4)
            Itm.SubItems.Add(SystemInformation.Secure.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("ShowSounds", 4)
            Itm.SubItems.Add(SystemInformation.ShowSounds.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("SmallIconSize", 4)
            Itm.SubItems.Add(SystemInformation.SmallIconSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("ToolWindowCaptionButtonSize", 4)
            Itm.SubItems.Add(SystemInformation.ToolWindowCaptionButtonSize.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("ToolWindowCaptionHeight", 4)
            Itm.SubItems.Add(SystemInformation.ToolWindowCaptionHeight.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("UserDomainName", 4)
            Itm.SubItems.Add(SystemInformation.UserDomainName.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("UserInteractive", 4)
            Itm.SubItems.Add(SystemInformation.UserInteractive.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("UserName", 4)
            Itm.SubItems.Add(SystemInformation.UserName.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("VerticalScrollBarArrowHeight", 4)
            Itm.SubItems.Add(SystemInformation.VerticalScrollBarArrowHeight.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("VerticalScrollBarThumbHeight", 4)
            Itm.SubItems.Add(SystemInformation.VerticalScrollBarThumbHeight.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("VerticalScrollBarWidth", 4)
            Itm.SubItems.Add(SystemInformation.VerticalScrollBarWidth.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("VirtualScreen", 4)
            Itm.SubItems.Add(SystemInformation.VirtualScreen.ToString)
            Itm = Nothing

            Itm = ListView1.Items.Add("WorkingArea", 4)
            Itm.SubItems.Add(SystemInformation.WorkingArea.ToString)
            Itm = Nothing
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a row with image index 1 and the value as its second column. The shade depends on
    ''' the row's position in the whole list, so the colors keep alternating no matter which loader
    ''' added the earlier rows.
    ''' </summary>
    Private Sub AddNameValuePair(ByVal Item As String, ByVal SubItem As String)
        Dim myItem As ListViewItem
        Dim l As Integer
        Dim RowColor As Color
        Try
            myItem = ListView1.Items.Add(Item, 1)
            myItem.SubItems.Add(SubItem)
            myItem = Nothing
            ' The index of the row just added is the last one. For example, the first row has
            ' index 0, which is even and gets WhiteSmoke; the second has index 1 and gets
            ' Gainsboro.
            l = ListView1.Items.Count - 1
            If l Mod 2 = 0 Then
                RowColor = Color.WhiteSmoke
            Else
                RowColor = Color.Gainsboro
            End If
            ListView1.Items(l).BackColor = RowColor
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            ' The tooltip changes only when exactly one row is selected. SubItems(1) is the value
            ' column that every loader adds, so a long value can be read in full here. With no
            ' rows or several rows selected, the previous tooltip stays.
            If ListView1.SelectedItems.Count = 1 Then
                ToolTip1.SetToolTip(ListView1, ListView1.SelectedItems(0).SubItems(1).Text)
            End If
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub
End Class
