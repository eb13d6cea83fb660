' Provides shared helpers for the program's forms: reading localized text and a version string
' from XML files, converting between strings and fixed-length byte buffers in a culture-chosen
' code page, finding controls by reflection, turning numeric codes into display text, and adding
' DataGridView columns with scaled widths. The module holds no state of its own. It reads globals
' such as gCulture, gCultDp, FuncTbl, LogiOpeTbl, GeneralTbl, FormMain and the XML path constants,
' so these must be set before the helpers that use them are called. LenB, SetByteToStr and
' SetStrToByte choose the code page by the same test, so padding and decoding agree. FCodeToStr is
' the base code converter, and ConvFuncStr builds on it to add function and condition arguments.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.IO
Imports System.Security.AccessControl

Module PublicModule

    '/*******************************************************************************/
    '/*     XML 파일에서 문자열을 읽어온다.                                         */
    '/*     char    *lng    : lng 문자열 "[ko-KR],[ja-JP]"                    */
    '/*     char    *node   : node 문자열                                     */
    '/*     int     no      : ID 넘버                                         */
    '/*******************************************************************************/
    Public Function GetXmlMsg(lng As String, node As String, Optional no As Integer = 0) As String
        Dim xmlReader As System.Xml.XmlDocument = New System.Xml.XmlDocument()
        Dim msg As String
        Dim sel As String

        Try
            ' Only the first two characters of the language tag are kept, so "ko-KR" selects lng
            ' id "ko". A tag shorter than two characters throws here, and the Catch then returns
            ' an empty string.
            lng = lng.Substring(0, 2)
            ' For the numbered node kinds listed here, the entry is chosen by a no attribute
            ' formatted to three digits and then by language. For example, node "msg", no 7 and
            ' lng "ja-JP" give /data/msg[@no='007']/lng[@id='ja'].
            If node = "msg" Or node = "ds" Or node = "help" _
                 Or node = "rng" Or node = "title" Or node = "modbus" Or node = "moderr" Then
                sel = String.Format("/data/{0}[@no='{1}']/lng[@id='{2}']", node, Format(no, "000"), lng)
            Else
                ' Any other node name selects the single element of that name directly under
                ' /data, and no is ignored.
                sel = String.Format("/data/{0}/lng[@id='{1}']", node, lng)
            End If
            ' With no resolver set, Load does not fetch external resources that the document
            ' refers to, such as a DTD.
            xmlReader.XmlResolver = Nothing
            ' The file is parsed again on every call. No document is kept between calls.
            xmlReader.Load(FNAME_XML) '// XML 파일
            ' A "$" in the stored text becomes a carriage return, so one entry can hold several
            ' lines. When no node matches, SelectSingleNode returns Nothing and reading InnerText
            ' throws into the Catch.
            msg = Replace(xmlReader.SelectSingleNode(sel).InnerText, "$", vbCr)
        Catch ex As Exception
            ' A missing file, malformed XML or an absent entry all give an empty string rather
            ' than an exception, so callers must treat "" as not found.
            msg = ""
        End Try
        Return msg
    End Function

    '/*******************************************************************************/
    '/*     XML 파일에서 버젼을 요출                                                */
    '/*******************************************************************************/
    Public Function GetVersionXML() As String
        Dim xmlReader As System.Xml.XmlDocument = New System.Xml.XmlDocument()
        Dim xml_ver As String

        Try
            Dim account As String
            account = Environment.UserDomainName & "\" & Environment.UserName
            ' The current user is given full control of the settings file before it is read. A
            ' user who may not change the permissions still reads the file as it is. Any other
            ' failure here skips the read, shows the message and returns "".
            Try
                AddFileSecurity(FXML_SETING, account, FileSystemRights.FullControl, AccessControlType.Allow)
            Catch uae As UnauthorizedAccessException
            End Try

            xmlReader.XmlResolver = Nothing
            xmlReader.Load(FXML_SETING) '// XML 파일
            ' A document without a /data/ver element makes SelectSingleNode return Nothing, and
            ' reading InnerText then goes to the Catch below.
            xml_ver = xmlReader.SelectSingleNode("/data/ver").InnerText
        Catch ex As Exception
            ' Unlike GetXmlMsg, this function shows the exception text to the user before
            ' returning the empty string.
            MsgBox(ex.Message)
            xml_ver = ""
        End Try
        Return xml_ver
    End Function

    '/*******************************************************************************/
    '/*  Setup and assign fileSecurity object to FILE
    '/*******************************************************************************/
    Public Sub AddFileSecurity(ByVal fname As String, ByVal account As String, ByVal rights As FileSystemRights, ByVal controlType As AccessControlType)
        ' File ACLs exist only on Windows; elsewhere the file keeps its ordinary permissions.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub
        ' The file's current ACL is read first, so the new rule is added to its existing entries
        ' rather than replacing them.
        Dim fSecurity As FileSecurity = File.GetAccessControl(fname)
        Dim appId As System.Security.Principal.NTAccount = New System.Security.Principal.NTAccount(account)
        ' The Allow or Deny rule is built for the named account with the requested rights, and it
        ' changes only the in-memory FileSecurity object.
        fSecurity.AddAccessRule(New FileSystemAccessRule(appId, rights, controlType))
        ' Nothing changes on disk until the modified ACL is written back here. Any exception goes
        ' to the caller, and GetVersionXML catches only UnauthorizedAccessException from it.
        File.SetAccessControl(fname, fSecurity)
    End Sub

    '/*******************************************************************************/
    '/*      top : 대상 Object                                                      */
    '/*      return : 대상 object 전체 조정들 Array                                 */
    '/*******************************************************************************/
    Public Function GetAllControls(top As Control) As Control()
        ' Controls are collected depth first in pre-order: each control is added before its own
        ' descendants, so a parent always comes before its children.
        Dim cs As ArrayList = New ArrayList()
        For Each c As Control In top.Controls
            cs.Add(c)
            ' The recursion reaches every nesting level, and a control without children adds only
            ' itself.
            cs.AddRange(GetAllControls(c))
        Next
        ' ToArray with the element type gives a typed Control array instead of Object(). The top
        ' control itself is never included, so a control with no children yields an empty array.
        Return DirectCast(cs.ToArray(GetType(Control)), Control())
    End Function

    '/*******************************************************************************/
    '/*      input : name = "DgvPage"                                               */
    '/*      name array,  DgvPage1 DgvPage2 ...                                     */
    '/*******************************************************************************/
    Public Function GetControlArrayByName(frm As Form, name As String)
        Dim cs As ArrayList = New ArrayList()
        Dim obj As Object
        ' Numbering starts at 1, so for name "DgvPage" the lookups are DgvPage1, DgvPage2 and so
        ' on.
        Dim i As Integer = 1
        Do
            obj = FindControlByFieldName(frm, name + i.ToString)
            i += 1
            ' The first gap ends the search. If DgvPage1 and DgvPage3 exist but DgvPage2 does not,
            ' only DgvPage1 is returned. A member that exists but holds Nothing also stops the
            ' search.
            If (obj Is Nothing) Then
                Exit Do
            End If
            cs.Add(obj)
        Loop
        ' Nothing, not an empty array, comes back when even the first name is absent, so callers
        ' must check for Nothing.
        If cs.Count = 0 Then Return Nothing
        ' The element type is taken from the first item, so ToArray succeeds only if every later
        ' item can be cast to that type. The function has no declared return type, so the typed
        ' array reaches the caller as Object.
        Return cs.ToArray(cs.Item(0).GetType)
    End Function

    '/*******************************************************************************/
    '/*      필드명인 것을 찾는다. = frm.frmList                                     */
    '/*******************************************************************************/
    Public Function FindControlByFieldName(frm As Form, name As String)
        Dim vFrm As Type = frm.GetType
        ' Properties are tried first, public or not, but DeclaredOnly limits the search to members
        ' declared on the form's own runtime type, so members inherited from a base form are not
        ' found. VB exposes controls declared WithEvents as properties over a hidden field, so
        ' this lookup finds them by their declared name.
        Dim frp As Reflection.PropertyInfo = vFrm.GetProperty(name, _
            Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly _
            Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        If Not frp Is Nothing Then
            Return frp.GetValue(frm, Nothing)
        End If
        ' Without a matching property, the code falls back to an instance field of the same name,
        ' with the same DeclaredOnly limit.
        Dim fd As Reflection.FieldInfo = vFrm.GetField(name, _
            Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly _
            Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        ' Nothing means there is neither such a property nor such a field, and
        ' GetControlArrayByName stops on it.
        If fd Is Nothing Then Return Nothing
        Return fd.GetValue(frm)
    End Function

    '/*******************************************************************************/
    '/*     byte length                                                             */
    '/*******************************************************************************/
    Public Function LenB(ByVal str As String) As Integer
        ' The count is in bytes of the chosen code page, not in characters. ASCII characters count
        ' one byte each, and most non-ASCII characters of these code pages count two.
        If gCulture = "ko-KR" Then
            Return System.Text.Encoding.GetEncoding(949).GetByteCount(str)
        Else
            ' Any other culture, including an unset gCulture, is measured with code page 932.
            Return System.Text.Encoding.GetEncoding(932).GetByteCount(str)
        End If
    End Function

    '/*******************************************************************************/
    '/*  strconvgen                                                                 */
    '/*  char *barray : 읽어 들일 문자열                                            */
    '/*******************************************************************************/
    Public Function SetByteToStr(ByRef barray As Byte()) As String
        Dim buf As String
        If gCulture = "ko-KR" Then
            ' Decoding uses the same code-page choice as LenB and SetStrToByte, so a buffer
            ' written by SetStrToByte reads back with the same characters.
            buf = System.Text.Encoding.GetEncoding(949).GetString(barray)
        Else
            buf = System.Text.Encoding.GetEncoding(932).GetString(barray)
        End If
        ' NUL bytes that fill the rest of a fixed-length buffer become spaces because Trim removes
        ' only spaces. Without this step, trailing NULs would stay in the string.
        buf = buf.Replace(vbNullChar, " "c)
        ' Leading and trailing spaces, including the padding, are removed, so a buffer of only
        ' NULs gives an empty string.
        Return Trim(buf)
    End Function

    '/*******************************************************************************/
    '/*  strconvgensetbuf                                                           */
    '/*  char *barray : 쓸 바이트열                                                 */
    '/*  char *buf : 변환할 문자열                                                  */
    '/*******************************************************************************/
    Public Sub SetStrToByte(ByRef barray As Byte(), buf As String)
        Dim mov As Integer

        ' mov is how many bytes the string is short of the buffer length, measured in code-page
        ' bytes rather than characters. For a 10-byte buffer and "AB", mov is 8, and eight spaces
        ' are appended.
        mov = barray.Length - LenB(buf)
        ' No truncation is done. When the string is at least as long as the buffer, it is encoded
        ' whole, and the new array can be longer than the old one.
        If mov > 0 Then buf = buf + Space(mov)
        If gCulture = "ko-KR" Then
            ' barray is ByRef, so the caller's variable is replaced by a new array rather than
            ' written into. Any other reference to the old array keeps its old contents.
            barray = System.Text.Encoding.GetEncoding(949).GetBytes(buf)
        Else
            barray = System.Text.Encoding.GetEncoding(932).GetBytes(buf)
        End If
    End Sub

    '/*******************************************************************************/
    '/*  public                                                                     */
    '/*  메시지 다이얼로그를 표시한다                                               */
    '/*  msg : 표시할 메시지                                                        */
    '/*  title : 타이틀                                                             */
    '/*******************************************************************************/
    Public Function MsgBoxEx(frm As Form, msg As String, styl As MsgBoxStyle, Optional title As String = "") As DialogResult
        Dim dlg As DlgMsgBox = New DlgMsgBox
        Dim ret As DialogResult
        dlg.LblMsg.Text = msg
        dlg.mbStyle = styl
        ' An empty title falls back to entry 4 of GeneralTbl.
        If title = "" Then title = GeneralTbl(4)
        dlg.ttl = title
        ' With frm as owner, the call blocks until the dialog closes and then returns the result
        ' the dialog set.
        ret = dlg.ShowDialog(frm)
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here,
        ' after its result has been captured.
        dlg.Dispose()
        Return ret
    End Function

    '/*******************************************************************************/
    '/*   Hot key 의 check                                                          */
    '/*******************************************************************************/
    Public Sub CheckHotKey(key_data As Keys)
        ' Masking with Keys.KeyCode drops the modifier bits and leaves only the key. For Alt+F,
        ' key_data is Keys.F Or Keys.Alt, and key_code is Keys.F.
        Dim key_code As Keys = key_data And Keys.KeyCode                  '/* 키 코드를 뽑는다 */
        ' Alt is tested before Control, so a key that holds both modifiers is handled only as an
        ' Alt shortcut. Keys with neither modifier do nothing.
        If (key_data And Keys.Alt) = Keys.Alt Then                        '/* ALT 키가 이었으면 */
            ' Alt shortcuts open a top-level menu's drop-down and leave the choice of item to the
            ' user.
            With FormMain
                Select Case key_code
                    Case Keys.F                                           'Text
                        .MenuFile.ShowDropDown()
                    Case Keys.E                                           'Text
                        .MenuEdit.ShowDropDown()
                    Case Keys.V                                           'Text
                        .MenuDisp.ShowDropDown()
                    Case Keys.L                                           'Text
                        .MenuLang.ShowDropDown()
                    Case Keys.H                                           'Text
                        .MenuHelp.ShowDropDown()
                    ' End stops the program at once, without raising the forms' normal closing
                    ' events.
                    Case Keys.F4
                        End
                End Select
            End With
        ElseIf (key_data And Keys.Control) = Keys.Control Then            '/* CTRL 키가 이었으면 */
            ' Control shortcuts click the menu item, so that item's Click handler does the work.
            ' Ctrl+V pastes, while Alt+V opens a menu.
            With FormMain
                Select Case key_code
                    Case Keys.C
                        .MenuEditCopy.PerformClick()
                    Case Keys.V
                        .MenuEditPaste.PerformClick()
                    Case Keys.N                              'Text
                        .MenuFileNew.PerformClick()
                    Case Keys.O                              'Text
                        .MenuFileOpen.PerformClick()
                    Case Keys.S                              'Text
                        .MenuFileSave.PerformClick()
                End Select
            End With
        End If
    End Sub

    '/*******************************************************************************/
    '/*      소수점 왼쪽으로 dp개 시프트한다                                        */
    '/*      string ShiftDecPt(string buf, int dp)                                  */
    '/*      입력:   buf : 변환전 문자열                                            */
    '/*      dp : 시프트수                                                          */
    '/*      리턴: 변환후 문자열                                                    */
    '/*******************************************************************************/
    Public Function ShiftDecPt(buf As String, dp As Integer) As String
        ' The culture's decimal separator gCultDp is removed first, so all the digits are read as
        ' one integer and then divided by 10^dp. With "." as gCultDp and dp 2, "12.34" gives 1234
        ' / 100 = 12.34, and "1.5" gives 15 / 100 = 0.15. The separator's position in the input is
        ' ignored.
        Return Format(CInt(buf.Replace(gCultDp, "")) / 10 ^ dp, FMT_DP(dp))
    End Function

    '/*******************************************************************************/
    '/*      Range information 과 if function 조건치 범위  " dlg.CmbRng.SelectedIndex "
    '/*      string GetRangeStr()                                                   */
    '/*      입력: lo : 1/2 LowLimit                                                */
    '/*      hi : 1/2 HighLimit                                                     */
    '/*      sto : 데시마로 로드                                                    */
    '/*      출력:  (lo_limit to hi_limit)                                          */
    '/*******************************************************************************/
    Public Function GetRangeStr(lo As String, hi As String, sto As String)
        ' The three parts are joined with single spaces inside parentheses: lo "0", sto "to" and
        ' hi "100" give "(0 to 100)". No return type is declared, so the string is returned as
        ' Object.
        Return "(" + lo + " " + sto + " " + hi + ")"
    End Function

    '/*******************************************************************************/
    '/*      file Code 값을 문자열로 변환                                           */
    '/*      char *ConvFuncStr(int fcode,  int arg1, int arg2)                      */
    '/*      입력:                                                                  */
    '/*      fcode : 파일 dirve code                                                */
    '/*      arg1                                                                   */
    '/*      arg2                                                                   */
    '/*      리턴:  "func arg1, arg2"                                               */
    '/*******************************************************************************/
    Public Function ConvFuncStr(fcode As Integer, arg1 As Integer, arg2 As Integer) As String
        Dim buf As New System.Text.StringBuilder
        ' The code's own text always comes first. Only function and condition codes add an
        ' argument list, and any other code returns just its name.
        buf.Append(FCodeToStr(fcode))
        ' Function codes run from 1001 to 1000 + FuncTbl.Length. The table index is fcode - 1001,
        ' the same mapping FCodeToStr uses, so code 1001 is FuncTbl(0).
        If 1001 <= fcode And fcode <= 1000 + FuncTbl.Length Then '합수
            buf.Append("(" + FCodeToStr(arg1))
            ' The entry's arg2 flag decides whether a second argument is shown. A one-argument
            ' function with arg1 1 yields its name followed by "(CH01)".
            If FuncTbl(fcode - 1000 - 1).arg2 Then
                buf.Append("," + FCodeToStr(arg2))
            End If
            buf.Append(")")
        ElseIf 1801 <= fcode And fcode <= 1900 Then '조건
            buf.Append("(" + FCodeToStr(arg1))
            buf.Append("," + FCodeToStr(arg2) + ")")
        End If
        Return buf.ToString
    End Function

    '/*******************************************************************************/
    '/*      file Code 값을 문자열로 변환                                           */
    '/*      char *FCodeToStr(short dno)                                            */
    '/*      입력: dno : 파일 dirve code                                            */
    '/*      리턴:  dirive code 문자열                                              */
    '/*******************************************************************************/
    Public Function FCodeToStr(dno As Short) As String
        ' str starts empty, so a code that matches no case, such as 0, 85 or 1000, returns an
        ' empty string.
        Dim str As String = ""
        Dim nm As Integer
        Dim no As Integer

        Try
            Select Case dno
                Case 1 To 48
                    str = "CH" + Format(dno, "00")
                Case 49 To 84
                    ' Codes 49 to 84 fall into six groups of six. no counts the group from 1 and
                    ' nm the position within it, so 49 gives RID1:01, 54 gives RID1:06, 55 gives
                    ' RID2:01 and 84 gives RID6:06.
                    no = (dno - 49) \ 6 + 1
                    nm = (dno - 49) Mod 6 + 1
                    str = String.Format("RID{0}:{1}", Format(no, "0"), Format(nm, "00"))
                Case 101 To 109
                    str = "DI" + Format(dno - 100, "00")
                ' Each CM block subtracts its hundred base, so 201 gives CM1:01, 348 gives CM2:48
                ' and 536 gives CM4:36.
                Case 201 To 248
                    str = "CM1:" + Format(dno - 200, "00")
                Case 301 To 348
                    str = "CM2:" + Format(dno - 300, "00")
                Case 401 To 448
                    str = "CM3:" + Format(dno - 400, "00")
                Case 501 To 536
                    str = "CM4:" + Format(dno - 500, "00")
                Case 601 To 700
                    str = "K" + Format(dno - 600, "000")
                Case 701 To 703
                    str = "S" + Format(dno - 700, "0")
                ' Select Case stops at the first match, and this bound depends on FuncTbl.Length.
                ' Codes from 1101 upward reach their own cases only while FuncTbl has at most 100
                ' entries.
                Case 1001 To 1000 + FuncTbl.Length
                    str = FuncTbl(dno - 1000 - 1).fname            '함수 문자열
                Case 1101 To 1106
                    str = "T" + Format(dno - 1100, "0")
                Case 1201 To 1202
                    str = "U" + Format(dno - 1200, "0")
                Case 1301 To 1492                  '1 - 4 번
                    ' Codes 1301 to 1492 fall into groups of four. 1301 gives AL01:01, 1304 gives
                    ' AL01:04, 1305 gives AL02:01, and 1492, the last, gives AL48:04.
                    no = (dno - 1301) \ 4 + 1
                    nm = (dno - 1301) Mod 4 + 1
                    str = String.Format("AL{0}:{1}", Format(no, "00"), Format(nm, "00"))
                Case 1501 To 1516
                    ' This range subtracts 1501 rather than 1500, so numbering starts at zero:
                    ' 1501 gives DO00 and 1516 gives DO15.
                    str = "DO" + Format(dno - 1500 - 1, "00")
                Case 1601 To 1609
                    str = "PL" + Format(dno - 1600, "00")
                Case 1701 To 1800
                    str = "Q" + Format(dno - 1700, "000")
                Case 1801 To 1900
                    str = "IF" + Format(dno - 1800, "000")
                Case 2001 To 2192
                    ' Codes 2001 to 2192 fall into groups of sixteen. 2001 gives MID01:01, 2016
                    ' gives MID01:16, 2017 gives MID02:01 and 2192 gives MID12:16.
                    no = (dno - 2001) \ 16 + 1
                    nm = (dno - 2001) Mod 16 + 1
                    str = String.Format("MID{0}:{1}", Format(no, "00"), Format(nm, "00"))
            End Select
        Catch ex As Exception

        End Try
        ' Every case assigns str last, so an exception inside the Select is swallowed while str is
        ' still empty. The caller then gets "". One such case is evaluating FuncTbl.Length when
        ' FuncTbl is not set.
        Return str
    End Function

    '/*******************************************************************************/
    '/*      사칙 연산자 코드를 문자열로 변환                                       */
    '/*      char *TblConvOpeland(int code)                                         */
    '/*      입력: code : 사칙 연산자 코드                                          */
    '/*      리턴:  사직연산자 문자열                                               */
    '/*******************************************************************************/
    Public Function ConvOpeland(code As Integer) As String
        Dim ope As String = ""
        ' Codes 1 to 4 map to the four arithmetic signs, and any other code, including 0, returns
        ' an empty string.
        Select Case code
            Case 1
                ope = "+"
            Case 2
                ope = "-"
            Case 3
                ope = "*"
            Case 4
                ope = "/"
        End Select
        Return ope
    End Function

    '/*******************************************************************************/
    '/*      비교, 논리 연산자 코드를 문자열로 변환                                 */
    '/*      string ConvOpe2(int code)                                              */
    '/*      입력: code : 비교, 논리 연산자 코드                                    */
    '/*      리턴:  연산자 문자열                                                   */
    '/*******************************************************************************/
    Public Function ConvOpe2(code As Integer) As String
        Dim ope As String = ""
        ' Codes 1 to 6 are fixed comparison symbols. Codes 7 to 10 read entry code minus 7 of
        ' LogiOpeTbl, so their text is whatever that table holds. Any other code gives an empty
        ' string.
        Select Case code
            Case 1
                ope = "<"
            Case 2
                ope = "<="
            Case 3
                ope = ">="
            Case 4
                ope = ">"
            Case 5
                ope = "="
            Case 6
                ope = "<>"
            Case 7
                ope = LogiOpeTbl(0)   'OR
            Case 8
                ope = LogiOpeTbl(1)   'AND
            Case 9
                ope = LogiOpeTbl(2)   'XOR
            Case 10
                ope = LogiOpeTbl(3)   'NOT
        End Select
        Return ope
    End Function

    '/*******************************************************************************/
    '/*      Auto scale 를 하여, Control의 높이를 리턴                              */
    '/*      int AutoScaleCalHeight(int inputWidth,  Single pfa)                    */
    '/*      입력: inputHeight : Control에 설정하고 싶은 높이                       */
    '/*      리턴:계산 후의 높이                                                    */
    '/*******************************************************************************/
    Public Function AutoScaleCalHeight(inputHeight As Integer, staticASFactor As SizeF) As Integer
        Dim staASF As SizeF = staticASFactor
        ' The design value is multiplied by the factor's Height, and the Single product is
        ' converted to Integer on return. That conversion rounds half to even, so 20 * 1.25 gives
        ' 25, 15 * 1.25 = 18.75 gives 19, and 10 * 1.25 = 12.5 gives 12.
        Return (inputHeight * staASF.Height)
    End Function

    '/*******************************************************************************/
    '/*      Auto scale를 하여, 컨트롤의 폭을 리턴함                                */
    '/*      int AutoScaleCalWidth(int inputWidth, Single pfa)                      */
    '/*      입력: inputWidth : Control에 설정하고 싶은 폭                         */
    '/*      리턴:계산 후의 폭                                                      */
    '/*******************************************************************************/
    Public Function AutoScaleCalWidth(inputWidth As Integer, staticASFactor As SizeF) As Integer
        Dim staASF As SizeF = staticASFactor
        ' Width is scaled by the factor's Width, independently of height. AddTextBoxColumn,
        ' AddButtonColumn, AddComboBoxColumn and AddCheckBoxColumn size their columns with it.
        Return (inputWidth * staASF.Width)
    End Function

    '/*******************************************************************************/
    '/*      Auto scale를 하여, 다이얼로그에 Control의 높이를 리턴                  */
    '/*      int DlgAutoScaleCalHeight(int inputHeight, Single pfa)                 */
    '/*      입력: inputHeight : Control에 설정하고 싶은 높이                       */
    '/*      리턴:계산 후의 높이                                                    */
    '/*******************************************************************************/
    Public Function DlgAutoScaleCalHeight(inputHeight As Integer, myForm As Form, staticASFactor As SizeF) As Integer
        Dim currentAsDimens As SizeF = myForm.CurrentAutoScaleDimensions
        Dim staASF As SizeF = staticASFactor
        ' The factor is the ratio of the form's current auto-scale dimensions to the given
        ' reference. A current height of 16 against a reference of 12 gives about 1.333, so 30
        ' becomes 40.
        Dim scaleFactor As Single = currentAsDimens.Height / staASF.Height
        Return (inputHeight * scaleFactor)
    End Function


    '/*******************************************************************************/
    '/*      Auto scale를 하여, 컨트롤의 폭을 리턴함                                */
    '/*      int DlgAutoScaleCalWidth(int inputWidth, Single pfa)                   */
    '/*      입력: inputWidth : Control에 설정하고 싶은 폭                          */
    '/*      리턴:계산 후의 폭                                                      */
    '/*******************************************************************************/
    Public Function DlgAutoScaleCalWidth(inputWidth As Integer, myForm As Form, staticASFactor As SizeF) As Integer
        Dim currentAsDimens As SizeF = myForm.CurrentAutoScaleDimensions
        Dim staASF As SizeF = staticASFactor
        ' The width ratio works the same way: a current width of 8 against a reference of 6 turns
        ' 60 into 80. DlgAddTextBoxColumn and DlgAddButtonColumn use this.
        Dim scaleFactor As Single = currentAsDimens.Width / staASF.Width
        Return (inputWidth * scaleFactor)
    End Function

    '/*******************************************************************************/
    '/*      DataGridView 에 텍스트 박스형의 컬럼을 추가한다                        */
    '/*              void AddTextBoxColumn(ClsDgvEx dgvex, string title,            */
    '/*              DataGridViewContentAlignment dga, Single pfa, int wid)         */
    '/*              입력 : dgvex : 대상 DataGridView                               */
    '/*              title : 헤더 타이틀                                            */
    '/*              dga : CellStyle.Alignment 값                                   */
    '/*              wid : 폭                                                       */
    '/*******************************************************************************/
    Public Sub AddTextBoxColumn(dgvex As ClsDgvEx, title As String, dga As DataGridViewContentAlignment, staticASFactor As SizeF, wid As Integer)
        ' Every column made here is editable and unfrozen. It also has a fixed width and cannot be
        ' sorted.
        Dim dgc = New DataGridViewTextBoxColumn With {
            .HeaderText = title,
            .ReadOnly = False,
            .Frozen = False
        }
        With dgc
            .DefaultCellStyle.BackColor = Color.White
            .Resizable = DataGridViewTriState.False
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' The header is always centered, while the cells take the caller's alignment dga.
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = dga
            .Width = AutoScaleCalWidth(wid, staticASFactor)
        End With
        ' Columns are appended, so the order of calls sets the column order in the grid.
        dgvex.Columns.Add(dgc)
    End Sub

    '/*******************************************************************************/
    '/*      DataGridView 에 텍스트 박스형의 컬럼을 추가한다                        */
    '/*              void DlgAddTextBoxColumn(ClsDgvEx dgvex, string title,            */
    '/*              DataGridViewContentAlignment dga, Single pfa, int wid)         */
    '/*              입력 : dgvex : 대상 DataGridView                               */
    '/*              title : 헤더 타이틀                                            */
    '/*              dga : CellStyle.Alignment 값                                   */
    '/*              wid : 폭                                                       */
    '/*******************************************************************************/
    Public Sub DlgAddTextBoxColumn(dgvex As ClsDgvEx, title As String, dga As DataGridViewContentAlignment, ByRef myForm As Form, staticASFactor As SizeF, wid As Integer)
        Dim dgc = New DataGridViewTextBoxColumn With {
            .HeaderText = title,
            .ReadOnly = False,
            .Frozen = False
        }
        With dgc
            .DefaultCellStyle.BackColor = Color.White
            .Resizable = DataGridViewTriState.False
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = dga
            ' This width calculation is the only difference from AddTextBoxColumn. The width is
            ' scaled by the form's current auto-scale dimensions relative to staticASFactor, not
            ' by the factor alone.
            .Width = DlgAutoScaleCalWidth(wid, myForm, staticASFactor)
        End With
        dgvex.Columns.Add(dgc)
    End Sub

    '/*******************************************************************************/
    '/*      datagridview 에 버턴의 컬럼을 추가한다                                 */
    '/*      void AddButtonColumn(ClsDgvEx dgvex, string title,                     */
    '/*      DataGridViewContentAlignment dga, Single pfa, int wid)                 */
    '/*      입력 : dgvex : 대상 datagridview                                       */
    '/*      title : 헤더 타이틀                                                    */
    '/*      dga : cellstyle.Alignment 값                                           */
    '/*      wid : 폭                                                               */
    '/*******************************************************************************/
    Public Sub AddButtonColumn(dgvex As ClsDgvEx, title As String, dga As DataGridViewContentAlignment, staticASFactor As SizeF, wid As Integer)
        ' The header text is left blank, and no back color is set, unlike the text-box column.
        Dim dgc = New DataGridViewButtonColumn With {
            .HeaderText = "",
            .ReadOnly = False,
            .Frozen = False,
            .Resizable = DataGridViewTriState.False,
            .SortMode = DataGridViewColumnSortMode.NotSortable
        }
        With dgc
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = dga
            .Width = AutoScaleCalWidth(wid, staticASFactor)
            ' Because UseColumnTextForButtonValue is on, every button in the column shows the
            ' column's Text, which is set to title, whatever the cell value.
            .UseColumnTextForButtonValue = True
            .Text = title
        End With
        dgvex.Columns.Add(dgc)
    End Sub

    '/*******************************************************************************/
    '/*      datagridview 에 버턴의 컬럼을 추가한다                                 */
    '/*      void AddButtonColumn(ClsDgvEx dgvex, string title,                     */
    '/*      DataGridViewContentAlignment dga, Single pfa, int wid)                 */
    '/*      입력 : dgvex : 대상 datagridview                                       */
    '/*      title : 헤더 타이틀                                                    */
    '/*      dga : cellstyle.Alignment 값                                           */
    '/*      wid : 폭                                                               */
    '/*******************************************************************************/
    Public Sub DlgAddButtonColumn(dgvex As ClsDgvEx, title As String, dga As DataGridViewContentAlignment, ByRef myForm As Form, staticASFactor As SizeF, wid As Integer)
        Dim dgc = New DataGridViewButtonColumn With {
            .HeaderText = "",
            .ReadOnly = False,
            .Frozen = False,
            .Resizable = DataGridViewTriState.False,
            .SortMode = DataGridViewColumnSortMode.NotSortable
        }
        With dgc
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = dga
            ' Width comes from DlgAutoScaleCalWidth, the only difference from AddButtonColumn.
            .Width = DlgAutoScaleCalWidth(wid, myForm, staticASFactor)
            .UseColumnTextForButtonValue = True
            .Text = title
        End With
        dgvex.Columns.Add(dgc)
    End Sub

    '/*******************************************************************************/
    '/*      dgridview 에 콤보박스 컬럼을 추가한다                                  */
    '/*      void AddComboBoxColumn(ClsDgvEx dgvex, string title,                   */
    '/*      DataGridViewContentAlignment dga, Single pfa, int wid)                 */
    '/*      입력 : dgvex : 대상 dgridview                                          */
    '/*      title : 헤더 타이틀                                                    */
    '/*      dga : cellstyle.Alignment 값                                           */
    '/*      wid : 폭                                                               */
    '/*******************************************************************************/
    Public Sub AddComboBoxColumn(dgvex As ClsDgvEx, title As String, dga As DataGridViewContentAlignment, staticASFactor As SizeF, wid As Integer)
        ' No items are added here, so the choices must come from the caller.
        Dim dgc = New DataGridViewComboBoxColumn With {
            .HeaderText = title,
            .ReadOnly = False,
            .Frozen = False
        }
        With dgc
            .DefaultCellStyle.BackColor = Color.White
            .Resizable = DataGridViewTriState.False
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' The drop-down look is drawn only in the current cell, and the other cells show plain
            ' text.
            .DisplayStyleForCurrentCellOnly = True
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = dga
            .Width = AutoScaleCalWidth(wid, staticASFactor)
        End With
        dgvex.Columns.Add(dgc)
    End Sub

    '/*******************************************************************************/
    '/*      dgridview 에 체크 박스 컬럼을 추가한다                                 */
    '/*      void AddCheckBoxColumn(ClsDgvEx dgvex, string title,                   */
    '/*      Single pfa, int wid)                                                   */
    '/*      입력 : dgvex : 대상 dgridview                                          */
    '/*      title : 헤더 타이틀                                                    */
    '/*      wid : 폭                                                               */
    '/*******************************************************************************/
    Public Sub AddCheckBoxColumn(dgvex As ClsDgvEx, title As String, staticASFactor As SizeF, wid As Integer)
        Dim dgc = New DataGridViewCheckBoxColumn With {
            .HeaderText = title,
            .ReadOnly = False,
            .Frozen = False
        }
        With dgc
            .DefaultCellStyle.BackColor = Color.White
            ' This helper has no alignment parameter, so check boxes are always centered in the
            ' cells, like the header.
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Resizable = DataGridViewTriState.False
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = AutoScaleCalWidth(wid, staticASFactor)
        End With
        dgvex.Columns.Add(dgc)
    End Sub

    ''' <summary>
    ''' Decides whether Windows is 64-bit from environment variables alone.
    ''' </summary>
    Public Function Is64BitOS() As Boolean
        ' PROCESSOR_ARCHITECTURE describes the current process, so a 64-bit process sees a non-x86
        ' value and returns True at once.
        Dim arch As String = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")
        If arch Is Nothing OrElse arch = "x86" Then
            ' A 32-bit process on 64-bit Windows sees x86 above, but PROCESSOR_ARCHITEW6432 holds
            ' the native architecture. On 32-bit Windows that variable is absent, and the result
            ' is False. It is also False when both variables are missing.
            Dim arch2 As String = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432")
            If arch2 Is Nothing OrElse arch2 = "x86" Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds the key path only, and no registry access happens here. Is64BitOS is True for a
    ''' 64-bit process as well, so such a process also gets the Wow6432Node path.
    ''' </summary>
    Public Function GetRegistryDir() As String
        If Is64BitOS() Then
            Return "HKEY_LOCAL_MACHINE\Software\Wow6432Node\VM7000"
        End If
        Return "HKEY_LOCAL_MACHINE\Software\VM7000"
    End Function

    Public Function GetAppDataPath(Optional folder1 As String = "", Optional folder2 As String = "") As String
        ' ApplicationData is the per-user roaming application-data folder.
        Dim app_folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) 'CD AppDataf
        ' An empty folder1 is skipped, but folder2 is still appended, so ("", "b") gives the
        ' application-data folder plus b.
        If folder1 <> "" Then
            app_folder = Path.Combine(app_folder, folder1)
        End If
        If folder2 <> "" Then
            app_folder = Path.Combine(app_folder, folder2)
        End If
        Try
            ' CreateDirectory also creates any missing parent, so both subfolder levels appear in
            ' one call.
            If Not Directory.Exists(app_folder) Then
                Directory.CreateDirectory(app_folder)
            End If
        Catch ex As Exception
            ' A failure to create the folder is reported to the user, but the path is still
            ' returned, so callers may get a folder that does not exist.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return app_folder
    End Function
End Module
