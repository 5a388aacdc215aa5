' Runs the purchase entry form's startup, shutdown, function-key dispatch and mode switching (new,
' change, delete). Load builds the layout from the XML screen definition and resets the screen
' without loading data. Shown then loads the master data, fixes the store and checks the staff
' member in the header panel. Each function key goes through CntFP_cntFkey_Down, which works on
' module-level globals (gobjCommDB, gobjHttzm, gudtMeisai) and on mblnFkeyUse. After any change to
' mblnFkeyUse, subFkey_Function must be called to push it to the function panel. mblnChk_Cancel
' suppresses the staff check while the screen is being reset or cancelled.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.Win.MultiRow

Partial Public Class frmH0322WS
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTzansuu As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

    ''' <summary>
    ''' Relative path appended to gstrAPL_PATH. subSaveMyXML writes the screen definition to this
    ''' file.
    ''' </summary>
    Private Const C_FILE_MyXML As String = "\INI\H0322WS_仕入入力.xml"
    ''' <summary>
    ''' Enabled state per function key, indexed by the F-key constants from 1 to C_MAX_Fkey. Changes
    ''' take effect on the panel only after subFkey_Function copies the array into CntFP.
    ''' </summary>
    Private mblnFkeyUse(C_MAX_Fkey) As Boolean
    ''' <summary>
    ''' While True, subTANTO_Get skips the staff master check. sub画面初期化 sets it True for the
    ''' duration of a reset, and the mouse handler sets it for the exit, cancel and staff keys.
    ''' </summary>
    Private mblnChk_Cancel As Boolean              '他フォームｵｰﾌﾟﾝ処理での ESCキー状態
    ''' <summary>
    ''' subTANTO_Get sets this True on entry, and only subTANTO_OK clears it after a staff code is
    ''' accepted.
    ''' </summary>
    Private mblnERR_On As Boolean                   ' Leave時のERR制御用
    ''' <summary>
    ''' True only while the Up arrow handler moves focus backwards, so focus handlers that run
    ''' during that move can tell its direction.
    ''' </summary>
    Private mblnFlgUpKey As Boolean
    Private mctrlKey(C_MAX_項目) As Control
    Private mXml画面定義 As XmlData                  ' XMLの画面定義クラス
    Private mint総合計額 As Integer = 0              ' 修正時、既に保存されている総合計額
    ''' <summary>
    ''' Checked at the start of F実行 so a second request is ignored while one is running; it is reset
    ''' after the run and by sub画面初期化.
    ''' </summary>
    Private mblnDoubleAction As Boolean = False     ' ダブルクリック、ダブルアクション防止用
    ''' <summary>
    ''' Captured at Load so FormClosed closes the shared connection only if it was closed when the
    ''' form opened, leaving a caller's open connection open.
    ''' </summary>
    Private mIniCnnState As ConnectionState         ' 初期表示時のコネクション接続状態
    Private mblnModeASP As Boolean = False
    Private mstrNextFocus As String = ""
    ''' <summary>
    ''' Reset to 0 by sub画面初期化(False).
    ''' </summary>
    Private mdecOldTax As Decimal = 0               '#3253 修正前の消費税を退避する。

    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(strArg As String)
        Call Me.New()
    End Sub
    ''' <summary>
    ''' Uses the caller's database object instead of creating one; Load creates a new mclsCommDB
    ''' only when gobjCommDB is still Nothing.
    ''' </summary>
    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB)
        Me.New()
        gobjCommDB = objCommDB
        'ここでは Load を実行しない
    End Sub

    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB, strArg As String)
        Me.New()
        gobjCommDB = objCommDB
        'ここでは Load を実行しない
    End Sub

    ''' <summary>
    ''' Only the screen layout and an empty screen are prepared here; database-backed masters and
    ''' the staff check run later in subInitDB from the Shown event.
    ''' </summary>
    Private Sub frmH0322WS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        gstrVER = "Ver " & ProductVersion()

        If gobjCommDB Is Nothing Then
            gobjCommDB = New clsCommDB.mclsCommDB
        End If
        mIniCnnState = gobjCommDB.mcnnMate.State

        genmMode = 処理Mode.新規

        ' End terminates the whole application rather than just closing this form, so nothing
        ' after a failed start-up runs.
        If fncStartMain() = False Then
            End
        End If

        ' Steps run in this order: the XML screen definition is read first, because the head
        ' panel, function panel and grid properties that follow are set up from it.
        Call subXml_画面定義_Read()
        Call subInit_HeadPanel()
        Call subInit_FuncPanel(mblnFkeyUse)
        Call subSet_MrsPropaty()
        ' A nonzero 合計検証 setting makes the grand total editable.
        If gintIni合計検証 <> 0 Then
            txtGoukei.ReadOnly = False
        End If
        ' Passing True resets the key controls and the mode display only; the F-key table, the
        ' grid and the detail arrays are reset later by the False call in subInitDB.
        Call sub画面初期化(True)
        mblnModeASP = False

        Dim dllVersion As System.Diagnostics.FileVersionInfo
        dllVersion = System.Diagnostics.FileVersionInfo.GetVersionInfo(
gstrAPL_PATH & "\clsCommDB.dll")

        If Val(dllVersion.ProductVersion.Replace(".", "")) >= 2050 Then
            If gobjCommDB.gintSYS_TYPE = 1 Then
                mblnModeASP = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs after the form is visible, so the progress message and any start-up error box appear
    ''' over the drawn form.
    ''' </summary>
    Private Sub frmH0322WS_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Call subFkey_Function()
        Call Me.CntHP.mcntHP_Disp()
        Call Me.Refresh()
        Call subInitDB()

    End Sub

    ''' <summary>
    ''' Writes the current staff code, staff level and last CSV path back into the shared initial
    ''' settings. These may differ from the start values, because subTANTO_OK replaces glngIni担当者
    ''' and gintIni担当Level. psb共通終了 is then called.
    ''' </summary>
    Private Sub frmH0322WS_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        '担当者をデフォルトの担当者に戻す
        gobjCommDB.Xml初期設定.Xml担当者 = glngIni担当者.ToString
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        Call gobjCommDB.psb共通終了()

        If mIniCnnState = ConnectionState.Closed Then
            gobjCommDB.mcnnMate.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the shared settings and all masters, sets the printer label, validates the staff
    ''' member and fixes the store field. If fncInitDB returns a message, the message is shown and
    ''' the form closes before any master is read.
    ''' </summary>
    Private Sub subInitDB()
        Dim strMsg As String = ""
        Dim intMain As Integer
        Dim strPrint As String = Application.StartupPath & "\Label"

        '== 初期処理(ファンクション制御) ==
        CntFP.mcntFPstrMsg = " 初期情報を取得中・・・  しばらくお待ち下さい"
        CntFP.cntsubFP_Disp(5)
        Me.CntFP.Refresh()

        'Sub共通INI.とマスタで使用する情報を取得"
        strMsg = fncInitDB()
        If strMsg <> "" Then
            MessageBox.Show(strMsg,
                "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ''仕入木の実クラス作成
        gobjHttzm = New clsHTTZM(gobjCommDB)

        '仕入木のマスタ取得処理
        Call subMF_Index_Get_Tenpo(cboTenpo)

        Call subMF_Index_Get_Siire(cboSiire)

        Call subMF_Index_Get_Tanto(cboTanto)

        Call subMF_Index_Get_Bumon(Nothing)

        ' Color and size names come from the その他名 master only when the corresponding name-type
        ' flag is False; the 91 table is always loaded.
        If gblnColorNameType = False Then
            intMain = 8
            Call subMF_Index_Get_その他名(gdtbColor, intMain, Nothing)
        End If
        If gblnSizeNameType = False Then
            intMain = 6
            Call subMF_Index_Get_その他名(gdtbSIZE, intMain, Nothing)
        End If
        intMain = 91
        Call subMF_Index_Get_その他名(gdtbS_MAIN91, intMain, Nothing)

        ' In remote mode the label path points to the client drive, and the printer label below is
        ' left unchecked.
        If mblnModeASP = True Then
            strPrint = "\\tsclient\c\MATE\Label"
        End If
        If mblnModeASP = False Then
            lblPrinter.Text = fncCheckPrinter(mXml画面定義.XmlMyPrinter.Trim)
        End If

        ' subTANTO_Get is called with blnCheck False, so no password is asked. The loop repeats
        ' the check until header slot 8 holds a positive staff code.
        Call Me.subTANTO_Get(False)
        Me.CntHP.mcntHP_NAME(8) = glngIni担当者.ToString

        Do While CLng(Me.CntHP.mcntHP_NAME(8)) <= 0
            Call Me.subTANTO_Get(False)
        Loop

        Me.CntHP.mcntHP_Disp()

        '画面項目初期化
        Call sub画面初期化(False)

        pnlKey.Enabled = True

        ' A store other than the head office fixes the store to the processing store and disables
        ' its inputs. The head office gets the default store but can still change it.
        If gintIni処理店舗 <> C_本部店舗 Then
            txtTenpo.Text = gintIni処理店舗.ToString
            txtTenpo.Enabled = False
            lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni処理店舗)
            cboTenpo.Enabled = False
            lblTenpoCD.Enabled = False
        Else
            txtTenpo.Text = gintIni店舗.ToString
            lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni店舗)
        End If

        cboKUBUN.Focus()
        mblnChk_Cancel = False

        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Copies mblnFkeyUse into the panel for keys 1 to C_MAX_Fkey and redraws it, so every change
    ''' to the array must be followed by this call.
    ''' </summary>
    Private Sub subFkey_Function()
        Dim intCtrl As Integer

        For intCtrl = 1 To C_MAX_Fkey
            CntFP.mcntFPintF_FUNC(intCtrl) = mblnFkeyUse(intCtrl)
        Next intCtrl
        Call CntFP.cntsubFP_Disp(1)
    End Sub

    ''' <summary>
    ''' With blnKeyInit True, only the key controls, totals and mode display are reset. With False,
    ''' it also re-enables the key panel, restores the default F-key set, empties the grid,
    ''' reallocates gudtMeisai and gudtIniValue with bounds 0 to 5 and clears the saved tax.
    ''' </summary>
    Private Sub sub画面初期化(blnKeyInit As Boolean)

        ' Set True during the reset so that a staff check triggered by the reset is skipped;
        ' cleared again at the end.
        mblnChk_Cancel = True

        'Key項目の初期化
        Call subInit_KeyControl(blnKeyInit)

        'Field項目の初期化
        With Me
            .txtUnsou.Text = "0"
            .txtUnsou.Enabled = False
            .lblTkosu.Text = "0"
            .lblTzansuu.Text = "0"
            .txtGoukei.Text = "0"
            .lblTDkei.Text = "0"
            .lblTUkei.Text = "0"
            .txtTAX.Text = "0"
            .txtTAX.Enabled = False
        End With

        Call sub処理区分画面設定(genmMode)

        If blnKeyInit = False Then

            With Me
                .pnlKey.Enabled = True
                ' Store inputs are re-enabled only at the head office, matching the lock applied
                ' in subInitDB.
                If gintIni処理店舗 = C_本部店舗 Then
                    .txtTenpo.Enabled = True
                    .cboTenpo.Enabled = True
                End If
                .cboKUBUN.Enabled = True
                .txtSiire.Enabled = True
                .cboSiire.Enabled = True
                .chkItaku.Enabled = True
                .txtSDate.Enabled = True
                .txtDDate.Enabled = True
                .txtDenp.Enabled = True
                .lblTenpoNM.BackColor = Color.FromArgb(192, 255, 255)
                .lblSiireNM.BackColor = Color.FromArgb(192, 255, 255)
                .lblTantoNM.BackColor = Color.FromArgb(192, 255, 255)

            End With

            mblnFkeyUse(F終了) = True
            mblnFkeyUse(F中止) = True
            mblnFkeyUse(F新規) = True
            mblnFkeyUse(F変更) = True
            mblnFkeyUse(F削除) = True
            mblnFkeyUse(F印刷) = True
            mblnFkeyUse(F検索) = True '伝票検索
            mblnFkeyUse(F実行) = False '実行
            mblnFkeyUse(F担当) = True
            mblnFkeyUse(F設定) = False '設定
            mblnFkeyUse(Fフリー) = True   '空削除
            Call subFkey_Function()

            If mrsMeisai.RowCount > 0 Then
                mrsMeisai.RowCount = 0
            End If

            ReDim gudtMeisai(5)
            ReDim gudtIniValue(5)

            mdecOldTax = 0

        End If

#If HANBAI = 0 Then               '販売管理の場合
        ' Only in the 販売管理 build: when gblnUse is False the label is drawn in white. F実行 sets it
        ' back to black.
        If gblnUse = False Then
            lblTDkei.ForeColor = Color.White
            lblTDkei.Refresh()
        End If
#End If

        mstrNextFocus = ""
        mblnChk_Cancel = False
        mblnDoubleAction = False

    End Sub

    Private Sub frmH0322WS_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.ShiftKey
                Call CntFP.cntsubFP_Disp(2)
            ' Keys.F1 has the value 112, so subtracting 111 turns F1 to F24 into function numbers
            ' 1 to 24 for the panel.
            Case Keys.F1 To Keys.F24
                Call CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
            Case Keys.Up
                ' Up moves focus to the previous control, except in the grid and the 区分 combo,
                ' which handle the key themselves.
                If Me.ActiveControl IsNot mrsMeisai AndAlso
                        Me.ActiveControl IsNot cboKUBUN Then
                    mblnFlgUpKey = True
                    Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
                End If
                mblnFlgUpKey = False
            Case Keys.Down
                '↓終了か１２キー以外
                If Me.ActiveControl IsNot mrsMeisai AndAlso
                    Me.ActiveControl IsNot cboKUBUN AndAlso
                        Me.ActiveControl IsNot txtDenp Then
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If
            Case Keys.PageUp

            Case Keys.PageDown

        End Select
    End Sub

    Private Sub frmH0322WS_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ShiftKey Then
            Call CntFP.cntsubFP_Disp(1)
        End If
    End Sub

    ''' <summary>
    ''' e is False when the pointer leaves a key, which clears the cancel state. For the exit,
    ''' cancel and staff keys it turns off NnsTextBox's exit check and sets mblnChk_Cancel, so the
    ''' field being left does not run its staff check before the key fires.
    ''' </summary>
    Private Sub CntFP_cntFkey_Mouse(e As Boolean, intI As Integer) Handles CntFP.cntFkey_Mouse
        If e = False Then
            mblnChk_Cancel = False
            NnsTextBox.NnsTextBox.NnsExitCheckSh = True
        Else
            If F終了 = intI Or F中止 = intI Or F担当 = intI Then
                NnsTextBox.NnsTextBox.NnsExitCheckSh = False
                mblnChk_Cancel = True
                If F実行 = intI Then
                    '画面以外でのF7の時の処理

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Central handler for every function key, whether pressed on the keyboard or clicked on the
    ''' panel; e is the function number from 1 upward.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(e As Integer) Handles CntFP.cntFkey_Down
        Dim frmPSW As FrmPassWard.frmPassW

        Select Case e
            Case F終了          '戻る
                Call Me.Close()
            Case F中止          'クリア
                Call sub画面初期化(False)
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
                Call subSetFocus_KeyControl()


            Case Fフリー
                Dim frmSrch As frmHTTZM
                frmSrch = New frmHTTZM

                Call frmSrch.ShowDialog()
                Me.Refresh()

                ' Quantities are loaded only when the lookup returned a sequence number above 0
                ' and the grid already has rows. The store, date and sequence chosen in frmHTTZM
                ' become gobjHttzm's key.
                If frmSrch.gintOutSeq > 0 And mrsMeisai.RowCount > 0 Then
                    txtDENP_入荷.Text = frmSrch.gintOutDenp.ToString
                    With gobjHttzm
                        .gudtKey.intKAISYA = gintIni会社
                        .gudtKey.intTENPO = frmSrch.gintOutTenpo
                        .gudtKey.intS_DATE = frmSrch.gintOutS_Date
                        .gudtKey.intSEQ = frmSrch.gintOutSeq
                    End With

                    Call gobjHttzm.GetJanKosu_ByKey(gobjHttzm.gudtKey, 1)

                    Call DispMrsKOSU()

                End If
                frmSrch.Dispose()
                frmSrch = Nothing

            Case F新規
                Call subInit_KeyControl(True)
                genmMode = 処理Mode.新規
                Call sub処理区分画面設定(genmMode)
                txtDenp.Text = ""

                ' Returning to new mode re-enables slip search and the F5 lookup.
                mblnFkeyUse(F検索) = True  '伝票検索Ｆ１１を有効とする
                mblnFkeyUse(Fフリー) = True   'シークレット F5

                Call subFkey_Function()
                Call subSetFocus_KeyControl()

            Case F変更          '伝票変更ボタン
                frmPSW = Nothing
                ' A password is asked only when the setting is above 0. OrElse keeps frmPSW from
                ' being read when it was never created.
                If gintIni伝票変更Pass > 0 Then
                    frmPSW = New FrmPassWard.frmPassW
                    frmPSW.ShowDialog()
                End If
                If gintIni伝票変更Pass = 0 OrElse
                    frmPSW.DialogResult = Windows.Forms.DialogResult.Yes Then
                    genmMode = 処理Mode.変更
                    Call sub処理区分画面設定(genmMode)
                    mblnFkeyUse(F検索) = True  '伝票検索Ｆ１１を有効とする
                    ' The F5 quantity lookup is only offered in new mode, so it is turned off
                    ' here.
                    mblnFkeyUse(Fフリー) = False   'シークレット F5
                    Call subFkey_Function()
                    Call subSetFocus_KeyControl()
                End If
                If frmPSW IsNot Nothing Then frmPSW.Dispose()
            Case F削除          '伝票削除ボタン
                frmPSW = Nothing
                If gintIni伝票削除Pass > 0 Then
                    frmPSW = New FrmPassWard.frmPassW
                    frmPSW.ShowDialog()
                End If
                If gintIni伝票削除Pass = 0 OrElse
                    frmPSW.DialogResult = Windows.Forms.DialogResult.Yes Then

                    genmMode = 処理Mode.削除
                    Call sub処理区分画面設定(genmMode)
                    mblnFkeyUse(F検索) = True  '伝票検索Ｆ１１を有効とする
                    mblnFkeyUse(Fフリー) = False   'シークレット 
                    Call subFkey_Function()
                    Call subSetFocus_KeyControl()
                End If
                If frmPSW IsNot Nothing Then frmPSW.Dispose()
            Case F印刷
                ' The selected index plus 1 gives 1 or 2 for the first two entries; index 2 gives
                ' 3, which then becomes 11.
                Dim intType As Integer = cboKUBUN.SelectedIndex + 1

                If intType > 2 Then
                    intType += 8
                End If

                Dim strSQL As String
                ' New mode prints from the entered store. The other modes print the displayed slip
                ' and refuse when the grid has no rows.
                If genmMode = 処理Mode.新規 Then
                    strSQL = fncMakePrintSQL_振分(fncCheck_CInt(txtTenpo.Text))
                Else
                    If mrsMeisai.RowCount < 1 Then
                        Dim msg As String
                        msg = "印刷する伝票データを検索、選択し、" &
                            " 表示してから行います。"
                        MessageBox.Show(msg,
                            "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    strSQL = fncMakeNowSQL_振分()
                End If

                Me.Cursor = Cursors.WaitCursor

                ' The print flag is updated only after a successful print; the progress bar and
                ' message line are cleared in either case.
                If fncPrint_振分(CntFP, strSQL) Then
                    Me.Refresh()
                    Call fncUpdatePrintFlg(CntFP)
                End If
                Me.Refresh()
                Me.Cursor = Cursors.Default
                Me.CntFP.mcntFPintPbar(0) = 0

                Call CntFP.cntsubFP_Disp(6)
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)

                Call subSetFocus_KeyControl()

            Case F検索         '伝票検索ボタン
                Dim intS_DATE As Integer = 0
                ' In new mode the chosen slip is read as an order slip with the returned date. In
                ' change and delete modes it is read as a stored purchase slip through gobjSITZ.
                If fnc検索_FrmDENP_GET(genmMode, intS_DATE) = True Then
                    If genmMode = 処理Mode.新規 Then
                        If fncGet_1発注伝票(intS_DATE) = True Then
                            Call subDisp_1発注伝票()
                        End If
                    Else
                        If gobjSITZ.FncSITZ_DATA_Get = True Then
                            Call sub表示_1仕入伝票()
                        End If
                    End If
                End If

            Case F実行         '実行（主にマスタの更新）
                If mblnDoubleAction = True Then Exit Sub

                ' Moving focus to the panel first makes the current field raise its Leave and
                ' Validating events before the run uses the entered values.
                Me.CntFP.Focus()
                lblTDkei.ForeColor = Color.Black

                lblTDkei.Refresh()
                '実行処理は、クラス(フォームのＭＤＩChild)起動時、ファクションキー操作で実行

                If fnc実行処理(genmMode) = True Then
                    If genmMode = 処理Mode.新規 Then
                        txtDenp.Text = ""
                        txtDenp.Refresh()

                    End If

                    ' Only a successful run clears the screen; on failure the entries stay for
                    ' correction, and the double-action flag is cleared either way.
                    Call sub画面初期化(False)
                    gblnFlgGuidMsg残す = True

                    Call subSetFocus_KeyControl()


                End If
                mblnDoubleAction = False
            Case F担当          '取消し(フィールドクリア)
                mblnChk_Cancel = False

                ' Same call subTANTO_Get makes when a staff code is rejected.
                Call fnc検索ByMasterGet(-14, Nothing)
                Call CntFP.cntsubFP_Disp(1)

                Call subSetFocus_KeyControl()
            Case F印刷ｸﾘｱ
                Dim intRtn As DialogResult
                Dim strM As String
                strM = "伝票印刷対象となっているデータを" & vbNewLine &
                    "　　印刷対象外に変更します。よろしいですか？"
                ' No is the default button, so an accidental Enter leaves the print flags
                ' unchanged.
                intRtn = MessageBox.Show(strM,
                    "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                    MessageBoxDefaultButton.Button2)

                If intRtn = DialogResult.Yes Then
                    If fncUpdatePrintFlg(CntFP) = True Then
                        CntFP.mcntFPstrMsg = " 伝票印刷対象データを対象外に変更しました"
                    Else
                        CntFP.mcntFPstrMsg = " 印刷済フラグの更新処理に失敗しました"
                    End If
                    CntFP.cntsubFP_Disp(5)
                    CntFP.Refresh()
                End If
                CntFP.cntsubFP_Disp(1)
            Case F設定          '設定
                Dim frmSetting As frmH0322WS_設定

                frmSetting = New frmH0322WS_設定
                frmSetting.ShowDialog()
                ' On Yes the current item settings are saved, read back and applied before the
                ' screen is reset. The reset uses True, so the F-key set and grid are kept.
                If frmSetting.DialogResult = Windows.Forms.DialogResult.Yes Then
                    Call subSaveMyXML()
                    Call subXml_画面定義_Read()
                    Call subXml_to_項目Data()
                    Call sub画面項目セット処理()
                    Call sub画面初期化(True)
                End If
                frmSetting.Dispose()
                frmSetting = Nothing
                Call CntFP.cntsubFP_Disp(1)
                Call subSetFocus_KeyControl()

        End Select
    End Sub

    ''' <summary>
    ''' Copies each key item's settings from gudt項目 into the screen definition, one line per item
    ''' via fncMake1Line. It then overwrites the XML file in the system default encoding.
    ''' </summary>
    Private Sub subSaveMyXML()
        Dim swXML As System.IO.StreamWriter
        Dim serXML As System.Xml.Serialization.XmlSerializer
        Dim strXml設定パス As String

        strXml設定パス = gstrAPL_PATH & C_FILE_MyXML

        swXML = New System.IO.StreamWriter(strXml設定パス,
            False, System.Text.Encoding.Default)

        serXML = New System.Xml.Serialization.XmlSerializer(
            GetType(XmlData))

        With mXml画面定義
            .Xml区分 = fncMake1Line(gudt項目(KeyCtrl.区分))
            .Xml委託仕入 = fncMake1Line(gudt項目(KeyCtrl.委託仕入))
            .Xml伝票印刷 = fncMake1Line(gudt項目(KeyCtrl.伝票印刷))
            .Xml店舗 = fncMake1Line(gudt項目(KeyCtrl.店舗))
            .Xml仕入先 = fncMake1Line(gudt項目(KeyCtrl.仕入先))
            .Xml備考 = fncMake1Line(gudt項目(KeyCtrl.備考))
            .Xml担当者 = fncMake1Line(gudt項目(KeyCtrl.担当者))
            .Xml処理日付 = fncMake1Line(gudt項目(KeyCtrl.処理日付))
            .Xml伝票日付 = fncMake1Line(gudt項目(KeyCtrl.伝票日付))
            .Xml伝票番号 = fncMake1Line(gudt項目(KeyCtrl.伝票番号))
            .Xml発注伝番 = fncMake1Line(gudt項目(KeyCtrl.発注伝番))
        End With

        serXML.Serialize(swXML, mXml画面定義)

        swXML.Close()

    End Sub

    ''' <summary>
    ''' Colors the form, key panel and tail panel for the mode and sets the mode label. The grid is
    ''' read-only only in delete mode, and the order slip number is editable only in new mode.
    ''' </summary>
    Private Sub sub処理区分画面設定(ByVal enmMode As 処理Mode)

        Select Case enmMode
            Case 処理Mode.新規
                Me.BackColor = gcolB新規
                pnlKey.BackColor = gcolB新規
                pnlTAIL.BackColor = gcolB新規
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF新規
                lbl処理区分.Text = gstr新規処理
                mrsMeisai.ReadOnly = False
                txtH_Denp.Enabled = True
            Case 処理Mode.変更
                Me.BackColor = gcolB変更
                pnlKey.BackColor = gcolB変更
                pnlTAIL.BackColor = gcolB変更
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF変更
                lbl処理区分.Text = gstr変更処理
                mrsMeisai.ReadOnly = False
                txtH_Denp.Enabled = False
            Case 処理Mode.削除
                Me.BackColor = gcolB削除
                pnlKey.BackColor = gcolB削除
                pnlTAIL.BackColor = gcolB削除
                lbl処理区分.Text = gstr新規処理
                lbl処理区分.ForeColor = gcolF削除
                lbl処理区分.Text = gstr削除処理
                mrsMeisai.ReadOnly = True
                txtH_Denp.Enabled = False
        End Select


    End Sub

    ''' <summary>
    ''' Both branches disable exit, new, change, delete, search and staff and enable cancel and run.
    ''' New mode allows F5 but not printing; change and delete allow printing but not F5.
    ''' </summary>
    Private Sub sub処理区分Fkey設定(ByVal enmMode As 処理Mode)

        Select Case enmMode
            Case 処理Mode.新規
                mblnFkeyUse(F終了) = False
                mblnFkeyUse(F中止) = True
                mblnFkeyUse(Fフリー) = True
                mblnFkeyUse(F新規) = False
                mblnFkeyUse(F変更) = False
                mblnFkeyUse(F削除) = False
                mblnFkeyUse(F印刷) = False
                mblnFkeyUse(F検索) = False '伝票検索
                mblnFkeyUse(F実行) = True '実行
                mblnFkeyUse(F担当) = False
                mblnFkeyUse(F設定) = False   '設定

            Case 処理Mode.変更, 処理Mode.削除

                mblnFkeyUse(F終了) = False
                mblnFkeyUse(F中止) = True
                mblnFkeyUse(Fフリー) = False
                mblnFkeyUse(F新規) = False
                mblnFkeyUse(F変更) = False
                mblnFkeyUse(F削除) = False
                mblnFkeyUse(F印刷) = True
                mblnFkeyUse(F検索) = False '伝票検索
                mblnFkeyUse(F実行) = True '実行
                mblnFkeyUse(F担当) = False
                mblnFkeyUse(F設定) = False   '設定

        End Select

        Call subFkey_Function()

    End Sub
    ''' <summary>
    ''' Looks up the staff code held in header slot 8. An unknown code writes an error into slot 9
    ''' and reopens staff selection. With blnCheck True, a staff member whose password is nonzero
    ''' must enter a matching password. The header is redrawn and the cancel flag cleared in every
    ''' case.
    ''' </summary>
    Private Sub subTANTO_Get(blnCheck As Boolean)


        mblnERR_On = True

        If mblnChk_Cancel = False Then
            Dim lngTANTO As Long
            Dim blnRtn As Boolean
            Dim strMsg As String


            lngTANTO = CLng(CntHP.mcntHP_NAME(8))

            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lngTANTO
            blnRtn = gobjTanto.fncTANTO_Check()

            If blnRtn = False Then
                CntHP.mcntHP_NAME(9) = "担当者未登録"
                mblnERR_On = True
                Call fnc検索ByMasterGet(-14, Nothing)
            Else
                If blnCheck = False Then
                    Call subTANTO_OK(lngTANTO)
                Else
                    If gobjTanto.mintPassWord = 0 Then
                        Call subTANTO_OK(lngTANTO)
                    Else
                        Call gobjPassWord.ShowDialog()
                        If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                            Call subTANTO_OK(lngTANTO)
                        Else
                            strMsg = "パスワードが違います。担当者" &
                            "入力できません"
                            MessageBox.Show(strMsg,
                                            "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            mblnERR_On = True
                            Call fnc検索ByMasterGet(-14, Nothing)
                        End If
                    End If
                End If
            End If
        End If

        Me.CntHP.mcntHP_Disp()

        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Accepts the staff member: the code is shown with five digits, so 42 becomes 00042. The code
    ''' and level are stored globally, which FormClosed later writes to the settings, and the error
    ''' flag is cleared.
    ''' </summary>
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)

        CntHP.mcntHP_NAME(8) = Format(lngTANTO, "00000")
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name

        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTanto.mintLevel
        mblnERR_On = False

    End Sub
End Class
