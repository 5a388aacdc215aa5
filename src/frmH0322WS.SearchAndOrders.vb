' Loads purchase slips and order slips into this form's header controls and MultiRow detail grid.
' It also runs the slip and master search dialogs and filters keystrokes in numeric grid cells.
' fnc検索_FrmDENP_GET fills the header from the slip dialog, and outside new mode it writes the full
' gobjSITZ key that sub表示_1仕入伝票 later displays from. For orders, fncGet_1発注伝票 reads records into
' gobjHACY and uses fncCheck同一発注日 to reject ambiguous slip numbers. subDisp_1発注伝票 then builds the
' receiving list, copies rows into gudtMeisai via subToMeisaiFromObjHacy and draws the grid. These
' methods share and overwrite gudtMeisai, gudtIniValue, gintReadMax and the key fields of gobjSITZ
' and gobjHACY, so the order of these calls matters.
Imports GrapeCity.Win.MultiRow
Partial Public Class frmH0322WS
    Inherits System.Windows.Forms.Form

#Region "パートで定義"
#Region "表示_1仕入伝票_Handle"
    ''' <summary>
    ''' Shows a purchase slip already read into gobjSITZ: detail rows go into gudtMeisai, header
    ''' controls, grid and totals are filled, key controls are locked, and focus is set by mode.
    ''' </summary>
    Private Sub sub表示_1仕入伝票()
        ' 実行確認メッセージ
        Dim strMsg As String = ""

        ' Both arrays get five spare elements beyond the read count. CopyTo starts at index 0, so
        ' element n of mudtM lands in gudtMeisai(n), and gudtMeisai must be at least as long as
        ' mudtM.
        gintReadMax = gobjSITZ.mintM_Raed_Max
        ReDim gudtMeisai(gintReadMax + 5)
        ReDim gudtIniValue(gintReadMax + 5)
        gobjSITZ.mudtM.CopyTo(gudtMeisai, 0)

        With Me
            ' Inverse of the combo mapping in fnc検索_FrmDENP_GET. Codes 1 and 2 go to indices 0 and
            ' 1, and codes of 10 or more go to code minus 9, so code 11 selects index 2 and 12
            ' selects index 3.
            If gobjSITZ.mudtKey.intKUBN >= 10 Then
                .cboKUBUN.SelectedIndex = gobjSITZ.mudtKey.intKUBN - 9
            Else
                .cboKUBUN.SelectedIndex = gobjSITZ.mudtKey.intKUBN - 1
            End If

            ' Any nonzero flag value shows as checked, not only 1.
            .chkItaku.Checked = gobjSITZ.mudtT.intITAK <> 0 ' チェックON
            .chkPrint.Checked = gobjSITZ.mudtT.intDENPR <> 0 ' チェックON
            .txtBiko.Text = gobjSITZ.mudtT.strMEMO

            ' Format applies the digit mask to the yyyymmdd integer, so 12345678 becomes
            ' "1234/56/78".
            .txtSDate.Text = Format(gobjSITZ.mudtKey.intS_DATE, "0000/00/00")
            .txtDDate.Text = Format(gobjSITZ.mudtKey.intDDATE, "0000/00/00")
            ' 担当者マスター検索(表示に関するデータがあることが前提)
            .txtTanto.Text = gudtMeisai(1).lngTANTO.ToString
            .lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, gudtMeisai(1).lngTANTO)
            ' 仕入先マスター検索
            .txtSiire.Text = gobjSITZ.mudtKey.intSIIRE.ToString
            ' Only the failure case changes the label here, to 未登録 on a red background.
            If fncGetSiireInfo(gobjSITZ.mudtKey.intSIIRE) = False Then
                .lblSiireNM.Text = "未登録"
                .lblSiireNM.BackColor = Color.Red
            End If
        End With
        ' 明細 表示
        subDisp_MrsGrid(gintReadMax, False)

        ' Header totals come from the slip's mudtT record. Line subtotals are computed from the
        ' grid afterwards.
        sub表示_合計項目(gobjSITZ.mudtT)

        ' 明細行の小計(合計)算出
        subTotal_Mrs(False)

        ' 初期表示中にMultirowのRowのSelectableを設定すると、その後の処理が安定しない
        ' ため、ここで操作不要なRowやセルを非活性にする
        With Me
            ' In change mode txtDDate and txtDenp stay enabled. The store, supplier, kubun,
            ' processing date and consignment controls are frozen.
            .cboKUBUN.Enabled = False
            .txtTenpo.Enabled = False
            .cboTenpo.Enabled = False
            .txtSiire.Enabled = False
            .cboSiire.Enabled = False
            .txtSDate.Enabled = False
            .chkItaku.Enabled = False
        End With

        ' ファンクションキー 設定
        sub処理区分Fkey設定(genmMode)

        ' 処理区分の表示色と Fkey の設定
        lblTDkei.ForeColor = Color.Black
        lblTDkei.Refresh()

        ' Change mode moves focus straight into the grid for editing. Delete mode also disables
        ' the slip date and number, writes the prompt to the function-key panel and focuses the
        ' execute key, so F12 is the only way forward.
        If genmMode = 処理Mode.変更 Then
            ' 明細表へフォーカス
            mrsMeisai.Focus()

        ElseIf genmMode = 処理Mode.削除 Then
            ' 処理日付へフォーカス
            ' 明細表への移動をさせない
            ' Ｆ12 へのフォーカス
            With Me
                .txtDDate.Enabled = False
                .txtDenp.Enabled = False
                .CntFP.mcntFPstrMsg = " F12実行で、この伝票を削除します。"
                .CntFP.cntsubFP_Disp(5)
                .CntFP.cntsubFP_Focus(F実行)
            End With
            Exit Sub
        End If

    End Sub
#End Region

#Region "検索_FrmDENP_GET_Handle"
    ''' <summary>
    ''' Opens the slip search dialog filtered by the header's kubun, store and supplier. It returns
    ''' True only when a slip is chosen and passes the kubun rule for the mode. intS_DATE is written
    ''' only in new mode.
    ''' </summary>
    Private Function fnc検索_FrmDENP_GET(ByVal enmMode As 処理Mode, ByRef intS_DATE As Integer) As Boolean
        fnc検索_FrmDENP_GET = False

        Dim intKUBN As Integer
        ' Combo index to kubun code: index 0 gives 1, index 1 gives 2, and index 2 gives 3 + 8 =
        ' 11.
        intKUBN = cboKUBUN.SelectedIndex + 1
        If intKUBN > 2 Then intKUBN = intKUBN + 8

        ' ・１発注伝票検索
        ' 新規：発注伝票入力済検索
        ' 変更、削除：入荷伝票入力済検索
        With mobjDENP_Get
            .mcnnMate = gobjCommDB.mcnnMate
            .gintInMode = 1 '   (in) : 1：発注伝票以外
            ' New mode searches with 33; change and delete search with 37.
            .gintInDenpNo = IIf(enmMode = 処理Mode.新規, 33, 37) '(in) : 33：発注検索(仕入)
            .gintInIKaisya = gintIni会社 ' (in) : 標準処理会社
            .gintIn区分 = intKUBN ' (in,Optional) : 入力範囲(伝区)
            .gintIn処理日付 = 0 ' (in,Optional) : 入力範囲(処理日付)
            .gintIn伝票日付 = 99999999 ' (in,Optional) : 入力範囲(伝票日付)
            If .gintInDenpNo = 33 Then
                .gintIn伝票日付 = 99999999
            End If
            .gintIn店舗 = fncCheck_CInt(txtTenpo.Text) ' (in,Optional) : 入力店舗
            .glngIn担当者 = 0 ' (in,Optional) : 入力担当者
            .gintIn伝票番号 = 0 ' (in,Optional) : 入力伝票番号
            .gintIn仕入先 = fncCheck_CInt(txtSiire.Text) ' (in,Optional) : 入力仕入先
            .gstrInFoucusCtrl = "txtDDate_F" ' フォーカスするコントロール
            ' 仕入入力完了ふくめる０ 完了を除く１
            .gintIn仕入完了除外 = 1 ' (in,Optional) : 1:入荷入力完了を除く 0:すべて
        End With
        ' The dialog is modal. Its results are read from gblnOutFlag and the gintOut fields after
        ' it closes.
        mobjDENP_Get.ShowDialog()

        ' Repaints this form once the dialog has closed over it.
        Me.Refresh()

        Dim strMsg As String
        If mobjDENP_Get.gblnOutFlag = True Then
            ' 新規モード時は、発注伝票かどうかの判定をし、
            ' OKの時は、ヘッダへデータセット
            With mobjDENP_Get
                ' New mode accepts only kubun 1. It fills store, supplier and order slip number,
                ' and hands the processing date back through intS_DATE for fncGet_1発注伝票. The
                ' gobjSITZ key is not touched.
                If enmMode = 処理Mode.新規 Then
                    ' ２．発注伝票の場合、区分は１「仕入」のみ受け入れ可能。
                    ' ・発注伝票からではないので、区分に１「仕入」以外が入力されている場合
                    '　　「発注伝票からの処理は 仕入(区分01）のみです」の
                    '　　メッセージボックスを表示し、その後Return 
                    If .gintOut区分 <> 1 Then
                        strMsg = "発注伝票からの処理は 仕入(区分01）のみです。" & vbCrLf & _
                                 "この発注伝票は処理対象外です。"
                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' ヘッダーパネルの更新は行わず、Returnする
                        Return False
                    End If

                    txtTenpo.Text = .gintOut店舗.ToString
                    txtSiire.Text = .gintOut仕入先.ToString
                    txtH_Denp.Text = .gintOut伝票番号.ToString
                    intS_DATE = .gintOut処理日付
                Else
                    ' ・仕入伝票の場合
                    '　　区分３「値引」及び４「売変」の伝票入力済み「仕入伝票」は受け入れできない。
                    '　　この場合は、区分３又は４が選択されている場合
                    '    「値引（区分03）及び 売変（区分04）の伝票は参照出来ません。」 <-(02版)
                    '    「アプリケーション (MT0312) をご使用下さい。」 <-(02版)
                    '　　メッセージボックスを表示して Return する 
                    If .gintOut区分 = 3 Or .gintOut区分 = 4 Then
                        strMsg = "値引（区分03）及び 売変（区分04）の伝票は参照出来ません。" & vbCrLf & _
                                 "アプリケーション (MT0312) をご使用下さい。"
                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                    ' Both dates are shown through the same yyyymmdd mask used by sub表示_1仕入伝票.
                    txtTenpo.Text = .gintOut店舗.ToString
                    txtSiire.Text = .gintOut仕入先.ToString
                    txtDenp.Text = .gintOut伝票番号.ToString
                    txtSDate.Text = Format(.gintOut処理日付, "0000/00/00")
                    txtDDate.Text = Format(.gintOut伝票日付, "0000/00/00")

                    ' キーのセット
                    gobjSITZ.mintKaisya = gintIni会社
                    ' Writes the complete key, including intSEQ, so the slip can be read back
                    ' exactly. intKUBN keeps the raw code, such as 11, which the 10-or-more branch
                    ' in sub表示_1仕入伝票 maps back to the combo.
                    gobjSITZ.mudtKey.intKAISYA = gintIni会社
                    gobjSITZ.mudtKey.intS_DATE = .gintOut処理日付
                    gobjSITZ.mudtKey.intTENPO = .gintOut店舗
                    gobjSITZ.mudtKey.intKUBN = .gintOut区分
                    gobjSITZ.mudtKey.intSIIRE = .gintOut仕入先
                    gobjSITZ.mudtKey.intDDATE = .gintOut伝票日付
                    gobjSITZ.mudtKey.intDENP = .gintOut伝票番号
                    gobjSITZ.mudtKey.intSEQ = .gintOut連番

                End If
            End With

            ' Reached only when the dialog returned a selection that passed the kubun checks
            ' above.
            fnc検索_FrmDENP_GET = True
        Else
            fnc検索_FrmDENP_GET = False
        End If


    End Function
#End Region

#Region "検索ByMasterGet_Handle"
    ''' <summary>
    ''' Opens the shared master dialog gFrmMs_Get and returns the chosen code, or -1 when nothing is
    ''' chosen. A negative intMaster opens master abs(intMaster) but keeps the sign for the handling
    ''' after selection. For example, -14 opens master 14, then stores the code in CntHP name slot 8
    ''' and calls subTANTO_Get.
    ''' </summary>
    Private Function fnc検索ByMasterGet(ByVal intMaster As Integer, Optional ByVal lblNM As Label = Nothing) As Long
        Dim lngRtn As Long = -1
        With gFrmMs_Get
            ' The dialog object is reused between calls, so both condition sets are cleared before
            ' the current master's conditions are applied.
            .mblnInCond1_Flag = Nothing
            .mstrInCond1_Name = ""
            .mlngInCond1_From = Nothing
            .mlngInCond1_To = Nothing
            .mblnInCond2_Flag = Nothing
            .mstrInCond2_Name = ""
            .mlngInCond2_From = Nothing
            .mlngInCond2_To = Nothing

            If intMaster < 0 Then
                .mintInMaster = intMaster * -1
            Else
                .mintInMaster = intMaster
            End If

            .mintInKaisya = gintIni会社

            ' Masters 3, 5 and 8 get one labelled range condition; for example, 8 limits codes to
            ' 1 through 999999. The codes 131, 133, 136 and 138 are all redirected to master 13
            ' with a sub-master number, and 131 also limits codes to 100 through 199.
            Select Case .mintInMaster
                Case 3
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "店舗:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 999
                Case 5
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "部門:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 9999
                Case 8
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "仕入先:"
                    .mlngInCond1_From = 1
                    .mlngInCond1_To = 999999
                Case 131      ' 2002/03/01
                    .mintInMaster = 13
                    .mintInMasterSub = 0
                    .mlngInCond1_From = 100 'Code の先頭が１００～１９９
                    .mlngInCond1_To = 199
                    .mlngInCond2_From = 0
                    .mlngInCond2_To = 0
                Case 136     ' 2002/03/01
                    .mintInMaster = 13
                    .mintInMasterSub = 6 'サブマスターの指定
                Case 133          ' 2002/03/01
                    .mintInMaster = 13
                    .mintInMasterSub = 3 'サブマスターの指定
                Case 138        ' 2002/07/19
                    .mintInMaster = 13
                    .mintInMasterSub = 8 'サブマスターの指定
            End Select

            ' A taller dialog is used when a condition row has to be shown.
            If .mblnInCond1_Flag = True Then        'Add 2001/11/01
                .Height = 500
                If .mblnInCond2_Flag = True Then    'Add 2001/11/01
                    .Height = 525
                End If
            End If
        End With

        ' The flag is True only while the modal dialog is open.
        mblnChk_Cancel = True 'Add 2005/05/23
        gFrmMs_Get.ShowDialog()
        mblnChk_Cancel = False 'Add 2005/05/23

        ' The typed reference gives access to the dialog's output fields.
        Dim frmMasterGet As frmMASTER_GET.mfrmMASTER_GET
        frmMasterGet = gFrmMs_Get

        If frmMasterGet.mblnOutFlag Then
            ' The switch uses the original argument, not mintInMaster. So 131 reaches Case Else
            ' and moves focus on, while 5, 9, 133, 136 and 138 leave focus where it is.
            Select Case intMaster
                Case -14   ' Add 2001/10/20
                    CntHP.mcntHP_NAME(8) = frmMasterGet.mlngOutCD.ToString
                    subTANTO_Get(True)
                Case 9,
                     5,
                     133,
                     136,
                     138
                    '
                Case Else
                    ' Moves forward from the active control to the next tab stop, wrapping at the
                    ' end.
                    SelectNextControl(Me.ActiveControl, True, True, True, True)
            End Select
            ' lngRtn keeps -1 unless the dialog reported a selection.
            lngRtn = frmMasterGet.mlngOutCD
            If Not lblNM Is Nothing Then
                ' TrimEnd removes trailing spaces from the name before it is shown.
                lblNM.Text = frmMasterGet.mstrOutNM.TrimEnd
            End If
        End If

        Return lngRtn

    End Function
#End Region

#Region "同一条件の伝票存在数を返す_Handle"
    ''' <summary>
    ''' Fills gobjSITZ's key from the header controls and returns the result of FncSITZ_Check_SEQ.
    ''' The processing date is always keyed as 0, and the slip date is keyed only when blnFullKey is
    ''' True, otherwise 0. The other key fields are overwritten here, but intSEQ keeps its earlier
    ''' value.
    ''' </summary>
    Private Function fncGetDenpCount(ByVal blnFullKey As Boolean) As Integer
        Dim intKUBN As Integer
        Dim intS_DATE As Integer
        Dim intDDATE As Integer

        intKUBN = cboKUBUN.SelectedIndex + 1
        intS_DATE = fncCheck_CInt(txtSDate.Text)
        intDDATE = fncCheck_CInt(txtDDate.Text)

        ' Same combo-to-kubun mapping as in fnc検索_FrmDENP_GET.
        If intKUBN > 2 Then intKUBN = intKUBN + 8

        gobjSITZ.mintKaisya = gintIni会社

        With gobjSITZ
            .mudtKey.intKAISYA = gintIni会社
            .mudtKey.intS_DATE = 0
            .mudtKey.intTENPO = fncCheck_CInt(txtTenpo.Text)
            .mudtKey.intKUBN = intKUBN
            .mudtKey.intSIIRE = fncCheck_CInt(txtSiire.Text)
            .mudtKey.intDDATE = IIf(blnFullKey = True, intDDATE, 0)
            .mudtKey.intDENP = fncCheck_CInt(txtDenp.Text)
            fncGetDenpCount = gobjSITZ.FncSITZ_Check_SEQ
        End With
    End Function
#End Region

#Region "発注伝票取得_1発注伝票_Handle"
    '''<summary>
    '''１発注伝票　1レコード取得
    '''</summary>
    '''<returns>True :   データ取得
    '''         False:   該当データなし
    '''</returns>
    ''' <remarks>1989/09/21
    ''' 該日の発注伝票（発注日付、店舗、伝区）に１伝票で
    ''' 複数のレコードが存在する場合がある。
    ''' 上記キーを処理する場合キー指定をし、ループと
    ''' Cntlブレークを行うことによって、すべての発中生入荷を
    ''' 処理する。
    ''' 処理終了フラグ（必要か？）は省略した
    ''' </remarks>
    Private Function fncGet_1発注伝票(ByVal intS_DATE As Integer) As Boolean
        ' The result starts False, so each Exit Function below returns False after its message.
        Dim strMsg As String = ""
        Dim intTENPO As Integer
        Dim intSIIRE As Integer
        Dim blnFLG As Boolean

        fncGet_1発注伝票 = False

        intTENPO = fncCheck_CInt(txtTenpo.Text)
        intSIIRE = fncCheck_CInt(txtSiire.Text)

        ' キーのセット

        gobjHACY.mintKaisya = gintIni会社
        With gobjHACY
            .mudtKey.intKAISYA = gintIni会社
            .mudtKey.intS_DATE = intS_DATE
            ' With processing date 0, store and supplier are zeroed too, so only company, kubun 1
            ' and the slip number select records. fncCheck同一発注日 then checks that this match is
            ' unique.
            .mudtKey.intTENPO = IIf(intS_DATE = 0, 0, intTENPO)
            .mudtKey.intKUBN = 1
            .mudtKey.intSIIRE = IIf(intS_DATE = 0, 0, intSIIRE)
            .mudtKey.intDENP = fncCheck_CInt(txtH_Denp.Text)
            blnFLG = gobjHACY.FncHACYU_DATA_Get(0)
            ' Debug.WriteLine is compiled only into debug builds.
            Debug.WriteLine("発注伝票読込件数：" & gobjHACY.mintM_Raed_Max)
        End With

        ' The messages appear only when the read itself succeeded. A failed read returns False
        ' without a message.
        If blnFLG = True Then
            ' For example, slip 123 read with date 0 returns 5 rows, but the full key of those
            ' rows counts 3. The counts differ, so the user must pick the slip through the search
            ' dialog.
            If intS_DATE = 0 Then
                ' 条件に該当する レコードが１件かそれ以上か検索でチェック
                If fncCheck同一発注日(gobjHACY) = False Then
                    strMsg = "この発注伝票番号は複数あります。" & vbCrLf & _
                    "    検索で選択して下さい。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If
            End If
            ' A successful read with no rows is still treated as no slip.
            If gobjHACY.mintM_Raed_Max <= 0 Then
                strMsg = "この発注伝票はありません。" & vbCrLf & _
                "    処理を中止します"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If
        End If
        fncGet_1発注伝票 = blnFLG
    End Function
#End Region

#Region "1発注伝票_表示_Handle"
    ' ''''
    ' ''' 発注伝票表示
    ' ''''
    Private Sub subDisp_1発注伝票()
        ' Displays the order slip in gobjHACY. Receiving data is built first because
        ' subToMeisaiFromObjHacy takes each row's quantity from gobjHttzm.glstData.
        Dim strMsg As String = ""
        Dim intCpt As Integer = 0
        Dim intH_Denp As Integer = fncCheck_CInt(txtH_Denp.Text)
        Dim intCnt As Integer

        ' Clearing first stops a previous slip's receiving rows from feeding Get入荷数.
        gobjHttzm.glstData.Clear()
        ' 入荷伝票の探索 入荷伝票のLIST<Data_HTTZM>作成
        intCpt = gobjHttzm.CheckSEQ(intH_Denp, 1)
        ' With exactly one receiving slip, its JAN quantities are loaded and its number is taken
        ' to equal the order number. With none or several the field is blanked, and a warning
        ' follows once the grid is shown.
        Select Case intCpt
            Case 0
                txtDENP_入荷.Text = ""
            Case 1
                gobjHttzm.GetJanKosu_ByDenp(intH_Denp, 1)
                '入荷伝票番号に発注伝票番号をセット
                txtDENP_入荷.Text = txtH_Denp.Text
            Case Is > 1
                txtDENP_入荷.Text = ""
        End Select

        ' The read count must be set before the copy because it bounds the rows copied and drawn.
        gintReadMax = gobjHACY.mintM_Raed_Max
        ' 発注伝票情報 明細情報への設定
        subToMeisaiFromObjHacy(gobjHACY, gintReadMax)

        ' 仕入先マスター検索
        If fncGetSiireInfo(gobjHACY.mudtKey.intSIIRE) = False Then
            strMsg = "仕入先情報 なし"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        With Me
            '' この時点で発注伝票からヘッダーへの
            ''  設定項目
            ''   　発注伝票
            ''   　発注伝票     ・・・KEY
            ''   　　＜店舗>      :店舗CD      <detail>  
            ''   　　＜仕入先>    :仕入先名称  <Header> 
            ''   　　＜担当者>    :担当者CD名称    <Header>
            ''   　　＜部門>     　部門CD　    <detail>
            ''   　　＜JAN/商品名>    *4         <detail> 
            ''   　　＜店舗>      :店舗CD      <detail>  
            ''   　　＜担当者>    :担当者CD　  <detail>
            '' 
            .txtTenpo.Text = gobjHACY.mudtKey.intTENPO.ToString
            .lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
            .lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, gudtMeisai(1).lngTANTO)
            .txtTanto.Text = gudtMeisai(1).lngTANTO.ToString
            .txtH_Denp.Text = gobjHACY.mudtKey.intDENP.ToString
            .txtSiire.Text = gobjHACY.mudtKey.intSIIRE.ToString

            ' 項目の表示 備考１
            .txtBiko.Text = gobjHACY.mudtM(1).strMEMO1
            .chkItaku.Checked = gobjHACY.mudtM(1).intITAK <> 0 ' チェックON
        End With
        ' 明細 表示
        subDisp_MrsGrid(gintReadMax, True)
        Add_HttzmJan()

        ' 10/07 明細行の小計(合計)算出
        subTotal_Mrs(True)

        ' ファンクションキー 設定
        sub処理区分Fkey設定(genmMode)

        ' Controls are disabled before focus is set, per the note below.
        With Me
            ' 前画面での項目は検索に変わっているはず(ﾌｫｰｶｽを表示する前に設定)
            .cboKUBUN.Enabled = False
            .txtH_Denp.Enabled = False
            .txtTenpo.Enabled = False
            .cboTenpo.Enabled = False
            .txtSiire.Enabled = False
            .cboSiire.Enabled = False
            .chkItaku.Enabled = False
        End With

        ' Places the current cell in the KOSU column of the first selectable row. If no row is
        ' selectable, the position is left unchanged.
        For intCnt = 0 To mrsMeisai.RowCount - 1
            If mrsMeisai.Rows(intCnt).Selectable Then
                mrsMeisai.CurrentCellPosition = New CellPosition(intCnt, "KOSU")
                Exit For
            End If
        Next

        ' Warnings come after the grid is filled. Focus then goes to staff in every case.
        If intCpt > 1 Then
            strMsg = "この入荷伝票番号は複数あります。" & vbCrLf & _
            "    入荷検索で選択して下さい。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf intCpt = 0 Then
            strMsg = "該当の入荷伝票番号はありませんでした"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        txtTanto.Focus()
    End Sub

#End Region

#Region "同一発注日_Handle"
    '''<summary>発注伝票が複数キーか判定する</summary>
    ''' <remarks></remarks>
    Private Function fncCheck同一発注日(ByVal objHacyDenp As clsHACY.ClsHACY) As Boolean
        ' Returns True when the count from FncHACYU_Check(False) under objHacyDenp's key equals
        ' the number of records already read, meaning every read row shares that key. The read
        ' count is taken before the check call runs.
        Dim intHACY_CNT As Integer
        fncCheck同一発注日 = False

        intHACY_CNT = objHacyDenp.mintM_Raed_Max
        Dim intRtn As Integer

        ' In fncGet_1発注伝票 objHacyDenp is gobjHACY itself, so these lines copy the key onto itself
        ' with kubun forced to 1.
        gobjHACY.mintKaisya = gintIni会社
        With gobjHACY
            .mudtKey.intKAISYA = gintIni会社
            .mudtKey.intS_DATE = objHacyDenp.mudtKey.intS_DATE
            .mudtKey.intTENPO = objHacyDenp.mudtKey.intTENPO
            .mudtKey.intKUBN = 1
            .mudtKey.intSIIRE = objHacyDenp.mudtKey.intSIIRE
            .mudtKey.intDENP = objHacyDenp.mudtKey.intDENP
            intRtn = gobjHACY.FncHACYU_Check(False)
        End With

        If intHACY_CNT = intRtn Then fncCheck同一発注日 = True

    End Function
#End Region

#Region "ObjHAHYからMeisaiへ転送_Handle"
    ' ''''
    ' ''' DBから読込んだデータを画面表示用にセットする処理
    ' ''''
    Private Sub subToMeisaiFromObjHacy(ByVal objHACY As clsHACY.ClsHACY, ByVal intReadMax As Integer)
        Dim intRCnt As Integer = 0
        ReDim Preserve gudtMeisai(intReadMax + 5)
        ReDim Preserve gudtIniValue(intReadMax + 5)

        'グリッドにセットしていく
        For intRCnt = 1 To intReadMax

            With gudtMeisai(intRCnt)
                .intGYO = 0
                .intBGYO = 0
                .lngTANTO = objHACY.mudtM(intRCnt).lngTANTO
                .intMAKER = objHACY.mudtM(intRCnt).intMAKER
                .intBUMON = objHACY.mudtM(intRCnt).intBUMON
                .lngJAN = objHACY.mudtM(intRCnt).lngJAN
                .intTOKUBAI = objHACY.mudtM(intRCnt).intTOKUBAI
                .intHAHOU = objHACY.mudtM(intRCnt).intHAHOU
                .intITAK = objHACY.mudtM(intRCnt).intITAK

                .intTAXKUBN = objHACY.mudtM(intRCnt).intTAXKUBN

                ' Quantity is the received count for this JAN from gobjHttzm.glstData, not the
                ' ordered quantity, which is kept in gudtIniValue.decH_KOSU. Every extended amount
                ' below multiplies by this received count.
                .decKOSU = Get入荷数(.lngJAN, gobjHttzm.glstData)
                .decDKIN = objHACY.mudtM(intRCnt).decDKIN
                .decDKINS = objHACY.mudtM(intRCnt).decDKINS
                ' 　　　　　　＜売上　単価>
                '               : 通常時:管理マスター.売上単価（1)（標準処理)　＊３
                '               : 限定時:商品マスター.  売上単価（改）(店舗）
                gobjSYOHN.mudtSYOHN = New clsSYOHN.mclsSYOHN.Data(0) {}
                With gobjSYOHN.mudtSYOHN(0)
                    .mintKAISYA = gintIni会社
                    .mintTENPO = gobjHACY.mudtKey.intTENPO
                    .mlngCD = objHACY.mudtM(intRCnt).lngJAN
                End With

                ' Selling prices are taken only for a product that is found and not deleted
                ' (DELDATE 0). Otherwise decUKIN and decUKINS keep whatever the element already
                ' held.
                If gobjSYOHN.fnc商品_get() And gobjSYOHN.mudtSYOHN(0).mintDELDATE = 0 Then
                    .decUKIN = gobjSYOHN.mudtSYOHN(0).mdecUKIN
                    .decUKINS = gobjSYOHN.mudtSYOHN(0).mdecUKINS
                End If

                ' For example, cost 120 with received quantity 5 gives decDKEI 600.
                .decDKEI = .decDKIN * .decKOSU
                .decDKEIS = .decDKINS * .decKOSU
                .decUKEI = .decUKIN * .decKOSU
                .decUKEIS = .decUKINS * .decKOSU
                .intZKOSIN = 0

                .strHINBAN = objHACY.mudtM(intRCnt).strHINBAN
                .intCOLONO = objHACY.mudtM(intRCnt).intCOLONO
                .intSIZENO = objHACY.mudtM(intRCnt).intSIZENO
                .intKISETU = objHACY.mudtM(intRCnt).intKISETU

                ' The profit fields start out equal to the cost totals.
                .decKKEI = .decDKEI
                .decKKEIS = .decDKEIS
                ' 02/07/29  粗利益計算おかしい-----------------

                If .intTAXKUBN = 1 Then     '税込
                    .decDKINN = .decDKINS    '伝票時税込単価=税込単価
                    .decUKINN = .decUKINS    '売上単価       =税込売上単価
                    .decKKEIN = .decKKEIS    '明細粗利益額
                Else                      '税抜
                    .decDKINN = .decDKIN
                    .decUKINN = .decUKIN
                    .decKKEIN = .decKKEI
                End If
                ' 02/07/29  End -----------------

                .decDKEIN = .decDKINN * .decKOSU
                .decUKEIN = .decUKINN * .decKOSU
                .decPKEIN = 0

                .intNDATE = objHACY.mudtM(intRCnt).intNDATE
                ' 02/07/29  仮単価取得-----------------
                .intHSDate = objHACY.mudtKey.intS_DATE    'Add 2002/01/24
                .intHDenp = objHACY.mudtKey.intDENP       'Add 2002/01/24
                .intHGyo = objHACY.mudtM(intRCnt).intGYO  'Add 2002/01/24
                'Add 2002/05/06
                .intMGyo = objHACY.mudtM(intRCnt).intMGYO 'Add 2002/05/06

                .strCOLONAME = objHACY.mudtM(intRCnt).strCOLONAME
                .strSIZENAME = objHACY.mudtM(intRCnt).strSIZENAME
                .intSIZEPAT = objHACY.mudtM(intRCnt).intSIZEPAT

                .intHTenpo = objHACY.mudtKey.intTENPO
                .intHSiire = objHACY.mudtKey.intSIIRE
                .intHSIDate = objHACY.mudtM(intRCnt).intSIDATE
                ' CInt rounds to the nearest integer, and halves go to the even neighbour, so 2.5
                ' gives 2.
                .intHSIKosu = CInt(objHACY.mudtM(intRCnt).decSIKOSU)
                .intHSIDenp = objHACY.mudtM(intRCnt).intSIDENP
                .intHSIENDDate = objHACY.mudtM(intRCnt).intSIENDDATE 'Add 2002/06/10
                .intSIENDDATE = objHACY.mudtM(intRCnt).intSIENDDATE
                .intNDATE1 = objHACY.mudtM(intRCnt).intNDATE1
                .intGENKA = objHACY.mudtM(intRCnt).intGENKA
                .intPRES = objHACY.mudtM(intRCnt).intPRES

                .intLABELNO = objHACY.mudtM(intRCnt).intLABELNO 'Ins 2002/06/10 グリッドに前回行から消された値を表示するため。
                .intchkDelete = 0 'Add 2002/06/12

                ' The order's current purchase quantity and its ordered quantity are kept as
                ' initial values next to the row.
                gudtIniValue(intRCnt).decNowSIIRE = objHACY.mudtM(intRCnt).decSIKOSU    'Change 2002/01/23
                gudtIniValue(intRCnt).decH_KOSU = objHACY.mudtM(intRCnt).decKOSU

            End With

        Next

    End Sub
#End Region

#Region "mrsMeisai.Add_EditingControlShowing_Handle"
    ''' <summary>数値入力中に不正な値を入力できなくする</summary>
    ''' <remarks></remarks>
    Private Sub mrsMeisai_EditingControlShowing(ByVal sender As Object, ByVal e As EditingControlShowingEventArgs) Handles mrsMeisai.EditingControlShowing
        ' セル上のコントロール（テキストボックスなど）に対するイベントを定義
        Dim ctl As Control = e.Control
        ' The editing control can be handed out again each time a cell enters edit. Removing
        ' before adding keeps exactly one subscription per handler.
        If Not ctl Is Nothing Then
            ' ポップアップリストを表示中にShift+F1を入力するとコントロールのKeyDownイベントが発生し、
            ' 処理が2重に行われてしまうため無効にする
            ' VB8へのバージョンアップ対応より追加
            RemoveHandler ctl.KeyDown, AddressOf EditingControl_KeyDown
            AddHandler ctl.KeyDown, AddressOf EditingControl_KeyDown

            RemoveHandler ctl.DoubleClick, AddressOf EditingControl_DoubleClick
            AddHandler ctl.DoubleClick, AddressOf EditingControl_DoubleClick

            ' The keystroke filter is attached only while the current cell is numeric, because the
            ' handler casts the current cell to NumericUpDownCell.
            If TypeOf Me.mrsMeisai.CurrentCell Is NumericUpDownCell Then
                RemoveHandler ctl.KeyPress, AddressOf EditingControl_KeyPress
                AddHandler ctl.KeyPress, AddressOf EditingControl_KeyPress
            End If
        End If
    End Sub

#End Region

    Private Sub EditingControl_KeyPress(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' This cast relies on the handler being attached only for numeric cells.
        Dim currentCell As NumericUpDownCell = CType(Me.mrsMeisai.CurrentCell, NumericUpDownCell)
        Dim currentCtrl As Control

        Select Case e.KeyChar
            ' e.Handled = True drops a character. Backspace and Enter always pass.
            Case Microsoft.VisualBasic.ChrW(Keys.Back) ' バックスペース無条件OK
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) ' エンターキー無条件OK
            Case "-"c
                ' マイナス記号が入力された
                If currentCell.Minimum >= 0 Then e.Handled = True '最小値が０以上であれば入力を許さない
            Case "."c
                ' 小数点記号が入力された
                If currentCell.DecimalPlaces = 0 Then e.Handled = True '少数点を許さない
            Case Else
                ' それ以外の入力
                ' 最大値を越える場合は入力不可
                currentCtrl = CType(sender, Control)
                If (Not currentCtrl.Text Is Nothing) Then
                    ' The limit is the character count of Maximum, not its value. With Maximum
                    ' 9999, a fifth character is blocked whatever the digits, and "-" and "."
                    ' count toward the length. Selected characters, which the key replaces, do not.
                    Dim txtEdit As TextBoxBase = currentCtrl.Controls.OfType(Of TextBoxBase)().FirstOrDefault()
                    If Len(currentCtrl.Text) - If(txtEdit Is Nothing, 0, txtEdit.SelectionLength) >= currentCell.Maximum.ToString.Length Then
                        e.Handled = True
                    End If
                End If
        End Select

    End Sub 'EditingControl_KeyPress
    ''' <summary>
    ''' Sets both the normal and the disabled background, so the colour also shows on disabled
    ''' cells.
    ''' </summary>
    Private Sub ChageRowColor(ByVal intMRow As Integer, ByVal rowColor As Color)
        Dim C As Cell

        For Each C In Me.mrsMeisai.Rows(intMRow).Cells
            C.Style.GradientStyle = GradientStyle.Horizontal
            C.Style.BackColor = rowColor
            C.Style.DisabledBackColor = rowColor
        Next

    End Sub
    ''' <summary>
    ''' Numeric cells turn red when negative and black otherwise. CDec turns an empty value into 0,
    ''' so empty cells show black.
    ''' </summary>
    Private Sub SetForeColor(ByVal intMRow As Integer)
        Dim C As Cell

        For Each C In Me.mrsMeisai.Rows(intMRow).Cells
            If TypeOf C Is NumericUpDownCell Then
                If CDec(C.Value) >= 0 Then
                    C.Style.ForeColor = Color.Black
                Else
                    C.Style.ForeColor = Color.Red
                End If
            End If
        Next

    End Sub
#End Region


End Class
