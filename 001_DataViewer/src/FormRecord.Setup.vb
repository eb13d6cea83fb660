' Opens a recorded-data window: it loads display settings from an XML file, reads the trend record
' file, and then builds the group buttons, channel scale buttons, grid columns and rows, and
' event, alarm and comment lists from the loaded records. FormRecord_Load runs these steps in a
' fixed order behind a progress dialog. Later steps rely on earlier ones: RadioGrp must exist
' before SetGrpData positions it, and DgvInst needs its columns before rows are created. The
' shared flag flg stays 0 until loading finishes; Shown closes the form while it is 0, and
' Activated copies this form's zoom and display state to FormMain's toolbar only once it is 1.
' DispEventData and DispCommentData also mark matching fDispRec entries with alarm, event and
' comment flags and store the matched index back on each event or comment.
Imports System.IO
Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Threading
Imports DataViewer.PublicDefine
Imports DataViewer.DispFmtDef
Imports DataViewer.RecFmtDef

Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

    Private COLOR_A As Color = System.Drawing.ColorTranslator.FromHtml("#FFFF8080")
    Private COLOR_M As Color = Color.SeaGreen
    Private COLOR_C As Color = Color.Gold
    Private COLOR_CP As Color = Color.Cyan
    Private COLOR_AZ As Color = Color.DeepPink
    Private FONT_SZ As Single() = {6.0F, 6.75F, 8.25F, 9.0F, 9.75F, 11.25F, 12.0F}
    ''' <summary>
    ''' One position per group (six entries, indices 0 to 5), reset to 0 on load.
    ''' </summary>
    Private CurPos(5) As Integer
    Private ScaleCnt As Integer = 0
    ''' <summary>
    ''' Per-group channel slots: six groups by twelve slots, filled by SetGrpData and read by
    ''' dgvCurRowAdd for CurGrp; ch holds a 1-based channel number, and 0 marks an empty slot.
    ''' </summary>
    Private tagdat(5, 11) As DispFmtDef.stTagData
    ''' <summary>
    ''' Filled from tagdat element by element at the end of SetGrpData.
    ''' </summary>
    Private scaledat(5, 11) As DispFmtDef.stTagData
    Private PageSet As New PageSettings
    Private RectGuide(47) As RectangleF

    ''' <summary>
    ''' The UI culture is set before InitializeComponent so that any localized resources loaded by
    ''' the designer code follow gCulture.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(PublicDefine.gCulture)
        InitializeComponent()

    End Sub

#Region "Form Event"
    ''' <summary>
    ''' flg is cleared first so that an early return leaves the form marked as not loaded, and
    ''' FormRecord_Shown then closes it.
    ''' </summary>
    Private Sub FormRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cnt As Integer
        Dim ScalingFactor As New SizeF(96, 96)
        Dim fname As String
        Dim msg As String

        flg = 0
        ReadXmlSetting()

        fname = System.IO.Path.GetFileName(FilePath)
        Me.Text = Me.Text + " " + fname
        fDir = GetDir(FilePath)

        '-- add  2013/08/27
        'レコードファイル(トレンドデータ)読込
        If TrendFileRead() = -1 Then
            ' With no records read, message 20 is shown; if some records were read before the
            ' failure, message 6 is shown instead.
            If RecCnt = 0 Then
                msg = GetXmlMsg(gCulture, "msg", 20)
                MsgBoxEx(Me, msg, MsgBoxStyle.Critical, "")
            Else
                msg = GetXmlMsg(gCulture, "msg", 6)
                MsgBoxEx(Me, msg, MsgBoxStyle.Critical, "")
            End If
            ' OnClosed only raises the Closed event; the window itself is closed later in
            ' FormRecord_Shown because flg is still 0.
            OnClosed(e)
            Return
        End If
        '-- End  2013/08/27

        LayoutNo = 4
        '選択グループ
        CurGrp = 0
        For cnt = 0 To CurPos.Length - 1
            CurPos(cnt) = 0
        Next

        ' Default view: zoomX 0 is the same-size mode (see Activated), zoomY 1.0 maps to TscZoomY
        ' index 0, and zoomRate 1.0 is shown as "1.0".
        zoomX = 0
        zoomY = 1
        ZoomSel = 0
        zoomRate = 1.0
        dspAlm = True
        dspEvt = True
        dspCmt = True
        MouseFlg = False
        InstVisible = True
        EvtVisible = True
        flgTouch = False

        PicGraph.BackColor = OPT_BG_CL
        ' Only the cursor file paths under the startup folder are stored here; nothing is loaded
        ' yet.
        curArrow = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "harrow.cur")
        curMove = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "hmove.cur")

        Call PanelLayoutChange(LayoutNo)

        ' Keeps each close button 3 pixels from the right edge of its splitter after the layout
        ' change.
        BtnCloseInst.Location = New Point((SplitInst.Width - BtnCloseInst.Width - 3), BtnCloseInst.Location.Y)
        BtnCloseEvt.Location = New Point((SplitEvt.Width - BtnCloseEvt.Width - 3), BtnCloseEvt.Location.Y)

        ' Setting the dimensions to 96 DPI briefly makes AutoScaleFactor equal the current DPI
        ' over 96 (for example 1.25 at 120 DPI). That ratio is saved in staticASFactor for all
        ' later size calculations, and then the real dimensions are restored.
        AutoScaleDimensions = ScalingFactor
        staticASFactor = AutoScaleFactor
        AutoScaleDimensions = CurrentAutoScaleDimensions

        ' Each grid's designer column widths are rescaled by the same saved factor; the loops
        ' below repeat this for every grid.
        With DgvCur
            For cnt = 0 To .ColumnCount - 1
                .Columns(cnt).Width = AutoScaleCalWidth(.Columns(cnt).Width, staticASFactor)
            Next
        End With

        With DgvInst
            For cnt = 0 To .ColumnCount - 1
                .Columns(cnt).Width = AutoScaleCalWidth(.Columns(cnt).Width, staticASFactor)
            Next
        End With
        ' The DgvInst header height is also scaled because its headers hold three-line channel
        ' titles.
        DgvInst.ColumnHeadersHeight = AutoScaleCalHeight(DgvInst.ColumnHeadersHeight, staticASFactor)

        With DgvAlm
            For cnt = 0 To .ColumnCount - 1
                .Columns(cnt).Width = AutoScaleCalWidth(.Columns(cnt).Width, staticASFactor)
            Next
        End With

        With DgvEvt
            For cnt = 0 To .ColumnCount - 1
                .Columns(cnt).Width = AutoScaleCalWidth(.Columns(cnt).Width, staticASFactor)
            Next
        End With

        With DgvAll
            For cnt = 0 To .ColumnCount - 1
                .Columns(cnt).Width = AutoScaleCalWidth(.Columns(cnt).Width, staticASFactor)
            Next
        End With

        With DgvCmt
            For cnt = 0 To .ColumnCount - 1
                .Columns(cnt).Width = AutoScaleCalWidth(.Columns(cnt).Width, staticASFactor)
            Next
        End With

        With FormMain
            .TsbDispAlm.Checked = dspAlm
            .TsbDispEvt.Checked = dspEvt
            .TsbDispCmt.Checked = dspCmt
        End With

        ' A sub record has only one group and no alarm, event or all-events tabs. GrpCnt must be
        ' set here, before CreateButton sizes RadioGrp from it.
        If fLink.rectyp = RecFileAddress.relay Then
            'サブレコードの時
            GrpCnt = 1
            TabEvt.TabPages.Remove(TPageAlm)
            TabEvt.TabPages.Remove(TPageEvt)
            TabEvt.TabPages.Remove(TPageAll)
        Else
            GrpCnt = 6
        End If

        PnlGrh = SplitContainer4.Panel1
        AddHandler PnlGrh.Resize, AddressOf PnlGrh_Resize

        ' The splitter position is scaled like the column sizes so the top panel keeps its height
        ' at any DPI.
        SplitContainer8.SplitterDistance = AutoScaleCalHeight(SplitContainer8.SplitterDistance, staticASFactor)

        '読込中ダイアログ
        dlgRead = New DlgReading
        ' The progress bar steps from 1 to 9 as each build step finishes and then jumps to
        ' GRH_MRG. The step order matters: buttons and DgvInst columns come first, then group
        ' data, then the event and comment lists that flag fDispRec, and then DgvInst rows and
        ' pages.
        With dlgRead
            .Owner = Me
            .PBar.Maximum = GRH_MRG
            .PBar.Minimum = 0
            .PBar.Value = 0
            .LblMsg.Text = GetXmlMsg(gCulture, "msg", 14)
            .Show()
            .Refresh()
            CreateButton()
            .PBar.Value = 1
            dgvInstAddColumn()
            .PBar.Value = 2
            SetGrpData()
            .PBar.Value = 3
            DispEventData()
            .PBar.Value = 4
            DispCommentData()
            .PBar.Value = 5
            DispInstData()
            .PBar.Value = 6
            TabEvt.SelectedIndex = 2
            .PBar.Value = 7
            ' Clicking the first group button runs RadioGrp_CheckedChanged, which is wired to
            ' Click, so group 0 is shown first.
            RadioGrp(0).PerformClick()
            .PBar.Value = 8
            SplitContainer4.MinimumSize = New System.Drawing.Size(600, 300)
            .PBar.Value = 9
            .PBar.Value = .PBar.Maximum
            ' The short pause lets the full bar appear before the dialog is disposed.
            System.Threading.Thread.Sleep(100)
            .Dispose()
        End With
        ' Loading finished: Activated may now sync the toolbar, and Shown will not close the form.
        flg = 1
    End Sub
    ''' <summary>
    ''' Copies this form's state to the shared toolbar of FormMain whenever this window becomes
    ''' active, but only after a successful load and while the toolbar is visible.
    ''' </summary>
    Private Sub FormRecord_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If flg = 1 Then
            With FormMain
                If .Tsbar1.Visible = True Then
                    ' A partial zoom (ZoomSel 1) takes priority over zoomX and checks only the
                    ' selection button.
                    If ZoomSel = 1 Then
                        '部分拡大
                        .TsbZoomDot.Checked = False
                        .TsbZoomAll.Checked = False
                        .TsbZoomSel.Checked = True
                        .TsbZoomMan.Checked = False
                    Else
                        Select Case zoomX
                            Case 0
                                '等倍
                                .TsbZoomDot.Checked = True
                                .TsbZoomAll.Checked = False
                                .TsbZoomSel.Checked = False
                                .TsbZoomMan.Checked = False
                            Case 1
                                '全体
                                .TsbZoomDot.Checked = False
                                .TsbZoomAll.Checked = True
                                .TsbZoomSel.Checked = False
                                .TsbZoomMan.Checked = False
                            ' Mode 2 has no toolbar button of its own, so all four zoom buttons
                            ' are cleared.
                            Case 2
                                .TsbZoomDot.Checked = False
                                .TsbZoomAll.Checked = False
                                .TsbZoomSel.Checked = False
                                .TsbZoomMan.Checked = False
                            Case 3
                                '手動設定
                                .TsbZoomDot.Checked = False
                                .TsbZoomAll.Checked = False
                                .TsbZoomSel.Checked = False
                                .TsbZoomMan.Checked = True
                        End Select
                    End If
                    ' One decimal place is shown, for example 1 as "1.0" and 0.5 as "0.5".
                    .TstZoom.Text = Format(zoomRate, "#0.0")
                    ' Vertical zoom maps to combo indices in reverse: 1.0 gives 0, 0.75 gives 1,
                    ' 0.5 gives 2, 0.25 gives 3 and 0.1 gives 4; any other value leaves the combo
                    ' unchanged.
                    Select Case zoomY
                        Case 0.1F
                            .TscZoomY.SelectedIndex = 4
                        Case 0.25F
                            .TscZoomY.SelectedIndex = 3
                        Case 0.5F
                            .TscZoomY.SelectedIndex = 2
                        Case 0.75F
                            .TscZoomY.SelectedIndex = 1
                        Case 1.0F
                            .TscZoomY.SelectedIndex = 0
                    End Select
                    .TsbDispAlm.Checked = dspAlm
                    .TsbDispEvt.Checked = dspEvt
                    .TsbDispCmt.Checked = dspCmt
                    .TsbDispHand.Checked = flgTouch
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' flg is still 0 only when the record file failed to load in FormRecord_Load.
    ''' </summary>
    Private Sub FormRecord_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '起動時ファイル読込エラーの時
        If flg = 0 Then
            Me.Close()
        Else
            ' Raises Activated so the toolbar sync runs once the form is on screen.
            Call Me.OnActivated(e)
        End If
    End Sub

#End Region

#Region "Function"

    ''' <summary>
    ''' Reads background color, grid color and date format from FXML_SETING. If any step fails
    ''' (missing file, missing node, bad color text or a non-numeric format), all three fall back
    ''' together to white, silver and 0, even if an earlier value was already read.
    ''' </summary>
    Public Sub ReadXmlSetting()
        Dim xmlDoc As New XmlDocument

        Try
            'UI設定ファイル読込
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(FXML_SETING)
            Dim item As XmlNode

            '背景色
            item = xmlDoc.SelectSingleNode("/data/bgcolor")
            OPT_BG_CL = Drawing.ColorTranslator.FromHtml(item.InnerText)
            '格子色
            item = xmlDoc.SelectSingleNode("/data/gridcolor")
            OPT_GRID_CL = Drawing.ColorTranslator.FromHtml(item.InnerText)
            '-- add  2013/08/27
            '日時形式
            item = xmlDoc.SelectSingleNode("/data/fmt")
            DateFmt = CInt(item.InnerText)
            '-- End 2013/08/27

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            OPT_BG_CL = Color.White
            OPT_GRID_CL = Color.Silver

            '-- add  2013/08/27
            DateFmt = 0

            '-- End 2013/08/27
        End Try
    End Sub

    ''' <summary>
    ''' Creates twelve hidden scale buttons on the graph panel and one group toggle button per
    ''' group. Both sets are shown or moved later, so they all start invisible at fixed spots.
    ''' </summary>
    Private Sub CreateButton()
        Dim cnt As Integer

        ReDim BtnSclCH(11)
        For cnt = 0 To BtnSclCH.Length - 1
            BtnSclCH(cnt) = New Button
            With BtnSclCH(cnt)
                .BackColor = System.Drawing.SystemColors.Control
                .Text = ""
                ' Each scale button is CH_WID by CH_HI, scaled by the saved DPI factor.
                .Size = New System.Drawing.Size(AutoScaleCalWidth(CH_WID, staticASFactor), AutoScaleCalHeight(CH_HI, staticASFactor))
                .Location = New System.Drawing.Point(0, 1)
                .Visible = False
            End With
        Next
        SplitContainer4.Panel1.Controls.AddRange(BtnSclCH)
        For cnt = 0 To BtnSclCH.Length - 1
            AddHandler BtnSclCH(cnt).Click, AddressOf BtnSclCH_Click
        Next

        ' GrpCnt - 1 is the upper bound, so this makes GrpCnt buttons: one for a sub record, six
        ' otherwise.
        ReDim RadioGrp(GrpCnt - 1)
        For cnt = 0 To RadioGrp.Length - 1
            RadioGrp(cnt) = New RadioButton
            With RadioGrp(cnt)
                .Appearance = Appearance.Button
                .FlatStyle = FlatStyle.Popup
                .TextAlign = ContentAlignment.MiddleCenter
                .BackColor = System.Drawing.SystemColors.Control
                .FlatAppearance.CheckedBackColor = System.Drawing.Color.LightSalmon
                .UseVisualStyleBackColor = False
                ' In a sub record, every button takes the single sub-group name; otherwise button
                ' cnt takes the name of main group cnt.
                If fLink.rectyp = RecFileAddress.relay Then
                    .Text = SetByteToStr(fSubTrd.grp.grpname)
                Else
                    .Text = SetByteToStr(fMainTrd.grp(cnt).grpname)
                End If
                ToolTip1.SetToolTip(RadioGrp(cnt), .Text)
                .Size = New System.Drawing.Size(AutoScaleCalWidth(110, staticASFactor), AutoScaleCalHeight(22, staticASFactor))
                ' Buttons sit side by side with a 1-pixel gap from x = 2; at factor 1 with width
                ' 110 they start at 2, 113, 224 and so on. SetGrpData later repositions the
                ' visible ones.
                .Location = New Point((cnt * (.Width + 1)) + 2, 2)
                .Enabled = True
                .Visible = False
            End With
        Next

        SplitContainer8.Panel1.Controls.AddRange(RadioGrp)
        For cnt = 0 To RadioGrp.Length - 1
            ' The handler is attached to Click, so PerformClick in FormRecord_Load triggers it.
            AddHandler RadioGrp(cnt).Click, AddressOf Me.RadioGrp_CheckedChanged
        Next

    End Sub

    ''' <summary>
    ''' Adds DgvInst columns for all 48 channels in channel order. Type 1 adds two visible 70-wide
    ''' columns labelled RecTable(0) and RecTable(1). Types 2 and 3 add one visible labelled column
    ''' and one hidden, untitled 100-wide column. Any other type adds no column, so column positions
    ''' depend on the types of the channels before it.
    ''' </summary>
    Private Sub dgvInstAddColumn()
        Dim cnt As Integer
        Dim rcnt As Integer = 0
        Dim msg As String = ""
        Dim msg1 As String = ""

        For cnt = 0 To 47
            With fLink.ch(cnt)

                ' The header is three lines: GeneralTbl(0) with the 1-based channel number, the
                ' unit in brackets, and then the table label; channel index 0 shows number 1.
                msg = GeneralTbl(0) + (cnt + 1).ToString + _
                vbCrLf + "[" + .unit + "]"
                Select Case .typ
                    Case 1
                        'アナログ
                        msg1 = msg + vbCrLf + RecTable(0)
                        AddTextBoxColumn(DgvInst, msg1, staticASFactor, 70, True)
                        rcnt += 1

                        msg1 = msg + vbCrLf + RecTable(1)
                        AddTextBoxColumn(DgvInst, msg1, staticASFactor, 70, True)
                        rcnt += 1


                    Case 2
                        msg1 = msg + vbCrLf + RecTable(2)
                        AddTextBoxColumn(DgvInst, msg1, staticASFactor, 70, True)
                        rcnt += 1

                        msg1 = ""
                        AddTextBoxColumn(DgvInst, msg1, staticASFactor, 100, False)
                        rcnt += 1

                    Case 3
                        msg1 = msg + vbCrLf + RecTable(3)
                        AddTextBoxColumn(DgvInst, msg1, staticASFactor, 70, True)
                        rcnt += 1

                        msg1 = ""
                        AddTextBoxColumn(DgvInst, msg1, staticASFactor, 100, False)
                        rcnt += 1

                End Select
            End With
        Next

    End Sub
    ''' <summary>
    ''' Adds one read-only, unsortable, fixed-width, centered text column whose width is scaled by
    ''' sASFactor; by default it is 100 wide and visible.
    ''' </summary>
    Private Sub AddTextBoxColumn(ByVal dgv As Windows.Forms.DataGridView, ByVal title As String, ByVal sASFactor As SizeF, Optional ByVal wid As Integer = 100, Optional ByVal bval As Boolean = True)
        Dim TextColumn As New DataGridViewTextBoxColumn
        TextColumn.HeaderText = title
        TextColumn.ReadOnly = True
        TextColumn.Frozen = False
        With TextColumn
            .DefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Resizable = DataGridViewTriState.False
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = AutoScaleCalWidth(wid, sASFactor)
            .Visible = bval
        End With
        dgv.Columns.Add(TextColumn)
    End Sub

    ''' <summary>
    ''' Rebuilds DgvCur as 3 rows of 4 slots, each slot taking 3 cells (check, tag number, blank),
    ''' and fills them from the 12 tagdat slots of CurGrp in order. For example, slot 5 lands in row
    ''' 1, cells 3 to 5. Any exception is shown in a message box and the remaining rows are not
    ''' added.
    ''' </summary>
    Private Sub dgvCurRowAdd()
        Dim cnt As Integer
        Dim rcnt As Integer
        Dim midx As Integer
        Dim ichidx As Integer

        ' The loop count is fixed when the loop starts, so removing row 0 that many times empties
        ' the grid.
        If DgvCur.Rows.Count > 0 Then
            For rcnt = 0 To DgvCur.Rows.Count - 1
                DgvCur.Rows.RemoveAt(0)
            Next
        End If

        Try
            midx = 0
            For rcnt = 0 To 2
                Dim NewRow As New DataGridViewRow
                NewRow.CreateCells(DgvCur)
                For cnt = 0 To 3
                    ichidx = tagdat(CurGrp, midx).ch
                    ' ch is 1-based, so channel ch reads fLink.ch(ch - 1); a slot with ch 0 is
                    ' greyed out and its check cell is locked to False.
                    If ichidx <> 0 Then
                        With fLink.ch(ichidx - 1)
                            NewRow.Cells((cnt * 3) + 0).Value = tagdat(CurGrp, midx).sts
                            NewRow.Cells((cnt * 3) + 0).Style.BackColor = .cl
                            NewRow.Cells((cnt * 3) + 0).ReadOnly = False
                            NewRow.Cells((cnt * 3) + 1).Value = .tagno
                            NewRow.Cells((cnt * 3) + 1).Style.BackColor = .cl
                            NewRow.Cells((cnt * 3) + 1).Style.ForeColor = .textcl
                            NewRow.Cells((cnt * 3) + 2).Value = ""
                        End With
                    Else
                        NewRow.Cells((cnt * 3) + 0).Value = False
                        NewRow.Cells((cnt * 3) + 0).Style.BackColor = System.Drawing.SystemColors.Control
                        NewRow.Cells((cnt * 3) + 0).ReadOnly = True
                        NewRow.Cells((cnt * 3) + 1).Value = ""
                        NewRow.Cells((cnt * 3) + 1).Style.BackColor = System.Drawing.SystemColors.Control
                        NewRow.Cells((cnt * 3) + 1).Style.ForeColor = Color.Black
                        NewRow.Cells((cnt * 3) + 2).Value = ""
                    End If
                    midx += 1
                Next
                ' The base height of 21 is set first so it can be scaled by the DPI factor.
                NewRow.Height = 21
                NewRow.Height = AutoScaleCalHeight(NewRow.Height, staticASFactor)
                DgvCur.Rows.Add(NewRow)
                NewRow.Dispose()
            Next
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' Pre-creates 1000 hidden DgvInst rows so that page display only needs to fill and show them,
    ''' then builds the page selector from RecCnt.
    ''' </summary>
    Private Sub DispInstData()
        Dim cnt As Integer
        Dim rcnt As Integer
        Dim pageno As Integer

        With DgvInst
            ' Layout is suspended while the 1000 rows are added and resumed once at the end.
            .SuspendLayout()
            'INST_MAXまで行数を増やす
            For rcnt = 0 To 999
                Dim newrow As New DataGridViewRow
                newrow.CreateCells(DgvInst)
                newrow.Height = 20
                newrow.Height = AutoScaleCalHeight(newrow.Height, staticASFactor)
                .Rows.Add(newrow)
                .Rows(rcnt).Visible = False
                newrow.Dispose()
            Next
            .ResumeLayout()
        End With

        '2013/08/27 ADD S ==========================================================
        'ページ数計算
        pageno = RecCnt \ INST_MAX
        If RecCnt Mod INST_MAX <> 0 Then
            pageno += 1
        End If
        LblPage.Text = String.Format("/ {0}", pageno)
        ComboPage.Items.Clear()
        If pageno > 0 Then
            For cnt = 1 To pageno
                ComboPage.Items.Add(cnt)
            Next
            ComboPage.SelectedIndex = 0
        End If
        '2013/08/27 ADD E ==========================================================

    End Sub

    ''' <summary>
    ''' Fills the alarm, event and all-events grids from fEvtRec and links each event to a record in
    ''' fDispRec. Sub records and files with no event data leave the grids untouched.
    ''' </summary>
    Private Sub DispEventData()
        Dim cnt As Integer
        Dim ridx As Integer
        Dim digidx As Integer
        Dim msg As String = ""
        Dim almstr As String = ""
        Dim datestr As String = ""
        Dim evtno As Integer
        Dim evtsts As Integer
        Dim evttyp As Integer

        'If リレーレコードでない&イベントデータ読込有なら
        If fLink.rectyp = RecFileAddress.relay Or fEvtRec Is Nothing = True Then
            Exit Sub
        End If

        DgvAlm.Rows.Clear()
        DgvEvt.Rows.Clear()
        DgvAll.Rows.Clear()

        Try
            '2013/08/27 MOD S =========================================================
            For cnt = 0 To fEvtRec.Length - 1
                Dim sdt As Date = ConvToDate(fEvtRec(cnt).rectime)
                datestr = DateFmtConv(sdt, DateFmt, 0)
                evtno = fEvtRec(cnt).evtno
                evtsts = fEvtRec(cnt).evtsts
                evttyp = fEvtRec(cnt).evttyp
                Select Case evttyp
                    Case RecTypEvt.General   '1 '全般イベント
                        msg = GetMsgStr(evtno)
                    Case RecTypEvt.Comment     '2 '任意コメント
                        msg = GetXmlMsg(gCulture, "evtmsg", evtno)
                    Case Else   '3 '校正
                        msg = "-"
                End Select
                If evttyp = RecTypEvt.Alarm Then
                    almstr = GetAlmStr(evtsts)
                Else
                    almstr = "-"
                End If

                'アラームイベント
                If evttyp = RecTypEvt.Alarm Then
                    Dim NewRow1 As New DataGridViewRow
                    NewRow1.CreateCells(DgvAlm)
                    With NewRow1
                        .Cells(0).Value = datestr         '発生時刻
                        .Cells(1).Value = evtno      'alm no
                        .Cells(2).Value = CInt(fEvtRec(cnt).almlv)
                        .Cells(3).Value = almstr
                        .Height = 20
                        .Height = AutoScaleCalHeight(.Height, staticASFactor)
                        DgvAlm.Rows.Add(NewRow1)
                        NewRow1.Dispose()
                    End With
                End If


                'すべてのイベント
                'If ホット||校正イベント
                If evttyp = RecTypEvt.General Or evttyp = RecTypEvt.Comment Then
                    Dim NewRow3 As New DataGridViewRow
                    NewRow3.CreateCells(DgvEvt)
                    With NewRow3
                        .Cells(0).Value = datestr
                        .Cells(1).Value = PublicDefine.EvtTable(evttyp)
                        .Cells(2).Value = msg
                        .Height = 20
                        .Height = AutoScaleCalHeight(.Height, staticASFactor)
                        DgvEvt.Rows.Add(NewRow3)
                        NewRow3.Dispose()
                    End With
                End If
                Dim NewRow2 As New DataGridViewRow
                NewRow2.CreateCells(DgvAll)
                With NewRow2
                    .Cells(0).Value = datestr
                    .Cells(1).Value = PublicDefine.EvtTable(evttyp)
                    'If if アラームイベント||ホット||校正イベント
                    Select Case evttyp
                        Case RecTypEvt.Alarm
                            .Cells(2).Value = GeneralTbl(0) + CStr(evtno) + " " + almstr
                        Case RecTypEvt.General, RecTypEvt.Comment
                            .Cells(2).Value = msg
                        Case Else
                            .Cells(2).Value = "-"
                    End Select

                    ' The search resumes from the last matched index (digidx starts at 0), relying
                    ' on events being in time order. It takes the first display record whose time
                    ' is at or after the event, to the second, and flags it as an alarm or event.
                    ' For example, with records at :00, :01 and :02, an event at :01 matches index
                    ' 1.
                    For ridx = digidx To fDispRec.Length - 1
                        If DateDiff(DateInterval.Second, sdt, fDispRec(ridx).rectime) >= 0 Then
                            digidx = ridx
                            If evttyp = RecTypEvt.Alarm Then
                                fDispRec(ridx).flgAlm = 1
                            Else
                                fDispRec(ridx).flgEvt = 1
                            End If
                            Exit For
                        End If
                    Next
                    ' If no record matches, ridx ends past the last index and the event is tied to
                    ' the last record without setting a flag. For example, an event at :05 in the
                    ' case above maps to index 2.
                    If ridx >= fDispRec.Length - 1 Then
                        digidx = fDispRec.Length - 1
                    End If
                    ' The matched index is stored both on the event and in hidden column 3, so
                    ' that a selected row can locate its record.
                    fEvtRec(cnt).ridx = digidx
                    .Cells(3).Value = digidx
                    .Height = 20
                    .Height = AutoScaleCalHeight(.Height, staticASFactor)
                    DgvAll.Rows.Add(NewRow2)
                    NewRow2.Dispose()

                End With
            Next
            '2013/08/27 MOD E =========================================================

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try


    End Sub

    ''' <summary>
    ''' Lists every active comment (flg = 1) in DgvCmt and links each one to a display record, which
    ''' is flagged with flgCmt.
    ''' </summary>
    Private Sub DispCommentData()
        Dim cnt As Integer
        Dim ridx As Integer
        Dim chedat As Integer
        Dim datestr As String = ""
        Dim curcomp As Integer

        If fDispCmt Is Nothing = True Then
            Exit Sub
        End If
        DgvCmt.Rows.Clear()
        Try
            '2013/08/27 MOD S =========================================================
            For cnt = 0 To fDispCmt.Length - 1
                If fDispCmt(cnt).flg = 1 Then
                    Dim newrow As New DataGridViewRow
                    newrow.CreateCells(DgvCmt)
                    With fDispCmt(cnt)
                        datestr = DateFmtConv(.rectime, DateFmt, 0)
                        ' For cycle records (reccyc = 1), milliseconds are appended to the date
                        ' text and are also used in the match below.
                        If fLink.reccyc = 1 Then
                            datestr = DateFmtAddMsec(datestr, .msec)
                        End If
                        newrow.Cells(0).Value = datestr
                        newrow.Cells(1).Value = CInt(.chid)
                        newrow.Cells(2).Value = .dat

                        chedat = 0
                        ' Each comment scans from the first record for one at or after its time,
                        ' to the second. For cycle records the milliseconds must also be equal, so
                        ' a comment at :01.500 skips a record at :01.000 and matches one at
                        ' :01.500. If no record matches, column 3 shows 0, .ridx is left as it
                        ' was, and no record is flagged.
                        For ridx = 0 To fDispRec.Length - 1
                            '表示時間と記録時間
                            If DateDiff(DateInterval.Second, .rectime, fDispRec(ridx).rectime) >= 0 Then
                                'cycle record の時はミリ秒にあっていて日時が等しい場合
                                curcomp = 0
                                If fLink.reccyc = 1 Then
                                    If .msec <> fDispRec(ridx).msec Then
                                        curcomp = -1
                                    End If
                                End If
                                If curcomp = 0 Then
                                    chedat = ridx
                                    fDispRec(chedat).flgCmt = 1
                                    .ridx = ridx
                                    Exit For
                                End If
                            End If
                        Next
                        newrow.Cells(3).Value = chedat
                        newrow.Height = 20
                        newrow.Height = AutoScaleCalHeight(newrow.Height, staticASFactor)
                        DgvCmt.Rows.Add(newrow)
                        newrow.Dispose()
                    End With
                End If
            Next
            '2013/08/27 MOD E =========================================================

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds tagdat for all six groups from the record file's group definitions, makes the button
    ''' for group 0 and each flagged main group visible, and then copies the result to scaledat.
    ''' </summary>
    Private Sub SetGrpData()
        Dim cnt As Integer
        Dim gno As Integer
        Dim midx As Integer
        Dim chno As Integer
        Dim val As Integer
        Dim btncnt As Integer = 0

        ' All 72 slots are reset first: idx is numbered 1 to 12, and sts and ch are cleared, so
        ' unused slots read as empty.
        For gno = 0 To 5
            For cnt = 0 To 11
                tagdat(gno, cnt).idx = (cnt + 1)
                tagdat(gno, cnt).sts = 0
                tagdat(gno, cnt).ch = 0
            Next
        Next

        Try
            For gno = 0 To 5
                midx = 0
                For cnt = 0 To 11
                    ' A sub record has only group 0; higher groups get channel 0 and stay empty.
                    If fLink.rectyp = RecFileAddress.relay Then
                        If gno > GrpCnt - 1 Then
                            chno = 0
                        Else
                            chno = fSubTrd.grp.chno(cnt)
                        End If
                    Else
                        chno = fMainTrd.grp(gno).chno(cnt)
                    End If
                    ' Only channel numbers from 1 to 48 whose record type is nonzero are kept, and
                    ' they are packed into the next free slot. For example, channels {3, 0, 5, 7}
                    ' with channel 5 disabled fill slots 0 and 1 with 3 and 7.
                    If chno >= 1 And chno <= 48 Then
                        If fLink.rectyp = RecFileAddress.relay Then
                            ' In a sub record the record type is read by position cnt in the sub
                            ' group, not by the channel number.
                            val = fSubTrd.ch(cnt).rectyp
                        Else
                            val = fMainTrd.ch(chno - 1).rectyp
                        End If
                        If val <> 0 Then
                            tagdat(gno, midx).ch = chno
                            tagdat(gno, midx).sts = 1
                            midx += 1
                        End If
                    End If
                Next
                ' Group 0's button is always shown at the left edge. Each later visible button is
                ' packed after it, so with width 110 the second visible one sits at 1 × 111 + 2 =
                ' 113 even if groups between them are hidden.
                If gno = 0 Then
                    RadioGrp(gno).Left = 0
                    RadioGrp(gno).Visible = True
                    btncnt += 1
                Else
                    If fLink.rectyp = 1 Then
                        If fMainTrd.grp(gno).flg = 1 Then
                            RadioGrp(gno).Left = (btncnt * (RadioGrp(0).Width + 1)) + 2
                            RadioGrp(gno).Visible = True
                            btncnt += 1
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        ' The copy runs even after an exception above, so scaledat always matches tagdat as it was
        ' left.
        For gno = 0 To 5
            For cnt = 0 To 11
                scaledat(gno, cnt) = tagdat(gno, cnt)
            Next
        Next

    End Sub

#End Region

End Class
