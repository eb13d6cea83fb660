Imports System.IO
Imports System.Reflection
Imports DataViewer

''' <summary>
''' Opens copies of the sample record files (tests/data) in FormMain as the program does, answers
''' the modal dialogs a job shows, and reaches the record window's private state.
''' </summary>
Friend Module RecordHelp

    ''' <summary>Texts of the message boxes answered so far.</summary>
    Friend ReadOnly Said As New List(Of String)
    Private ReadOnly pending As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private tick As Timer

    ''' <summary>A fresh copy of tests/data, so the jobs can write .dlk and .csv files beside it.</summary>
    Friend Function Samples() As String
        Dim dst As String = Path.Combine(Path.GetTempPath(), "dv" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dst)
        For Each f As String In Directory.GetFiles(Path.Combine(Bin(), "..", "..", "..", "data"))
            File.Copy(f, Path.Combine(dst, Path.GetFileName(f)))
        Next
        Return dst
    End Function

    ''' <summary>The folder of the built tests and program (tests/bin/Debug/net48), shadow copy or not.</summary>
    Friend Function Bin() As String
        Return Path.GetDirectoryName(New Uri(GetType(RecordJobs).Assembly.CodeBase).LocalPath)
    End Function

    Friend Function Main() As FormMain
        Dim m As FormMain = DataViewer.My.MyProject.Forms.FormMain
        If Not m.Visible Then
            m.Size = New Size(1200, 900)
            m.Show()
        End If
        If tick Is Nothing Then
            tick = New Timer With {.Interval = 30}
            AddHandler tick.Tick, AddressOf OnTick
            tick.Start()
        End If
        Return m
    End Function

    ''' <summary>Opens a file as FormMain's Open menu does; the active record window after it.</summary>
    Friend Function Open(ByVal fpath As String) As FormRecord
        Main().OpenFileMdiChild(fpath)
        Application.DoEvents()
        Return TryCast(Main().ActiveMdiChild, FormRecord)
    End Function

    ''' <summary>Closes the record windows and forgets unanswered dialogs.</summary>
    Friend Sub CloseAll()
        For Each f As Form In Main().MdiChildren
            f.Close()
        Next
        pending.Clear()
        Said.Clear()
    End Sub

    ''' <summary>
    ''' Queues act for the next visible form of type T (a modal dialog), run from a timer while the
    ''' dialog's loop runs. Without act a message box is answered with its first button (OK/Yes).
    ''' </summary>
    Friend Sub Answer(Of T As Form)(Optional ByVal act As Action(Of T) = Nothing)
        pending.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f)
                                                                              If act IsNot Nothing Then act(CType(f, T)) Else f.DialogResult = DialogResult.OK
                                                                          End Sub))
    End Sub

    ''' <summary>
    ''' Answers the queued dialogs in order. A message box nobody waits for is noted in Said and
    ''' closed, so a job that goes wrong fails its test instead of hanging it.
    ''' </summary>
    Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
        Dim shown As Form() = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToArray()
        If pending.Count > 0 Then
            Dim p As KeyValuePair(Of Type, Action(Of Form)) = pending(0)
            Dim frm As Form = shown.FirstOrDefault(Function(f) f.GetType() Is p.Key)
            If frm Is Nothing Then Return
            pending.RemoveAt(0)
            If TypeOf frm Is DlgMsgBox Then Said.Add(CType(frm, DlgMsgBox).LblMsg.Text)
            frm.BeginInvoke(p.Value, frm)
        Else
            For Each box As DlgMsgBox In shown.OfType(Of DlgMsgBox)()
                Said.Add("unexpected: " & box.LblMsg.Text)
                box.DialogResult = DialogResult.Cancel
            Next
        End If
    End Sub

    ''' <summary>Every queued dialog has been shown and answered.</summary>
    Friend Sub AllAnswered()
        Assert.Empty(pending)
    End Sub

    ''' <summary>Raises a mouse event (MouseDown, MouseMove, MouseUp, MouseClick) on a control.</summary>
    Friend Sub Mouse(ByVal c As Control, ByVal what As String, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod("On" & what, BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(c, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>A private field of the record window.</summary>
    Friend Function Field(ByVal frm As FormRecord, ByVal name As String) As Object
        Return GetType(FormRecord).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)
    End Function

    ''' <summary>The time the cursor read-out shows for the record at offset sec of a sample file.</summary>
    Friend Function At(ByVal sec As Integer) As String
        Return DateFmtConv(New DateTime(2024, 5, 1, 10, 0, 0).AddSeconds(sec), 0, 0)
    End Function

    ''' <summary>The group buttons, in group order.</summary>
    Friend Function Groups(ByVal frm As FormRecord) As RadioButton()
        Return CType(Field(frm, "RadioGrp"), RadioButton())
    End Function

End Module

''' <summary>
''' Closes FormMain once a test class is done, so no window is left to the finalizers when the test
''' domain unloads (Mono's would then time out and fail the run).
''' </summary>
Public Class MainWindow
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim m As Form = Application.OpenForms.OfType(Of FormMain)().FirstOrDefault()
        If m IsNot Nothing Then m.Close()
    End Sub

End Class
