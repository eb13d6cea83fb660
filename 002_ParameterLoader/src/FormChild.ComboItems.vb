' Fills the settings form's combo boxes with their choice lists and switches the form between two
' layouts. AddItemToCombo gets most lists as comma-separated strings from GetXmlMsg for gCulture,
' splits them, and replaces each combo's items; other lists come from TZONE_TBL, DateFmtTbl,
' GeneralTbl, OnOffTable and ValidTable. ChangeVisiblePh removes and reinserts tab pages and flips
' the visibility of a fixed set of controls according to recflg. It then reloads ComboFKey while
' trying to keep its selection, and refreshes the alarm displays through ChangeActProgTim and
' ChangeActMsg. The ComboFKey list depends on the parent FormMain's MenuDispRec check state in
' AddItemToCombo and on recflg in ChangeVisiblePh, so the two paths pick the same key for the same
' mode.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class FormChild
    Inherits System.Windows.Forms.Form
#Region "Settings Menu"
    ''' <summary>
    ''' Add ComboBox initial data of Settings Menus
    ''' </summary>
    Private Sub AddItemToCombo()

        ' Change DI combobox items
        Dim i As Integer
        Dim StrTemp As String
        Dim arytitle() As String
        ' Each list is one localized string split on commas, and item order equals index order:
        ' "A,B,C" gives index 0 = "A", 1 = "B", 2 = "C". Split does not trim, so any spaces after
        ' commas stay in the item text.
        StrTemp = GetXmlMsg(gCulture, "item_di", 0)
        arytitle = Split(StrTemp, ",")
        ' Each Try has an empty Catch, so if filling one combo throws, that combo keeps whatever
        ' it held so far and the method goes on to the next section.
        Try
            ' Every combo in the ComboDi array gets the same array, so a given SelectedIndex means
            ' the same choice in each of them.
            For i = 0 To ComboDi.Length - 1
                ComboDi(i).Items.Clear()
                ComboDi(i).Items.AddRange(arytitle)
            Next
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change sub record timing items
        StrTemp = GetXmlMsg(gCulture, "item_subtm", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboRcdSubTmg.Items.Clear()
            ComboRcdSubTmg.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        'Add Combobox SntpGmtTime(NTP-Time Zone)
        ComboSntpUTC.Items.Clear()
        ' The time-zone list comes straight from TZONE_TBL and is not localized; with no Try here,
        ' any exception leaves the method and skips every combo filled below.
        ComboSntpUTC.Items.AddRange(TZONE_TBL)

        ' Change Menu6( Communication ) Combobox1(Parity) items
        StrTemp = GetXmlMsg(gCulture, "item_parity", 0)
        arytitle = Split(StrTemp, ",")
        Try
            Combo485Parity.Items.Clear()
            Combo485Parity.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change Record cycle Mainram items
        StrTemp = GetXmlMsg(gCulture, "item_reccyc", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ' Main and sub record-cycle combos share one item array, so equal indices mean the
            ' same cycle in both.
            ComboRcdMainCyc.Items.Clear()
            ComboRcdMainCyc.Items.AddRange(arytitle)
            ComboRcdSubCyc.Items.Clear()
            ComboRcdSubCyc.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change Operation Mode
        StrTemp = GetXmlMsg(gCulture, "item_opemode", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboActMode.Items.Clear()
            ComboActMode.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change Menu4( Function key ) Combo1(FUNCTION KEY) items
        If (CType(Me.ParentForm, FormMain).MenuDispRec.Checked = True) Then
            StrTemp = GetXmlMsg(gCulture, "item_fkey", 0)
            arytitle = Split(StrTemp, ",")
            Try
                ComboFKey.Items.Clear()
                ComboFKey.Items.AddRange(arytitle)
            Catch ex As Exception
            End Try

        Else
            StrTemp = GetXmlMsg(gCulture, "item_sh_fkey", 0)
            arytitle = Split(StrTemp, ",")
            Try
                ComboFKey.Items.Clear()
                ComboFKey.Items.AddRange(arytitle)
            Catch ex As Exception
            End Try

        End If
        arytitle = Nothing

        ' Change Data file format items
        StrTemp = GetXmlMsg(gCulture, "item_format", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboFileFmt.Items.Clear()
            ComboFileFmt.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing


        ' Change Language items
        StrTemp = GetXmlMsg(gCulture, "item_lang", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboLang.Items.Clear()
            ComboLang.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing


        ' Change Record cycle(File) items
        StrTemp = GetXmlMsg(gCulture, "item_freccyc", 0)
        ' aryCyc is not declared in this method and, unlike arytitle, is not reset to Nothing
        ' afterwards, so the file record-cycle list stays in it once this method returns.
        aryCyc = Split(StrTemp, ",")
        Try
            ComboRcdMainFile.Items.Clear()
            ComboRcdMainFile.Items.AddRange(aryCyc)
        Catch ex As Exception
        End Try


        '--- Add Date Format   
        ComboTimeFmt.Items.Clear()
        ' The date formats come from DateFmtTbl without localization; this is also outside a Try.
        ComboTimeFmt.Items.AddRange(DateFmtTbl)
        '--- Add program Condition   
        StrTemp = GetXmlMsg(gCulture, "item_cond", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboProgCond.Items.Clear()
            ComboProgCond.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change (auto backup cycle) items
        StrTemp = GetXmlMsg(gCulture, "item_autocyc", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboAutoCyc.Items.Clear()
            ComboAutoCyc.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change program alarm parameter set
        Dim arySet(4) As String '(0 To 4) 

        Dim j As Integer
        Try
            ' Index 0 shows the text from GeneralTbl(5), and indices 1 to 4 show "1" to "4", so a
            ' selected index n of 1 or more reads as the number n.
            arySet(0) = GeneralTbl(5)
            For j = 1 To 4
                arySet(j) = j.ToString
            Next
            ComboProgAlm.Items.Clear()
            ComboProgAlm.Items.AddRange(arySet)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change Menu12-13(Modebus ) Combo MS items
        StrTemp = GetXmlMsg(gCulture, "item_ms", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboMbMS.Items.Clear()
            ComboMbMS.Items.AddRange(arytitle)
            ' When raiflag is 0 the first localized entry is removed and every later entry moves
            ' down by one. For the list "X,Y,Z", Y ends up at index 0, so index-to-value mapping
            ' for ComboMbMS depends on raiflag.
            If raiflag = 0 Then
                ComboMbMS.Items.RemoveAt(0)
            End If
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change Menu10-16(Modebus ) Combo MO items
        StrTemp = GetXmlMsg(gCulture, "item_tout", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboMbTout.Items.Clear()
            ComboMbTout.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing


        ' Change Recnct items
        StrTemp = GetXmlMsg(gCulture, "item_recnct", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboMbConct.Items.Clear()
            ComboMbConct.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change Electrode items
        StrTemp = GetXmlMsg(gCulture, "item_electrode", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboElectrode.Items.Clear()
            ComboElectrode.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change TEMP INPUT items
        StrTemp = GetXmlMsg(gCulture, "item_tempinp", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboTempInp.Items.Clear()
            ComboTempInp.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change TEMP DISP items
        StrTemp = GetXmlMsg(gCulture, "item_tempdsp", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboTempDsp.Items.Clear()
            ComboTempDsp.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change CALIB MODE pH items
        StrTemp = GetXmlMsg(gCulture, "item_calibmode", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboCalibMode.Items.Clear()
            ComboCalibMode.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing


        ' Change Combo-pH/DO items
        StrTemp = GetXmlMsg(gCulture, "item_phcomdo", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboPhDO.Items.Clear()
            ComboPhDO.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change ComboPhDI items
        StrTemp = GetXmlMsg(gCulture, "item_phdi", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ' ComboPhDi is filled the same way as ComboDi, with one shared list per element.
            For i = 0 To ComboPhDi.Length - 1
                ComboPhDi(i).Items.Clear()
                ComboPhDi(i).Items.AddRange(arytitle)
            Next
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change Communication only ( Stop Bit & MCS1601 ) items
        StrTemp = GetXmlMsg(gCulture, "item_stb", 0)
        arytitle = Split(StrTemp, ",")
        Try
            Combo485Stb.Items.Clear()
            Combo485Stb.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing

        ' Change Mode Bus only ( M/D CYCLE (ms)) items
        StrTemp = GetXmlMsg(gCulture, "item_mdcycle", 0)
        arytitle = Split(StrTemp, ",")
        Try
            ComboMbCyc.Items.Clear()
            ComboMbCyc.Items.AddRange(arytitle)
        Catch ex As Exception
        End Try
        arytitle = Nothing


        ' These on/off combos take column 0 of OnOffTable rows 0 and 1, so index 0 is always row
        ' 0's text and index 1 row 1's. None of these blocks is inside a Try, so a table with
        ' fewer than two rows throws out of the method.
        With ComboRcdMainOW.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboRcdSubPre.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboRcdScdFlg.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboKa.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboSntpFunc.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboSntpdFunc.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboSntpBoot.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With


        With ComboLCD.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboAutoChg.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        ' ComboProgDisp is the one two-choice combo filled from ValidTable rather than OnOffTable;
        ' its index order follows that table's first two rows.
        With ComboProgDisp.Items
            .Clear()
            .Add(ValidTable.Rows(0).Item(0))
            .Add(ValidTable.Rows(1).Item(0))
        End With

        With ComboHoldRecord.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboHoldAlarm.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboHoldError.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboHoldCrrOut.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboVertica.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboHorizon.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboDigital.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

        With ComboProDisp.Items
            .Clear()
            .Add(OnOffTable.Rows(0).Item(0))
            .Add(OnOffTable.Rows(1).Item(0))
        End With

    End Sub

#End Region

    ''' <summary>
    ''' Reruns the ComboMbMode selection-changed handler with Nothing for both sender and event
    ''' args, so its work is applied without an actual selection event.
    ''' </summary>
    Sub ChangeVisibleRAI()
        Call ComboMbMode_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Change visible
    ''' </summary>
    Sub ChangeVisiblePh(ByVal recflg As Boolean)
        Dim k As Integer
        Dim i As Integer
        Dim tab_selectedindex As Integer
        Dim arydisp() As String
        ' Layout is suspended while many pages and controls change, and resumed once at the end.
        TabSelect.SuspendLayout()
        If (recflg = True) Then
            ' Each search removes at most one page with the given name and leaves the loop at
            ' once, because removing a page shifts the later indices and lowers Count.
            For k = 0 To TabSelect.TabPages.Count - 1
                If (TabSelect.TabPages.Item(k).Name = "TpMenu11") Then
                    TabSelect.TabPages.Remove(TabSelect.TabPages.Item(k))
                    Exit For
                End If
            Next
            For k = 0 To TabSelect.TabPages.Count - 1
                If (TabSelect.TabPages.Item(k).Name = "TpMenu12") Then
                    TabSelect.TabPages.Remove(TabSelect.TabPages.Item(k))
                    Exit For
                End If
            Next
            ' Pages are placed by position: if position i does not already hold the expected page,
            ' that page is inserted there. Example: after TpMenu11 and TpMenu12 are removed, the
            ' pages start [TpMenu3, ...], so TpMenu1 goes in at 0, then position 1 is checked for
            ' TpMenu2, and so on, leaving TpMenu1, TpMenu2, TpMenu4, TpMenu5 first. Item(i) throws
            ' if the collection has fewer than i + 1 pages.
            i = 0
            If (TabSelect.TabPages.Item(i).Name <> "TpMenu1") Then
                TabSelect.TabPages.Insert(i, TpMenu1)
            End If
            i += 1
            If (TabSelect.TabPages.Item(i).Name <> "TpMenu2") Then
                TabSelect.TabPages.Insert(i, TpMenu2)
            End If
            i += 1
            If (TabSelect.TabPages.Item(i).Name <> "TpMenu4") Then
                TabSelect.TabPages.Insert(i, TpMenu4)
            End If
            i += 1
            If (TabSelect.TabPages.Item(i).Name <> "TpMenu5") Then
                TabSelect.TabPages.Insert(i, TpMenu5)
            End If

            ' This branch shows the unit, DI, sub-record and schedule groups and the
            ' communication/Modbus labels and combos, and hides GBoxPhDI. The False branch inverts
            ' exactly this set, so a control added to one list needs the opposite setting in the
            ' other.
            GBoxUnit.Visible = True
            GBoxDI.Visible = True
            GBoxPhDI.Visible = False
            GBoxRcdSub.Visible = True
            GBoxRcdScd.Visible = True
            LblMbSt.Visible = True
            UpdMbSt.Visible = True
            Label29.Visible = True
            Combo485Parity.Visible = True
            Label27.Visible = True
            Combo485Spd.Visible = True
            Label80.Visible = True
            ComboMbMode.Visible = True
            Label87.Visible = True
            Label64.Visible = True
            ComboActMode.Visible = True
            Label110.Visible = True
            Combo485Stb.Visible = True

            'Change Menu4( Function key ) Combo1(FUNCTION KEY) items
            tab_selectedindex = ComboFKey.SelectedIndex
            arydisp = Split(GetXmlMsg(gCulture, "item_fkey", 0), ",")
            Try
                ComboFKey.Items.Clear()
                ComboFKey.Items.AddRange(arydisp)
            Catch ex As Exception
            End Try
            ' Not guarded: if the saved index is beyond the new item count, the assignment throws
            ' out of this method. A saved -1 just leaves nothing selected.
            ComboFKey.SelectedIndex = tab_selectedindex

            ' display alarm period items
            ChangeActProgTim(ComboProgCond.SelectedIndex)
            For i = 0 To 19
                ChangeActMsg(dgvExMsg.Item(1, i).Value, i)
            Next
        Else
            ' The False branch removes TpMenu1, TpMenu2, TpMenu4, TpMenu5 and TpMenu3, one search
            ' each, so that only the pages below are put in front.
            For k = 0 To TabSelect.TabPages.Count - 1
                If (TabSelect.TabPages.Item(k).Name = "TpMenu1") Then
                    TabSelect.TabPages.Remove(TabSelect.TabPages.Item(k))
                    Exit For
                End If
            Next
            For k = 0 To TabSelect.TabPages.Count - 1
                If (TabSelect.TabPages.Item(k).Name = "TpMenu2") Then
                    TabSelect.TabPages.Remove(TabSelect.TabPages.Item(k))
                    Exit For
                End If
            Next
            For k = 0 To TabSelect.TabPages.Count - 1
                If (TabSelect.TabPages.Item(k).Name = "TpMenu4") Then
                    TabSelect.TabPages.Remove(TabSelect.TabPages.Item(k))
                    Exit For
                End If
            Next
            For k = 0 To TabSelect.TabPages.Count - 1
                If (TabSelect.TabPages.Item(k).Name = "TpMenu5") Then
                    TabSelect.TabPages.Remove(TabSelect.TabPages.Item(k))
                    Exit For
                End If
            Next
            For k = 0 To TabSelect.TabPages.Count - 1
                If (TabSelect.TabPages.Item(k).Name = "TpMenu3") Then
                    TabSelect.TabPages.Remove(TabSelect.TabPages.Item(k))
                    Exit For
                End If
            Next

            ' TpMenu11 is put at position 0 and TpMenu12 at position 1 unless they are already
            ' there, so repeated calls with False do not add them twice.
            If (TabSelect.TabPages.Item(0).Name <> "TpMenu11") Then
                TabSelect.TabPages.Insert(0, TpMenu11)
            End If
            If (TabSelect.TabPages.Item(1).Name <> "TpMenu12") Then
                TabSelect.TabPages.Insert(1, TpMenu12)
            End If

            ' Hides the same set the True branch shows and shows GBoxPhDI in their place.
            GBoxUnit.Visible = False
            GBoxDI.Visible = False
            GBoxPhDI.Visible = True
            GBoxRcdSub.Visible = False
            GBoxRcdScd.Visible = False

            LblMbSt.Visible = False
            UpdMbSt.Visible = False
            Label29.Visible = False
            Combo485Parity.Visible = False
            Label27.Visible = False
            Combo485Spd.Visible = False
            Label80.Visible = False
            ComboMbMode.Visible = False
            Label87.Visible = False
            Label64.Visible = False
            ComboActMode.Visible = False
            Label110.Visible = False
            Combo485Stb.Visible = False

            'Change Menu4( Function key ) Combo1(FUNCTION KEY) items
            tab_selectedindex = ComboFKey.SelectedIndex
            ' This layout uses the item_sh_fkey list, the same one AddItemToCombo picks when
            ' MenuDispRec is unchecked.
            arydisp = Split(GetXmlMsg(gCulture, "item_sh_fkey", 0), ",")
            Try
                ComboFKey.Items.Clear()
                ComboFKey.Items.AddRange(arydisp)
            Catch ex As Exception
            End Try
            ' Here an index that no longer fits falls back to 0. Example: saved index 5 with a
            ' four-item list throws, so index 0 is selected.
            Try
                ComboFKey.SelectedIndex = tab_selectedindex
            Catch ex As Exception
                ComboFKey.SelectedIndex = 0
            End Try

            ' Same refresh as the True branch, so the alarm period and message displays match the
            ' newly shown layout.
            ChangeActProgTim(ComboProgCond.SelectedIndex)
            For i = 0 To 19
                ChangeActMsg(dgvExMsg.Item(1, i).Value, i)
            Next
        End If
        ' Applies the layout suspended above once all page and visibility changes are made.
        TabSelect.ResumeLayout()
    End Sub


End Class
