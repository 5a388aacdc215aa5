' Registers, changes or deletes a purchase slip, and sets up this screen's items from an XML
' definition file. fnc実行処理 runs its checks in a fixed order and aborts on the first one that
' fails. It then builds the records, loads context into gobjSITZ and calls the insert, update or
' delete routine. For a new slip that carries an order slip number, JYTZM and KOSI are also
' updated in the same Oracle transaction, which is committed only if every step succeeded. The
' rest configures the header, footer and grid, maps each KeyCtrl index to its control, and moves
' focus on Enter.
Imports GrapeCity.Win.MultiRow

Partial Public Class frmH0322WS
    Inherits System.Windows.Forms.Form

#Region "   実行処理"
    ''' <summary>
    ''' Returns True only when the database operation succeeds; every check failure or a No on the
    ''' confirmation returns False before any record is built or written.
    ''' </summary>
    Private Function fnc実行処理(enmMode As 処理Mode) As Boolean
        Dim blnParamProc As Boolean
        Dim udtRtn As DialogResult
        Dim strMsg As String = ""
        Dim strProc As String = ""
        Dim int総合計額 As Integer
        '
        int総合計額 = fncCheck_CInt(txtGoukei.Text)
        ' Set before any check, so it is already True even when a check below returns early.
        mblnDoubleAction = True
        If mblnFlgMrsNG Then
            strMsg = "正しくない入力値があります。 処理を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' A grid holding a single row counts as no detail entered; the code below also leaves the
        ' last grid row out (UpDateJYTZM stops at RowCount - 2).
        If mrsMeisai.RowCount = 1 Then
            strMsg = "データが完全に入力されていません。 処理を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        '-------------------------------------------------------------------------------
        '   エラーキャラクター(全MR) チェック
        '-------------------------------------------------------------------------------
        If enmMode <> 処理Mode.削除 Then
            '項目チェック
            If fncCheck_HeddaKeyValue() = False Then Return False
            '
            If CheckErrChar() > 0 Then Return False
        End If
        '合計チェック
        If gintIni合計検証 <> 0 Then
            ' Runs only when the total-check setting is non-zero; for example, an entered 10800
            ' against a computed 10500 aborts and puts focus back on the total box.
            If int総合計額 <> mint総合計額 Then
                strMsg = "伝票合計額が計算額と異なります。" & vbNewLine & _
                    "      処理を中止します。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtGoukei.Focus()
                Return False
            End If
        End If
        'チェック
        If enmMode = 処理Mode.新規 Then
            ' In new mode an existing slip with the same key blocks registration, so a slip number
            ' cannot be registered twice.
            If fncGetDenpCount(True) > 0 Then
                strMsg = "既にこの伝票はあります。 処理を中止します。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
        '---------------------------------------------------------------------------
        '   実行確認
        '---------------------------------------------------------------------------
        If gblnIni実行chk Then
            ' strProc is filled only here, so with confirmation turned off the progress text at
            ' the footer starts with a blank mode name.
            Select Case enmMode
                Case 処理Mode.新規 : strProc = "　新規登録処理　"
                Case 処理Mode.変更 : strProc = "　変更登録処理　"
                Case 処理Mode.削除 : strProc = "　削除処理　"
            End Select
            strMsg = strProc & "を実行してもいよろしいですか？　"
            udtRtn = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If udtRtn = DialogResult.No Then Return False
        End If
        '
        '   更新処理

        '   仕入データ作成（更新用records作成)
        CntFP.mcntFPstrMsg = strProc & " 実行中・・・"
        ' Refresh forces the footer to repaint before the record building below runs on the UI
        ' thread.
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()
        ' A negative result means the record build failed; the footer message is cleared so no
        ' stale "running" text stays on screen.
        If fncMake仕入Data(genmMode) < 0 Then
            strMsg = "実行時のデータチェックで失敗しました。 処理を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
            Return False
        End If
        ' The last detail index is RowCount - 1; for example, a grid of 6 rows gives 5.
        With gobjSITZ
            .mintTNMTNO = gintIni端末
            .mlngTANTO = CLng(txtTanto.Text)
            .mintKaisya = gintIni会社
            .mstrPGMID = gstrPGMID
            .mintM_udt_Max = mrsMeisai.RowCount - 1
            .mintMB_udt_Max = .mudtMB.Length - 1
            .mintM_Raed_Max = gintReadMax
            .mudtT = gudtGoukei
        End With
        '
        '
        Dim intH_Denp As Integer
        ' Each mode calls a different gobjSITZ routine; only the new-mode branch commits or rolls
        ' back here.
        Select Case enmMode
            Case 処理Mode.新規
                ' Chained updates run only after the insert succeeds, and all of them share
                ' gobjSITZ.mtrnOracle so they can be committed or rolled back together.
                blnParamProc = gobjSITZ.FncSITZ_Insert_Syori(False)
                If blnParamProc = True Then
                    intH_Denp = fncCheck_CInt(txtH_Denp.Text)
                    ' A blank or zero order slip number skips the JYTZM and KOSI updates, and the
                    ' insert result alone decides the commit.
                    If intH_Denp > 0 Then
                        blnParamProc = UpDateJYTZM(intH_Denp, gobjSITZ.mtrnOracle)
                        If blnParamProc = True Then
                            ' A negative return from UpDate_KOSI is treated as failure, which
                            ' leads to the rollback below.
                            If gobjHttzm.UpDate_KOSI(gobjHttzm.gudtKey, 1, gobjSITZ.mtrnOracle) < 0 Then
                                blnParamProc = False
                            End If
                        End If
                    End If
                End If
                ' Any failure in the chain rolls back the whole transaction, including the slip
                ' insert.
                If blnParamProc = True Then
                    gobjSITZ.mtrnOracle.Commit()
                Else
                    gobjSITZ.mtrnOracle.Rollback()
                End If
                strMsg = "伝票番号 :   " & txtDenp.Text & " を新規登録しました。"
            Case 処理Mode.変更
                ' Change and delete get no commit or rollback in this method.
                blnParamProc = gobjSITZ.FncSITZ_Update_Syori()
                strMsg = "伝票番号 :   " & txtDenp.Text & " を変更登録しました。"
            Case 処理Mode.削除
                blnParamProc = gobjSITZ.FncSITZ_Delete_Syori()
                strMsg = "伝票番号 :   " & txtDenp.Text & " を削除しました。"
        End Select
        ' Success is reported in the footer only; failure shows a dialog and clears the footer.
        If blnParamProc = True Then
            CntFP.mcntFPstrMsg = strMsg
            CntFP.cntsubFP_Disp(5)
        Else
            strMsg = "伝票番号 :   " & txtDenp.Text & " の登録(削除)に失敗しました。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
        End If
        Return blnParamProc
    End Function
    '----------------------------------------------
    '   入荷状況を更新
    '----------------------------------------------
    Private Function UpDateJYTZM(intH_Denp As Integer, _
        Optional ByVal oraTransaction As Oracle.DataAccess.Client.OracleTransaction = Nothing) As Boolean
        ' Updates arrival status in JYTZM for each live detail line of the given order slip inside
        ' the caller's transaction, and stops at the first failed write.
        Dim strSQL As String
        Dim intGyo As Integer = 0
        Dim intMRow As Integer = 0
        '
        For intRow As Integer = intMRow To mrsMeisai.RowCount - 2
            intGyo = gudtMeisai(intRow + 1).intHGyo
            ' Only lines not flagged for deletion and with a remaining quantity of 0 are updated;
            ' partly received lines keep their status.
            If gudtMeisai(intRow + 1).intchkDelete = 0 _
                AndAlso CInt(mrsMeisai(intRow, "ZANSUU").Value) = 0 Then
                strSQL = MakeSQL_UpDateJYTZM(intH_Denp, intGyo, intRow)
                ' Returning False at once leaves earlier writes pending in the transaction, and
                ' the caller then rolls it back.
                If oraWrite(strSQL, oraTransaction) < 0 Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' The update statement is built by string concatenation with the order number and line number
    ''' as numeric literals.
    ''' </summary>
    Private Function MakeSQL_UpDateJYTZM(intH_Denp As Integer, intGyo As Integer, intMRow As Integer) As String
        Dim strSQL As New Text.StringBuilder
        '
        strSQL.AppendLine(" update JYTZM set")
        ' Dates go in as yyyyMMdd numbers and the time as HHmmss, all taken from the current
        ' clock.
        strSQL.AppendLine("  HENDATE = " & Format(Now, "yyyyMMdd"))
        strSQL.AppendLine(" ,KOSDATE = " & Format(Now, "yyyyMMdd"))
        strSQL.AppendLine(" ,KOSTIME = " & Format(Now, "HHmmss"))
        strSQL.AppendLine(" ,TNMTNO = " & gintIni端末.ToString)
        strSQL.AppendLine(" ,PGMID  = '" & gstrPGMID & "'")
        ' EDATE takes the slip's processing date from gobjSITZ, and the where clause matches only
        ' rows whose EDATE is still 0, so a line already marked is not updated again.
        strSQL.AppendLine(" ,EDATE  = " & gobjSITZ.mudtKey.intS_DATE.ToString)
        strSQL.AppendLine(" where KAISYA = " & gintIni会社.ToString)
        ' All of these conditions must hold, so only open rows of this company that have an order
        ' date but no other completion marks are updated.
        strSQL.AppendLine("   and ENDFLAG = 0 ")
        strSQL.AppendLine("   and UDATE   = 0 ")
        strSQL.AppendLine("   and HDATE   > 0 ")
        strSQL.AppendLine("   and EDATE   = 0 ")
        strSQL.AppendLine("   and DCSVDATE = 0 ")
        strSQL.AppendLine("   and HADENP = " & intH_Denp.ToString)
        strSQL.AppendLine("   and HAGYO = " & intGyo.ToString)
        '
        Return strSQL.ToString
    End Function
#End Region
#Region "   画面定義処理"
    ''' <summary>
    ''' Each focus handler writes a guide message into footer slot 5.
    ''' </summary>
    Private Sub txtUnsou_GotFocus(sender As Object, e As EventArgs) Handles txtUnsou.GotFocus
        CntFP.mcntFPstrMsg = "運送費を入力してください"
        CntFP.cntsubFP_Disp(5)
    End Sub
    Private Sub txtTAX_GotFocus(sender As Object, e As EventArgs) Handles txtTAX.GotFocus
        CntFP.mcntFPstrMsg = "消費税額を入力してください"
        CntFP.cntsubFP_Disp(5)
    End Sub
    Private Sub txtGoukei_GotFocus(sender As Object, e As EventArgs) Handles txtGoukei.GotFocus
        ' A read-only total is computed elsewhere, so the guide tells the user it cannot be typed.
        If txtGoukei.ReadOnly Then
            CntFP.mcntFPstrMsg = "伝票合計額の入力は出来ません"
        Else
            CntFP.mcntFPstrMsg = "伝票合計額を入力してください"
        End If
        CntFP.cntsubFP_Disp(5)
    End Sub
    Private Sub txtGoukei_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGoukei.KeyDown
        ' When the total is editable, Enter sends focus straight to the 実行 key instead of the next
        ' control.
        If txtGoukei.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            CntFP.cntsubFP_Focus(F実行)
        End If
    End Sub
    ''' <summary>
    ''' Changing either tax or freight recomputes all totals once the value has been validated.
    ''' </summary>
    Private Sub subTAX_Validated(sender As Object, e As EventArgs) Handles txtTAX.Validated, txtUnsou.Validated
        subTotal_ALL()
    End Sub
    '----------------------------------------------
    '   項目１行作成
    '----------------------------------------------
    Private Function fncMake1Line(ByVal udt項目Data As 項目) As String
        Dim strWk As String
        strWk = udt項目Data.strName
        strWk = strWk & "," & Format(udt項目Data.intLevel, "0000")
        strWk = strWk & "," & Format(udt項目Data.intInit, "0000")
        strWk = strWk & "," & Format(udt項目Data.intIndex, "0000")
        strWk = strWk & "," & Format(udt項目Data.intTabStop, "0000")
        strWk = strWk & "," & Format(udt項目Data.intFocus, "00000")
        strWk = strWk & "," & udt項目Data.strNewSet.PadLeft(8)
        strWk = strWk & "," & udt項目Data.strMemo1
        strWk = strWk & "," & udt項目Data.strMemo2
        Return strWk
    End Function
    '----------------------------------------------
    '   ヘッダー部コントロール初期化処理
    '----------------------------------------------
    Private Sub subInit_HeadPanel()
        ' Fills the nine header slots with title, program id, version and the store, terminal and
        ' staff labels with their values.
        With CntHP
            .mcntHP_Init()
            .mcntHP_NAME(0) = mXml画面定義.XmlTitle
            .mcntHP_NAME(1) = gstrPGMID
            .mcntHP_NAME(2) = gstrVER
            .mcntHP_NAME(3) = "店舗番号:"
            .mcntHP_NAME(4) = gintIni店舗.ToString()
            .mcntHP_NAME(5) = "端末番号:"
            .mcntHP_NAME(6) = gintIni端末.ToString()
            .mcntHP_NAME(7) = "担当者:"
            .mcntHP_NAME(8) = glngIni担当者.ToString()
        End With
        With Me
            .MaximizeBox = False                                '最大化表示ボタン使用可(可:True 不可:False)
            .MinimizeBox = False                                '最小化表示ボタン使用可(可:True 不可:False)
            .ControlBox = False                                 'コントロールボックス表示(可:True   不可:False)
            .StartPosition = FormStartPosition.CenterScreen     '画面中央表示で起動
            .KeyPreview = True                                  'フォームでキーイベントを処理するか(あらゆるキーイベント故)(処理する:True   しない:False)
            .Text = Space(1)                                    'タイトル
            .SizeGripStyle = SizeGripStyle.Hide                 'フォームのサイズ変更ハンドルの表示(表示:Show  表示しない:Hide   自動:[Auto])
            .FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            .lblPrnTitle.BorderStyle = BorderStyle.None
            .lblPrinter.BorderStyle = BorderStyle.None
            .lbl処理区分.BorderStyle = BorderStyle.None
        End With
        With Me
            ' Tag holds each control's KeyCtrl index, and mctrlKey maps the index back to the
            ' control, so key handling can go both ways.
            .cboKUBUN.Tag = KeyCtrl.区分                        'KeyDownイベント用
            .chkItaku.Tag = KeyCtrl.委託仕入                    'KeyDownイベント用
            .chkPrint.Tag = KeyCtrl.伝票印刷                    'KeyDownイベント用
            .txtTenpo.Tag = KeyCtrl.店舗                        'KeyDownイベント用
            .txtSiire.Tag = KeyCtrl.仕入先                      'KeyDownイベント用
            .txtBiko.Tag = KeyCtrl.備考                         'KeyDownイベント用
            .txtTanto.Tag = KeyCtrl.担当者                      'KeyDownイベント用
            .txtSDate.Tag = KeyCtrl.処理日付                    'KeyDownイベント用
            .txtDDate.Tag = KeyCtrl.伝票日付                    'KeyDownイベント用
            .txtDenp.Tag = KeyCtrl.伝票番号                     'KeyDownイベント用
            .txtH_Denp.Tag = KeyCtrl.発注伝番                   'KeyDownイベント用
            mctrlKey(KeyCtrl.区分) = .cboKUBUN
            mctrlKey(KeyCtrl.委託仕入) = .chkItaku
            mctrlKey(KeyCtrl.伝票印刷) = .chkPrint
            mctrlKey(KeyCtrl.店舗) = .txtTenpo
            mctrlKey(KeyCtrl.仕入先) = .txtSiire
            mctrlKey(KeyCtrl.備考) = .txtBiko
            mctrlKey(KeyCtrl.担当者) = .txtTanto
            mctrlKey(KeyCtrl.処理日付) = .txtSDate
            mctrlKey(KeyCtrl.伝票日付) = .txtDDate
            mctrlKey(KeyCtrl.伝票番号) = .txtDenp
            mctrlKey(KeyCtrl.発注伝番) = .txtH_Denp
        End With
    End Sub
    '----------------------------------------------
    '   フッダー部コントロール初期処理
    '----------------------------------------------
    Private Sub subInit_FuncPanel(ByRef blnFkeyUse() As Boolean)
        ' Defines label, caption and colours for each function key; at the start only 終了, slot 0,
        ' 担当, 印刷ｸﾘｱ and 設定 are enabled.
        Dim intI As Integer
        '
        With CntFP
            .mcntFP_Init()                                  '初期処理
            .mcntFPintF_FUNC(0) = True
            .mcntFPintF_FUNC(F終了) = True
            .mcntFPstrL_NAME(F終了) = "F1"
            .mcntFPstrB_NAME(F終了) = "終了"
            .mcntFPcolBColor(F終了) = Color.LightCoral
            .mcntFPcolFColor(F終了) = Color.Black

            .mcntFPintF_FUNC(F中止) = False
            .mcntFPstrL_NAME(F中止) = "F3"
            .mcntFPstrB_NAME(F中止) = "中止"
            .mcntFPcolBColor(F中止) = Color.LightPink
            .mcntFPcolFColor(F中止) = Color.Red

            .mcntFPintF_FUNC(Fフリー) = False
            .mcntFPstrL_NAME(Fフリー) = "F5"
            .mcntFPstrB_NAME(Fフリー) = "入荷検索"
            .mcntFPcolBColor(Fフリー) = gcolBフリー
            .mcntFPcolFColor(Fフリー) = gcolFフリー

            .mcntFPintF_FUNC(F新規) = False
            .mcntFPstrL_NAME(F新規) = "F6"
            .mcntFPstrB_NAME(F新規) = "新規"
            .mcntFPcolBColor(F新規) = gcolB新規
            .mcntFPcolFColor(F新規) = gcolF新規

            .mcntFPintF_FUNC(F変更) = False
            .mcntFPstrL_NAME(F変更) = "F7"
            .mcntFPstrB_NAME(F変更) = "変更"
            .mcntFPcolBColor(F変更) = gcolB変更
            .mcntFPcolFColor(F変更) = gcolF変更

            .mcntFPintF_FUNC(F削除) = False
            .mcntFPstrL_NAME(F削除) = "F8"
            .mcntFPstrB_NAME(F削除) = "削除"
            .mcntFPcolBColor(F削除) = gcolB削除
            .mcntFPcolFColor(F削除) = gcolF削除

            .mcntFPintF_FUNC(F印刷) = False
            .mcntFPstrL_NAME(F印刷) = "F9"
            .mcntFPstrB_NAME(F印刷) = "振分表"
            .mcntFPcolBColor(F印刷) = gcolB印字
            .mcntFPcolFColor(F印刷) = gcolF印字

            .mcntFPintF_FUNC(F検索) = False
            .mcntFPstrL_NAME(F検索) = "F11"
            .mcntFPstrB_NAME(F検索) = "検索"
            .mcntFPcolBColor(F検索) = Color.LightGray
            .mcntFPcolFColor(F検索) = Color.Black

            .mcntFPintF_FUNC(F実行) = False
            .mcntFPstrL_NAME(F実行) = "F12"
            .mcntFPstrB_NAME(F実行) = "実行"
            .mcntFPcolBColor(F実行) = Color.WhiteSmoke
            .mcntFPcolFColor(F実行) = Color.DarkGreen

            .mcntFPintF_FUNC(F担当) = True
            .mcntFPstrL_NAME(F担当) = "F1 "
            .mcntFPstrB_NAME(F担当) = "担当者"
            .mcntFPcolBColor(F担当) = Color.LightGray
            .mcntFPcolFColor(F担当) = Color.Black

            .mcntFPintF_FUNC(F印刷ｸﾘｱ) = True
            .mcntFPstrL_NAME(F印刷ｸﾘｱ) = "F3 "
            .mcntFPstrB_NAME(F印刷ｸﾘｱ) = "印刷ｸﾘｱ"
            .mcntFPcolBColor(F印刷ｸﾘｱ) = Color.LightPink
            .mcntFPcolFColor(F印刷ｸﾘｱ) = Color.Red

            .mcntFPintF_FUNC(F設定) = True
            .mcntFPstrL_NAME(F設定) = "F5 "
            .mcntFPstrB_NAME(F設定) = "設定"
            .mcntFPcolBColor(F設定) = Color.LightGray
            .mcntFPcolFColor(F設定) = Color.Black
            '
            For intI = 1 To C_MAX_Fkey
                blnFkeyUse(intI) = .mcntFPintF_FUNC(intI)
            Next
        End With
    End Sub
    '--------------------------------------------
    'マルチＲＯＷスプレットプロパティー設定処理
    '--------------------------------------------
    Private Sub subSet_MrsPropaty()
        ' Enter moves to the next cell, and typing starts editing without a separate edit key.
        Dim mrs仕入 As GrapeCity.Win.MultiRow.GcMultiRow = mrsMeisai
        '
        mrs仕入.ShortcutKeyManager.Register(GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell, Keys.Enter)
        mrs仕入.EditMode = GrapeCity.Win.MultiRow.EditMode.EditOnKeystrokeOrShortcutKey
        mrs仕入.AllowUserToAddRows = False              '行追加禁止(見えなくしただけ--)
    End Sub
    '----------------------------------------------
    '   画面定義 情報の読込み処理（XMLファイル)
    '----------------------------------------------
    Private Sub subXml_画面定義_Read()
        ' Loads the screen definition XML with the system default encoding, then fills gudt項目 and
        ' applies it to the controls.
        Dim strXmlFile As String
        Dim srXML As IO.StreamReader
        Dim objSerializer As System.Xml.Serialization.XmlSerializer
        '
        strXmlFile = gstrAPL_PATH & C_FILE_MyXML
        objSerializer = New System.Xml.Serialization.XmlSerializer(GetType(XmlData))
        srXML = New IO.StreamReader(strXmlFile, System.Text.Encoding.Default)

        ' Any exception in deserializing, splitting fields or applying attributes closes the
        ' reader, shows a message and ends the whole application.
        Try
            mXml画面定義 = CType(objSerializer.Deserialize(srXML), XmlData)
            srXML.Close()
            subXml_to_項目Data()
            sub画面項目セット処理()
            Exit Sub
        Catch ex As Exception
            srXML.Close()
            Dim strMsg As String
            strMsg = "運用設定情報の取得エラー" & vbNewLine & "プログラムを終了します"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End Try

    End Sub
    '画面定義部情報の取得 XMLからのデータを項目Dateの書式にセット
    Private Sub subXml_to_項目Data()
        ' Slots 0 and 1 hold the title and printer name; each field after them is one
        ' comma-separated string split into its own item definition.
        gudt項目(0).strName = mXml画面定義.XmlTitle         '画面タイトル(Index = 0)
        gudt項目(1).strName = mXml画面定義.XmlMyPrinter     '画面プリンタ名(Index = 1)
        'ここから画面項目
        Dim strData() As String
        strData = Split(mXml画面定義.Xml区分, ",")
        sub各項目定義変換処理(strData, KeyCtrl.区分)
        strData = Split(mXml画面定義.Xml委託仕入, ",")
        sub各項目定義変換処理(strData, KeyCtrl.委託仕入)
        strData = Split(mXml画面定義.Xml伝票印刷, ",")
        sub各項目定義変換処理(strData, KeyCtrl.伝票印刷)
        strData = Split(mXml画面定義.Xml店舗, ",")
        sub各項目定義変換処理(strData, KeyCtrl.店舗)
        strData = Split(mXml画面定義.Xml仕入先, ",")
        sub各項目定義変換処理(strData, KeyCtrl.仕入先)
        strData = Split(mXml画面定義.Xml備考, ",")
        sub各項目定義変換処理(strData, KeyCtrl.備考)
        strData = Split(mXml画面定義.Xml担当者, ",")
        sub各項目定義変換処理(strData, KeyCtrl.担当者)
        strData = Split(mXml画面定義.Xml処理日付, ",")
        sub各項目定義変換処理(strData, KeyCtrl.処理日付)
        strData = Split(mXml画面定義.Xml伝票日付, ",")
        sub各項目定義変換処理(strData, KeyCtrl.伝票日付)
        strData = Split(mXml画面定義.Xml伝票番号, ",")
        sub各項目定義変換処理(strData, KeyCtrl.伝票番号)
        strData = Split(mXml画面定義.Xml発注伝番, ",")
        sub各項目定義変換処理(strData, KeyCtrl.発注伝番)
    End Sub
    ''' <summary>
    ''' Expects at least nine comma-separated fields in the order fncMake1Line writes them; fewer
    ''' fields or a non-numeric number field throws, and subXml_画面定義_Read catches it.
    ''' </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        With gudt項目(intI)
            .strName = strData(0)
            .intLevel = CInt(strData(1))
            .intInit = CInt(strData(2))
            .intIndex = CInt(strData(3))
            .intTabStop = CInt(strData(4))
            .intFocus = CInt(strData(5))
            .strNewSet = strData(6).Trim
            ' Memo1 is trimmed on both sides and Memo2 only at the end, so any leading spaces in
            ' Memo2 are kept.
            .strMemo1 = strData(7).Trim.TrimEnd()
            .strMemo2 = strData(8).TrimEnd()
        End With
    End Sub
    '----------------------------------------------
    ' 画面項目属性セット処理
    '----------------------------------------------
    Private Sub sub画面項目セット処理()
        ' The two checkboxes have no caption label, so Nothing is passed for it.
        With Me
            subSet画面項目属性(KeyCtrl.区分, .lbl区分, .cboKUBUN)
            subSet画面項目属性(KeyCtrl.委託仕入, Nothing, .chkItaku)
            subSet画面項目属性(KeyCtrl.伝票印刷, Nothing, .chkPrint)
            subSet画面項目属性(KeyCtrl.店舗, .lblTenpoCD, .txtTenpo, .lblTenpoNM)
            subSet画面項目属性(KeyCtrl.仕入先, .lblSiireCD, .txtSiire, .lblSiireNM)
            subSet画面項目属性(KeyCtrl.備考, .lblBiko, .txtBiko)
            subSet画面項目属性(KeyCtrl.担当者, .lblTantoCD, .txtTanto, .lblTantoNM)
            subSet画面項目属性(KeyCtrl.処理日付, .lblSDate, .txtSDate)
            subSet画面項目属性(KeyCtrl.伝票日付, .lblDDate, .txtDDate)
            subSet画面項目属性(KeyCtrl.伝票番号, .lblDenp, .txtDenp)
            subSet画面項目属性(KeyCtrl.発注伝番, .lblH_Denp, .txtH_Denp)
        End With
    End Sub
    '
    Private Sub subSet画面項目属性(ByVal intI As Integer, _
                                ByVal lbl項目名 As Label, _
                                ByVal NnsTxt As Control, _
                       Optional ByVal lblコメント As Label = Nothing)
        ' Every control of the item is hidden first and shown only when its level is above 0, so a
        ' level of 0 or less leaves the item off the screen.
        If Not lbl項目名 Is Nothing Then lbl項目名.Visible = False
        NnsTxt.Visible = False
        If Not lblコメント Is Nothing Then lblコメント.Visible = False
        With gudt項目(intI)
            If .intLevel > 0 Then
                If Not lbl項目名 Is Nothing Then lbl項目名.Visible = True
                NnsTxt.Visible = True
                If Not lbl項目名 Is Nothing Then lbl項目名.Text = Trim(.strName)
                NnsTxt.TabIndex = .intIndex
                ' A TabStop value of 0 removes the control from tab order; any other value
                ' includes it.
                If .intTabStop = 0 Then
                    NnsTxt.TabStop = False
                Else
                    NnsTxt.TabStop = True
                End If
                If Not lblコメント Is Nothing Then lblコメント.Visible = True
                ' The total label is shown along with the supplier item, so it stays hidden
                ' whenever the supplier is hidden.
                If intI = KeyCtrl.仕入先 Then                                'ラベル1***サイズ変更の為
                    lblSOUGAKU.Visible = True                       '総額 ラベル
                End If
            End If
        End With
    End Sub

    Private Sub cboKUBUN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKUBUN.SelectedIndexChanged

        ' Types 1 and 3 are shown in red and disable the order slip number; type 0 enables it, and
        ' other types leave its Enabled state as it was.
        If cboKUBUN.SelectedIndex = 1 OrElse cboKUBUN.SelectedIndex = 3 Then
            cboKUBUN.ForeColor = Color.White
            cboKUBUN.BackColor = Color.Red
            txtH_Denp.Enabled = False

        Else
            cboKUBUN.ForeColor = Color.Black
            cboKUBUN.BackColor = Color.White
            If cboKUBUN.SelectedIndex = 0 Then
                txtH_Denp.Enabled = True
            End If
        End If
    End Sub
    '----------------------------------------------
    '   キーボードイベント
    '----------------------------------------------
    Private Sub subNextCtrl_KeyDown(sender As Object, e As KeyEventArgs) _
            Handles cboKUBUN.KeyDown, chkPrint.KeyDown, chkItaku.KeyDown
        ' Enter moves to the next control in tab order, wrapping at the end and including nested
        ' controls.
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub
    Private Sub txtH_Denp_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtH_Denp.KeyDown
        Dim strMsg As String = ""
        Dim intS_DATE As Integer = 0
        Dim lngCount As Integer = 0
        '
        If e.KeyCode <> Keys.Enter Then Exit Sub
        '
        If txtH_Denp.Text = "" OrElse txtH_Denp.Text = "0" Then
            If txtTenpo.Enabled = True Then
                txtTenpo.Focus()
            Else
                txtSiire.Focus()
            End If
            Exit Sub
        End If
        '   発注データを取得
        If fncGet_1発注伝票(intS_DATE) Then
            subDisp_1発注伝票()
        End If
    End Sub

    Private Sub txtDENP_入荷_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDENP_入荷.KeyDown
        Dim intCount As Integer = 0
        Dim strMsg As String = ""
        Dim intDenp As Integer = 0
        '
        intDenp = fncCheck_CInt(txtDENP_入荷.Text)
        If e.KeyCode <> Keys.Enter Then Exit Sub
        '
        If mrsMeisai.RowCount > 0 Then
            '   入荷データを取得
            intCount = gobjHttzm.CheckSEQ(intDenp, 1)
            If intCount = 0 Then
                strMsg = "この入荷伝票番号はありません。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDENP_入荷.Text = ""
            ElseIf intCount = 1 Then
                gobjHttzm.GetJanKosu_ByDenp(intDenp, 1)
                DispMrsKOSU()
            ElseIf intCount > 1 Then
                strMsg = "この入荷伝票番号は複数あります。" & vbNewLine & _
                    "    入荷検索で選択して下さい。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDENP_入荷.Text = ""
            End If
        End If

    End Sub

#End Region
#Region "   変数定義"

#End Region

End Class
