Imports DataViewer

''' <summary>
''' Each check reads tables that FormMain fills while it loads, so the form must be shown before any
''' assert. Closing it in Finally keeps the later test classes from inheriting this window.
''' </summary>
Public Class FormMainTest

    ' Start-up: FormMain fills the display tables from XmlMultiLang.xml and the device slots from
    ' XmlSetting.xml, both found beside the program.
    <Fact>
    Public Sub StartFillsTablesAndDeviceSlots()
        Dim frm As FormMain = DataViewer.My.MyProject.Forms.FormMain
        frm.Show()
        Try
            Assert.False(String.IsNullOrEmpty(gCulture))
            Assert.Equal("Data Viewer", GeneralTbl(4))
            Assert.Equal(GeneralTbl(4), frm.Text)
            Assert.Equal(3, EvtTable.Length)
            Assert.Equal(7, AlmTable.Length)
            Assert.Equal(4, RecTable.Length)
            Assert.Equal(5, ChErrTable.Length)
            ' The cycle table is held only to a lower bound of 18 entries, so more cycle texts
            ' would not fail it.
            Assert.True(CycTable.Length >= 18)
            Assert.Equal(Color.FromArgb(&HFF, &HFF, 0, 0).ToArgb(), ColorTbl(0).bgcl.ToArgb())
            Assert.False(String.IsNullOrEmpty(ColorTbl(15).cname))
            For i As Integer = 0 To VM_REG_CNT - 1
                Assert.Equal("127.0.0.1", gSetup(i).host)
                Assert.Equal("127.0.0.1", gSetup(i).ftpurl)
                Assert.Equal("user", gSetup(i).user)
                Assert.Equal("pass", gSetup(i).pass)
            Next
        Finally
            frm.Close()
        End Try
    End Sub

End Class
