Imports System.Diagnostics

''' <summary>
''' Loading fills the tree with the machine's event logs. Picking a log lists its entries, and
''' picking an entry shows its details below.
''' </summary>
Public Class Evctrl

    ''' <summary>
    ''' Each loader catches its own exceptions and passes only the message here.
    ''' </summary>
    Public Event Eroare(ByVal ms As String)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Evctrl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLogs()
    End Sub

    ''' <summary>
    ''' One node per event log of this machine; the node's Tag is the log name.
    ''' </summary>
    Private Sub LoadLogs()
        Dim Log As EventLog
        Dim Node As TreeNode
        Try
            TreeView1.Nodes.Clear()
            For Each Log In EventLog.GetEventLogs()
                Node = New TreeNode(Log.LogDisplayName)
                Node.Tag = Log.Log
                TreeView1.Nodes.Add(Node)
            Next
            ' Label1 is changed here only when the machine reports no log at all.
            If TreeView1.Nodes.Count = 0 Then
                Label1.Text = "No event log on this computer"
            End If
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        LoadEntries(CStr(e.Node.Tag))
    End Sub

    ''' <summary>
    ''' Lists the entries of a log, newest first. Each row keeps its entry in Tag for the details.
    ''' </summary>
    Private Sub LoadEntries(ByVal LogName As String)
        Dim Entry As EventLogEntry
        Dim lvi As ListViewItem
        Dim i As Integer
        ' Both views are cleared before the Try, so a log that fails to load leaves them empty
        ' rather than showing the previous log.
        ListView1.Items.Clear()
        TextBox1.Text = String.Empty
        Try
            Dim Log As New EventLog(LogName)
            ' Repainting is suspended while rows are added. The Finally resumes it even when
            ' reading an entry throws.
            ListView1.BeginUpdate()
            ' Entries are indexed oldest first, so walking the index down gives newest first. For
            ' example, with 3 entries the loop reads 2, 1, 0.
            For i = Log.Entries.Count - 1 To 0 Step -1
                Entry = Log.Entries(i)
                lvi = ListView1.Items.Add(Entry.EntryType.ToString)
                lvi.SubItems.Add(Entry.TimeGenerated.ToShortDateString & " " & Entry.TimeGenerated.ToLongTimeString)
                lvi.SubItems.Add(Entry.Source)
                ' Only the first line of the message is shown. It is split at LF and any trailing
                ' CR is dropped, so "Started" followed by CRLF and "Details" shows "Started".
                lvi.SubItems.Add(Entry.Message.Split(ControlChars.Lf)(0).TrimEnd(ControlChars.Cr))
                lvi.Tag = Entry
                ' Count already includes the row just added. The 1st row (count 1) keeps the
                ' default color, the 2nd (count 2) gets Gainsboro, and so on.
                If ListView1.Items.Count Mod 2 = 0 Then
                    lvi.BackColor = Color.Gainsboro
                End If
            Next
            Label1.Text = Log.LogDisplayName & ": " & ListView1.Items.Count & " entries"
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        Finally
            ListView1.EndUpdate()
        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' With no row or several rows selected, the details box keeps what it showed before.
        If ListView1.SelectedItems.Count <> 1 Then Exit Sub
        Try
            Dim Entry As EventLogEntry = CType(ListView1.SelectedItems(0).Tag, EventLogEntry)
            ' Turning CRLF into LF and then every LF into CRLF gives the TextBox uniform line
            ' breaks without doubling existing CRs. For example, a, LF, b, CRLF, c becomes a,
            ' CRLF, b, CRLF, c.
            TextBox1.Text = "Type: " & Entry.EntryType.ToString & vbCrLf & _
                "Date: " & Entry.TimeGenerated.ToLongDateString & " " & Entry.TimeGenerated.ToLongTimeString & vbCrLf & _
                "Source: " & Entry.Source & vbCrLf & _
                "Category: " & Entry.Category & vbCrLf & _
                "Event ID: " & Entry.InstanceId & vbCrLf & _
                "User: " & Entry.UserName & vbCrLf & _
                "Computer: " & Entry.MachineName & vbCrLf & _
                "Data: " & Entry.Data.Length & " bytes" & vbCrLf & vbCrLf & _
                Entry.Message.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        Catch ex As Exception
            RaiseEvent Eroare(ex.Message)
        End Try
    End Sub

End Class
