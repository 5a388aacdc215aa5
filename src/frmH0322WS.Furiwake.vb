' Collects slip lines from the database, regroups them per customer into pages of fixed width and
' previews them as a report. One of the two SQL builders at the end makes the line query.
' fncPrint_振分 runs it into the shared gdtbPrint table, and GetFuriwakeData walks those rows,
' calling GetColumData for each line's per-customer quantities and GetHatyuuKOSU for its order
' quantity. Finished pages pass through Add_1Denp into the shared glstFuri list, which is cleared
' at the start of each collection and filled before rptFuriwake is created and run. The grouping
' depends on the query's ORDER BY keeping each slip's lines together.
Imports System.Text
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.Shared.Core
Imports GrapeCity.Win.Shared.Core.Extensions
Imports GrapeCity.Win.Shared.Core.Messaging

Partial Public Class frmH0322WS
    Inherits Form

#Region "プロパティ"

#End Region

#Region "構造体"
    Public Structure XmlData
        Public Xml名称 As String
        Public XmlTitle As String
        Public XmlMyPrinter As String
        Public Xml区分 As String
        Public Xml委託仕入 As String
        Public Xml伝票印刷 As String
        Public Xml店舗 As String
        Public Xml仕入先 As String
        Public Xml備考 As String
        Public Xml担当者 As String
        Public Xml処理日付 As String
        Public Xml伝票日付 As String
        Public Xml伝票番号 As String
        Public Xml発注伝番 As String
    End Structure
#End Region

#Region "振分伝票印刷"
    ''' <summary>
    ''' 振分伝票の印刷データ収集を行う
    ''' </summary>
    ''' <param name="CntFP">制御FPanel</param>
    ''' <param name="strSQL">抽出SQL</param>
    ''' <returns>True:印刷データ有 / False:印刷データ無</returns>
    ''' <remarks>add 2020/02/05</remarks>
    Public Function fncPrint_振分(CntFP As cntFkeyPanel.cntFkeyPanel, ByVal strSQL As String) As Boolean
        Dim intRtn As Integer = -1
        Dim rpt As rptFuriwake
        Dim strMSG As String = ""

        'プログレス表示"印刷データ収集中"
        CntFP.mcntFPstrMsg = " 印刷データ収集中・・・"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()
        ' Index 1 is raised to 30 and then 100 further down, against the 100 set in index 0 here.
        CntFP.mcntFPintPbar(0) = 100
        CntFP.mcntFPintPbar(1) = 0
        ' gdtbPrint is created once and reused by later calls, so the query runs into the same
        ' table each time.
        If gdtbPrint Is Nothing Then
            gdtbPrint = New DataTable
        End If

        ' A return of 0 means no rows and shows a message. A negative return fails silently. Only
        ' a positive return goes on to build print data.
        intRtn = gobjSITZ.FncSQL_DataTable_EXEC(strSQL, gdtbPrint)
        '印刷対象無しの場合
        If intRtn = 0 Then
            strMSG = "印刷する伝票はありません。"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        ElseIf intRtn < 0 Then
            Return False
        End If

        '印刷Datatable作成
        strMSG = GetFuriwakeData()
        ' GetFuriwakeData returns an empty string on success or the text of the first failure.
        ' glstFuri may then hold only part of the data, so no preview is shown.
        If strMSG <> "" Then
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        '印刷データのバインドとプレビュー呼び出し
        CntFP.mcntFPintPbar(1) = 30
        'プログレス表示"データ印刷中"
        CntFP.cntsubFP_Disp(6)

        rpt = New rptFuriwake
        ' The report is set to portrait, and its document is bound to the viewer before Run so
        ' that the viewer shows the generated pages.
        rpt.Document.Printer.Landscape = False
        frmView.Viewer1.Document = rpt.Document
        rpt.Run()

        CntFP.mcntFPintPbar(1) = 100
        'プログレス表示"印刷データ収集完了"
        CntFP.cntsubFP_Disp(6)
        ' True comes only from a Yes result of the preview dialog. Any other way of closing it
        ' returns False.
        If frmView.ShowDialog() = DialogResult.Yes Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    '''  振分け印刷情報取得
    ''' </summary>
    ''' <returns>String エラーメッセージ</returns>
    Private Function GetFuriwakeData() As String

        Dim intRtn As Integer

        Dim lstFuriwakeData As New List(Of Furiwake)
        Dim lstColum As New List(Of FuriwakeColum)
        Dim blnHit As Boolean

        Dim intCulmIdx As Integer

        Dim intS_DATE As Integer
        Dim intBefS_DATE As Integer

        Dim intDENP As Integer
        Dim intBefDENP As Integer

        Dim intLnIdx As Integer

        Dim intTENPO As Integer
        Dim intSIIRE As Integer
        Dim intBefSIIRE As Integer
        Dim intBefTENPO As Integer
        Dim intDENP_SUB As Integer

        Dim decKOSU As Decimal
        'Datatable作成
        intCulmIdx = 0
        intLnIdx = 0
        intBefDENP = 0

        intRtn = 0
        intS_DATE = 0
        intBefS_DATE = 0
        intDENP = 0
        intTENPO = 0
        intSIIRE = 0
        intBefSIIRE = 0
        intBefTENPO = 0
        intDENP_SUB = 0

        ' Cleared so that a second print does not append to pages from an earlier run.
        glstFuri.Clear()

        For Each drw As DataRow In gdtbPrint.Rows
            intS_DATE = CInt(drw("S_DATE"))
            intDENP = CInt(drw("DENP"))
            intTENPO = CInt(drw("TENPO"))
            intSIIRE = CInt(drw("SIIRE"))
            '同一伝票かのチェック
            blnHit = intBefDENP <> intDENP Or intBefS_DATE <> intS_DATE Or intBefTENPO <> intTENPO Or intBefSIIRE <> intSIIRE

            ' A new slip starts when the date, slip number, store or supplier differs from the
            ' previous row. The intBefS_DATE > 0 test skips the first row, where the previous
            ' values are still 0. On a break the pending page is flushed, and the column, line and
            ' sub-page counters restart at 0.
            If (intBefS_DATE > 0 And blnHit) Then
                If lstFuriwakeData.Count > 0 Then
                    Add_1Denp(lstFuriwakeData)
                End If
                lstFuriwakeData.Clear()
                intCulmIdx = 0
                intLnIdx = 0
                intDENP_SUB = 0
            End If
            intBefS_DATE = intS_DATE
            intBefDENP = intDENP
            intBefTENPO = intTENPO
            intBefSIIRE = intSIIRE

            '同じ伝票の場合、行を一旦入れる
            intRtn = GetColumData(lstColum, drw)
            ' GetColumData fills lstColum with one entry per JYTZM row for this order line. Any
            ' nonzero return aborts the whole collection.
            If intRtn <> 0 Then
                'エラーメッセージ
                Return "受注データの取得に失敗しました"
            End If

            For Each drColumData As FuriwakeColum In lstColum
                blnHit = False

                Dim drwData As New Furiwake
                drwData.Clear()
                ' Each customer has one Furiwake per page, and column intCulmIdx stands for the
                ' current print row. For example, if JYTZM gives customer 10 twice for this line,
                ' with KOSU 3 and 2, the first pass adds an entry with 3 and the second finds it
                ' and adds 2, leaving 5.
                For intPos As Integer = 0 To lstFuriwakeData.Count - 1
                    '既に同一伝票に同一客がいるか
                    If lstFuriwakeData(intPos).lngKYAKU = drColumData.lngKYAKU Then
                        drwData = lstFuriwakeData(intPos)
                        drwData.udtColum(intCulmIdx).lngJAN = drColumData.lngJAN
                        drwData.udtColum(intCulmIdx).strJAN_NM = drColumData.strJAN_NM
                        drwData.udtColum(intCulmIdx).strHINBAN = drColumData.strHINBAN
                        drwData.udtColum(intCulmIdx).decKOSU += drColumData.decKOSU
                        drwData.udtColum(intCulmIdx).decTEIKA = drColumData.decTEIKA
                        drwData.udtColum(intCulmIdx).intSKUBN1 = drColumData.intSKUBN1
                        ' The order quantity depends only on drw, so every customer on this line
                        ' gets the same decHKOSU.
                        If GetHatyuuKOSU(drw, decKOSU) = 0 Then
                            drwData.udtColum(intCulmIdx).decHKOSU = decKOSU
                        Else
                            Return "発注数量の取得に失敗しました"
                        End If

                        ' The changed element is written back into the list at the same position.
                        lstFuriwakeData(intPos) = drwData
                        blnHit = True
                        Exit For
                    End If
                Next
                ' This is the customer's first appearance on this page. Header fields come from
                ' the print row, and intDENP_SUB records which page of the slip this entry belongs
                ' to.
                If blnHit = False Then
                    'データが存在しなかった場合
                    drwData.intS_DATE = CInt(drw("S_DATE"))
                    drwData.intDENP = CInt(drw("DENP"))
                    drwData.intSIIRE = CInt(drw("SIIRE"))
                    drwData.intDENP_SUB = intDENP_SUB
                    drwData.lngKYAKU = drColumData.lngKYAKU
                    drwData.strKYAKU_NM = drColumData.strKYAKU_NM
                    drwData.intSKUBN1 = drColumData.intSKUBN1
                    drwData.udtColum(intCulmIdx).lngJAN = drColumData.lngJAN
                    drwData.udtColum(intCulmIdx).strJAN_NM = drw("JAN_NM").ToString
                    drwData.udtColum(intCulmIdx).strHINBAN = drw("HINBAN").ToString
                    drwData.udtColum(intCulmIdx).decTEIKA = CDec(drw("TEIKA"))
                    drwData.udtColum(intCulmIdx).decKOSU = drColumData.decKOSU
                    If GetHatyuuKOSU(drw, decKOSU) = 0 Then
                        drwData.udtColum(intCulmIdx).decHKOSU = decKOSU
                    Else
                        Return "発注数量の取得に失敗しました"
                    End If
                    lstFuriwakeData.Add(drwData)
                End If
            Next

            ' Both indexes advance once per print row, even when GetColumData returned no
            ' customers. That line's column then stays empty on every entry of the page.
            intCulmIdx += 1
            intLnIdx += 1
            ' If the limit were 5, a slip of 7 lines would give a page with sub number 0 holding
            ' columns 0–4 and a page with sub number 1 holding columns 0–1. When the flush here
            ' falls on a slip's last line, the list is empty at the next break and nothing more is
            ' added.
            If intLnIdx >= C_MAX_FURI_COLUM Then
                '5行超えたら、同一伝票で補足データを作成
                If lstFuriwakeData.Count > 0 Then
                    Add_1Denp(lstFuriwakeData)
                End If
                lstFuriwakeData.Clear()
                intCulmIdx = 0
                intLnIdx = 0
                intDENP_SUB += 1
            End If

        Next

        ' The last slip has no following row to trigger a break, so it is flushed here.
        If lstFuriwakeData.Count > 0 Then
            Add_1Denp(lstFuriwakeData)
        End If

        Return ""

    End Function

    ''' <summary>
    ''' 一伝票分のデータ作成
    ''' </summary>
    ''' <param name="lst1Denp">データ収集用リスト</param>
    Private Sub Add_1Denp(lst1Denp As List(Of Furiwake))

        Dim intColmPos As Integer = 0
        Dim drw1Denp As Furiwake
        Dim drw As Furiwake

        ' The caller passes a non-empty list. Its first entry serves as the page's header row, and
        ' each column of that entry receives the order quantity and product details for the page.
        For intColmPos = 0 To C_MAX_FURI_COLUM - 1
            'まずは集計行をゼロで初期化
            drw1Denp = lst1Denp(0)
            drw1Denp.udtColum(intColmPos).decSumHKOSU = 0

            For Each drw In lst1Denp
                drw1Denp = lst1Denp(0)
                ' The header's decSumHKOSU takes the first nonzero decHKOSU met in list order. It
                ' is not a total across customers.
                If drw1Denp.udtColum(intColmPos).decSumHKOSU = 0 Then
                    lst1Denp(0).udtColum(intColmPos).decSumHKOSU = drw.udtColum(intColmPos).decHKOSU
                End If

                'ヘッダーに商品情報がなければコピーする
                If lst1Denp(0).udtColum(intColmPos).lngJAN = 0 AndAlso drw.udtColum(intColmPos).lngJAN > 0 Then
                    'ヘッダーに商品情報を登録する
                    drw1Denp = lst1Denp(0)
                    ' The header's column is blank when its own customer had no quantity on that
                    ' line. In that case the product details are taken from the first later entry
                    ' that has a JAN.
                    With drw1Denp.udtColum(intColmPos)
                        .lngJAN = drw.udtColum(intColmPos).lngJAN
                        .strJAN_NM = drw.udtColum(intColmPos).strJAN_NM
                        .strHINBAN = drw.udtColum(intColmPos).strHINBAN
                        .decTEIKA = drw.udtColum(intColmPos).decTEIKA
                    End With
                    ' Leaving the scan here also ends the decSumHKOSU search for this column, so
                    ' only entries up to this one are looked at.
                    Exit For
                End If
            Next
        Next

        '伝票明細（補足データを含めた）を作成
        glstFuri.AddRange(lst1Denp)

    End Sub

    ''' <summary>
    ''' JYTZMデータの取得
    ''' </summary>
    ''' <returns>0:正常 / 1以上:異常</returns>
    Private Function GetColumData(ByRef lstColm As List(Of FuriwakeColum), row As DataRow) As Integer

        Dim intRtn As Integer
        Dim StrSQL As New StringBuilder
        Dim OraReader As Oracle.DataAccess.Client.OracleDataReader = Nothing
        intRtn = -1
        Dim colm As New FuriwakeColum
        ' The query returns the per-customer quantities of the order line that the print row
        ' points to (HDENP/HGYO/JAN). The KMF outer join plus nvl gives ' ' and 0 when a customer
        ' has no master row. The values are put into the SQL text directly.
        StrSQL.AppendLine(" select ")
        StrSQL.AppendLine("  nvl(A.KYAKU, 0) as KYAKU")
        StrSQL.AppendLine(" ,nvl(B.NM, ' ' ) as KYAKU_NM")
        StrSQL.AppendLine(" ,nvl(B.SKUBN1,0) as SKUBN1")
        StrSQL.AppendLine(" ,nvl(A.KOSU,  0) as KOSU")
        StrSQL.AppendLine("  from JYTZM A, KMF B")

        StrSQL.AppendLine("  where A.KAISYA = " & gintIni会社.ToString) '発注データの親となっている会社を見る
        StrSQL.AppendLine("    and A.HADENP = " & row("HDENP").ToString)
        StrSQL.AppendLine("    and A.HAGYO = " & row("HGYO").ToString)
        StrSQL.AppendLine("    and A.JAN = " & row("JAN").ToString) 'GetHatyuuKOSU関数もあわせて修正

        StrSQL.AppendLine("    and A.DELDATE = 0 ")
        StrSQL.AppendLine("    and A.KAISYA = B.KAISYA(+) ")
        StrSQL.AppendLine("    and A.KYAKU = B.CD(+) ")
        ' Cleared before reading, so the caller sees only this line's customers, or none if the
        ' read fails.
        lstColm.Clear()

        '仮伝存在有
        intRtn = Read(StrSQL.ToString, OraReader)
        If intRtn = 0 Then
            While OraReader.Read
                ' Product details come from the print row and customer details from the reader, so
                ' all entries for one call share the same JAN, name, HINBAN and TEIKA.
                colm.lngJAN = CLng(row("JAN"))
                colm.strJAN_NM = row("JAN_NM").ToString
                colm.strHINBAN = row("HINBAN").ToString
                colm.lngKYAKU = CLng(OraReader!KYAKU)
                colm.strKYAKU_NM = OraReader!KYAKU_NM.ToString
                colm.decKOSU = CDec(OraReader!KOSU)
                colm.decTEIKA = CDec(row("TEIKA"))
                colm.intSKUBN1 = CInt(OraReader!SKUBN1)

                lstColm.Add(colm)
            End While
        End If

        ' The reader is closed whether or not Read succeeded.
        If Not OraReader Is Nothing Then
            OraReader.Close()
            OraReader.Dispose()
        End If

        Return intRtn

    End Function

    ''' <summary>
    ''' 発注数量
    ''' </summary>
    ''' <param name="row">伝票データ1行</param>
    ''' <returns>0:正常 / 1以上:異常</returns>
    Private Function GetHatyuuKOSU(row As DataRow, ByRef decKOSU As Decimal) As Integer

        Dim intRtn As Integer
        Dim StrSQL As New StringBuilder
        Dim OraReader As Oracle.DataAccess.Client.OracleDataReader = Nothing
        intRtn = -1
        ' The query sums the non-deleted HACYU quantity for the order slip's date, number and JAN.
        ' Because HGYO is not in the filter, the total covers every line of that order slip with
        ' the same JAN. The outer nvl turns an empty sum into 0.
        StrSQL.AppendLine(" select ")
        StrSQL.AppendLine("  nvl(sum(nvl(A.KOSU, 0)), 0) as KOSU")
        StrSQL.AppendLine("  from HACYU A")
        StrSQL.AppendLine("  where A.KAISYA = " & gintIni会社.ToString)
        StrSQL.AppendLine("    and A.S_DATE = " & row("HSDATE").ToString)
        StrSQL.AppendLine("    and A.DENP = " & row("HDENP").ToString)
        StrSQL.AppendLine("    and A.JAN = " & row("JAN").ToString)
        StrSQL.AppendLine("    and A.DELDATE = 0 ")

        '発注存在有
        intRtn = Read(StrSQL.ToString, OraReader)
        If intRtn = 0 Then
            ' decKOSU is set only when Read succeeds and a row comes back. Otherwise the caller's
            ' variable keeps its previous value.
            If OraReader.Read Then
                decKOSU = CDec(OraReader!KOSU)
            End If
        End If

        If Not OraReader Is Nothing Then
            OraReader.Close()
            OraReader.Dispose()
        End If

        Return intRtn

    End Function

    ''' <summary>
    ''' 振分伝票印刷データ抽出用SQL作成
    ''' </summary>
    ''' <param name="intTenpo"></param>
    ''' <returns></returns>
    Public Function fncMakePrintSQL_振分(ByVal intTenpo As Integer) As String
        ' The query selects lines of slips whose header is flagged DENPR = 1, not deleted, owned
        ' by this terminal and of KUBN 1. Only lines with BGYO = 0 are included. Names and list
        ' prices come from the product master by an outer join.
        Dim strSQL As String = ""
        strSQL += " SELECT "
        strSQL += "   NVL(A.S_DATE  ,0 ) AS S_DATE "
        strSQL += "  ,NVL(A.TENPO   ,0 ) AS TENPO  "
        strSQL += "  ,NVL(A.DENP    ,0 ) AS DENP   "
        strSQL += "  ,NVL(A.SIIRE   ,0 ) AS SIIRE  "
        strSQL += "  ,NVL(A.JAN     ,0 ) AS JAN    "
        strSQL += "  ,NVL(B.NM     ,' ') AS JAN_NM "
        strSQL += "  ,NVL(B.TEIKA   ,0 ) AS TEIKA  "
        strSQL += "  ,NVL(A.HINBAN ,' ') AS HINBAN "
        strSQL += "  ,NVL(A.HSDATE  ,0 ) AS HSDATE "
        strSQL += "  ,NVL(A.HDENP   ,0 ) AS HDENP  "
        strSQL += "  ,NVL(A.HGYO    ,0 ) AS HGYO   "
        strSQL += " FROM SITZM A, SYOHN B, SITZT G"
        strSQL += " WHERE "
        strSQL += "      A.KAISYA  = G.KAISYA "
        strSQL += "  AND A.S_DATE  = G.S_DATE "
        strSQL += "  AND A.TENPO  = G.TENPO "
        strSQL += "  AND A.KUBN  = G.KUBN "
        strSQL += "  AND A.SIIRE  = G.SIIRE "
        strSQL += "  AND A.SEQ  = G.SEQ "
        strSQL += "  AND A.DDATE  = G.DDATE "
        strSQL += "  AND A.DENP  = G.DENP "
        strSQL += "  AND A.BGYO = 0 "
        strSQL += "  AND G.KAISYA = " & gintIni会社.ToString
        strSQL += "  AND G.DENPR = 1 "
        strSQL += "  AND G.DELDATE = 0 "
        strSQL += "  AND G.TNMTNO = " & gintIni端末.ToString
        strSQL += "  AND G.KUBN = 1"   '2021/5/25 すべて消えていたため再追加
        strSQL += "  AND A.KAISYA = B.KAISYA(+)"
        ' With gintSyohnTenpoLock = 1, products are looked up under store 0 instead of the slip's
        ' own store.
        If gintSyohnTenpoLock = 1 Then
            strSQL += "  AND 0 = B.TENPO(+)"
        Else
            strSQL += "  AND A.TENPO  = B.TENPO(+)"
        End If
        strSQL += "  AND A.JAN    = B.CD(+)"
        ' The order keeps each slip's lines together and in line order, which the break detection
        ' in GetFuriwakeData depends on.
        strSQL += " ORDER BY A.S_DATE, A.TENPO, A.DENP, A.GYO "
        Return strSQL

    End Function

    ''' <summary>
    ''' The query has the same columns and joins as fncMakePrintSQL_振分 but is limited to the single
    ''' slip identified by gobjSITZ.mudtKey. Sorting by GYO alone is enough, since every row shares
    ''' one break key.
    ''' </summary>
    Public Function fncMakeNowSQL_振分() As String
        Dim strSQL As String = ""
        strSQL += " SELECT "
        strSQL += "   NVL(A.S_DATE  ,0 ) AS S_DATE "
        strSQL += "  ,NVL(A.TENPO   ,0 ) AS TENPO  "
        strSQL += "  ,NVL(A.DENP    ,0 ) AS DENP   "
        strSQL += "  ,NVL(A.SIIRE   ,0 ) AS SIIRE  "
        strSQL += "  ,NVL(A.JAN     ,0 ) AS JAN    "
        strSQL += "  ,NVL(B.NM     ,' ') AS JAN_NM "
        strSQL += "  ,NVL(B.TEIKA   ,0 ) AS TEIKA  "
        strSQL += "  ,NVL(A.HINBAN ,' ') AS HINBAN "
        strSQL += "  ,NVL(A.HSDATE  ,0 ) AS HSDATE "
        strSQL += "  ,NVL(A.HDENP   ,0 ) AS HDENP  "
        strSQL += "  ,NVL(A.HGYO    ,0 ) AS HGYO   "
        strSQL += " FROM SITZM A, SYOHN B, SITZT G"
        strSQL += " WHERE "
        strSQL += "      A.KAISYA  = G.KAISYA "
        strSQL += "  AND A.S_DATE  = G.S_DATE "
        strSQL += "  AND A.TENPO  = G.TENPO "
        strSQL += "  AND A.KUBN  = G.KUBN "
        strSQL += "  AND A.SIIRE  = G.SIIRE "
        strSQL += "  AND A.SEQ  = G.SEQ "
        strSQL += "  AND A.DDATE  = G.DDATE "
        strSQL += "  AND A.DENP  = G.DENP "
        strSQL += "  AND A.BGYO = 0 "
        strSQL += "  AND G.KAISYA = " & gintIni会社.ToString
        strSQL += "  AND G.DELDATE = 0 "
        With gobjSITZ
            strSQL += "  AND G.S_DATE   = " & .mudtKey.intS_DATE.ToString
            strSQL += "  AND G.TENPO   = " & .mudtKey.intTENPO.ToString
            strSQL += "  AND G.KUBN   = " & .mudtKey.intKUBN.ToString
            strSQL += "  AND G.SIIRE   = " & .mudtKey.intSIIRE.ToString
            strSQL += "  AND G.DDATE   = " & .mudtKey.intDDATE.ToString
            strSQL += "  AND G.DENP   = " & .mudtKey.intDENP.ToString
            strSQL += "  AND G.SEQ   = " & .mudtKey.intSEQ.ToString
        End With
        strSQL += "  AND A.KAISYA = B.KAISYA(+)"
        If gintSyohnTenpoLock = 1 Then
            strSQL += "  AND 0 = B.TENPO(+)"
        Else
            strSQL += "  AND A.TENPO  = B.TENPO(+)"
        End If
        strSQL += "  AND A.JAN    = B.CD(+)"
        strSQL += " ORDER BY  A.GYO "
        Return strSQL
    End Function

#End Region

End Class
