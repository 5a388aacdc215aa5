' Computes slip totals from the detail grid and the 1-based gudtMeisai array, where grid row r
' maps to element r + 1. It shows those totals in the labels and boxes, and prepares a purchase
' slip in gobjSITZ for saving. fncMake仕入Data runs subTotal_Mrs first, and subTotal_Mrs ends in
' subTotal_ALL. It then fills the slip key and per-row fields, calling SetUpdateHacyuInfo for each
' row to update its order link through gobjHACY, and finally hands gudtMeisai to gobjSITZ.
' fncCell_JAN checks an entered code against the product and department masters and passes the
' product to subSet_MeisaiArray. CheckErrChar and fncGet_1仕入伝票 guard saving and loading.
Option Strict On

Imports clsHACY.clsHACY.mclsHACY
Imports clsCommDB
Imports clsSITZ.ClsSITZ
Imports clsSYSTM.mclsSYSTM
Imports clsSYOHN.mclsSYOHN
Imports GrapeCity.Win.MultiRow
Imports clsBUMON.mclsBUMON

Partial Public Class frmH0322WS
    Inherits System.Windows.Forms.Form

#Region "Define Prototype Mold Sub..."

    ''' <summary>
    ''' Sums the non-deleted rows into slip totals and per-tax-class bases, derives the tax, stores
    ''' all of it in gudtGoukei and ends by calling subTotal_ALL. With blnDsp False the labels are
    ''' not touched, but gudtGoukei and mdecOldTax are still updated.
    ''' </summary>
    Private Sub subTotal_Mrs(Optional ByVal blnDsp As Boolean = True)

        Dim decTKOSU As Decimal = 0
        Dim decTDKEI As Decimal = 0
        Dim decTDKEIS As Decimal = 0
        Dim decTDKEIN As Decimal = 0
        Dim decTUKEI As Decimal = 0
        Dim decTUKEIS As Decimal = 0
        Dim decTUKEIN As Decimal = 0
        '↑明細行、末尾行の合計↑

        Dim decTotal As Decimal
        Dim decTAX As Decimal

        Dim decTotalZansuu As Decimal
        Dim intDenpDate As Integer
        Dim i As Integer

        intDenpDate = fncCheck_CInt(txtDDate.Text)

        Call subClearT(gudtGoukei)

        ' Stopping at RowCount - 2 leaves the grid's last row out, as every row loop here does;
        ' element 0 of gudtMeisai is never read.
        For intMRow As Integer = 0 To mrsMeisai.RowCount - 2
            i = intMRow + 1
            With gudtMeisai(i)
                If .intchkDelete = 0 Then

                    decTKOSU = decTKOSU + .decKOSU
                    decTDKEI = decTDKEI + .decDKEI
                    decTDKEIS = decTDKEIS + .decDKEIS
                    decTDKEIN = decTDKEIN + .decDKEIN
                    decTUKEI = decTUKEI + .decUKEI
                    decTUKEIS = decTUKEIS + .decUKEIS
                    decTUKEIN = decTUKEIN + .decUKEIN
                    ' The remaining quantity comes straight from the grid's ZANSUU cell rather
                    ' than from gudtMeisai.
                    decTotalZansuu = decTotalZansuu + CDec(mrsMeisai.Item(intMRow, "ZANSUU").Value)


                    ' A row whose tax class is not 0, 1 or 2 still counts in the totals above but
                    ' in none of the three bases.
                    Select Case .intTAXKUBN

                        Case 0    '外税対象
                            gudtGoukei.decSZEI_TAISYO_D = gudtGoukei.decSZEI_TAISYO_D + .decDKEI
                            gudtGoukei.decSZEI_TAISYO_U = gudtGoukei.decSZEI_TAISYO_U + .decUKEI

                        Case 1    '内税対象
                            gudtGoukei.decUZEI_TAISYO_D = gudtGoukei.decUZEI_TAISYO_D + .decDKEI
                            gudtGoukei.decUZEI_TAISYO_U = gudtGoukei.decUZEI_TAISYO_U + .decUKEI

                        Case 2    '非課税
                            gudtGoukei.decHZEI_TAISYO_D = gudtGoukei.decHZEI_TAISYO_D + .decDKEI
                            gudtGoukei.decHZEI_TAISYO_U = gudtGoukei.decHZEI_TAISYO_U + .decUKEI

                    End Select

                End If
            End With
        Next

        ' Only the class-0 cost base goes to fncGet税込額, together with gintTAXCOMP and the slip
        ' date. The tax is its result minus that base: if 10,000 comes back as 10,800, decTAX is
        ' 800.
        decTotal = fncGet税込額(gudtGoukei.decSZEI_TAISYO_D, gintTAXCOMP, 0, intDenpDate)

        decTAX = decTotal - gudtGoukei.decSZEI_TAISYO_D

        ' gintTAXKUBN is the slip-wide setting, not the per-row .intTAXKUBN used in the loop
        ' above.
        If gintTAXKUBN <> 1 Then
            ' "1"内税の場合のみ消費税表示
            decTAX = 0
        End If

        If blnDsp = True Then
            With Me
                .lblTkosu.Text = Format(decTKOSU, "##,###,###,##0")
                .lblTDkei.Text = Format(decTDKEIN, "##,###,###,##0")
                .lblTUkei.Text = Format(decTUKEIN, "##,###,###,##0")
                .lblTzansuu.Text = Format(decTotalZansuu, "##,###,###,##0")

                ' txtTAX is overwritten only when the computed tax changes from the last
                ' computation, so a hand-typed tax survives recalculations that leave the computed
                ' value unchanged.
                If mdecOldTax <> decTAX Then
                    .txtTAX.Text = Format(decTAX, "##,###,###,##0")
                End If
            End With
        End If
        mdecOldTax = decTAX

        '' ↓GUDT_Total用↓
        gudtGoukei.lngTANTO = fncCheck_CLng(txtTanto.Text)                   'No013Add
        gudtGoukei.decTKOSU = decTKOSU
        gudtGoukei.decTDKEI = decTDKEI
        gudtGoukei.decTDKEIS = decTDKEIS
        gudtGoukei.decTDKEIN = decTDKEIN
        gudtGoukei.decTUKEI = decTUKEI
        gudtGoukei.decTUKEIS = decTUKEIS
        gudtGoukei.decTUKEIN = decTUKEIN
        gudtGoukei.decNEBIKI = 0
        ' A blank txtUnsou counts as 0 here. The box itself is set to "0" only later, in
        ' subTotal_ALL.
        gudtGoukei.decSORYO = fncCheck_CLng(txtUnsou.Text)
        ' The tax is read back from txtTAX, so it holds a hand-entered amount whenever the box was
        ' not overwritten above.
        gudtGoukei.decTAXKIN = fncCheck_CLng(txtTAX.Text)
        ' The K-side totals and the K tax base mirror the D-side values. The discount and
        ' decTPKEIN are always 0 on this path.
        gudtGoukei.decTKKEI = gudtGoukei.decTDKEI
        gudtGoukei.decTKKEIS = gudtGoukei.decTDKEIS
        gudtGoukei.decTKKEIN = gudtGoukei.decTDKEIN
        gudtGoukei.decSZEI_TAISYO_K = gudtGoukei.decSZEI_TAISYO_D
        gudtGoukei.decTPKEIN = 0
        gudtGoukei.decTAXKKIN = gudtGoukei.decTAXKIN

        ' subTotal_ALL reads the labels and boxes, not gudtGoukei, so after a call with blnDsp
        ' False it adds up whatever was displayed before.
        Call subTotal_ALL()

    End Sub

    ''' <summary>
    ''' Derives the grand total from on-screen text: lblTDkei + txtTAX + txtUnsou, each parsed by
    ''' fncCheck_CInt, after blank fields are set to "0" on screen. If they parse to 12000, 960 and
    ''' 500, the total is 13460.
    ''' </summary>
    Private Sub subTotal_ALL()

        Dim intTAX As Integer = 0
        Dim intNANKA As Integer = 0
        Dim intTOTAL As Integer

        Dim intUnsou As Integer = 0

        With Me
            If .lblTDkei.Text = "" Then
                .lblTDkei.Text = "0"
            End If

            If .txtUnsou.Text = "" Then
                .txtUnsou.Text = "0"
            End If

            If .txtTAX.Text = "" Then
                .txtTAX.Text = "0"
            End If

            intNANKA = fncCheck_CInt(.lblTDkei.Text)
            intUnsou = fncCheck_CInt(.txtUnsou.Text)
            intTAX = fncCheck_CInt(.txtTAX.Text)
            intTOTAL = intNANKA + intTAX + intUnsou


            ' txtGoukei is refreshed only when gblnUse is set or the mode is not new entry.
            ' mint総合計額 is updated in every case.
            If gblnUse = True Or genmMode <> 処理Mode.新規 Then
                .txtGoukei.Text = Format(intTOTAL, "##,###,###,##0")
            End If

        End With
        mint総合計額 = intTOTAL

    End Sub

    ''' <summary>
    ''' Shows a stored totals record, with grand total = decTDKEIN + decTAXKIN + decSORYO -
    ''' decNEBIKI; for example 10,000 + 800 + 500 - 0 gives 11,300. Unlike subTotal_Mrs, it writes
    ''' txtTAX unconditionally and leaves lblTzansuu and mdecOldTax alone.
    ''' </summary>
    Private Sub sub表示_合計項目(ByVal udtT As clsSITZ.ClsSITZ.Data_T)
        Dim decTotal As Decimal

        decTotal = udtT.decTDKEIN + udtT.decTAXKIN + udtT.decSORYO - udtT.decNEBIKI

        lblTkosu.Text = Format(udtT.decTKOSU, "##,###,###,##0")
        lblTDkei.Text = Format(udtT.decTDKEIN, "##,###,###,##0")
        lblTUkei.Text = Format(udtT.decTUKEIN, "##,###,###,##0")

        txtGoukei.Text = Format(decTotal, "##,###,###,##0")
        txtTAX.Text = Format(udtT.decTAXKIN, "##,###,###,##0")       '消費税合計
        txtUnsou.Text = Format(udtT.decSORYO, "##,###,###,##0")
    End Sub

#End Region

    ''' <summary>
    ''' Builds the purchase slip from the form and gudtMeisai: it recomputes totals, sets header
    ''' flags and the slip key, fills per-row save fields, then assigns the array to gobjSITZ.mudtM.
    ''' It returns 0 on every path shown, and the global genmMode decides the new-entry handling.
    ''' </summary>
    Private Function fncMake仕入Data(ByVal enmMode As 処理Mode) As Integer
        Dim intRTN As Integer
        Dim intMRow As Integer
        Dim i As Integer
        Dim lstAutoData As New List(Of clsSITZ.ClsSITZ.Data_M)()
        Dim intKUBN As Integer
        Dim intTENPO As Integer
        intRTN = 0
        intMRow = 0

        ' The combo index becomes a 1-based code: index 0 gives 1.
        intKUBN = cboKUBUN.SelectedIndex + 1
        intTENPO = fncCheck_CInt(txtTenpo.Text)

        ' Totals are recomputed first, so the flags and memo added below land in a freshly cleared
        ' and refilled gudtGoukei.
        Call subTotal_Mrs()

        gudtGoukei.intITAK = CInt(IIf(chkItaku.Checked = True, 1, 0))
        gudtGoukei.intDENPR = CInt(IIf(chkPrint.Checked = True, 1, 0))         '売上日報処理済みフラグ

        ' Only new entry resets these fields to 0; in other modes, whatever gudtGoukei already
        ' holds is kept.
        If genmMode = 処理Mode.新規 Then
            gudtGoukei.decSKEI = 0
            gudtGoukei.lngTEGATA = 0
            gudtGoukei.intTEDATE = 0
            gudtGoukei.decTESURYO = 0
            gudtGoukei.lngZAN = 0
        End If

        gudtGoukei.strMEMO = txtBiko.Text.TrimEnd()

        ' Codes above 2 are shifted by 8. Index 2 gives 3, stored as 11, while codes 1 and 2 are
        ' kept.
        If 2 < intKUBN Then
            intKUBN = intKUBN + 8
        End If

        With gobjSITZ
            .mudtKey.intS_DATE = fncCheck_CInt(txtSDate.Text)
            .mudtKey.intTENPO = intTENPO
            .mudtKey.intKUBN = intKUBN
            .mudtKey.intSIIRE = fncCheck_CInt(txtSiire.Text)
            .mudtKey.intDDATE = fncCheck_CInt(txtDDate.Text)
            .mudtKey.intDENP = fncCheck_CInt(txtDenp.Text)

            For intMRow = 0 To mrsMeisai.RowCount - 2
                i = intMRow + 1

                With gudtMeisai(i)

                    ''行削除フラグ
                    If genmMode = 処理Mode.新規 And .decKOSU = 0 Then
                        ' A zero-quantity row in new entry is flagged as deleted, so later runs of
                        ' subTotal_Mrs and subCheckUpdateMeisaiErr skip it.
                        .intchkDelete = 1
                    End If


                    .intJAN_Flag = 0                    'No002追加

                    ' This must run after the key above is filled, because new entry copies
                    ' gobjSITZ.mudtKey.intS_DATE into the row's order link.
                    Call SetUpdateHacyuInfo(intMRow + 1)


                    .lngTANTO = fncCheck_CInt(txtTanto.Text)            'No.001追加
                    .intITAK = gudtGoukei.intITAK
                    .intSIRTAX = .intTAXKUBN

                    .decKKEI = .decDKEI                                 'No.003追加
                    .decKKEIS = .decDKEIS
                    ' Inside-tax rows put the S amount into KKEIN; other rows use the plain
                    ' amount. For example, class 1 with KKEIS 1,080 gives KKEIN 1,080.
                    If .intTAXKUBN = 1 Then                             '内税対象
                        .decKKEIN = .decKKEIS
                    Else
                        .decKKEIN = .decKKEI
                    End If

                    .decPKEIN = 0
                    ' CInt rounds halves to even, so a decDKIN of 2.5 gives 2 and 3.5 gives 4.
                    .intGENKA = CInt(.decDKIN)                          'No.002追加

                    .strNAME = fncTrimByteSize(.strNAME, 30)

                    .intTAG_Flag = 0   ''作成フラグ
                    ' Only rows with intGYO 0 get their previous-value fields reset; rows with a
                    ' nonzero intGYO keep them.
                    If .intGYO = 0 Then
                        .intZKOSIN = 0
                        .lngJan_Old = 0
                        .decZKOSU_Old = 0
                        .decZDKEI_Old = 0
                        .decZUKEI_Old = 0
                    End If
                    .intALL_DKIN_Chg = 0        ''全行定価変更フラグ

                    '' 品番変更フラグ初期化
                    .intHINBAN_Flag = 0

                    If .strHINBAN <> "" Then
                        '品番変更フラグをON　　
                        '品番設定済みの品番を削除した場合にHINBAN_FlagをONにするため
                        .intHINBAN_Flag = 2
                    End If

                End With
            Next

            ' The ReDim calls only size the arrays. The assignment below replaces mudtM with
            ' gudtMeisai itself, so the form and gobjSITZ then share one array object.
            ReDim .mudtM(gudtMeisai.Length)
            ReDim .mudtMB(lstAutoData.Count)

            .mudtM = gudtMeisai

            ' lstAutoData is empty here, so mudtMB keeps one unused element 0 and nothing is copied.
            ' Elements from the list would start at index 1.
            lstAutoData.CopyTo(.mudtMB, 1)

        End With

        Return intRTN

    End Function

    ''' <summary>
    ''' 再構成データ作成
    ''' </summary>
    ''' <param name="intIndex"></param>
    Private Sub SetUpdateHacyuInfo(ByVal intIndex As Integer)

        Dim decZansuu As Decimal          ' 残数
        Dim decNowSIIRE As Decimal '変更前の仕入数


        ' Updates the order link of gudtMeisai(intIndex): received quantity intHSIKosu, receipt
        ' date and slip, and completion date intHSIENDDate. decNowSIIRE is the pre-edit purchase
        ' quantity kept in gudtIniValue, and the ZANSUU cell is read from grid row intIndex - 1.
        decNowSIIRE = gudtIniValue(intIndex).decNowSIIRE

        '伝票無のときor行削除時
        If 0 = gudtMeisai(intIndex).intHDenp Or 0 = gudtMeisai(intIndex).intHGyo Then
            ' A row with no order slip or no order line is unlinked by zeroing intHDenp, and
            ' nothing else changes.
            gudtMeisai(intIndex).intHDenp = 0
            Exit Sub

        Else

            With gudtMeisai(intIndex)
                If genmMode = 処理Mode.新規 Then
                    ' In new entry, the row quantity is added to the pre-edit quantity: KOSU 4
                    ' with 6 already booked gives intHSIKosu 10.
                    .intHSIDate = gobjSITZ.mudtKey.intS_DATE

                    '登録は加算
                    .intHSIKosu = CInt(.decKOSU + decNowSIIRE)
                    .intHSIDenp = fncCheck_CInt(txtDenp.Text)
                    ' Remaining = ordered minus pre-edit quantity. The order is closed with the
                    ' slip date when this row covers it (ordered 10, booked 6, remaining 4, KOSU
                    ' 4) or when ZANSUU is 0. Otherwise intHSIENDDate keeps its value.
                    decZansuu = gudtIniValue(intIndex).decH_KOSU - decNowSIIRE
                    If decZansuu <= .decKOSU Or CInt(Me.mrsMeisai(intIndex - 1, "ZANSUU").Value) = 0 Then
                        .intHSIENDDate = .intHSIDate
                    End If
                Else
                    ' In edit or delete mode, the receipt date and slip are cleared and the order
                    ' line is reread. The key comes from the row's order fields, with intKUBN
                    ' fixed at 1.
                    .intHSIDate = 0
                    .intHSIDenp = 0

                    gobjHACY.mintKaisya = gintIni会社
                    gobjHACY.mudtKey.intKAISYA = gintIni会社
                    gobjHACY.mudtKey.intS_DATE = .intHSDate
                    gobjHACY.mudtKey.intDENP = .intHDenp
                    gobjHACY.mudtKey.intTENPO = .intHTenpo
                    gobjHACY.mudtKey.intKUBN = 1
                    gobjHACY.mudtKey.intSIIRE = .intHSiire

                    ' The reread is used only if it succeeds, returns at least one line and
                    ' element 1 carries this row's code; otherwise the row is unlinked.
                    If (gobjHACY.FncHACYU_DATA_Get(.intHGyo) = True) AndAlso (0 < gobjHACY.mintM_Raed_Max) AndAlso (gobjHACY.mudtM(1).lngJAN = .lngJAN) Then

                        '更新時は減算
                        If .intchkDelete = 1 Or (genmMode = 処理Mode.削除) Then
                            ' A deleted row, or delete mode, subtracts the pre-edit quantity from
                            ' the current value (10 - 4 = 6). Otherwise the value is rebuilt from
                            ' the stored received quantity: stored 10, pre-edit 4 and new KOSU 7
                            ' give 13.
                            .intHSIKosu = .intHSIKosu - CInt(decNowSIIRE)
                        Else
                            .intHSIKosu = CInt(gobjHACY.mudtM(1).decSIKOSU - decNowSIIRE + .decKOSU)
                        End If
                        ' Here completion is recomputed both ways: it is set to the slip date when
                        ' received reaches ordered or ZANSUU is 0, and cleared to 0 otherwise.
                        If gobjHACY.mudtM(1).decKOSU <= .intHSIKosu Or CInt(Me.mrsMeisai(intIndex - 1, "ZANSUU").Value) = 0 Then
                            .intHSIENDDate = gobjSITZ.mudtKey.intS_DATE
                        Else
                            .intHSIENDDate = 0
                        End If
                    Else
                        .intHDenp = 0
                    End If
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' 明細行の商品マスター、部門マスタ必須チェック
    ''' 問題あったら色変える
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subCheckUpdateMeisaiErr()
        Dim intTENPO As Integer
        Dim blnOK As Boolean
        Dim i As Integer
        Dim intRow As Integer

        ' Rechecks each non-deleted row whose intERR is 99999999. A row with a code above 0 needs
        ' a product without a delete date, and every such row needs its department to exist.
        ' Passing rows get intERR 0 and a green-yellow background; failing rows are left as they
        ' were.
        intTENPO = fncCheck_CInt(Me.txtTenpo.Text)
        ' Single-element request arrays are created once, and element 0 is overwritten for each
        ' row checked.
        gobjSYOHN.mudtSYOHN = New clsSYOHN.mclsSYOHN.Data(0) {}

        gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}


        ' i is the 1-based array index and i - 1 the grid row, so the grid's last row is not
        ' checked.
        For i = 1 To Me.mrsMeisai.RowCount - 1

            If gudtMeisai(i).intERR = 99999999 And gudtMeisai(i).intchkDelete = 0 Then

                With gudtMeisai(i)

                    If 0 < .lngJAN Then
                        gobjSYOHN.mudtSYOHN(0).mintKAISYA = gintIni会社
                        gobjSYOHN.mudtSYOHN(0).mintTENPO = intTENPO
                        gobjSYOHN.mudtSYOHN(0).mlngCD = .lngJAN

                        blnOK = gobjSYOHN.fnc商品_get()

                        If blnOK = True Then
                            If gobjSYOHN.mudtSYOHN(0).mintDELDATE <> 0 Then
                                '削除されてます。
                                blnOK = False
                            End If
                        End If
                    Else
                        blnOK = True
                    End If

                    If blnOK = True Then
                        '部門マスタ更新

                        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
                        ' The department comes from the row's stored intBUMON, not from the
                        ' product record just read.
                        gobjBumon.mudtBUMON(0).mintCD = .intBUMON

                        blnOK = gobjBumon.fnc部門_get()

                        If blnOK = True Then

                            .intERR = 0

                            intRow = i - 1     'GCMlti   0行目スタート

                            Me.mrsMeisai.Rows(intRow).BackColor = Color.GreenYellow

                        End If

                    End If

                End With

            End If

        Next


    End Sub

    ''' <summary>入力されたJANコードとグリッドの内容をチェック</summary>
    ''' <param name="intMRow">更新対象MA行番号</param>
    ''' <param name="lngJAN">JANコード</param>
    ''' <returns>エラーメッセージ文字列</returns>
    Private Function fncCell_JAN(ByVal intMRow As Integer, ByVal lngJAN As Long, Optional ByVal blnNoMsg As Boolean = False) As String

        Dim intTENPO As Integer
        Dim intSIRTAX As Integer
        Dim strMsg As String = ""
        Dim blnDiff仕入先 As Boolean

        ' Validates a code for grid row intMRow. It returns the first failing message, or "" after
        ' the product has been copied in and TAX_NM set. With blnNoMsg True, a missing or
        ' delete-dated product continues, and the supplier, consignment and set checks are waived;
        ' a missing department still fails.
        intTENPO = fncCheck_CInt(Me.txtTenpo.Text)

        ''JANコードをフラグに使う
        ''不明でＥｎｔｅｒした時にフラグを立てる
        gudtMeisai(intMRow + 1).intJAN_Flag = 2
        gobjSYOHN.mudtSYOHN = New clsSYOHN.mclsSYOHN.Data(0) {}
        With gobjSYOHN.mudtSYOHN(0)
            .mintKAISYA = gintIni会社
            .mintTENPO = intTENPO
            .mlngCD = lngJAN
        End With

        If gobjSYOHN.fnc商品_get() = True Then
            If gobjSYOHN.mudtSYOHN(0).mintDELDATE = 0 Then
                '削除されていない
            Else
                If blnNoMsg = False Then
                    Return gstrMsg商品未登録
                Else
                    '終売でも続行する（ブレークチェンジ後PASにあったJANが終売している場合があるかも?）
                End If
            End If
        Else
            If blnNoMsg = False Then
                Return gstrMsg商品未登録
            End If
        End If

        '仕入先が一致しているかのチェック :NO004
        If gobjSYOHN.mudtSYOHN(0).mintSIIRE <> fncCheck_CInt(txtSiire.Text) Then
            ' mblnChk_Cancel suppresses the mismatch. The question is only asked when
            ' gblnDiffSiire is on and blnNoMsg is off, and only a No answer rejects the product.
            If mblnChk_Cancel = False Then
                blnDiff仕入先 = True
            End If
        End If
        If blnDiff仕入先 = True And gblnDiffSiire = True And blnNoMsg = False Then
            If DialogResult.No = MessageBox.Show(gstrMsg仕入先不一致, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) Then
                Return gstrMsg仕入先不一致

            End If
        End If

        '委託フラグONで委託商品でない場合、エラーにする
        If chkItaku.Checked = True AndAlso gobjSYOHN.mudtSYOHN(0).mintITAK = 0 AndAlso blnNoMsg = False Then
            Return "委託商品ではありません。 登録出来ません。"
        End If

        '委託フラグOFFで委託商品の場合、エラーにする
        If chkItaku.Checked = False AndAlso gobjSYOHN.mudtSYOHN(0).mintITAK = 1 AndAlso blnNoMsg = False Then
            Return "委託商品です。 登録出来ません。"
        End If
        ' Products with SETKUB 1 go through fncCheck_Bara, whose message is ignored when blnNoMsg
        ' is True.
        If gobjSYOHN.mudtSYOHN(0).mintSETKUB = 1 Then

            ''バラチェック
            strMsg = fncCheck_Bara(intTENPO, lngJAN)
            If blnNoMsg = False AndAlso strMsg <> "" Then
                Return strMsg
            End If
        End If

        ''部門マスタ存在チェック
        gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}
        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
        gobjBumon.mudtBUMON(0).mintCD = gobjSYOHN.mudtSYOHN(0).mintBUMON

        If gobjBumon.fnc部門_get() = False Then
            '無し
            Return gstrMsg部門未登録

        End If

        '------------------------------------------------------
        '　商品マスタ　部門マスタ　税区分チェック
        '------------------------------------------------------
        '商品税区分が9の場合は部門マスタの税区分
        If gobjSYOHN.mudtSYOHN(0).mintSIRTAX = 9 Then
            ' Product class 9 defers to the department's class: a product with 9 under a
            ' department with 1 gives 1.
            intSIRTAX = gobjBumon.mudtBUMON(0).mintSIRTAX
        Else
            intSIRTAX = gobjSYOHN.mudtSYOHN(0).mintSIRTAX
        End If

        ' When lblSOUGAKU shows anything, every class except 2 becomes 1. So 0 becomes 1, 2 stays
        ' 2, and an invalid 5 also becomes 1 and then passes the check below.
        If lblSOUGAKU.Text.Trim <> "" And intSIRTAX <> 2 Then
            intSIRTAX = 1
        End If


        Select Case intSIRTAX
            Case 0     '外税
            Case 1     '内税
            Case 2     '非課税
            ' Any other class fails. With blnNoMsg, a warning is shown instead and the row is set
            ' up with that class.
            Case Else
                '税区分がおかしい
                If blnNoMsg = False Then
                    Return gstrMsg税区分不正
                Else
                    MessageBox.Show(gstrMsg税区分不正, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

        End Select

        mrsMeisai.Item(intMRow, "TAX_NM").Value = fncGetTaxName(intSIRTAX)

        ' Writing the resolved class back makes subSet_MeisaiArray store it in both intTAXKUBN and
        ' intSIRTAX.
        gobjSYOHN.mudtSYOHN(0).mintSIRTAX = intSIRTAX       ''MA再計算時に使わないが

        ' 商品マスタのDATAを配列へセットする
        Call subSet_MeisaiArray(intMRow, gobjSYOHN.mudtSYOHN(0))

        Return ""

    End Function

    ''' <summary>
    ''' 商品マスタEdit
    ''' </summary>
    ''' <param name="intMRow">更新MA行</param>
    ''' <param name="udtSYOHN">商品マスタ</param>
    Private Sub subSet_MeisaiArray(ByVal intMRow As Integer, ByVal udtSYOHN As clsSYOHN.mclsSYOHN.Data)

        ' Copies product master fields into gudtMeisai(intMRow + 1) and leaves quantities and D/U
        ' amounts as they were; intLine becomes the 1-based position.
        With gudtMeisai(intMRow + 1)

            .intLine = intMRow + 1

            .intMKUBN = udtSYOHN.mintSETKUB
            .intBGYO = 0  'No.002追加

            .lngTANTO = fncCheck_CInt(txtTanto.Text)          '              2007/11/05
            .intMAKER = udtSYOHN.mintMAKER
            .intBUMON = udtSYOHN.mintBUMON
            .lngJAN = udtSYOHN.mlngCD

            ' Rows with intGYO 0 get special-sale and previous-value fields reset, the same test
            ' fncMake仕入Data uses.
            If .intGYO = 0 Then       ''No005追加
                .intTOKUBAI = 0
                .intZKOSIN = 0

            End If
            .intHAHOU = gint発注方法  ''麦トロは発注
            .intITAK = udtSYOHN.mintITAK    'No.003追加
            .intTAXKUBN = udtSYOHN.mintSIRTAX

            .decDKIN = udtSYOHN.mdecDKIN
            .decDKINS = udtSYOHN.mdecDKINS
            .decUKIN = udtSYOHN.mdecUKIN
            .decUKINS = udtSYOHN.mdecUKINS

            .strHINBAN = udtSYOHN.mstrHINBAN
            .intCOLONO = udtSYOHN.mintCOLONO
            .intSIZENO = udtSYOHN.mintSIZENO
            .intKISETU = udtSYOHN.mintKISETU

            ' The K amounts copy the row's current D amounts, which this method does not change.
            ' fncMake仕入Data sets them again at save time, choosing KKEIN by tax class.
            .decKKEI = .decDKEI
            .decKKEIS = .decDKEIS
            .decKKEIN = .decDKEIN
            .decPKEIN = 0

            .intKIKAKCD1 = udtSYOHN.mintKIKAKCD1    'No.001
            .intKIKAKCD2 = udtSYOHN.mintKIKAKCD2
            .intKIKAKCD3 = udtSYOHN.mintKIKAKCD3
            .intKIKAKCD4 = udtSYOHN.mintKIKAKCD4
            .intKIKAKCD5 = udtSYOHN.mintKIKAKCD5
            .intKIKAKCD6 = udtSYOHN.mintKIKAKCD6

            .intHINKUBN1 = udtSYOHN.mintHINKUBN1
            .intHINKUBN2 = udtSYOHN.mintHINKUBN2

            .intGENKA = udtSYOHN.mintGENKA ''No.002追加

            .intPRES = udtSYOHN.mintPRES


            .intMGyo = 0

            ' Flag 1 marks a code applied successfully, replacing the 2 set at the start of
            ' fncCell_JAN.
            .intJAN_Flag = 1                    'No002追加
            .strNAME = udtSYOHN.mstrNM

            .strCOLONAME = udtSYOHN.mstrCOLOR
            .strSIZENAME = udtSYOHN.mstrSSIZE
            .strKISETUNM = udtSYOHN.mstrKISETUNM

            .intSIRTAX = udtSYOHN.mintSIRTAX       'No.003追加


            'Add 2007/03/21 係数基準コード対応
            .decTAGTEIKA = udtSYOHN.mdecTEIKA
            .decTEIKA = udtSYOHN.mdecTEIKA

        End With

    End Sub

    ''' <summary>
    ''' Scans HINBAN, NAME, COLONAME and SIZENAME in each row for a comma or single quote, turning
    ''' Nothing into "" along the way. The first hit shows a warning with the 1-based row and
    ''' returns that row number; 0 means every row passed. Rows after the hit are not normalised.
    ''' </summary>
    Private Function CheckErrChar() As Integer

        Dim cutChar() As Char = {","c, "'"c}
        Dim intMRow As Integer
        Dim strMsg As String
        Dim intGyo As Integer

        strMsg = ""

        For intMRow = 0 To mrsMeisai.RowCount - 2

            intGyo = intMRow + 1

            If gudtMeisai(intGyo).strHINBAN Is Nothing Then
                gudtMeisai(intGyo).strHINBAN = ""
            Else
                ' IndexOfAny gives -1 when neither character occurs, so any index of 0 or more
                ' means a forbidden character.
                If -1 < gudtMeisai(intGyo).strHINBAN.IndexOfAny(cutChar) Then
                    strMsg = intGyo.ToString() & "行目の［ 品番 ］に使用出来ない文字（ , や ' ）が含まれています。　処理を中止します。"        ''No.002
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Return intGyo

                End If
            End If

            If gudtMeisai(intGyo).strNAME Is Nothing Then
                gudtMeisai(intGyo).strNAME = ""
            Else
                If -1 < gudtMeisai(intGyo).strNAME.IndexOfAny(cutChar) Then
                    strMsg = intGyo.ToString() & "行目の［ 商品名称 ］に使用出来ない文字（ , や ' ）が含まれています。　処理を中止します。"        ''No.002
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Return intGyo

                End If
            End If

            If gudtMeisai(intGyo).strCOLONAME Is Nothing Then
                gudtMeisai(intGyo).strCOLONAME = ""
            Else
                If -1 < gudtMeisai(intGyo).strCOLONAME.IndexOfAny(cutChar) Then
                    strMsg = intGyo.ToString() & "行目の［ カラー ］に使用出来ない文字（ , や ' ）が含まれています。　処理を中止します。"        ''No.002
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Return intGyo

                End If
            End If

            If gudtMeisai(intGyo).strSIZENAME Is Nothing Then
                gudtMeisai(intGyo).strSIZENAME = ""
            Else
                If -1 < gudtMeisai(intGyo).strSIZENAME.IndexOfAny(cutChar) Then
                    strMsg = intGyo.ToString() & "行目の［ サイズ ］に使用出来ない文字（ , や ' ）が含まれています。　処理を中止します。"        ''No.002
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Return intGyo

                End If
            End If

        Next
        Return 0
    End Function

    ''' <summary>
    ''' Returns the quantity of the first entry whose code matches. Later duplicates are ignored,
    ''' and 0 is returned when nothing matches or the list is empty.
    ''' </summary>
    Private Function Get入荷数(lngJan As Long, ByVal lstData As List(Of clsHTTZM.Data_M)) As Decimal

        For Each dataM As clsHTTZM.Data_M In lstData
            If dataM.lngJAN = lngJan Then
                Return dataM.decKOSU
            End If
        Next
        Return 0
    End Function

    ''' <summary>仕入情報取得</summary>
    ''' <param name="blnFullKey"></param>
    ''' <returns></returns>
    ''' <remarks>SEQTINから全情報取得</remarks>
    Private Function fncGet_1仕入伝票(ByVal blnFullKey As Boolean) As Boolean

        ' Loads one purchase slip into gobjSITZ. fncGetDenpCount must report exactly one match, or
        ' a warning is shown and False is returned. Then FncSITZ_SEQ_Get runs, and
        ' FncSITZ_DATA_Get runs only if that succeeds.
        Dim intRecCount As Integer              '' 読込件数
        Dim strErr As String
        fncGet_1仕入伝票 = False


        strErr = ""

        intRecCount = fncGetDenpCount(blnFullKey)

        If intRecCount < 0 Then
            strErr = "伝票番号のチェック エラー。"
        End If
        If intRecCount = 0 Then
            '存在しない
            strErr = "この仕入伝票はありません。"
        End If
        ' The three count tests are exclusive, so only one message applies; 3 matches, for
        ' instance, asks the user to choose with the F11 search.
        If 1 < intRecCount Then
            strErr = "この仕入伝票は複数あります。 " & " F11 検索 で選択して下さい。"
        End If

        If strErr <> "" Then
            strErr = strErr & vbCrLf & "     処理を中止します"
            MessageBox.Show(strErr, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' The function name acts as the return variable, so the result is True only when both
        ' reads succeed.
        fncGet_1仕入伝票 = gobjSITZ.FncSITZ_SEQ_Get

        If fncGet_1仕入伝票 = True Then
            fncGet_1仕入伝票 = gobjSITZ.FncSITZ_DATA_Get
        End If

    End Function

End Class
