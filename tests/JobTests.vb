' Drives the purchase-slip entry screen end to end, with one xUnit fact per job. Each test hands
' Screen an async script that calls Open, then types, clicks and fills fields. Callbacks such as
' Yes, Ok, Pick, Password and Preview answer the dialogs that open. Each test then checks the
' controls and the database rows read through Rows with SQL. Some tests pass extra name/value
' string pairs after the script, named like the setting elements that J12 reads back from
' Common.xml. The private helpers at the end read the header panel, the function-key panel and the
' combo lists.
Imports Xunit

''' <summary>One test for each job of the program, driven as a user does.</summary>
Public Class JobTests
    Inherits Driver

    <Fact>
    Public Sub J01_Start()
        Screen(Async Function()
                   Await Open()
                   ' Header labels are compared in order, leaving out the label whose text starts
                   ' with "Ver ", since its number is checked by pattern on the next line instead.
                   Assert.Equal({"仕入伝票入力", "H0322WS", "店舗番号:", "1", "端末番号:", "1", "担当者:", "1", "山田"}, Header().Where(Function(h) Not h.StartsWith("Ver ")))
                   ' The version label is the third non-empty header text, so index 2 is matched
                   ' with a pattern rather than exact text.
                   Assert.Matches("^Ver \d+\.\d+", Header()(2))
                   Assert.Equal({"店舗ｺｰﾄﾞ*:", "仕入先ｺｰﾄﾞ*:", "担当者ｺｰﾄﾞ*:", "処理日付*:", "伝票番号 :", "発注番号 :"},
                                {T("lblTenpoCD"), T("lblSiireCD"), T("lblTantoCD"), T("lblSDate"), T("lblDenp"), T("lblH_Denp")})
                   ' A fresh screen is in new mode with store 1, staff 1 and today's date filled
                   ' in and the supplier left blank.
                   Assert.Equal({"1", "本店", "", Date.Today.ToString("yyyy/MM/dd"), "1", "山田", "[ 新規処理 ]"},
                                {T("txtTenpo"), T("lblTenpoNM"), T("txtSiire"), T("txtSDate"), T("txtTanto"), T("lblTantoNM"), T("lbl処理区分")})
                   Assert.Equal({"1 本店", "2 駅前店"}, Items("cboTenpo"))
                   Assert.Equal({"100 青空商会", "200 緑屋"}, Items("cboSiire"))
                   Assert.Equal({"1 山田", "2 佐藤"}, Items("cboTanto"))
                   ' Each caption puts the key name and its action on two lines joined by CR LF.
                   Assert.Equal({"F1" & vbCrLf & "終了", "F12" & vbCrLf & "実行"}, {FKey(1).Text, FKey(12).Text})
                   ' On an empty screen F1 is enabled and F12 is not.
                   Assert.Equal({True, False}, {FKey(1).Enabled, FKey(12).Enabled})
                   Assert.Equal(0, Grid.RowCount)
                   ' The printer label must not keep the literal placeholder text.
                   Assert.NotEqual("NowPrinterName", T("lblPrinter"))
               End Function)
    End Sub

    <Fact>
    Public Sub J02_NewSlipByHand()
        Screen(Async Function()
                   Await Open()
                   Await Enter("txtSiire", "100")
                   Assert.Equal("青空商会", T("lblSiireNM"))
                   ' Pressing Enter on a blank slip number assigns the next new number, 8001 here.
                   Await Enter("txtDenp", "")
                   Assert.Equal("8001", T("txtDenp"))
                   ' Each line is a JAN code, Enter, a quantity, then Enter through the remaining
                   ' cells to the next row; the third row gets 10003 with quantity 1.
                   Await Keys("10001{Return}4{Return}{Return}{Return}{Return}10002{Return}3{Return}{Return}{Return}{Return}10003{Return}1{Return}")
                   Assert.Equal({"りんご", "図鑑", "みかん"}, {Cell(0, "JAN_NM"), Cell(1, "JAN_NM"), Cell(2, "JAN_NM")})
                   ' Ticking delete on the third row leaves two lines in the totals: 4+3 = 7
                   ' pieces, 420+900 = 1,320, and 1,320 plus 42 tax = 1,362.
                   Await Click(Grid, CellCentre(2, "chkDelete"))
                   Assert.Equal({"7", "1,320", "42", "1,362"}, {T("lblTkosu"), T("lblTDkei"), T("txtTAX"), T("txtGoukei")})
                   Await Keys("{F12}", Yes)
                   ' Shown lists the dialog texts seen so far; the confirm text is compared
                   ' verbatim, full-width spaces included.
                   Assert.Equal({"　新規登録処理　を実行してもいよろしいですか？　"}, Shown)
                   ' The header records 2 lines, not 3, so the ticked row is neither stored nor
                   ' counted.
                   Assert.Equal({"8001,1,2,7,1320,42,100"}, Rows("SELECT DENP, TANTO, GYO, TKOSU, TDKEIN, TAXKIN, SIIRE FROM SITZT WHERE DENP = 8001"))
                   Assert.Equal({"1,10001,4,420,3", "2,10002,3,900,0"}, Rows("SELECT GYO, JAN, KOSU, DKEIN, HINKUBN2 FROM SITZM WHERE DENP = 8001 ORDER BY GYO"))
                   ' After saving, the screen reports the number and clears supplier, grid and
                   ' store for the next slip.
                   Assert.Equal({"伝票番号 :   8001 を新規登録しました。", "", "0", ""}, {Message(), T("txtSiire"), Grid.RowCount.ToString, T("txtTenpo")})
               End Function)
    End Sub

    <Fact>
    Public Sub J03_NewSlipFromOrder()
        Screen(Async Function()
                   Await Open()
                   ' Entering 5001 in the order field loads supplier, arrival number, remark and
                   ' grid lines from that slip.
                   Await Enter("txtH_Denp", "5001")
                   Assert.Equal({"100", "青空商会", "5001", "至急"}, {T("txtSiire"), T("lblSiireNM"), T("txtDENP_入荷"), T("txtBiko")})
                   ' Columns are ordered, received and remaining: 10001 ordered 10 and received 6,
                   ' leaving 4; 10003 ordered 5 and received 5, leaving 0.
                   Assert.Equal({"10001,10,6,4", "10003,5,5,0"}, GridRows("JAN", "HACYU_KOSU", "KOSU", "ZANSUU"))
                   Await Enter("txtDenp", "")
                   Await Keys("{F12}", Yes)
                   Assert.Equal({"1,10001,6,5001,1", "2,10003,5,5001,3"}, Rows("SELECT GYO, JAN, KOSU, HDENP, HGYO FROM SITZM WHERE DENP = 8001 ORDER BY GYO"))
                   Assert.Equal({$"1,6,8001,{Today},0", "2,0,0,0,0", $"3,5,8001,{Today},{Today}"}, Rows("SELECT GYO, SIKOSU, SIDENP, SIDATE, SIENDDATE FROM HACYU WHERE DENP = 5001 ORDER BY GYO"))
                   Assert.Equal({"1,0", $"2,{Today}", "3,0"}, Rows("SELECT GYO, EDATE FROM JYTZM WHERE DENP = 601 ORDER BY GYO"))
                   ' Both rows of HTTZM end with KOSI 1.
                   Assert.Equal({"1", "1"}, Rows("SELECT KOSI FROM HTTZM"))
               End Function)
    End Sub

    <Fact>
    Public Sub J04_ArrivalLookup()
        Screen(Async Function()
                   Dim lines As List(Of String) = Nothing
                   Await Open()
                   ' 5002 has no arrival slip, and the message box is answered Ok.
                   Await Enter("txtH_Denp", "5002", Ok)
                   Assert.Equal({"該当の入荷伝票番号はありませんでした"}, Shown)
                   C("txtUnsou").Focus()       ' freight cleared, the box left for F5
                   ' End then BackSpace empties the freight box, so the later check for 0 shows
                   ' that taking an arrival refills it.
                   Await Keys("{End}{BackSpace}")
                   Assert.Equal("", T("txtUnsou"))
                   ' F5 opens the arrival list, and the callback receives that form.
                   Await Keys("{F5}", Async Function(frm)
                                          Dim grd = All(frm).OfType(Of DataGridView)().First()
                                          ' Until waits for the first row before any click, since
                                          ' the list may still be empty when the form appears.
                                          Await Until(Function() grd.RowCount > 0, "arrival slips")
                                          ' DISP on row 0 opens a detail form; its callback copies
                                          ' the first three cells of each row into lines and
                                          ' closes it with 戻る.
                                          Await Click(grd, GridCentre(grd, 0, "DISP"), answers:={
                                                Function(m)
                                                    Dim g = All(m).OfType(Of DataGridView)().First()
                                                    lines = g.Rows.Cast(Of DataGridViewRow)().Select(Function(x) $"{x.Cells(0).Value},{x.Cells(1).Value},{x.Cells(2).Value}").ToList()
                                                    Button(m, "戻る").PerformClick()
                                                    Return Task.CompletedTask
                                                End Function})
                                          ' SEL on the same row takes that arrival slip into the
                                          ' main screen.
                                          Await Click(grd, GridCentre(grd, 0, "SEL"))
                                      End Function)
                   Assert.Equal({"10001,りんご,6", "10003,みかん,5"}, lines)
                   Assert.Equal("5001", T("txtDENP_入荷"))
                   ' After selection, 10001 shows ordered 7 and remaining 1 (7 minus 6), while
                   ' 10003 shows a blank ordered quantity.
                   Assert.Equal({"10001,7,6,1", "10003,,5,0"}, GridRows("JAN", "HACYU_KOSU", "KOSU", "ZANSUU"))
                   Assert.Equal("0", T("txtUnsou"))
                   Await Enter("txtDENP_入荷", "5009", Ok)
                   ' An unknown number typed in the arrival field gives a different message from
                   ' the one the order field gave.
                   Assert.Equal("この入荷伝票番号はありません。", Shown.Last())
                   Exec("DELETE FROM HTTZM")   ' Enter in an empty list takes nothing
                   Await Keys("{F5}", Async Function(frm)
                                          Await Keys("{Return}")
                                          ' The list form must still be open after Enter.
                                          Assert.False(frm.IsDisposed)
                                          Button(frm, "戻る").PerformClick()
                                      End Function)
               End Function)
    End Sub

    <Fact>
    Public Sub J05_ChangeSlip()
        Screen(Async Function()
                   Await Open()
                   ' F7 enters change mode only after password 1234, the XmlSuperPassWord value
                   ' passed to Screen below.
                   Await Keys("{F7}", Password("1234"))
                   Assert.Equal("[ 変更処理 ]", T("lbl処理区分"))
                   Await Enter("txtSiire", "100")
                   Await Enter("txtDenp", "7001")
                   Assert.Equal({"10001,3,315", "10002,2,600"}, GridRows("JAN", "KOSU", "DKEIN"))
                   Assert.Equal({"定期", "946"}, {T("txtBiko"), T("txtGoukei")})
                   Await Click(Grid, CellCentre(0, "KOSU"))
                   Await Keys("{End}{BackSpace}5{Return}")
                   Await Keys("{F12}", Yes)
                   Assert.Equal({"1,10001,5,525", "2,10002,2,600"}, Rows("SELECT GYO, JAN, KOSU, DKEIN FROM SITZM WHERE DENP = 7001 ORDER BY GYO"))
                   ' Totals are recomputed: 5+2 = 7 pieces, 525+600 = 1,125, tax 52.
                   Assert.Equal({"7,1125,52"}, Rows("SELECT TKOSU, TDKEIN, TAXKIN FROM SITZT WHERE DENP = 7001"))
                   ' The received quantity on order 5002 follows the new quantity 5.
                   Assert.Equal({"5"}, Rows("SELECT SIKOSU FROM HACYU WHERE DENP = 5002"))
               End Function, "Xml伝票変更Pass", "1", "XmlSuperPassWord", "1234")
    End Sub

    <Fact>
    Public Sub J06_DeleteSlip()
        Screen(Async Function()
                   Await Open()
                   Await Keys("{F8}")
                   Assert.Equal("[ 削除処理 ]", T("lbl処理区分"))
                   ' F11 opens the slip search, and Pick(7001) chooses that slip.
                   Await Keys("{F11}", Pick(7001))
                   ' RowCount minus one is taken because the grid holds one row beyond the two
                   ' detail lines.
                   Assert.Equal({"100", "7001", "2"}, {T("txtSiire"), T("txtDenp"), (Grid.RowCount - 1).ToString})
                   Await Keys("{F12}", Yes)
                   ' The search form's title is recorded as the first dialog, before the confirm.
                   Assert.Equal({"仕入伝票検索", "　削除処理　を実行してもいよろしいですか？　"}, Shown)
                   Assert.Empty(Rows("SELECT DENP FROM SITZT UNION ALL SELECT DENP FROM SITZM"))
                   ' Deleting the slip puts order 5002's received quantity back to 0.
                   Assert.Equal({"0"}, Rows("SELECT SIKOSU FROM HACYU WHERE DENP = 5002"))
               End Function)
    End Sub

    <Fact>
    Public Sub J07_AllocationSheet()
        Screen(Async Function()
                   Dim texts As New List(Of String)
                   ' The folder is deleted first, so the png check below sees only files written
                   ' by this run.
                   Dim prints = IO.Path.Combine(IO.Path.GetTempPath(), "h0322ws_prints")
                   If IO.Directory.Exists(prints) Then IO.Directory.Delete(prints, True)
                   ' The variable is set before Open, so it is already in place when the screen
                   ' starts.
                   Environment.SetEnvironmentVariable("H0322WS_PRINT_DIR", prints)
                   Await Open()
                   ' F9 opens the allocation sheet preview; Preview gathers its texts into texts
                   ' and presses 印刷.
                   Await Keys("{F9}", Preview(texts, "印刷"))
                   ' Subset check: the sheet must contain each of these strings, in any order,
                   ' among others.
                   Assert.Subset(texts.ToHashSet(), {"振 分 表", "青空商会", "7001", "りんご", "10001", "A-1", "田中様", "2", "1", "10"}.ToHashSet())
                   Assert.NotEmpty(IO.Directory.GetFiles(prints, "*.png"))
                   Assert.Equal({"0"}, Rows("SELECT DENPR FROM SITZT"))
               End Function)
    End Sub

    <Fact>
    Public Sub J08_PrintFlagClear()
        Screen(Async Function()
                   Await Open()
                   ' Shift+F3, confirmed with Yes, clears the slip's print flag.
                   Await Keys("+{F3}", Yes)
                   Assert.Equal({"0"}, Rows("SELECT DENPR FROM SITZT"))
                   Assert.Equal(" 伝票印刷対象データを対象外に変更しました", Message())
               End Function)
    End Sub

    <Fact>
    Public Sub J09_StaffChange()
        Screen(Async Function()
                   Await Open()
                   ' Shift+F1 picks staff 2 and then asks for that person's password.
                   Await Keys("+{F1}", Pick(2), Password("4321"))
                   ' From the eighth non-empty header label on, the new staff code is shown
                   ' zero-padded to five digits.
                   Assert.Equal({"担当者:", "00002", "佐藤"}, Header().Skip(7))
               End Function)
    End Sub

    <Fact>
    Public Sub J10_Lookups()
        Screen(Async Function()
                   Await Open()
                   C("txtTenpo").Focus()
                   ' Home in a code box opens its lookup, and Pick(2) chooses store 2.
                   Await Keys("{Home}", Pick(2))
                   Assert.Equal({"2", "駅前店"}, {T("txtTenpo"), T("lblTenpoNM")})
                   ' A double-click on the supplier box also opens the lookup; supplier 200 shows
                   ' the tax-inclusive label.
                   Await Click(C("txtSiire"), twice:=True, answers:={Pick(200)})
                   Assert.Equal({"200", "緑屋", "内税"}, {T("txtSiire"), T("lblSiireNM"), T("lblSOUGAKU")})
                   Dim cbo = CType(C("cboTanto"), ComboBox)
                   Await Click(cbo)
                   ' With ItemHeight 15, (15*3)\2 = 22, so the click lands at Height+22, inside
                   ' the second list item (15 to 30 below the box), which is "2 佐藤".
                   Await Click(cbo, New Point(10, cbo.Height + cbo.ItemHeight * 3 \ 2))
                   Assert.Equal({"2", "佐藤"}, {T("txtTanto"), T("lblTantoNM")})
                   C("txtSDate").Focus()
                   Await Keys("{Home}", Async Function(frm)
                                            ' Home in the date box opens a calendar; setting
                                            ' yesterday and pressing Enter writes it back as
                                            ' yyyy/MM/dd.
                                            All(frm).OfType(Of MonthCalendar)().First().SetDate(Date.Today.AddDays(-1))
                                            Await Keys("{Return}")
                                        End Function)
                   Assert.Equal(Date.Today.AddDays(-1).ToString("yyyy/MM/dd"), T("txtSDate"))
                   Await Enter("txtTenpo", "1")
                   Await Enter("txtSiire", "100")
                   Await Enter("txtDenp", "")
                   Await Keys("{Home}", Async Function(frm)
                                            ' In the item lookup, 検索 fills the list before Pick
                                            ' chooses 10003, which lands in the first grid row.
                                            Button(frm, "検索").PerformClick()
                                            Await Pick(10003)(frm)
                                        End Function)
                   Assert.Equal({"10003", "みかん"}, {Cell(0, "JAN"), Cell(0, "JAN_NM")})
               End Function)
    End Sub

    <Fact>
    Public Sub J11_Cancel()
        Screen(Async Function()
                   Await Open()
                   Await Enter("txtSiire", "100")
                   Await Enter("txtDenp", "")
                   Await Keys("10001{Return}4{Return}")
                   ' F3 clears everything typed, and nothing is saved.
                   Await Keys("{F3}")
                   ' The store goes back to 2, the Xml処理店舗 value passed to Screen, not 1.
                   Assert.Equal({"", "", "", "0", "0", "2", "駅前店"}, {T("txtSiire"), T("lblSiireNM"), T("txtDenp"), Grid.RowCount.ToString, T("lblTkosu"), T("txtTenpo"), T("lblTenpoNM")})
                   Assert.Same(C("cboKUBUN"), F.ActiveControl)
                   Assert.Empty(Rows("SELECT * FROM SITZT WHERE DENP = 8001"))
               End Function, "Xml処理店舗", "2")
    End Sub

    <Fact>
    Public Sub J12_Exit()
        Screen(Async Function()
                   Await Open()
                   Await Keys("{F1}")
                   Assert.True(F.IsDisposed)
                   Dim x = XDocument.Load(IO.Path.Combine(Dir, "INI", "Common.xml")).Root
                   ' After exit the file holds staff 1 and level 1, although Screen was given
                   ' level 0.
                   Assert.Equal({"1", "1"}, {x.Element("Xml担当者").Value, x.Element("Xml担当Level").Value})
               End Function, "Xml担当Level", "0")
    End Sub

    <Fact>
    Public Sub J13_SettingsDialog()
        Screen(Async Function()
                   Await Open()
                   CType(C("CntFP"), cntFkeyPanel.cntFkeyPanel).mcntFPintF_FUNC(17) = True
                   Await Keys("+{F5}", Function(frm)
                                           Dim grd = All(frm).OfType(Of DataGridView)().First()
                                           ' The settings row whose first cell is 11 holds the
                                           ' slip-number caption; saving it updates lblDenp at
                                           ' once and writes the settings file.
                                           grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = 11).Cells(1).Value = "伝票No:"
                                           Button(frm, "保存").PerformClick()
                                           Return Task.CompletedTask
                                       End Function)
                   Assert.Equal("伝票No:", T("lblDenp"))
                   ' The caption is the first comma-separated field of the Xml伝票番号 element.
                   Assert.Contains("<Xml伝票番号>伝票No:,0001,0001,0010,0001,00000,        ,", IO.File.ReadAllText(IO.Path.Combine(Dir, "INI", "H0322WS_仕入入力.xml")))
               End Function)
    End Sub

    '--- what the screen shows --------------------------------------------------------------------

    Private Function Header() As String()
        ' Empty labels are dropped, so index 2 and Skip(7) in the tests count only labels that
        ' show text.
        Return All(C("CntHP")).OfType(Of Label)().Select(Function(l) l.Text).Where(Function(s) s <> "").ToArray()
    End Function

    Private Function Message() As String
        ' The first label in the function-key panel holds the status message.
        Return All(C("CntFP")).OfType(Of Label)().First().Text
    End Function

    Private Function FKey(ByVal n As Integer) As Button
        ' Mod 12 wraps the index, so FKey(12) is index 11 and FKey(13) would give the F1 button
        ' again.
        Return All(C("CntFP")).OfType(Of Button)().ElementAt((n - 1) Mod 12)
    End Function

    Private Function Items(ByVal combo As String) As String()
        ' Combo entries are returned as their ToString texts, such as "1 本店".
        Return CType(C(combo), ComboBox).Items.Cast(Of Object)().Select(Function(o) o.ToString).ToArray()
    End Function

End Class
