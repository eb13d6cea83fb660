Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection
Imports ParameterLoader

''' <summary>
''' The forms of 002 take their layout and texts from their .resx (localizable designers). A form
''' whose .resx or combo item list is missing throws in InitializeComponent; a control without
''' entries stays at size 0 with no text.
''' </summary>
Public Class ResourcesTests

    Private Shared ReadOnly Forms As Type() = {
        GetType(FormChild), GetType(DlgColor), GetType(DlgDoNo), GetType(DlgEngineer), GetType(DlgFunc),
        GetType(DlgJumpSH), GetType(DlgQform), GetType(DlgType), GetType(DlgUnit), GetType(DlgAbout)}

    Private Shared Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each cc As Control In AllControls(c)
                Yield cc
            Next
        Next
    End Function

    <Fact>
    Public Sub EveryDesignerControlHasItsResources()
        Dim frm As FormMain = StartMain()
        Try
            For Each t As Type In Forms
                Using f As Form = CType(Activator.CreateInstance(t), Form)
                    Dim keys As New List(Of String)
                    For Each de As System.Collections.DictionaryEntry In New ComponentResourceManager(t).GetResourceSet(CultureInfo.InvariantCulture, True, False)
                        keys.Add(CStr(de.Key))
                    Next
                    Assert.Contains("$this.ClientSize", keys)
                    For Each c As Control In AllControls(f)
                        ' Only the designer's controls (WithEvents properties); the grids are built in code.
                        If t.GetProperty(c.Name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly) Is Nothing Then Continue For
                        Assert.True(keys.Exists(Function(k) k.StartsWith(c.Name & ".")), t.Name & "." & c.Name & " has no resources")
                    Next
                End Using
            Next
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' What the code reads back from button texts: DlgDoNo returns CInt(Text) as the DO number
    ' (DO00..DO15, 16 meaning none) and DlgQform writes an operator button's text for its code.
    <Fact>
    Public Sub ButtonTextsAreWhatTheCodeReads()
        Dim frm As FormMain = StartMain()
        Try
            Using dlg As New DlgDoNo
                dlg.dno = 16
                dlg.Show()
                Dim btns As Button() = CType(GetControlArrayByName(dlg, "BtnDo"), Button())
                Dim nos As List(Of Integer) = btns.Take(19).Where(Function(b) b.Visible).Select(Function(b) CInt(b.Text)).ToList()
                Assert.Equal(Enumerable.Range(0, DO_CNT), nos.OrderBy(Function(n) n))
            End Using
            Using dlg As New DlgQform
                Dim ops As Button() = CType(GetControlArrayByName(dlg, "BtnOpe"), Button())
                Assert.Equal(10, ops.Length)
                For i As Integer = 0 To ops.Length - 1
                    Assert.Equal(ConvOpe2(i + 1), ops(i).Text)
                Next
            End Using
        Finally
            CloseMain(frm)
        End Try
    End Sub

End Class
