' Builds the child form's parameter grids and, once the form is shown, opens any pending start-up
' setup file. Load fixes DPI scaling and reads a registry value that can clear raiflag. It then
' runs the initialisation steps in a fixed order, from combo items through grid rows to data
' display. Any exception stops that chain and is shown in a message box. Shown then clears the
' current cell in every grid, enables the activate flag and passes a pending command-line path to
' the parent FormMain.
Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

    Public dgvExCh As New ClsDgvEx
    Public dgvExCal As New ClsDgvEx
    Public dgvExEdit As New ClsDgvEx
    Public dgvExConst As New ClsDgvEx
    Public dgvExQfrm As New ClsDgvEx
    Public dgvExGrp As New ClsDgvEx
    Public dgvExMsg As New ClsDgvEx
    Public dgvExSpDO As New ClsDgvEx
    Public dgvExUnit As New ClsDgvEx
    Public dgvExFtp As New ClsDgvEx
    Public dgvExJump As New ClsDgvEx
    Public dgvExAiSys As New ClsDgvEx
    Public dgvExAiCh As New ClsDgvEx
    Public dgvExPhCh As New ClsDgvEx
    Public dgvExPhAlm As New ClsDgvEx
    Public dgvExPhInt As New ClsDgvEx
    Public dgvExPhErr As New ClsDgvEx
    Public dgvExModMst As New ClsDgvEx
    Public dgvExPDsp As New ClsDgvEx
    Public dgvExMMWInf As New ClsDgvEx
    Public dgvExMMRwrt As New ClsDgvEx
    Public dgvExMMGWrt As New ClsDgvEx
    Public dgvExMMEWrt As New ClsDgvEx

    '汎用クラス用変数

    Private actflg As Integer = 0            'ｱｸﾃｨﾍﾞｲﾄﾍﾞﾝﾄ用ﾌﾗｸﾞ(0:ｲﾍﾞﾝﾄ実行しない 1:実行する)


    '[Add] 2013/10/17
    Private phiniflg As Integer = 0

    ''' <summary>
    ''' Starts at 1 and drops to 0 in Load only when the registry value cn equals the fixed string
    ''' compared there. It is settled before ChangeVisibleRAI runs.
    ''' </summary>
    Private raiflag As Integer = 1
    '[Add] End

    Sub New()
        ' The culture is set before InitializeComponent so that the designer's localized resources
        ' are read in the gCulture language.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(gCulture)           'ｶﾚﾝﾄｽﾚｯﾄﾞへのｶﾙﾁｬの設定（ﾛｹｰﾙ）
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Every KeyDown that reaches the form is passed on with its full key data, modifiers
        ' included.
        Call CheckHotKey(e.KeyData)
    End Sub
    ''' <summary>
    ''' The DPI steps only work in this order. At 144 dpi with AutoScaleMode Dpi, setting the
    ''' dimensions to 96 first gives AutoScaleFactor 1.5, which is kept in staticASFactor. Setting
    ''' the dimensions to the current 144 then makes the factor 1, so the form is not scaled a
    ''' second time.
    ''' </summary>
    Private Sub FormChild_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SelRID = 0


        '----------------------------------------------------------
        ' DPI変換対応
        ' フォームが描画されたDPIで両方にスケールされます
        ' 両方にスケールするのは、DPI と AutoScaleDimensions プロパティの両方をスケールする必要があり
        ' スケールの重複を防止するためAutoScaleModeを"None"に変更する
        ' deviceDpiにてデバイスのの論理ピクセル数を源泉から取得できます。
        Try
            ' ==== 96dpiにてAutoScaleDimensionsを強制的に再設定
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96, 96)
            ' ==== 1.設定したいフォームのAutoScaleDimensions情報を保存しておく
            Me.staticASFactor = Me.AutoScaleFactor
            ' ==== 2.保存したAutoScaleDimensions情報を現在のフォームに適用し、ケールのみが行われる(大きなフォームに対してはスケールをしない)
            Me.AutoScaleDimensions = Me.CurrentAutoScaleDimensions

            Dim SubKey As String = PublicModule.GetRegistryDir()
            Dim RegVar As Object

            ' The empty default means a missing cn value leaves raiflag at 1.
            RegVar = My.Computer.Registry.GetValue(SubKey, "cn", "")
            If (RegVar = "ALRELIA Electronics Inc.") Then
                raiflag = 0
            End If

            ' Each step relies on the ones before it: combo items exist before the grids are set
            ' up, rows exist before data is displayed, and RAI visibility is applied last.
            Call ObjInitialize()                                         'ﾌｫｰﾑｵﾌﾞｼﾞｪｸﾄの初期設定   

            Call AddItemToCombo()                                        'DGV用ﾎﾞｯｸｽの設定 

            Call dgvInitialize()                                         'DGVｵﾌﾞｼﾞｪｸﾄの初期化 

            Call AddDgvRow()                                             'DGVに行を追加

            Call DispParamData()

            Call ChangeVisibleRAI()

        Catch ex As Exception
            ' An error in any step skips the remaining steps, but the form still loads.
            Call PublicModule.MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
    ''' <summary>
    ''' The current cell of each grid is cleared only after the form is shown, so no grid starts
    ''' with a highlighted cell.
    ''' </summary>
    Private Sub FormChild_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        'カーソル位置（強制）
        Me.dgvExCh.CurrentCell = Nothing
        Me.dgvExCal.CurrentCell = Nothing
        Me.dgvExEdit.CurrentCell = Nothing
        Me.dgvExConst.CurrentCell = Nothing
        Me.dgvExQfrm.CurrentCell = Nothing
        Me.dgvExGrp.CurrentCell = Nothing
        Me.dgvExMsg.CurrentCell = Nothing
        Me.dgvExSpDO.CurrentCell = Nothing
        Me.dgvExUnit.CurrentCell = Nothing
        Me.dgvExFtp.CurrentCell = Nothing
        Me.dgvExJump.CurrentCell = Nothing
        Me.dgvExAiCh.CurrentCell = Nothing
        Me.dgvExAiSys.CurrentCell = Nothing
        Me.dgvExPhCh.CurrentCell = Nothing
        Me.dgvExPhAlm.CurrentCell = Nothing
        Me.dgvExPhInt.CurrentCell = Nothing
        Me.dgvExPhErr.CurrentCell = Nothing
        Me.dgvExModMst.CurrentCell = Nothing
        Me.dgvExPDsp.CurrentCell = Nothing
        Me.dgvExMMWInf.CurrentCell = Nothing
        Me.dgvExMMRwrt.CurrentCell = Nothing
        Me.dgvExMMGWrt.CurrentCell = Nothing
        Me.dgvExMMEWrt.CurrentCell = Nothing

        ' Until this point actflg stays 0, so activation handling is held off for the whole of
        ' Load and grid setup.
        actflg = 1                                                       'ｱｸﾃｨﾍﾞｲﾄﾍﾞﾝﾄ Enable状態

        ' The start-up setup file is opened only after the grids are built and shown. ParentForm
        ' must be a FormMain, or CType throws. The path is kept only when the file opens.
        If (PublicDefine.gSetupPath <> "") Then
            Dim fname As String = PublicDefine.gSetupPath
            PublicDefine.gSetupPath = ""
            CType(Me.ParentForm, FormMain).OpenFileCmdLine(fname)
        End If
    End Sub
End Class
