' Handles editing in the purchase-slip detail grid mrsMeisai, keeping each grid row in step with
' its record in gudtMeisai, where grid row n is stored at gudtMeisai(n + 1). Cell validation runs
' fncCheckSet_MrsValue to check the typed JAN, quantity or unit price and store it in the record.
' On success, subDisp_MeisaiArray recomputes that row's amounts and writes them back to the grid,
' and subTotal_Mrs refreshes the totals. subDisp_MrsGrid fills the grid from already loaded
' records, and Add_HttzmJan appends rows for codes from gobjHttzm.glstData that are not yet on the
' slip. The Home key or a double-click on the JAN cell opens a product picker.
Partial Public Class frmH0322WS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Key handler for a grid editing control (the sender). Arrow keys match cases with no action,
    ''' so only Home does anything here.
    ''' </summary>
    Private Sub EditingControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim intNo As Integer

        If mrsMeisai.CurrentRow Is Nothing Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Up 'キー制御
            Case Keys.Down 'キー制御
            Case Keys.Left 'キー制御
            Case Keys.Right 'キー制御
            ' Home opens the product lookup when the current cell is JAN; after a pick, the row
            ' and totals are redrawn from gudtMeisai.
            Case Keys.Home
                intNo = fncShowMaster(sender, False)
                If intNo > -1 Then
                    e.Handled = True    ' F1キーの表示の抑制
                    Call subDisp_MeisaiArray(mrsMeisai.CurrentRow.Index)
                    Call subTotal_Mrs(True)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Double-click handler for the editing control. It runs the same lookup as the Home key and
    ''' redraws the row and totals after a pick.
    ''' </summary>
    Private Sub EditingControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intNo As Integer

        intNo = fncShowMaster(sender, True)
        If intNo > -1 Then
            Call subDisp_MeisaiArray(mrsMeisai.CurrentRow.Index)
            Call subTotal_Mrs(True)
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 after a product is picked in the JAN cell and -1 for other cells or a closed
    ''' dialog. Callers use a result above -1 to decide whether to redraw.
    ''' </summary>
    Private Function fncShowMaster(ByRef sender As Object, ByVal blnDoubleClick As Boolean) As Integer

        Dim intMRow As Integer
        Dim intRtn As Integer = -1
        Dim objSyohnSelect As frmSYOHN_SELECT.mFrmSYOHN_SELECT

        If mrsMeisai.RowCount <= 0 Then Exit Function
        intMRow = mrsMeisai.CurrentRow.Index

        Select Case mrsMeisai.CurrentCell.Name
            Case Is = "JAN"           'Jancode
                ' The picker is set up with the company, the store from txtTenpo and the
                ' store-lock setting, and allows a single selection, so only mudtOutSYOHN(0) is
                ' read.
                objSyohnSelect = New frmSYOHN_SELECT.mFrmSYOHN_SELECT
                With objSyohnSelect
                    .CommDB = gobjCommDB
                    .mintInKaisya = gintIni会社
                    .mintInTENPO = fncCheck_CInt(txtTenpo.Text)
                    .mblnMultiSelect = False    'フォームを閉じるか？コントロール上でB/G反転の有無か？ 含む:true
                    .mbln初期表示 = False
                    .mintSyohnTenpoLock = gintSyohnTenpoLock
                End With
                objSyohnSelect.ShowDialog()
                Call Me.Refresh()
                ' Focus goes back to the grid after the modal dialog closes.
                Me.ActiveControl = mrsMeisai
                If objSyohnSelect.mblnOutFlag = True Then
                    ' The chosen code is written into the editing control (cast as a numeric
                    ' editing control), and the current cell then moves on past JAN.
                    DirectCast(sender, GrapeCity.Win.MultiRow.NumericUpDownEditingControl).Value = objSyohnSelect.mudtOutSYOHN(0).lngCD
                    GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(mrsMeisai)
                    intRtn = 0
                End If
                Return intRtn
            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' Validates and stores each edited cell before it is committed. A result of 0 commits the edit
    ''' and redraws the row and totals.
    ''' </summary>
    Private Sub mrsMeisai_CellValidating(sender As Object, e As GrapeCity.Win.MultiRow.CellValidatingEventArgs) Handles mrsMeisai.CellValidating
        Dim intMRow As Integer
        Dim intRetCode As Integer

        intMRow = mrsMeisai.CurrentRow.Index

        intRetCode = fncCheckSet_MrsValue(sender, e)
        If intRetCode = 0 Then
            ' EndEdit runs before subDisp_MeisaiArray so the computed values written to the row
            ' are not replaced by the pending edit.
            mrsMeisai.EndEdit()
            Call subDisp_MeisaiArray(intMRow)
            Call subTotal_Mrs(True)

        Else
            ' When mblnChk_Cancel is set, a failed value is let through with no cancel or focus
            ' change. Otherwise the cell stays in edit and mblnFlgMrsNG records the failure.
            If mblnChk_Cancel = False Then
                e.Cancel = True
                If intRetCode = 1 Then
                    txtGoukei.Focus()
                End If
                mrsMeisai.Focus()
                mblnFlgMrsNG = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the trimmed formatted input for the current column and copies it into gudtMeisai(row
    ''' + 1). It returns 0 to accept and -1 to reject.
    ''' </summary>
    Private Function fncCheckSet_MrsValue(ByVal sender As Object, ByVal e As GrapeCity.Win.MultiRow.CellValidatingEventArgs) As Integer
        Dim intMRow As Integer
        Dim curKosu As Decimal
        Dim curZanSuu As Decimal
        Dim strMsg As String
        Dim intJanCheck As Integer

        intMRow = mrsMeisai.CurrentRow.Index
        Dim input As String = Trim(e.FormattedValue)
        strMsg = ""

        ' Keeps the record arrays longer than the row count, because rows map to index row + 1 and
        ' rows may be appended below. For example, 10 rows with a length of 10 grows both arrays
        ' to upper bound 15.
        If (gudtMeisai.Length <= mrsMeisai.RowCount) Then
            ReDim Preserve gudtMeisai(mrsMeisai.RowCount + 5)
            ReDim Preserve gudtIniValue(mrsMeisai.RowCount + 5)
        End If

        Select Case mrsMeisai.CurrentCell.Name
            Case Is = "JAN"           'Janコード 
                ' A code that evaluates to 0 clears the stored JAN and is accepted.
                If CLng(Val(input)) = 0 Then
                    If gudtMeisai(intMRow + 1).lngJAN > 0 Then gudtMeisai(intMRow + 1).lngJAN = 0
                    Return 0
                End If

                intJanCheck = fncCheckJAN_Tool(input, mblnChk_Cancel)
                If intJanCheck < 0 Then
                    Return -1
                Else
                    ' If the code is unchanged and the row has no error, the input is accepted
                    ' without looking it up again.
                    If gudtMeisai(intMRow + 1).lngJAN = CLng(Val(input)) AndAlso gudtMeisai(intMRow + 1).intERR = 0 Then Return 0
                End If
                ' fncCell_JAN returns an empty string on success. For the supplier-mismatch
                ' message it rejects here without showing a box; any other message is shown unless
                ' mblnChk_Cancel is set.
                strMsg = fncCell_JAN(intMRow, Val(input), False)
                If strMsg = gstrMsg仕入先不一致 Then Return -1
                If strMsg <> "" Then
                    If mblnChk_Cancel = False Then
                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Return -1
                End If
                ' A row painted orange (flagged when loaded) turns green-yellow and its error code
                ' is cleared once a valid code is entered.
                If mrsMeisai.Rows(intMRow).Cells(0).Style.BackColor = Color.Orange Then
                    Call ChageRowColor(intMRow, Color.GreenYellow)
                    gudtMeisai(intMRow + 1).intERR = 0
                End If

            Case Is = "KOSU"          '個数 
                curKosu = Val(input)
                curZanSuu = mrsMeisai(intMRow, "HACYU_KOSU").Value
                ' A positive HACYU_KOSU marks a row from an order. The quantity may not exceed it,
                ' and ZANSUU is the amount left over. For example, 10 ordered and 4 entered shows
                ' 6, while 12 entered is rejected.
                If curZanSuu > 0 Then   '対象発注の行

                    If curKosu > curZanSuu Then
                        If mblnChk_Cancel = False Then
                            strMsg = "発注数量を超える個数は不正です"
                            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        Return -1
                    End If
                    mrsMeisai(intMRow, "ZANSUU").Value = curZanSuu - curKosu
                End If
                gudtMeisai(intMRow + 1).decKOSU = curKosu

                '追加行作成
                If intMRow + 1 = mrsMeisai.RowCount Then
                    ' Editing the last row appends a new blank row only if the row count is within
                    ' gintMAX仕入伝票行 and either the mode is 変更 or txtH_Denp is 0.
                    If mrsMeisai.RowCount <= gintMAX仕入伝票行 Then     'MAX行数以内?
                        If genmMode = 処理Mode.変更 Or fncCheck_CInt(txtH_Denp.Text) = 0 Then
                            mrsMeisai.RowCount += 1
                        End If
                    End If
                End If

            ' Unit prices are stored through the tax-class split in subCell_DKIN and subCell_UKIN.
            ' These always accept, so the method returns 0.
            Case Is = "DKINN"         '伝票入力時 単価 
                Call subCell_DKIN(intMRow, Val(input))

            Case Is = "UKINN"         '売上   時 単価 
                Call subCell_UKIN(intMRow, Val(input))

            Case Else
        End Select

        Return 0
    End Function

    ''' <summary>
    ''' Sets Enabled and Selectable on a row's descriptive cells. When disabling outside 新規 mode,
    ''' JAN_NM and DKINN are left unchanged.
    ''' </summary>
    Private Sub EnableMRow_未使用(ByVal intMRow As Integer, ByVal blnEnable As Boolean)

        mrsMeisai(intMRow, "MAKER").Enabled = blnEnable
        mrsMeisai(intMRow, "HINBAN").Enabled = blnEnable
        mrsMeisai(intMRow, "BUMON").Enabled = blnEnable
        If blnEnable = True Or genmMode = 処理Mode.新規 Then
            mrsMeisai(intMRow, "JAN_NM").Enabled = blnEnable
            mrsMeisai(intMRow, "DKINN").Enabled = blnEnable
        End If
        mrsMeisai(intMRow, "COLOR").Enabled = blnEnable
        mrsMeisai(intMRow, "SIZE_A").Enabled = blnEnable
        mrsMeisai(intMRow, "TEIKA").Enabled = blnEnable
        mrsMeisai(intMRow, "KISETU").Enabled = blnEnable

        mrsMeisai(intMRow, "MAKER").Selectable = blnEnable
        mrsMeisai(intMRow, "HINBAN").Selectable = blnEnable
        mrsMeisai(intMRow, "BUMON").Selectable = blnEnable
        If blnEnable = True Or genmMode = 処理Mode.新規 Then
            mrsMeisai(intMRow, "JAN_NM").Selectable = blnEnable
            mrsMeisai(intMRow, "DKINN").Selectable = blnEnable
        End If
        mrsMeisai(intMRow, "COLOR").Selectable = blnEnable
        mrsMeisai(intMRow, "SIZE_A").Selectable = blnEnable
        mrsMeisai(intMRow, "TEIKA").Selectable = blnEnable
        mrsMeisai(intMRow, "KISETU").Selectable = blnEnable

        '行のバックカラー=Default
        If intMRow Mod 2 = 0 Then Exit Sub
        ' Only odd rows reach here. Disabled cells get a horizontal gradient, and enabled ones
        ' have it removed.
        If blnEnable = True Then
            mrsMeisai(intMRow, "MAKER").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
            mrsMeisai(intMRow, "HINBAN").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
            mrsMeisai(intMRow, "BUMON").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
            If blnEnable = True Or genmMode = 処理Mode.新規 Then
                mrsMeisai(intMRow, "JAN_NM").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
                mrsMeisai(intMRow, "DKINN").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
            End If
            mrsMeisai(intMRow, "COLOR").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
            mrsMeisai(intMRow, "SIZE_A").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
            mrsMeisai(intMRow, "TEIKA").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
            mrsMeisai(intMRow, "KISETU").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.None
        Else
            mrsMeisai(intMRow, "MAKER").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
            mrsMeisai(intMRow, "HINBAN").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
            mrsMeisai(intMRow, "BUMON").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
            If blnEnable = True Or genmMode = 処理Mode.新規 Then
                mrsMeisai(intMRow, "JAN_NM").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
                mrsMeisai(intMRow, "DKINN").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
            End If
            mrsMeisai(intMRow, "COLOR").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
            mrsMeisai(intMRow, "SIZE_A").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
            mrsMeisai(intMRow, "TEIKA").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
            mrsMeisai(intMRow, "KISETU").Style.GradientStyle = GrapeCity.Win.MultiRow.GradientStyle.Horizontal
        End If
    End Sub

    ''' <summary>
    ''' Stores a typed slip unit price according to intTAXKUBN. Class 0 takes the typed value as
    ''' decDKIN and derives decDKINS, class 1 does the reverse, and class 2 sets both to the typed
    ''' value.
    ''' </summary>
    Private Sub subCell_DKIN(ByVal intMRow As Integer, ByVal decDKINN As Decimal)

        ' The slip date from txtSDate goes to the amount conversions along with the department and
        ' the rounding setting gint端数処理.
        Dim intDate As Integer = fncCheck_CInt(txtSDate.Text)
        Dim strMsg As String

        With gudtMeisai(intMRow + 1)
            Select Case .intTAXKUBN
                Case 0  '税込
                    ' If the value is unchanged, the method exits so the paired price is not
                    ' recomputed and shifted by repeated rounding.
                    If .decDKIN = decDKINN Then Exit Sub    '単価変更なし
                    .decDKIN = decDKINN
                    .decDKINS = fncGet税込額(.decDKIN, gint端数処理, .intBUMON, intDate)

                Case 1  '税抜
                    If .decDKINS = decDKINN Then Exit Sub     '単価変更なし
                    .decDKINS = decDKINN
                    .decDKIN = fncGet税抜額(.decDKINS, gint端数処理, .intBUMON, intDate)

                Case 2  '非課税
                    .decDKINS = decDKINN
                    .decDKIN = decDKINN

                ' For an unknown tax class, only a warning is shown and both prices keep their old
                ' values.
                Case Else
                    strMsg = "税区分データが不正です。  TAXKUBN = " & .intTAXKUBN.ToString
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Same split as subCell_DKIN, applied to the sales prices decUKIN and decUKINS.
    ''' </summary>
    Private Sub subCell_UKIN(ByVal intMRow As Integer, ByVal decUKINN As Decimal)

        Dim intDate As Integer = fncCheck_CInt(txtSDate.Text)
        Dim strMsg As String

        With gudtMeisai(intMRow + 1)
            Select Case .intTAXKUBN
                Case 0  '税込
                    If .decUKIN = decUKINN Then Exit Sub    '単価変更なし
                    .decUKIN = decUKINN
                    .decUKINS = fncGet税込額(.decUKIN, gint端数処理, .intBUMON, intDate)

                Case 1  '税抜
                    If .decUKINS = decUKINN Then Exit Sub     '単価変更なし
                    .decUKINS = decUKINN
                    .decUKIN = fncGet税抜額(.decUKINS, gint端数処理, .intBUMON, intDate)

                Case 2  '非課税
                    .decUKINS = decUKINN
                    .decUKIN = decUKINN

                Case Else
                    strMsg = "税区分データが不正です。  TAXKUBN = " & .intTAXKUBN.ToString
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Redraws one grid row from its record and recomputes every extended amount from unit price ×
    ''' quantity.
    ''' </summary>
    Private Sub subDisp_MeisaiArray(ByVal intMRow As Integer)

        Dim strColor As String = ""

        With gudtMeisai(intMRow + 1)
            mrsMeisai(intMRow, "JAN").Value = .lngJAN
            mrsMeisai(intMRow, "HINBAN").Value = .strHINBAN
            mrsMeisai(intMRow, "BUMON").Value = .intBUMON
            mrsMeisai(intMRow, "BUMON_NM").Value = fncGetNM_MyTable(gdtbBUMON, .intBUMON)
            mrsMeisai(intMRow, "JAN_NM").Value = .strNAME
            ' Unless the name-type flags are set, colour and size are shown as a padded number
            ' plus the name looked up in the table. The looked-up name is also saved into the
            ' record.
            If gblnColorNameType = True Then
                mrsMeisai(intMRow, "COLOR").Value = .strCOLONAME
            Else
                strColor = fncGetNM_MyTable(gdtbColor, .intCOLONO)
                mrsMeisai(intMRow, "COLOR").Value = .intCOLONO.ToString.PadLeft(4) & " : " & strColor
                .strCOLONAME = strColor
            End If

            If gblnSizeNameType = True Then
                mrsMeisai(intMRow, "SIZE_A").Value = .strSIZENAME
            Else
                strColor = fncGetNM_MyTable(gdtbSIZE, .intSIZENO)
                mrsMeisai(intMRow, "SIZE_A").Value = .intSIZENO.ToString.PadLeft(4) & " : " & strColor
                .strSIZENAME = strColor
            End If

            ' The displayed prices decDKINN and decUKINN are the S-suffixed fields for tax class 1
            ' and the plain fields otherwise. This matches the field that subCell_DKIN and
            ' subCell_UKIN store the typed value into.
            If .intTAXKUBN = 1 Then
                .decDKINN = .decDKINS
                .decUKINN = .decUKINS
            Else
                .decDKINN = .decDKIN
                .decUKINN = .decUKIN
            End If

            ' Each amount is rounded to 0 decimals using gint小数端数計算. For example, 105.5 × 3 =
            ' 316.5 becomes 316 or 317 depending on that mode.
            .decDKEI = fncRound(.decDKIN * .decKOSU, 0, gint小数端数計算)
            .decDKEIS = fncRound(.decDKINS * .decKOSU, 0, gint小数端数計算)

            .decUKEI = fncRound(.decUKIN * .decKOSU, 0, gint小数端数計算)
            .decUKEIS = fncRound(.decUKINS * .decKOSU, 0, gint小数端数計算)

            .decDKEIN = fncRound(.decDKINN * .decKOSU, 0, gint小数端数計算)
            .decUKEIN = fncRound(.decUKINN * .decKOSU, 0, gint小数端数計算)

            mrsMeisai(intMRow, "KOSU").Value = .decKOSU
            mrsMeisai(intMRow, "DKINN").Value = .decDKINN
            mrsMeisai(intMRow, "DKEIN").Value = .decDKEIN
            mrsMeisai(intMRow, "UKINN").Value = .decUKINN
            mrsMeisai(intMRow, "UKEIN").Value = .decUKEIN

            Call SetForeColor(intMRow)
        End With

    End Sub

    ''' <summary>
    ''' Fills the grid from records 1 to intReadMax. RowCount is set one higher, so an empty entry
    ''' row remains at the bottom.
    ''' </summary>
    Private Sub subDisp_MrsGrid(ByVal intReadMax As Integer, ByVal bln発注伝票 As Boolean)

        Dim curZanSuu As Decimal
        Dim intMRow As Integer
        Dim i As Integer
        Dim strColor As String = ""

        curZanSuu = 0
        mrsMeisai.RowCount = intReadMax + 1

        'ヘッダーより
        For i = 1 To intReadMax
            intMRow = i - 1
            ' Record i goes to row i - 1. Stored amounts are shown as they are and are not
            ' recomputed here.
            With gudtMeisai(i)
                .intLine = i
                mrsMeisai(intMRow, "JAN").Value = .lngJAN
                mrsMeisai(intMRow, "HINBAN").Value = .strHINBAN
                mrsMeisai(intMRow, "BUMON").Value = .intBUMON
                mrsMeisai(intMRow, "BUMON_NM").Value = fncGetNM_MyTable(gdtbBUMON, .intBUMON)
                ' The product name is fetched again for each code. It stays empty for code 0 or
                ' when fncSyohn_Check_NoDelete fails.
                .strNAME = ""
                If .lngJAN > 0 Then
                    gobjSYOHN.mintKaisya = gintIni会社
                    gobjSYOHN.mintTenpo = fncCheck_CInt(txtTenpo.Text)
                    gobjSYOHN.mlngCd = .lngJAN
                    If gobjSYOHN.fncSyohn_Check_NoDelete() = True Then
                        .strNAME = gobjSYOHN.mstrSyohn_Name
                    End If
                End If
                mrsMeisai(intMRow, "JAN_NM").Value = .strNAME

                If gblnColorNameType = True Then
                    mrsMeisai(intMRow, "COLOR").Value = .strCOLONAME
                Else
                    strColor = fncGetNM_MyTable(gdtbColor, .intCOLONO)
                    mrsMeisai(intMRow, "COLOR").Value = .intCOLONO.ToString.PadLeft(4) & " : " & strColor
                End If

                If gblnSizeNameType = True Then
                    mrsMeisai(intMRow, "SIZE_A").Value = .strSIZENAME
                Else
                    strColor = fncGetNM_MyTable(gdtbSIZE, .intSIZENO)
                    mrsMeisai(intMRow, "SIZE_A").Value = .intSIZENO.ToString.PadLeft(4) & " : " & strColor
                End If

                mrsMeisai(intMRow, "DKINN").Value = .decDKINN
                mrsMeisai(intMRow, "DKEIN").Value = .decDKEIN
                mrsMeisai(intMRow, "UKINN").Value = .decUKINN
                mrsMeisai(intMRow, "UKEIN").Value = .decUKEIN
                ' Rows whose stored error code equals this value are painted orange until a valid
                ' JAN is entered.
                If .intERR = 99999999 Then
                    Call ChageRowColor(intMRow, Color.Orange)
                End If
                Call SetForeColor(intMRow)

                ' For an order slip, HACYU_KOSU is ordered minus already received, and ZANSUU is
                ' that minus this quantity, floored at 0. For example, 10 ordered with 3 received
                ' gives 7, and entering 5 leaves 2. JAN is locked.
                If bln発注伝票 = True Then
                    mrsMeisai(intMRow, "HACYU_KOSU").Value = gudtIniValue(i).decH_KOSU - gudtIniValue(i).decNowSIIRE
                    mrsMeisai(intMRow, "JAN").Selectable = False
                    mrsMeisai(intMRow, "JAN").Style.BackColor = Color.WhiteSmoke
                    curZanSuu = CDec(mrsMeisai(intMRow, "HACYU_KOSU").Value) - .decKOSU
                    If curZanSuu < 0 Then curZanSuu = 0
                    mrsMeisai(intMRow, "ZANSUU").Value = curZanSuu
                    ' Order lines with a payment date are locked and greyed out as whole rows.
                    If gobjHACY.mudtM(i).intSIENDDATE > 0 Then         '支払済
                        mrsMeisai.Rows(intMRow).Selectable = False
                        Call ChageRowColor(intMRow, Color.Gainsboro)
                    End If
                Else
                    ' Otherwise there is no order limit, so the current quantity, code and amounts
                    ' are saved in the _Old fields as the starting values.
                    mrsMeisai(intMRow, "HACYU_KOSU").Value = 0
                    mrsMeisai(intMRow, "ZANSUU").Value = 0
                    gudtIniValue(i).decNowSIIRE = .decKOSU
                    .lngJan_Old = .lngJAN
                    .decZKOSU_Old = gudtMeisai(i).decKOSU
                    .decZDKEI_Old = gudtMeisai(i).decDKEI
                    .decZUKEI_Old = gudtMeisai(i).decUKEI
                End If
                mrsMeisai(intMRow, "KOSU").Value = .decKOSU
                mrsMeisai(intMRow, "TAX_NM").Value = fncGetTaxName(.intTAXKUBN)
            End With
        Next i

        txtUnsou.Enabled = True

        mstrNextFocus = ""
    End Sub

    ''' <summary>
    ''' Appends a row for each code in gobjHttzm.glstData not found among records 1 to gintReadMax.
    ''' Each new row gets that code and quantity, and its JAN cell is locked.
    ''' </summary>
    Private Sub Add_HttzmJan()

        Dim blnFound As Boolean = False
        Dim udtWk As clsHTTZM.Data_M
        Dim i As Integer
        Dim intMRow As Integer
        For Each udtWk In gobjHttzm.glstData
            blnFound = False
            For i = 1 To gintReadMax
                If udtWk.lngJAN = gudtMeisai(i).lngJAN Then
                    blnFound = True
                    Exit For
                End If
            Next i
            If blnFound = False Then
                ' After the row count grows, the new last row stays blank and the data goes into
                ' the row above it. For example, with 3 data rows plus a blank row, the count goes
                ' 4 to 5 and the data lands in row 3.
                mrsMeisai.RowCount += 1
                If (gudtMeisai.Length <= mrsMeisai.RowCount) Then
                    ReDim Preserve gudtMeisai(mrsMeisai.RowCount + 5)
                    ReDim Preserve gudtIniValue(mrsMeisai.RowCount + 5)
                End If

                intMRow = mrsMeisai.RowCount - 2
                ' fncCell_JAN fills the record from the code. The quantity is set afterwards so
                ' subDisp_MeisaiArray computes the amounts with it.
                Call fncCell_JAN(intMRow, udtWk.lngJAN, True)
                gudtMeisai(intMRow + 1).decKOSU = udtWk.decKOSU
                Call subDisp_MeisaiArray(intMRow)
                '単品止め　※Row追加で変更しないときは入力不可
                mrsMeisai(intMRow, "JAN").Selectable = False
                mrsMeisai(intMRow, "JAN").Style.BackColor = Color.Yellow
            End If
        Next udtWk

        ' The trailing blank row is made unselectable after the rows are added.
        mrsMeisai.Rows(mrsMeisai.RowCount - 1).Selectable = False

    End Sub

End Class
