Imports Xunit

''' <summary>The rules and error paths the jobs rest on.</summary>
Public Class RuleTests
    Inherits Driver

    ''' <summary>Supplier 100, today's slip, the next number: the grid waits on the first JAN.</summary>
    Private Async Function NewSlip() As Task
        Await Open()
        Await Enter("txtSiire", "100")
        ' An empty slip number takes the next free one. The tests that save through NewSlip then
        ' read it back as 8001 from SITZT and SITZM.
        Await Enter("txtDenp", "")
    End Function

    ''' <summary>A line: JAN and quantity, then on through the remaining, cost and sale price cells to the next row.</summary>
    Private Shared Function Line(ByVal jan As Integer, ByVal qty As Integer, Optional ByVal cost As String = "", Optional ByVal sale As String = "") As String
        ' Doubled braces in the interpolated string give literal {Return} key names. Five Returns
        ' step from JAN to quantity, then past the remaining cell, then through cost and sale to
        ' the next row. An empty cost or sale leaves the cell as filled, so Line(10002, 2) keeps
        ' the master price of 300.
        Return $"{jan}{{Return}}{qty}{{Return}}{{Return}}{cost}{{Return}}{sale}{{Return}}"
    End Function

    <Fact>
    Public Sub R01_TotalsTaxAndFreight()
        Screen(Async Function()
                   Await NewSlip()
                   ' tax added outside, prices typed over (99 + 10% truncated = 108, 250 + 10% = 275); department without tax;
                   ' tax included (its price cells show and keep the prices with tax)
                   Await Keys(Line(10001, 3, "99", "250") & Line(10002, 2) & Line(10003, 1))
                   ' DKEIN is DKINN times quantity: 99×3 = 297, 300×2 = 600 and 110×1 = 110.
                   Assert.Equal({"10001,外税,99,297", "10002,非課税,300,600", "10003,内税,110,110"}, GridRows("JAN", "TAX_NM", "DKINN", "DKEIN"))
                   ' The grand total checked below adds cost total, tax and freight: 1007 + 29 +
                   ' 500 = 1536. Only the 297 line adds tax, because the tax-included line already
                   ' holds its tax.
                   Await Enter("txtUnsou", "500")
                   ' tax on 297 outside: 326.7 truncated - 297 = 29
                   Assert.Equal({"6", "1,007", "1,915", "29", "1536"}, {T("lblTkosu"), T("lblTDkei"), T("lblTUkei"), T("txtTAX"), T("txtGoukei")})
                   Await Keys("{F12}", Yes)
                   ' The slip splits the cost total by tax kind. 297 is taxed outside, 100 is the
                   ' tax-included 110 without its tax, and 600 is without tax. The remaining 10 of
                   ' 1007 is the tax already inside the 110.
                   Assert.Equal({"1007,29,500,297,100,600"}, Rows("SELECT TDKEIN, TAXKIN, SORYO, SZEI_TAISYO_D, UZEI_TAISYO_D, HZEI_TAISYO_D FROM SITZT WHERE DENP = 8001"))
                   ' TAXKUBN pairs with the lines as 0 outside, 2 none and 1 included. For each
                   ' line DKIN is the price without tax and DKINS is the price with tax.
                   Assert.Equal({"0,99,108,99,250,275", "2,300,300,300,500,500", "1,100,110,110,150,165"},
                                Rows("SELECT TAXKUBN, DKIN, DKINS, DKINN, UKIN, UKINS FROM SITZM WHERE DENP = 8001 ORDER BY GYO"))
               End Function)
    End Sub

    <Fact>
    Public Sub R02_TypedTotalMustMatch()
        Screen(Async Function()
                   Exec("UPDATE SNAME SET VALUE1 = 1 WHERE MAIN = 999 AND SUB = 23")   ' totals not shown while entering
                   Await NewSlip()
                   Await Keys(Line(10001, 4))
                   ' With totals hidden, the total field starts at 0 and has to be typed by hand.
                   Assert.Equal("0", T("txtGoukei"))
                   Await Enter("txtGoukei", "400")
                   ' 400 differs from the computed 462, so saving stops with the message and
                   ' writes no slip.
                   Await Keys("{F12}", Ok)
                   Assert.Equal({"伝票合計額が計算額と異なります。" & vbNewLine & "      処理を中止します。"}, Shown)
                   Assert.Empty(Rows("SELECT * FROM SITZT WHERE DENP = 8001"))
                   ' 462 is cost 420 plus tax 42 with no freight, so it matches and the save goes
                   ' through.
                   Await Enter("txtGoukei", "462")
                   Await Keys("{F12}", Yes)
                   Assert.Equal({"420,42"}, Rows("SELECT TDKEIN, TAXKIN FROM SITZT WHERE DENP = 8001"))
               End Function, "Xml合計検証", "1")
    End Sub

    <Fact>
    Public Sub R03_LockDate()
        Screen(Async Function()
                   Await Open()
                   ' A date on or before the lock date 2020/01/31 is refused, and focus stays in
                   ' the field so it can be retyped.
                   Await Enter("txtSDate", "20200131", Ok)
                   Assert.Same(C("txtSDate"), F.ActiveControl)
                   Await Enter("txtSDate", "20200201")
                   ' The delivery date keeps the same limit, so 20200130 is refused there too.
                   Await Enter("txtDDate", "20200130", Ok)
                   Assert.Same(C("txtDDate"), F.ActiveControl)
                   Assert.Equal({"仕入ロック日 2020/01/31 以前は入力出来ません", "仕入ロック日 2020/01/31 以前は入力出来ません"}, Shown)
               End Function)
    End Sub

    <Fact>
    Public Sub R04_ExistingSlipNumberRefused()
        Screen(Async Function()
                   Await Open()
                   Await Enter("txtSiire", "100")
                   ' Slip 7001 already exists, so no lines open and the supplier field stays
                   ' usable.
                   Await Enter("txtDenp", "7001", Ok)
                   Assert.Equal({"既にこの伝票はあります。 処理を中止します。"}, Shown)
                   Assert.Equal(0, Grid.RowCount)
                   Assert.True(C("txtSiire").Enabled)
               End Function)
    End Sub

    <Fact>
    Public Sub R05_UnknownHeaderCodesRefused()
        Screen(Async Function()
                   Await Open()
                   ' An unknown supplier only shows 未登録 on its label. The refusal comes on leaving
                   ' the slip number, and focus goes back to the supplier.
                   Await Enter("txtSiire", "999")
                   Assert.Equal("未登録", T("lblSiireNM"))
                   Await Enter("txtDenp", "", Ok)
                   Assert.Equal({"仕入先の登録がありません"}, Shown)
                   Assert.Same(C("txtSiire"), F.ActiveControl)
                   Assert.Equal(0, Grid.RowCount)
               End Function)
    End Sub

    <Fact>
    Public Sub R06_LineLimit()
        Screen(Async Function()
                   ' With the line limit set to 2, the Returns after the second line try to open a
                   ' third row and are refused. The save stores just the two lines.
                   Exec("UPDATE SYSTM SET SIDENGYO = 2")
                   Await NewSlip()
                   Await Keys(Line(10001, 1) & Line(10003, 1), Ok)
                   Assert.Equal({"登録は最大 2行までです。  追加出来ません。"}, Shown)
                   Await Keys("{F12}", Yes)
                   Assert.Equal({"2"}, Rows("SELECT COUNT(*) FROM SITZM WHERE DENP = 8001"))
               End Function)
    End Sub

    <Fact>
    Public Sub R07_ProductChecks()
        Screen(Async Function()
                   Exec("INSERT INTO SYOHN (KAISYA, TENPO, CD, NM, SIIRE, BUMON) VALUES (1, 1, 10004, '部門なし', 100, 99)")   ' no department 99
                   Dim retype = "{BackSpace}{BackSpace}{BackSpace}{BackSpace}{BackSpace}"
                   Await NewSlip()
                   ' 20001 belongs to another supplier. Answering No drops it, and the retype with
                   ' Yes keeps it.
                   Await Keys("20001{Return}", No)
                   Await Keys(retype & "20001{Return}", Yes)
                   ' Quantity 1, then Returns through the remaining cells, move on to the second
                   ' row.
                   Await Keys("1{Return}{Return}{Return}{Return}")
                   ' Each JAN is refused in turn: 99999 is unknown, 30001 is on consignment, 40002
                   ' lacks its loose item and 10004 has no department. This order matches the
                   ' expected messages.
                   For Each jan In {99999, 30001, 40002, 10004}
                       Await Keys(retype & jan & "{Return}", Ok)
                   Next
                   ' 40001 passes every check and becomes the second row.
                   Await Keys(retype & "40001{Return}")
                   Assert.Equal({"仕入先が異なる商品です。" & vbNewLine & "入力してよろしいですか？", "仕入先が異なる商品です。" & vbNewLine & "入力してよろしいですか？",
                                 "商品マスターに登録がありません。", "委託商品です。 登録出来ません。", "商品マスターに該当バラ商品の登録がありません。",
                                 "部門マスターに登録がありません。"}, Shown)
                   Assert.Equal({"20001,ぶどう", "40001,果物セット"}, {Cell(0, "JAN") & "," & Cell(0, "JAN_NM"), Cell(1, "JAN") & "," & Cell(1, "JAN_NM")})
               End Function)
    End Sub

    <Fact>
    Public Sub R08_RemainingOrderAndClosingTheLine()
        Screen(Async Function()
                   Await Open()
                   ' F11 picks order 5002, which fills one line with 7 ordered, 0 entered and 7
                   ' remaining.
                   Await Keys("{F11}", Pick(5002), Ok)
                   Assert.Equal({"10001,7,0,7"}, GridRows("JAN", "HACYU_KOSU", "KOSU", "ZANSUU"))
                   Await Click(Grid, CellCentre(0, "KOSU"))
                   ' 8 is more than the 7 ordered and is refused.
                   Await Keys("{End}{BackSpace}8{Return}", Ok)
                   ' Entering exactly 7 brings the remaining count down to 0.
                   Await Keys("{End}{BackSpace}7{Return}")
                   Assert.Equal({"10001,7,7,0"}, GridRows("JAN", "HACYU_KOSU", "KOSU", "ZANSUU"))
                   Await Enter("txtDenp", "")
                   Await Keys("{F12}", Yes)
                   ' Skip(1) leaves out the first message shown.
                   Assert.Equal({"該当の入荷伝票番号はありませんでした", "発注数量を超える個数は不正です", "　新規登録処理　を実行してもいよろしいですか？　"}, Shown.Skip(1))
                   ' With nothing remaining, the order records slip 8001 and today as its end
                   ' date.
                   Assert.Equal({$"10,8001,{Today}"}, Rows("SELECT SIKOSU, SIDENP, SIENDDATE FROM HACYU WHERE DENP = 5002"))
                   Assert.Equal({$"{Today}", $"{Today}"}, Rows("SELECT EDATE FROM JYTZM WHERE HADENP = 5002"))
                   ' a return slip lists no order (5001 is still open)
                   Await Keys("{Down}{F11}", Function(frm)
                                                 Assert.Equal(0, All(frm).OfType(Of DataGridView)().First().RowCount)
                                                 Button(frm, "キャンセル").PerformClick()
                                                 Return Task.CompletedTask
                                             End Function)
                   ' The header stays on 返品 with no order number and an empty grid.
                   Assert.Equal({"02 返品", "", "0"}, {T("cboKUBUN"), T("txtH_Denp"), Grid.RowCount.ToString})
               End Function)
    End Sub

    <Fact>
    Public Sub R09_AllocationSheetKeepsLinesWithoutMasters()
        Screen(Async Function()
                   Exec("DELETE FROM SYOHN WHERE CD = 10001; DELETE FROM KMF")      ' slip 7001's product and customer gone
                   Dim texts As New List(Of String)
                   Await Open()
                   ' F9 collects the preview's texts and closes it with 閉じる.
                   Await Keys("{F9}", Preview(texts, "閉じる"))
                   ' The lines still print their slip, JAN and other values, while the deleted
                   ' product and customer names are missing.
                   Assert.Subset(texts.ToHashSet(), {"7001", "10001", "A-1", "2", "1", "10"}.ToHashSet())
                   Assert.DoesNotContain("りんご", texts)
                   Assert.DoesNotContain("田中様", texts)
                   ' After the sheet is previewed, the slip's DENPR reads 1.
                   Assert.Equal({"1"}, Rows("SELECT DENPR FROM SITZT"))
               End Function)
    End Sub

    <Fact>
    Public Sub R10_FailedWriteRollsTheSlipBack()
        Screen(Async Function()
                   ' the order's customer lines refuse the update: the slip's last write fails
                   Exec("CREATE FUNCTION tst_fail() RETURNS trigger LANGUAGE plpgsql AS $$ BEGIN RAISE EXCEPTION 'refused'; END $$;" &
                        "CREATE TRIGGER tst_fail BEFORE UPDATE ON JYTZM FOR EACH ROW EXECUTE FUNCTION tst_fail()")
                   Await Open()
                   Await Enter("txtH_Denp", "5001")
                   Await Enter("txtDenp", "")
                   ' Yes confirms the save, and Ok dismisses the failure message.
                   Await Keys("{F12}", Yes, Ok)
                   Assert.Equal("伝票番号 :   8001 の登録(削除)に失敗しました。", Shown(1))
                   ' The failed update undoes the whole slip. Neither its header nor its lines
                   ' remain.
                   Assert.Empty(Rows("SELECT DENP FROM SITZT WHERE DENP = 8001 UNION ALL SELECT DENP FROM SITZM WHERE DENP = 8001"))
                   ' The order's received count and end date stay at 0.
                   Assert.Equal({"0,0", "0,0", "0,0"}, Rows("SELECT SIKOSU, SIENDDATE FROM HACYU WHERE DENP = 5001"))
                   Assert.Equal({"0", "0"}, Rows("SELECT KOSI FROM HTTZM"))
                   ' The grid keeps its 3 lines, so the entry can be saved again.
                   Assert.Equal(3, Grid.RowCount)
               End Function)
    End Sub

End Class
