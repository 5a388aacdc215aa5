Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

Namespace frmDENP_GET

    ''' <summary>
    ''' 伝票検索 (F11): gintInDenpNo 33 発注伝票 (HACYU、gintIn仕入完了除外 = 1 で仕入完了の行を除く)、
    ''' 37 仕入伝票 (SITZT)。どちらも区分で絞り、条件の 0 は絞らない。日付範囲は 発注日 / 伝票日付。
    ''' 選択で gblnOutFlag と gintOut～ (発注伝票の 伝票日付 は発注日、連番 は 0)。
    ''' </summary>
    Public Class mFrmDENP_GET
        Inherits frmMASTER_GET.frmListBase

        Public mcnnMate As OracleConnection
        ''' <summary>
        ''' Used by subSearch, which runs as soon as the dialog is shown, so it must be set before
        ''' showing.
        ''' </summary>
        Public gobjCommDB As clsCommDB.mclsCommDB

        Public gintInMode As Integer
        ''' <summary>
        ''' 33 selects the order-slip list; any other value selects the purchase-slip list.
        ''' </summary>
        Public gintInDenpNo As Integer
        Public gintInIKaisya As Integer
        Public gintIn区分 As Integer
        Public gintIn店舗 As Integer
        Public gintIn仕入先 As Integer
        Public gintIn処理日付 As Integer
        Public gintIn伝票日付 As Integer
        Public gintIn伝票番号 As Integer
        Public glngIn担当者 As Long
        Public gintIn仕入完了除外 As Integer
        ''' <summary>
        ''' Name of the condition box that gets the focus after the search, e.g. "txtDenp"; a name
        ''' not found leaves the focus where the search put it.
        ''' </summary>
        Public gstrInFoucusCtrl As String = ""

        Public gblnOutFlag As Boolean
        Public gintOut区分 As Integer
        Public gintOut店舗 As Integer
        Public gintOut仕入先 As Integer
        Public gintOut伝票番号 As Integer
        Public gintOut処理日付 As Integer
        Public gintOut伝票日付 As Integer
        Public gintOut連番 As Integer

        Private txtTenpo, txtSiire, txtDenp, txtDDate_F, txtDDate_T As TextBox

        Public Sub New()
            MyBase.New()
            Size = New Size(820, 520)
            txtTenpo = fncAddBox("txtTenpo", "店舗:", 50)
            txtSiire = fncAddBox("txtSiire", "仕入先:", 80)
            txtDenp = fncAddBox("txtDenp", "伝票番号:", 80)
            ' The flow break puts the two date boxes on a second row.
            pnlCond.SetFlowBreak(txtDenp, True)
            ' The caption stays empty here because fncInit sets it per slip type each time the
            ' dialog is shown.
            txtDDate_F = fncAddBox("txtDDate_F", "", 90)
            txtDDate_T = fncAddBox("txtDDate_T", "～", 90)
        End Sub

        Protected Overrides Function fncInit() As Control
            ' Outputs are cleared on every show, so closing without a pick leaves gblnOutFlag
            ' False and all outputs 0.
            gblnOutFlag = False
            gintOut区分 = 0 : gintOut店舗 = 0 : gintOut仕入先 = 0 : gintOut伝票番号 = 0
            gintOut処理日付 = 0 : gintOut伝票日付 = 0 : gintOut連番 = 0
            Text = If(gintInDenpNo = 33, "発注伝票検索", "仕入伝票検索")
            CType(txtDDate_F.Tag, Label).Text = If(gintInDenpNo = 33, "発注日:", "伝票日付:")
            txtTenpo.Text = gintIn店舗.ToString
            txtSiire.Text = gintIn仕入先.ToString
            txtDenp.Text = gintIn伝票番号.ToString
            ' The from-date box starts with gintIn処理日付 and the to-date box with gintIn伝票日付.
            txtDDate_F.Text = gintIn処理日付.ToString
            txtDDate_T.Text = gintIn伝票日付.ToString
            ' Only direct children of pnlCond are searched, which is where fncAddBox puts the
            ' boxes.
            Dim ctl() As Control = pnlCond.Controls.Find(gstrInFoucusCtrl, False)
            Return If(ctl.Length > 0, ctl(0), Nothing)
        End Function

        Protected Overrides Sub subSearch()
            Dim blnOrder As Boolean = (gintInDenpNo = 33)
            ' The list holds name, value pairs one after the other, the form subFill expects.
            Dim prm As New List(Of Object) From {"KAISYA", gintInIKaisya}
            Dim strSQL As String
            If blnOrder Then
                ' Order lines are grouped into one row per slip: GYO counts the lines, KOSU and
                ' SIKOSU sum the ordered and purchased quantities.
                strSQL = "SELECT A.DENP, A.S_DATE, A.KUBN, A.TENPO, A.SIIRE, B.NM," &
                         " COUNT(*) AS GYO, SUM(A.KOSU) AS KOSU, SUM(A.SIKOSU) AS SIKOSU" &
                         " FROM HACYU A LEFT JOIN SIIRE B ON B.KAISYA = A.KAISYA AND B.CD = A.SIIRE" &
                         " WHERE A.KAISYA = :KAISYA AND A.DELDATE = 0"
                If gintIn仕入完了除外 = 1 Then strSQL &= " AND A.SIENDDATE = 0"
            Else
                strSQL = "SELECT A.DENP, A.S_DATE, A.DDATE, A.KUBN, A.TENPO, A.SIIRE, B.NM, A.SEQ, A.GYO, A.TKOSU, A.TDKEIN" &
                         " FROM SITZT A LEFT JOIN SIIRE B ON B.KAISYA = A.KAISYA AND B.CD = A.SIIRE" &
                         " WHERE A.KAISYA = :KAISYA AND A.DELDATE = 0"
            End If
            ' A 0 adds no condition, e.g. an empty or non-numeric store box gives 0 from fncNum
            ' and so no TENPO filter.
            strSQL &= fncCond("A.KUBN", "KUBN", gintIn区分, prm)
            strSQL &= fncCond("A.TENPO", "TENPO", fncNum(txtTenpo), prm)
            strSQL &= fncCond("A.SIIRE", "SIIRE", fncNum(txtSiire), prm)
            strSQL &= fncCond("A.DENP", "DENP", fncNum(txtDenp), prm)
            strSQL &= fncCond("A.TANTO", "TANTO", glngIn担当者, prm)
            Dim strDate As String = If(blnOrder, "A.S_DATE", "A.DDATE")
            ' The from-date is always applied; an empty box gives 0, which lets through every date
            ' of 0 or more.
            strSQL &= " AND " & strDate & " >= :DDATE_F"
            prm.AddRange({"DDATE_F", fncNum(txtDDate_F)})
            ' The to-date is applied only when it is above 0, so an empty box leaves the range
            ' open at the top.
            If fncNum(txtDDate_T) > 0 Then
                strSQL &= " AND " & strDate & " <= :DDATE_T"
                prm.AddRange({"DDATE_T", fncNum(txtDDate_T)})
            End If
            If blnOrder Then
                ' The GROUP BY lists every selected column that is not an aggregate.
                strSQL &= " GROUP BY A.KUBN, A.TENPO, A.SIIRE, B.NM, A.S_DATE, A.DENP ORDER BY A.S_DATE DESC, A.DENP DESC"
                subFill(gobjCommDB, strSQL, prm, "伝票番号", "発注日", "区分", "店舗", "仕入先", "仕入先名",
                        "行数", "発注数", "仕入済数")
            Else
                strSQL &= " ORDER BY A.S_DATE DESC, A.DENP DESC"
                ' Headings are matched to columns by position: 11 headings for the 11 selected
                ' columns.
                subFill(gobjCommDB, strSQL, prm, "伝票番号", "処理日付", "伝票日付", "区分", "店舗", "仕入先",
                        "仕入先名", "連番", "行数", "数量", "原価計")
            End If
        End Sub

        ''' <summary>値が 0 以外なら 列 = :名前。</summary>
        Private Shared Function fncCond(strCol As String, strName As String, lngValue As Long, prm As List(Of Object)) As String
            If lngValue = 0 Then Return ""
            prm.AddRange({strName, lngValue})
            Return " AND " & strCol & " = :" & strName
        End Function

        Protected Overrides Sub subPick(rows As List(Of DataRow))
            ' The query that filled the list is told by the columns: only the purchase query
            ' selects SEQ.
            Dim blnOrder As Boolean = Not rows(0).Table.Columns.Contains("SEQ")
            ' Only the first picked row is read.
            With rows(0)
                gintOut区分 = CInt(.Item("KUBN"))
                gintOut店舗 = CInt(.Item("TENPO"))
                gintOut仕入先 = CInt(.Item("SIIRE"))
                gintOut伝票番号 = CInt(.Item("DENP"))
                gintOut処理日付 = CInt(.Item("S_DATE"))
                ' For an order slip both the processing date and the slip date output take the
                ' order date, and the sequence output is 0.
                gintOut伝票日付 = CInt(.Item(If(blnOrder, "S_DATE", "DDATE")))
                gintOut連番 = If(blnOrder, 0, CInt(.Item("SEQ")))
            End With
            gblnOutFlag = True
        End Sub

    End Class

End Namespace
