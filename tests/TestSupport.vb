Imports System.IO
Imports System.Reflection
Imports Xunit

' The jobs open windows on one X display: run the tests one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal windows that a job opens on this thread (MsgBoxFrm, MsgBox, confirmations) and keeps
''' their text. Its timer ticks inside the modal loop, so create it on the thread that runs the job.
''' </summary>
Public NotInheritable Class ModalWatcher
    Implements IDisposable
    Private WithEvents Clock As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        Clock.Start()
    End Sub

    Public ReadOnly Property AllText As String
        Get
            Return String.Join(vbLf, Texts)
        End Get
    End Property

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible Then
                Texts.Add(TextOf(f))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>The caption and every control's text, or the message of a framework MessageBox.</summary>
    Public Shared Function TextOf(ByVal c As Control) As String
        Dim msg = c.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim s As String = c.Text
        If msg IsNot Nothing Then s &= vbLf & CStr(msg.GetValue(c))
        For Each child As Control In c.Controls
            s &= vbLf & TextOf(child)
        Next
        Return s
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Stop()
        Clock.Dispose()
    End Sub
End Class

''' <summary>
''' Drives the windows a job opens on this thread. A window of a type given to [On] is handed once to
''' its action; Mono's file and folder dialogs get the next path of Paths; any other modal window has
''' its text kept and is answered with Answer.
''' </summary>
Friend NotInheritable Class JobDriver
    Implements IDisposable
    Private WithEvents Clock As New Timer With {.Interval = 50}
    Private ReadOnly Actions As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly Handled As New HashSet(Of Form)
    Public ReadOnly Paths As New Queue(Of String)
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>Runs before a modal window is answered.</summary>
    Public BeforeAnswer As Action

    Public Sub New(ByVal ParamArray paths As String())
        For Each p In paths
            Me.Paths.Enqueue(p)
        Next
        Clock.Start()
    End Sub

    Public Function [On](Of T As Form)(ByVal act As Action(Of T)) As JobDriver
        Actions.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(CType(f, T))))
        Return Me
    End Function

    Public ReadOnly Property AllText As String
        Get
            Return String.Join(vbLf, Texts)
        End Get
    End Property

    Private Shared Function Descendants(ByVal c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Handled.Contains(f) Then Continue For
            Dim act = Actions.FirstOrDefault(Function(a) a.Key.IsInstanceOfType(f))
            If act.Value IsNot Nothing Then
                Handled.Add(f)
                act.Value.Invoke(f)
                Continue For
            End If
            If Not f.Modal Then Continue For
            Dim all = Descendants(f)
            Dim tree = all.FirstOrDefault(Function(c) c.GetType().Name = "FolderBrowserTreeView")
            Dim name = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
            If (tree IsNot Nothing OrElse name IsNot Nothing) AndAlso Paths.Count = 0 Then
                f.DialogResult = DialogResult.Cancel
            ElseIf tree IsNot Nothing Then
                Dim dialog = tree.GetType().GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(tree)
                CType(dialog, FolderBrowserDialog).SelectedPath = Paths.Dequeue()
                all.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            ElseIf name IsNot Nothing Then
                name.Text = Paths.Dequeue()
                all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
            Else
                Texts.Add(ModalWatcher.TextOf(f))
                If BeforeAnswer IsNot Nothing Then BeforeAnswer()
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Stop()
        Clock.Dispose()
    End Sub
End Class

Public Module TestSupport
    ''' <summary>A new empty folder for one test.</summary>
    Public Function NewFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), "dalvania-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Processes window messages until the condition holds or the time runs out.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 10000) As Boolean
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(20)
        Loop While DateTime.Now < until
        Return condition()
    End Function

    ''' <summary>The open window of a type, or Nothing.</summary>
    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function
End Module
