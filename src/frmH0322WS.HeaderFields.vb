' Drives the header and detail-grid behaviour of a purchase-slip entry form. Header key fields
' (store, supplier, staff, dates, slip number) are looked up in in-memory tables to show names,
' checked for presence and registration, and then unlock the detail grid. Enter on the slip-number
' box is the gate: it fills a blank number, runs fncCheck_HeddaKeyValue, rejects duplicates in new
' mode, and then either locks the key fields and opens the grid or loads an existing slip.
' mblnChk_Cancel is shared state, raised around programmatic focus and value changes so that the
' date Validated handlers skip their lock-date warnings. Grid row n maps to gudtMeisai(n+1), and
' quantity or delete changes end in subTotal_Mrs.
Option Explicit On

Imports GrapeCity.Win.MultiRow

Partial Public Class frmH0322WS
    Inherits System.Windows.Forms.Form

#Region "明細関連"

    ''' <summary>
    ''' Rebuilds quantities from received data. It first cuts the grid to the non-yellow row count
    ''' plus one trailing row, then sets each row's quantity, remaining-order count and the six
    ''' rounded totals.
    ''' </summary>
    Private Sub DispMrsKOSU()                               'セット後の不足サイズを出現時
        Dim dec移動数 As Decimal = 0
        Dim dec発注残数 As Decimal = 0
        Dim intRCNT As Integer = 0
        Dim lngJAN As Long
        Dim inti As Integer


        'まず不足サイズ等が出る行の確定
        For inti = 0 To mrsMeisai.RowCount - 2
            ' The final row is not counted. After the loop RowCount becomes intRCNT+1, which keeps
            ' the first intRCNT rows plus one more row.
            If mrsMeisai.Rows(inti).Cells(0).Style.BackColor <> Color.Yellow Then intRCNT = intRCNT + 1
        Next
        mrsMeisai.RowCount = intRCNT + 1
        For inti = 0 To mrsMeisai.RowCount - 2
            ' The quantity for a row is looked up by its JAN code in gobjHttzm.glstData through
            ' Get入荷数.
            lngJAN = CLng(mrsMeisai.Item(inti, "JAN").Value) : dec移動数 = Get入荷数(lngJAN, gobjHttzm.glstData)
            mrsMeisai.Item(inti, "KOSU").Value = dec移動数
            ' Remaining order is ordered minus moved, and it is written only when zero or
            ' positive. For example, ordered 10 and moved 4 writes 6, but ordered 10 and moved 12
            ' gives -2 and leaves ZANSUU as it was.
            dec発注残数 = CDec(mrsMeisai.Item(inti, "HACYU_KOSU").Value) - dec移動数
            If dec発注残数 >= 0 Then mrsMeisai.Item(inti, "ZANSUU").Value = dec発注残数
            ' gudtMeisai is offset by one from the grid rows, so grid row inti is element inti+1.
            With gudtMeisai(inti + 1)
                .decKOSU = dec移動数
                ' Each total is a unit price times the new quantity, rounded to 0 decimals under
                ' the gint小数端数計算 fraction mode. For example, 120.5 × 3 = 361.5 before rounding.
                .decDKEI = fncRound(.decDKIN * .decKOSU, 0, gint小数端数計算)
                .decDKEIS = fncRound(.decDKINS * .decKOSU, 0, gint小数端数計算)
                .decUKEI = fncRound(.decUKIN * .decKOSU, 0, gint小数端数計算)
                .decUKEIS = fncRound(.decUKINS * .decKOSU, 0, gint小数端数計算)
                .decDKEIN = fncRound(.decDKINN * .decKOSU, 0, gint小数端数計算)
                .decUKEIN = fncRound(.decUKINN * .decKOSU, 0, gint小数端数計算)
            End With
        Next
        Call Add_HttzmJan()                                     'JAN無しをデータに登録
        ' Totals are recalculated only after every row's amounts have been set, so the summary
        ' reflects the new quantities.
        Call subTotal_Mrs(True)                                 'サマリーヘッダ出力
        Me.ActiveControl = mrsMeisai

    End Sub

#End Region

#Region "ヘッダKEY関連"

    ''' <summary>
    ''' Only Enter acts. The header must pass validation before the grid opens, and in new mode the
    ''' slip must not already exist.
    ''' </summary>
    Private Sub txtDenp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDenp.KeyDown
        Dim strMsg As String = ""
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' A blank slip number is filled from the next sequence before validation, so the non-blank
        ' and non-zero slip-number checks see a value.
        If txtDenp.Text = "" Then gobjCommDB.pfcGetSirtzSEQ_999() : txtDenp.Text = gobjCommDB.mintSirtzSEQ_999.ToString : txtDenp.Refresh()
        If Not fncCheck_HeddaKeyValue() Then Exit Sub
        If genmMode = 処理Mode.新規 Then
            ' A count above zero means the slip is already stored. The method stops with the key
            ' fields still editable.
            If fncGetDenpCount(True) > 0 Then
                strMsg = "既にこの伝票はあります。 処理を中止します。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        Me.txtUnsou.Enabled = True
        ' Tax entry is enabled only when the supplier's tax kind is above zero and the
        ' tax-inclusive label is blank. fncGetSiireInfo uses the same rule.
        If gintTAXKUBN > 0 And lblSOUGAKU.Text = "" Then Me.txtTAX.Enabled = True Else Me.txtTAX.Enabled = False

        Select Case genmMode                                         'SEQ取得
            Case 処理Mode.新規                                      '新規（伝票番号 取得）
                Call sub処理区分Fkey設定(genmMode)
                ' Key fields are locked after the duplicate check so the slip key cannot change
                ' while lines are entered.
                With Me
                    .cboKUBUN.Enabled = False
                    .txtTenpo.Enabled = False : .cboTenpo.Enabled = False  '新規の時キー項目入力不可（原則）
                    .txtSiire.Enabled = False : .cboSiire.Enabled = False
                    .chkItaku.Enabled = False
                End With
                ' An empty grid gets one row, and the cursor is placed on its first cell while the
                ' cancel flag is raised. The flag is cleared afterwards in every case.
                If mrsMeisai.RowCount = 0 Then
                    mblnChk_Cancel = True
                    mrsMeisai.RowCount = 1
                    SelectionActions.MoveToFirstCell.Execute(mrsMeisai)
                End If
                mblnChk_Cancel = False
                Me.mrsMeisai.Focus()
            Case 処理Mode.変更, 処理Mode.削除
                ' In change or delete mode with an empty grid, the stored slip is fetched and
                ' shown only if the fetch succeeds. A grid that already has rows just takes focus.
                If mrsMeisai.RowCount = 0 Then                          '変更、削除時一旦サーバーデータを（すべて）表示
                    If fncGet_1仕入伝票(False) Then
                        sub表示_1仕入伝票()
                    End If
                Else
                    Me.mrsMeisai.Focus()
                End If
        End Select

    End Sub

    Private Sub txtTenpo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenpo.Validated
        lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
        lblTenpoNM.Refresh()
    End Sub

    Private Sub txtSiire_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSiire.Validated
        ' On a failed lookup the labels are set here. On success fncGetSiireInfo has already
        ' filled them.
        If fncGetSiireInfo(fncCheck_CInt(txtSiire.Text)) = False Then lblSiireNM.Text = "未登録" : lblSOUGAKU.Text = ""
    End Sub

    Private Sub txtTanto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTanto.Validated
        lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
        lblTantoNM.Refresh()
    End Sub

    Private Sub txtSDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDate.Validated
        Dim strMsg As String
        ' The date text, converted to an integer, is compared with gintLockDate, so both must use
        ' the same numeric form. Focus is moved back, but the Validated event does not cancel the
        ' value that was entered.
        If gblnEnableLockDate_SDate And gintLockDate > 0 Then
            If fncCheck_CInt(txtSDate.Text) <= gintLockDate Then
                If Not mblnChk_Cancel Then
                    strMsg = "仕入ロック日 " & Format(gintLockDate, "0000/00/00") & " 以前は入力出来ません"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.txtSDate.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txtDDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDDate.Validated
        Dim strMsg As String
        ' Same lock-date rule as the processing date, gated by its own enable flag.
        If gblnEnableLockDate_DDate And gintLockDate > 0 Then
            If fncCheck_CInt(txtDDate.Text) <= gintLockDate Then
                If Not mblnChk_Cancel Then
                    strMsg = "仕入ロック日 " & Format(gintLockDate, "0000/00/00") & " 以前は入力出来ません"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.txtDDate.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a one-element request with company and supplier code and calls fnc仕入先_get. On success
    ''' it copies the name, shows 内税 when mintSOUGAKU is 1, and copies the tax and order settings
    ''' into globals. On failure the globals and labels are left as they were.
    ''' </summary>
    Private Function fncGetSiireInfo(intSiire As Integer) As Boolean
        Dim bln仕入 As Boolean = False
        Dim strMsg As String = ""
        Dim strERR_CODE As String = ""
        gobjSiire.mudtSIIRE = New clsSIIRE.mclsSIIRE.Data(0) {}
        gobjSiire.mudtSIIRE(0).mintKAISYA = gintIni会社
        gobjSiire.mudtSIIRE(0).mintCD = intSiire
        bln仕入 = gobjSiire.fnc仕入先_get()
        If bln仕入 Then
            Me.lblSiireNM.Text = gobjSiire.mudtSIIRE(0).mstrNM.TrimEnd
            Me.lblSOUGAKU.Text = ""
            If gobjSiire.mudtSIIRE(0).mintSOUGAKU = 1 Then Me.lblSOUGAKU.Text = "内税"
            gintTAXKUBN = gobjSiire.mudtSIIRE(0).mintTAXKUBN
            gintTAXCOMP = gobjSiire.mudtSIIRE(0).mintTAXCOMP
            gint発注区分 = gobjSiire.mudtSIIRE(0).mintHAKUBN
            gint発注方法 = gobjSiire.mudtSIIRE(0).mintHAHOU
        End If
        ' This runs on both outcomes. After a failed lookup it uses the gintTAXKUBN left by the
        ' previous supplier and the current inclusive label.
        If gintTAXKUBN > 0 And lblSOUGAKU.Text = "" Then Me.txtTAX.Enabled = True Else Me.txtTAX.Enabled = False
        Me.lblSiireNM.Refresh() : Me.lblSOUGAKU.Refresh()
        Return bln仕入
    End Function

    ''' <summary>
    ''' Returns 0 when skipped (cancel flag or control error) or when the box is empty, 1 when the
    ''' name is found and placed in strNM, and -1 when the result is 未登録. strNM changes only on 1.
    ''' </summary>
    Private Function fncGetNM(ByVal bln未登録_許可 As Boolean, ByVal sender As Object, ByRef strNM As String, ByVal dtb As DataTable) As Integer
        Dim objData As Object
        Dim strTenpoNM As String
        Dim nns As NnsTextBox.NnsTextBox = CType(sender, NnsTextBox.NnsTextBox)
        strTenpoNM = ""
        fncGetNM = 0
        ' mblnERR_On ends False only on a found name, or on 未登録 when bln未登録_許可 is True. The
        ' empty-box and skipped cases leave it True.
        mblnERR_On = True
        If mblnChk_Cancel = True Or nns.NnsErrValue = True Then
        ElseIf nns.Text = "" Then
            nns.Focus() : mblnERR_On = True
        Else
            objData = nns.Text
            strTenpoNM = fncGetNM_MyTable(dtb, objData)
            If strTenpoNM <> "未登録" Then                               '漢字メモリーセット
                nns.Text = objData.ToString
                mblnERR_On = False                                           '必ずFalse
                strNM = strTenpoNM
                fncGetNM = 1
            Else
                fncGetNM = -1
                If bln未登録_許可 = True Then
                    mblnERR_On = False
                Else
                    nns.SelectAll()
                    nns.Focus()
                    mblnERR_On = True
                End If
            End If
        End If
        ' The cancel flag is cleared on every path, so one raised flag suppresses exactly one
        ' call.
        mblnChk_Cancel = False
    End Function

    ''' <summary>
    ''' Resets key items 2 through C_MAX_項目. An item is reset when its intInit is above zero, or
    ''' every item is reset when bln初期化 is True. Defaults come from gudt項目(i).strNewSet.
    ''' </summary>
    Private Sub subInit_KeyControl(bln初期化 As Boolean)
        Me.txtDENP_入荷.Text = ""

        For i As Integer = 2 To C_MAX_項目   '0:フリガナ　1:日付 2:ＳＥＱ
            If gudt項目(i).intInit > 0 Or bln初期化 Then
                mblnChk_Cancel = True
                Select Case i
                    ' CInt and CBool convert strNewSet, so the setting must hold a valid number or
                    ' Boolean text, otherwise the conversion throws.
                    Case KeyCtrl.区分 : Me.cboKUBUN.SelectedIndex = CInt(gudt項目(i).strNewSet)
                    Case KeyCtrl.委託仕入 : Me.chkItaku.Checked = CBool(gudt項目(i).strNewSet)
                    Case KeyCtrl.伝票印刷 : Me.chkPrint.Checked = CBool(gudt項目(i).strNewSet)
                    ' The store defaults to the processing store unless that is the headquarters
                    ' store, in which case the store box and label are left blank.
                    Case KeyCtrl.店舗 : If gintIni処理店舗 <> C_本部店舗 Then
                            mctrlKey(i).Text = gintIni処理店舗.ToString : lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni処理店舗)
                        Else
                            mctrlKey(i).Text = "" : lblTenpoNM.Text = ""
                        End If
                    Case KeyCtrl.仕入先 : mctrlKey(i).Text = gudt項目(i).strNewSet : lblSiireNM.Text = "" : lblSOUGAKU.Text = ""
                    Case KeyCtrl.担当者 : mctrlKey(i).Text = glngIni担当者.ToString : lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, glngIni担当者)
                    ' A date setting of 0 leaves the field blank. Any other value fills today's
                    ' date as yyyy/MM/dd.
                    Case KeyCtrl.処理日付, KeyCtrl.伝票日付 : If fncCheck_CInt(gudt項目(i).strNewSet) = 0 Then mctrlKey(i).Text = "" Else mctrlKey(i).Text = Format(Today, "yyyy/MM/dd")
                    Case Else : mctrlKey(i).Text = gudt項目(i).strNewSet
                End Select
            End If
        Next

        mblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' Focuses the first item with intFocus above zero. If that control is disabled, the supplier
    ''' box is focused instead. If no item is marked, the category combo is focused.
    ''' </summary>
    Private Sub subSetFocus_KeyControl()        '初期位置をセット
        mblnChk_Cancel = True
        For i As Integer = 2 To C_MAX_項目   '0:フリガナ　1:日付 2:ＳＥＱ
            If gudt項目(i).intFocus > 0 Then
                If mctrlKey(i).Enabled = True Then mctrlKey(i).Focus() Else mctrlKey(KeyCtrl.仕入先).Focus()
                mblnChk_Cancel = False
                Exit Sub
            End If
        Next
        mctrlKey(KeyCtrl.区分).Focus()
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Validates in three stages and stops at the first failure: a blank scan from the store item
    ''' to the last item (remarks excluded), registration of store, supplier and staff in that
    ''' order, then a non-zero slip number. A zero slip number fails with no message.
    ''' </summary>
    Private Function fncCheck_HeddaKeyValue() As Boolean
        Dim i As Integer
        Dim strMsg As String = ""
        For i = KeyCtrl.店舗 To C_MAX_項目   '0:フリガナ　1:日付 2:ＳＥＱ
            If i <> KeyCtrl.備考 Then
                If mctrlKey(i).Text = "" Then
                    Select Case i
                        Case KeyCtrl.店舗 : strMsg = "店舗番号の入力がありません"
                        Case KeyCtrl.仕入先 : strMsg = "仕入先の入力がありません"
                        Case KeyCtrl.担当者 : strMsg = "担当者の入力がありません"
                        Case KeyCtrl.処理日付 : strMsg = "処理日の入力がありません"
                        Case KeyCtrl.伝票日付 : strMsg = "伝票日付の入力がありません"
                        Case KeyCtrl.伝票番号 : strMsg = "伝票番号の入力がありません"
                        Case KeyCtrl.備考
                        Case Else
                    End Select
                    ' The scan stops at the first blank item. A blank item with no matching Case
                    ' leaves strMsg empty and passes this stage.
                    Exit For
                End If
            End If
        Next

        If strMsg <> "" Then
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' i still holds the index of the blank item, so focus lands on the offending field.
            mctrlKey(i).Focus() : Return False
        End If

        ' CInt is safe here only because the blank stage has already rejected empty text. Each
        ' check sets i to the field that should receive focus.
        If fncGetNM_MyTable(gdtbTENPO, CInt(txtTenpo.Text)) = "未登録" Then
            strMsg = "店舗番号の登録がありません" : i = KeyCtrl.店舗
        End If
        If strMsg = "" Then
            If fncGetNM_MyTable(gdtbSIIRE, CInt(txtSiire.Text)) = "未登録" Then
                strMsg = "仕入先の登録がありません" : i = KeyCtrl.仕入先
            End If
        End If
        If strMsg = "" Then
            If fncGetNM_MyTable(gdtbTANTO, CInt(txtTanto.Text)) = "未登録" Then
                strMsg = "担当者番号の登録がありません" : i = KeyCtrl.担当者
            End If
        End If
        If strMsg <> "" Then
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mctrlKey(i).Focus() : Return False
        End If

        'これらの不足項目があれば。
        If CInt(mctrlKey(KeyCtrl.伝票番号).Text.Trim) = 0 Then Return False
        Return True
    End Function

    Private Sub HeddaControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtBiko.GotFocus, txtSDate.GotFocus, txtDenp.GotFocus, txtDDate.GotFocus, txtTenpo.GotFocus, txtTanto.GotFocus, _
        chkItaku.GotFocus, chkPrint.GotFocus, cboKUBUN.GotFocus, txtH_Denp.GotFocus, txtSiire.GotFocus

        Dim intI As Integer
        ' A raised keep-message flag skips exactly one guide update, then resets itself.
        If gblnFlgGuidMsg残す = True Then gblnFlgGuidMsg残す = False : Exit Sub
        ' The control's Tag must hold a numeric index into gudt項目. That entry's strMemo1 is shown
        ' as the guide message.
        intI = CInt(CType(sender, Control).Tag)
        CntFP.mcntFPstrMsg = gudt項目(intI).strMemo1
        CntFP.cntsubFP_Disp(5)

    End Sub

    Private Sub txtTenpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTenpo.KeyDown
        Dim lngCD As Long
        ' intMaster selects the master passed to fnc検索ByMasterGet. A returned code of -1 or less
        ' means nothing was picked.
        Dim intMaster As Integer = 3
        If e.KeyCode = Keys.Home Then    ' Then サーチ
            lngCD = fnc検索ByMasterGet(intMaster, lblTenpoNM)
            If lngCD > -1 Then
                txtTenpo.Text = lngCD.ToString
            Else
                ' When nothing is picked, the name label is re-read from the current box text.
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
            End If
        End If
        lblTenpoNM.Refresh()
    End Sub

    ''' <summary>
    ''' Search runs only while the store box is enabled. A pick advances to the supplier box;
    ''' otherwise focus stays on the store box.
    ''' </summary>
    Private Sub txtTenpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTenpoCD.Click, txtTenpo.DoubleClick
        Dim lngCD As Long
        Dim intMaster As Integer = 3
        If txtTenpo.Enabled = True Then
            lngCD = fnc検索ByMasterGet(intMaster, lblTenpoNM)
            If lngCD > -1 Then
                txtTenpo.Text = lngCD.ToString
                txtSiire.Focus()
            Else
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
                txtTenpo.Focus()
            End If
            lblTenpoNM.Refresh()
        End If
    End Sub

    Private Sub txtSiire_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSiire.KeyDown
        Dim lngCD As Long
        Dim intMaster As Integer = 8

        If e.KeyCode = Keys.Home Then    ' Then サーチ
            lngCD = fnc検索ByMasterGet(intMaster, lblSiireNM)
            If lngCD > -1 Then
                txtSiire.Text = lngCD.ToString
            End If
            ' Unlike the store and staff handlers, this one always reloads supplier info
            ' afterwards, so the tax globals and tax-entry state follow the box contents.
            If fncGetSiireInfo(fncCheck_CInt(txtSiire.Text)) = False Then lblSiireNM.Text = "未登録" : lblSOUGAKU.Text = ""
        End If
    End Sub

    Private Sub txtSiire_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSiireCD.Click, txtSiire.DoubleClick
        Dim lngCD As Long
        Dim intMaster As Integer = 8
        If txtSiire.Enabled = True Then
            lngCD = fnc検索ByMasterGet(intMaster, lblSiireNM)
            If lngCD > -1 Then
                txtSiire.Text = lngCD.ToString
            End If
            ' A failed lookup keeps focus on the supplier box. A success moves focus on to staff.
            If fncGetSiireInfo(fncCheck_CInt(txtSiire.Text)) = False Then lblSiireNM.Text = "未登録" : lblSOUGAKU.Text = "" : txtSiire.Focus() Else txtTanto.Focus()
        End If
    End Sub

    Private Sub txtTanto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTanto.KeyDown
        Dim lngCD As Long
        Dim intMaster As Integer = 14

        ' Same Home-key search as the store box, run against the staff master.
        If e.KeyCode = Keys.Home Then    ' Then サーチ
            lngCD = fnc検索ByMasterGet(intMaster, lblTantoNM)
            If lngCD > -1 Then
                txtTanto.Text = lngCD.ToString
            Else
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
            End If
            lblTantoNM.Refresh()
        End If
    End Sub

    Private Sub txtTanto_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTantoCD.Click, txtTanto.DoubleClick
        Dim lngCD As Long
        Dim intMaster As Integer = 14
        ' Search runs only while the staff box is enabled. A pick moves focus to the remarks box.
        If txtTanto.Enabled = True Then
            lngCD = fnc検索ByMasterGet(intMaster, lblTantoNM)
            If lngCD > -1 Then
                txtTanto.Text = lngCD.ToString
                txtBiko.Focus()
            Else
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
                txtTanto.Focus()
            End If
            lblTantoNM.Refresh()
        End If
    End Sub

    Private Sub cboTenpo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTenpo.DropDown
        ' The combo is widened by the name label's width while its list is open. The close handler
        ' subtracts the same width, so the two must stay paired.
        cboTenpo.Width += lblTenpoNM.Width
    End Sub

    Private Sub cboTenpo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTenpo.DropDownClosed
        cboTenpo.Width -= lblTenpoNM.Width
        Me.txtSiire.Focus()
    End Sub

    Private Sub cboTenpo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTenpo.SelectionChangeCommitted
        ' SelectedIndex is used directly as a row index into gdtbTENPO, so the combo's items must
        ' be in the table's row order.
        txtTenpo.Text = gdtbTENPO.Rows(cboTenpo.SelectedIndex).Item("CD").ToString : lblTenpoNM.Text = gdtbTENPO.Rows(cboTenpo.SelectedIndex).Item("NM").ToString
        Me.txtSiire.Focus()
    End Sub

    Private Sub cboSiire_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSiire.DropDown
        cboSiire.Width += lblSiireNM.Width
    End Sub

    Private Sub cboSiire_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSiire.DropDownClosed
        cboSiire.Width -= lblSiireNM.Width
        Me.txtTanto.Focus()
    End Sub

    Private Sub cboSiire_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSiire.SelectionChangeCommitted
        txtSiire.Text = gdtbSIIRE.Rows(cboSiire.SelectedIndex).Item("CD").ToString : lblSiireNM.Text = gdtbSIIRE.Rows(cboSiire.SelectedIndex).Item("NM").ToString
        ' A combo pick is followed by the full supplier lookup, so tax settings update just as
        ' they do after typing a code.
        If fncGetSiireInfo(fncCheck_CInt(txtSiire.Text)) = False Then lblSiireNM.Text = "未登録" : lblSOUGAKU.Text = ""
    End Sub

    Private Sub cboTanto_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTanto.DropDown
        cboTanto.Width += lblTantoNM.Width
    End Sub

    Private Sub cboTanto_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTanto.DropDownClosed
        cboTanto.Width -= lblTantoNM.Width
        Me.txtBiko.Focus()
    End Sub

    Private Sub cboTanto_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTanto.SelectionChangeCommitted
        txtTanto.Text = gdtbTANTO.Rows(cboTanto.SelectedIndex).Item("CD").ToString : lblTantoNM.Text = gdtbTANTO.Rows(cboTanto.SelectedIndex).Item("NM").ToString
        Me.txtBiko.Focus()
    End Sub
#End Region

#Region "処理日"

    Private Sub txtSDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDate.DoubleClick
        ' After a date is chosen, focus advances to the slip date. If the calendar returns False,
        ' focus stays where it is.
        If subShowCalendar(sender) Then
            Me.txtDDate.Focus()
        End If
    End Sub

    Private Sub lblSDate_Click(sender As Object, e As EventArgs) Handles lblSDate.Click
        If subShowCalendar(Me.txtSDate) Then
            Me.txtDDate.Focus()
        End If
    End Sub
    Private Sub txtSDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSDate.KeyDown
        If e.KeyCode <> Keys.Home Then Exit Sub
        If subShowCalendar(sender) Then
            Me.txtDDate.Focus()
        End If
    End Sub
#End Region

#Region "伝票日付"

    Private Sub txtDDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDDate.DoubleClick
        ' After a date is chosen, focus advances to the slip number box.
        If subShowCalendar(sender) Then
            Me.txtDenp.Focus()
        End If
    End Sub
    Private Sub lblDDate_Click(sender As Object, e As EventArgs) Handles lblDDate.Click
        If subShowCalendar(Me.txtDDate) Then
            Me.txtDenp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only Home opens the calendar here. Other keys pass through untouched.
    ''' </summary>
    Private Sub txtDDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDDate.KeyDown
        If e.KeyCode <> Keys.Home Then Exit Sub
        If subShowCalendar(sender) Then
            Me.txtDenp.Focus()
        End If
    End Sub
#End Region

#Region "multiRowイベント"

    ''' <summary>
    ''' Clicking the delete check flips it between 0 and 1 in both the grid cell and
    ''' gudtMeisai(row+1), then recalculates totals so deleted rows drop out at once.
    ''' </summary>
    Private Sub mrsMeisai_CellContentClick(sender As Object, e As CellEventArgs) Handles mrsMeisai.CellContentClick
        Dim row As Integer = e.RowIndex
        Dim strCol As String = e.CellName
        If strCol = "chkDelete" Then
            If CInt(Me.mrsMeisai.Item(row, "chkDelete").Value) = 0 Then
                Me.mrsMeisai.Item(row, "chkDelete").Value = 1 : gudtMeisai(row + 1).intchkDelete = 1
            Else
                Me.mrsMeisai.Item(row, "chkDelete").Value = 0 : gudtMeisai(row + 1).intchkDelete = 0
            End If
            Call subTotal_Mrs(True)
        End If

    End Sub

    Private Sub mrsMeisai_CellEnter(sender As Object, e As CellEventArgs) Handles mrsMeisai.CellEnter
        Dim strMsg As String
        Dim strColumn As String

        ' Row indexes start at 0. With a maximum of 20, rows 0–19 are allowed, and entering row 20
        ' warns and moves back one row.
        If gintMAX仕入伝票行 <= e.RowIndex Then
            strMsg = "登録は最大 " & gintMAX仕入伝票行 & "行までです。  追加出来ません。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SelectionActions.MoveToPreviousRow.Execute(Me.mrsMeisai)
            Exit Sub
        End If

        mblnFlgMrsNG = False
        ' A pending mstrNextFocus column redirects the cursor within the entered row once, and is
        ' then cleared.
        If mstrNextFocus <> "" Then mrsMeisai.CurrentCellPosition = New CellPosition(e.RowIndex, mstrNextFocus) : mstrNextFocus = ""
        ' The column name is read after the redirect, so the guide text matches the cell that
        ' actually has focus.
        strColumn = mrsMeisai.CurrentCell.Name

        Select Case strColumn
            Case "JAN" : CntFP.mcntFPstrMsg = "商品コードを入力して下さい。入力しない場合は自動付番されます。"
            Case "KOSU" : CntFP.mcntFPstrMsg = "数量を入力して下さい。"
            Case "ZANSUU" : CntFP.mcntFPstrMsg = "発注残数量を入力して下さい。"
            Case "DKINN" : CntFP.mcntFPstrMsg = "下代を確認、入力して下さい。"
            Case "UKINN" : CntFP.mcntFPstrMsg = "上代を確認、入力して下さい。"
            Case "chkDelete"
                ' The delete check means "do not register" in new mode and "delete" otherwise, so
                ' the guide text follows genmMode.
                If genmMode = 処理Mode.新規 Then
                    CntFP.mcntFPstrMsg = "この行を取り消す（登録しない）場合、チェックして下さい"
                Else
                    CntFP.mcntFPstrMsg = "この行を削除する場合、チェックして下さい"
                End If
            Case Else
        End Select
        CntFP.cntsubFP_Disp(5)

    End Sub
#End Region

End Class
