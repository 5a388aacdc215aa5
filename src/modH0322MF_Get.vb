Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

''' <summary>
''' 画面で使うマスタの一覧 (列 CD, NM)。コンボは表の行順に詰めるので、SelectedIndex がそのまま表の行番号になる。
''' </summary>
Module modH0322MF_Get

    ''' <summary>
    ''' These tables are shared module state. Each load routine replaces its table, and
    ''' fncGetNM_MyTable and the combo indexes read whichever table was loaded last.
    ''' </summary>
    Public gdtbTENPO As DataTable       ' 店舗
    Public gdtbSIIRE As DataTable       ' 仕入先
    Public gdtbTANTO As DataTable       ' 担当者
    Public gdtbBUMON As DataTable       ' 部門
    Public gdtbColor As DataTable       ' その他名称 8 (カラー)
    Public gdtbSIZE As DataTable        ' その他名称 6 (サイズ)
    Public gdtbS_MAIN91 As DataTable    ' その他名称 91

    Public Sub subMF_Index_Get_Tenpo(ByVal cbo As ComboBox)
        ' The store list comes from gobjTenpo rather than from SQL. A Nothing result becomes an
        ' empty CD/NM table, so later row loops still work.
        gdtbTENPO = gobjTenpo.fncGetTable(gintIni会社)
        If gdtbTENPO Is Nothing Then gdtbTENPO = fncNewTable()
        subSetCombo(gdtbTENPO, cbo)
    End Sub

    Public Sub subMF_Index_Get_Siire(ByVal cbo As ComboBox)
        ' ORDER BY CD fixes the row order. subSetCombo keeps that order, so combo item i is row i
        ' of gdtbSIIRE.
        gdtbSIIRE = fncGetMF("SELECT CD, NM FROM SIIRE WHERE KAISYA = :KAISYA ORDER BY CD")
        subSetCombo(gdtbSIIRE, cbo)
    End Sub

    Public Sub subMF_Index_Get_Tanto(ByVal cbo As ComboBox)
        gdtbTANTO = fncGetMF("SELECT CD, NM FROM TANTO WHERE KAISYA = :KAISYA ORDER BY CD")
        subSetCombo(gdtbTANTO, cbo)
    End Sub

    Public Sub subMF_Index_Get_Bumon(ByVal cbo As ComboBox)
        gdtbBUMON = fncGetMF("SELECT CD, NM FROM BUMON WHERE KAISYA = :KAISYA ORDER BY CD")
        subSetCombo(gdtbBUMON, cbo)
    End Sub

    ''' <summary>その他名称 (SNAME) の主キー intMain の行を SUB → CD として読む</summary>
    Public Sub subMF_Index_Get_その他名(ByRef dtb As DataTable, ByVal intMain As Integer, ByVal cbo As ComboBox)
        ' dtb is ByRef, so the caller's own field receives the table, for example gdtbColor with
        ' intMain 8.
        dtb = fncGetMF("SELECT SUB AS CD, NM FROM SNAME WHERE KAISYA = :KAISYA AND MAIN = :MAIN ORDER BY SUB", intMain)
        subSetCombo(dtb, cbo)
    End Sub

    ''' <summary>コードの名称。表に無ければ "未登録"</summary>
    Public Function fncGetNM_MyTable(ByVal dtb As DataTable, ByVal objCD As Object) As String
        ' Both the argument and each row's CD go through fncCheck_CLng, so "0012" matches CD 12,
        ' and a blank or non-numeric code becomes 0 and matches a CD of 0. The first matching row
        ' wins.
        Dim lngCD As Long = fncCheck_CLng(objCD)
        If dtb IsNot Nothing Then
            For Each row As DataRow In dtb.Rows
                If fncCheck_CLng(row("CD")) = lngCD Then Return row("NM").ToString.TrimEnd
            Next
        End If
        Return "未登録"
    End Function

    ''' <summary>会社 (と MAIN) を渡して CD, NM を読む。失敗時は空の表</summary>
    Private Function fncGetMF(ByVal strSQL As String, Optional ByVal intMain As Integer = -1) As DataTable
        Dim dtb As DataTable
        ' The default of -1 means only KAISYA is bound. Any value of 0 or more also binds MAIN.
        If intMain >= 0 Then
            dtb = gobjCommDB.pfcSelect(strSQL, "KAISYA", gintIni会社, "MAIN", intMain)
        Else
            dtb = gobjCommDB.pfcSelect(strSQL, "KAISYA", gintIni会社)
        End If
        If dtb Is Nothing Then dtb = fncNewTable()
        Return dtb
    End Function

    Private Function fncNewTable() As DataTable
        Dim dtb As New DataTable
        ' The empty table has the same CD and NM column names as the query results, so row("CD")
        ' and row("NM") work on either.
        dtb.Columns.Add("CD", GetType(Decimal))
        dtb.Columns.Add("NM", GetType(String))
        Return dtb
    End Function

    ''' <summary>コンボを「コード 名称」で表の行順に詰める (cbo が Nothing なら何もしない)</summary>
    Private Sub subSetCombo(ByVal dtb As DataTable, ByVal cbo As ComboBox)
        If cbo Is Nothing Then Exit Sub
        cbo.Items.Clear()
        For Each row As DataRow In dtb.Rows
            ' Each item is the code, a space, then the name with trailing blanks removed, e.g. CD
            ' 12 and NM "ABC  " give "12 ABC".
            cbo.Items.Add(row("CD").ToString & " " & row("NM").ToString.TrimEnd)
        Next
    End Sub

End Module
