Imports System.IO
Imports System.Text
Imports ParameterLoader

''' <summary>
''' Starts 002's FormMain the way the program does, with a fresh per-user folder, and answers its
''' modal dialogs from a timer.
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

    ''' <summary>Runs act on the next shown dialog of type T (once), or the next one pick accepts.</summary>
    Friend Sub Answer(Of T As Form)(ByVal act As Action(Of T), Optional ByVal pick As Func(Of Form, Boolean) = Nothing)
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
        Answer(Of Form)(
            Sub(f)
                ' The file name box is the upper of the two plain combo boxes.
                f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First().Text = fname
                DirectCast(f.AcceptButton, Button).PerformClick()
            End Sub,
            Function(f) f.GetType().Name = "DialogForm")
    End Sub

    ''' <summary>
    ''' CRC-16/MODBUS of the bytes, as the recorder checks it (reflected 0xA001, start 0xFFFF).
    ''' </summary>
    Friend Function Crc16(ByVal b As Byte()) As Integer
        Dim c As Integer = &HFFFF
        For Each x As Byte In b
            c = c Xor x
            For i As Integer = 1 To 8
                c = If((c And 1) <> 0, (c >> 1) Xor &HA001, c >> 1)
            Next
        Next
        Return c
    End Function

    ''' <summary>Writes a setup file of these lines with its CRC line, in code page 932.</summary>
    Friend Function WriteDps(ByVal name As String, ByVal ParamArray lines As String()) As String
        Dim body As Byte() = Encoding.GetEncoding(932).GetBytes(String.Join(vbCrLf, lines) & vbCrLf)
        Dim crc As Byte() = Encoding.ASCII.GetBytes(String.Format("ETCRCDAT00,{0:X4}", Crc16(body)))
        Dim p As String = Path.Combine(WorkDir, name)
        File.WriteAllBytes(p, body.Concat(crc).ToArray())
        Return p
    End Function

    ''' <summary>
    ''' A file as the program writes it (Save of what is shown), with these lines changed or added.
    ''' </summary>
    Friend Function ProgramFile(ByVal frm As FormMain, ByVal name As String, ByVal ParamArray changes As String()) As String
        gSetupPath = Path.Combine(WorkDir, name)
        frm.MenuFileSave.PerformClick()
        Dim d As Dictionary(Of String, String) = ReadDps(gSetupPath)
        For Each c As String In changes
            d(c.Substring(0, 10)) = c.Substring(11)
        Next
        Return WriteDps(name, d.Select(Function(kv) kv.Key & "," & kv.Value).ToArray())
    End Function

    ''' <summary>The file's lines (code page 932), the CRC line checked and left out.</summary>
    Friend Function ReadDps(ByVal p As String) As Dictionary(Of String, String)
        Dim all As Byte() = File.ReadAllBytes(p)
        Dim body As Byte() = all.Take(all.Length - 15).ToArray()
        Assert.Equal(String.Format("ETCRCDAT00,{0:X4}", Crc16(body)), Encoding.ASCII.GetString(all, all.Length - 15, 15))
        Dim d As New Dictionary(Of String, String)
        For Each l As String In Encoding.GetEncoding(932).GetString(body).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            d.Add(l.Substring(0, 10), l.Substring(11))
        Next
        Return d
    End Function

End Module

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
