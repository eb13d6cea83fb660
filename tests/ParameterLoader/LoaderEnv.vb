Imports System.IO
Imports System.Text
Imports ParameterLoader

''' <summary>
''' Starts 002's FormMain the way the program does, with a fresh per-user folder, answers its
''' modal dialogs from a timer, and reads and writes setup files (.dps) in that folder.
''' </summary>
Friend Module LoaderEnv

    ' The program's shipped data files, in the source tree.
    Friend ReadOnly SrcDir As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "002_ParameterLoader", "src"))

    Friend WorkDir As String
    ' Answers (OK) and keeps every message box shown while FormMain is open.
    Friend Msgs As MsgWatch

    ''' <summary>
    ''' New per-user folder (XDG_CONFIG_HOME) and the shipped files beside the entry program
    ''' (Application.StartupPath, the test runner's folder), where FormMain.New copies them from.
    ''' </summary>
    Friend Sub NewUserFolder()
        WorkDir = Path.Combine(Path.GetTempPath(), "pltest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(WorkDir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", WorkDir)
        ' No file named on the command line.
        gSetupPath = ""
        For Each f As String In {"XmlSetting.xml", "XmlfMsg.xml"}
            File.Copy(Path.Combine(SrcDir, f), Path.Combine(Application.StartupPath, f), True)
        Next
    End Sub

    Friend Function StartMain(Optional ByVal newFolder As Boolean = True) As FormMain
        If newFolder Then NewUserFolder()
        ' FormMain.New turns these names into per-user paths.
        FXML_SETING = "XmlSetting.xml"
        FNAME_XML = "XmlfMsg.xml"
        Msgs = New MsgWatch
        Dim frm As New FormMain
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Friend Sub CloseMain(ByVal frm As FormMain)
        gEditFlg = False
        If Not frm.IsDisposed Then frm.Close()
        Msgs.Dispose()
    End Sub

    ''' <summary>
    ''' Runs act on the next shown dialog of type T (once), or the next one pick accepts. Each answer
    ''' has its own timer: Mono does not tick a timer again while its Tick handler runs, and an
    ''' answer may open a nested dialog.
    ''' </summary>
    Friend Sub AnswerDialog(Of T As Form)(ByVal act As Action(Of T), Optional ByVal pick As Func(Of Form, Boolean) = Nothing)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If TypeOf f Is T AndAlso f.Visible AndAlso (pick Is Nothing OrElse pick(f)) Then
                        tmr.Stop()
                        tmr.Dispose()
                        act(DirectCast(f, T))
                        Exit For
                    End If
                Next
            End Sub
        tmr.Start()
    End Sub

    ''' <summary>Types the path into the next file dialog (Mono's own form) and presses its OK button.</summary>
    Friend Sub AnswerFileDialog(ByVal fname As String)
        AnswerDialog(Of Form)(
            Sub(f)
                ' The file name box is the upper of the two plain combo boxes.
                f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First().Text = fname
                DirectCast(f.AcceptButton, Button).PerformClick()
            End Sub,
            Function(f) f.GetType().Name = "DialogForm")
    End Sub

    ''' <summary>Saves what the pages show (File > Save) as this file in WorkDir; its path.</summary>
    Friend Function SaveFile(ByVal frm As FormMain, ByVal name As String) As String
        gSetupPath = Path.Combine(WorkDir, name)
        frm.MenuFileSave.PerformClick()
        Application.DoEvents()
        Return Path.Combine(WorkDir, name)
    End Function

    ''' <summary>
    ''' Writes a setup file of these lines in WorkDir, in code page 932, with the CRC line the program
    ''' writes (CrcModule.GetCrcValue of what comes before it).
    ''' </summary>
    Friend Function WriteDps(ByVal name As String, ByVal ParamArray lines As String()) As String
        Dim p As String = Path.Combine(WorkDir, name)
        File.WriteAllBytes(p, Encoding.GetEncoding(CODE_SHIFT_JIS).GetBytes(String.Join(vbCrLf, lines) & vbCrLf))
        File.AppendAllText(p, String.Format("ETCRCDAT00,{0:X4}", GetCrcValue(p)))
        Return p
    End Function

    ''' <summary>
    ''' A file as the program writes it (Save of what is shown), with these lines changed or added.
    ''' </summary>
    Friend Function ProgramFile(ByVal frm As FormMain, ByVal name As String, ByVal ParamArray changes As String()) As String
        Dim d As Dictionary(Of String, String) = ReadDps(SaveFile(frm, name))
        For Each c As String In changes
            d(c.Substring(0, 10)) = c.Substring(11)
        Next
        Return WriteDps(name, d.Select(Function(kv) kv.Key & "," & kv.Value).ToArray())
    End Function

    ''' <summary>
    ''' The file's lines (code page 932), the CRC line (the last 15 bytes) checked with the program's
    ''' GetCrcValue and left out.
    ''' </summary>
    Friend Function ReadDps(ByVal p As String) As Dictionary(Of String, String)
        Dim all As Byte() = File.ReadAllBytes(p)
        Assert.Equal(String.Format("ETCRCDAT00,{0:X4}", GetCrcValue(p, 15)), Encoding.ASCII.GetString(all, all.Length - 15, 15))
        Dim d As New Dictionary(Of String, String)
        For Each l As String In Encoding.GetEncoding(CODE_SHIFT_JIS).GetString(all, 0, all.Length - 15).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            d.Add(l.Substring(0, 10), l.Substring(11))
        Next
        Return d
    End Function

End Module

''' <summary>A test class whose tests each run on their own FormMain (StartMain before, CloseMain after).</summary>
Public MustInherit Class LoaderWindow
    Implements IDisposable

    Protected ReadOnly frm As FormMain = StartMain()

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMain(frm)
    End Sub
End Class

''' <summary>Answers every DlgMsgBox shown while it lives and keeps their texts.</summary>
Friend Class MsgWatch
    Implements IDisposable

    Friend ReadOnly Texts As New List(Of String)
    Friend Reply As DialogResult
    Private ReadOnly Seen As New HashSet(Of Form)
    Private WithEvents Tmr As New Timer With {.Interval = 50}

    Friend Sub New(Optional ByVal reply As DialogResult = DialogResult.OK)
        Me.Reply = reply
        Tmr.Start()
    End Sub

    Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Dim m As DlgMsgBox = TryCast(f, DlgMsgBox)
            If m IsNot Nothing AndAlso m.Visible AndAlso Seen.Add(m) Then
                Texts.Add(m.LblMsg.Text)
                m.DialogResult = Reply
            ElseIf f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso Seen.Add(f) Then
                ' MsgBox (Mono's own form)
                Texts.Add("MsgBox")
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tmr.Stop()
        Tmr.Dispose()
    End Sub
End Class
