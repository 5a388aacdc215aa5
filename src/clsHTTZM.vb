Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

''' <summary>入荷伝票 (HTTZM): 未取込 (KOSI = 0) の伝票の JAN 別入荷数と、仕入への取込マーク</summary>
Public Class clsHTTZM

    ''' <summary>
    ''' A slip number (DENP) can match several slips, and only this four-part key identifies one of
    ''' them.
    ''' </summary>
    Public Structure Data_Key
        Public intKAISYA As Integer
        Public intTENPO As Integer
        Public intS_DATE As Integer
        Public intSEQ As Integer
    End Structure

    ''' <summary>
    ''' Each entry is one JAN with its quantity summed over the slip's lines.
    ''' </summary>
    Public Structure Data_M
        Public lngJAN As Long
        Public decKOSU As Decimal
    End Structure

    ''' <summary>最後に読んだ伝票の JAN 別入荷数</summary>
    Public glstData As New List(Of Data_M)
    ''' <summary>最後に読んだ伝票のキー (UpDate_KOSI に渡す)</summary>
    Public gudtKey As Data_Key

    Private mobjCommDB As clsCommDB.mclsCommDB

    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB)
        mobjCommDB = objCommDB
    End Sub

    ''' <summary>
    ''' 伝票番号・区分が同じ未取込の入荷伝票の数 (エラー時 -1)。新しい探索なので前の伝票のキーは消す。
    ''' </summary>
    Public Function CheckSEQ(ByVal intDenp As Integer, ByVal intKubn As Integer) As Integer
        ' The key is reset before the query, so a stale key cannot survive a failed or ambiguous
        ' search.
        gudtKey = New Data_Key
        ' Counting distinct TENPO, S_DATE, SEQ counts slips rather than lines. So 0 means none, 1
        ' means a unique match, and more than one means the number is ambiguous.
        Dim dtb As DataTable = mobjCommDB.pfcSelect("SELECT COUNT(*) AS CNT FROM (SELECT DISTINCT TENPO, S_DATE, SEQ FROM HTTZM" &
            " WHERE KAISYA = :KAISYA AND DENP = :DENP AND KUBN = :KUBN AND KOSI = 0) X",
            "KAISYA", gintIni会社, "DENP", intDenp, "KUBN", intKubn)
        If dtb Is Nothing Then Return -1
        ' COUNT always returns exactly one row.
        Return CInt(dtb.Rows(0)("CNT"))
    End Function

    ''' <summary>伝票番号で未取込の入荷伝票 (複数なら最新) を読む。件数 (無ければ 0、エラー時 -1)</summary>
    Public Function GetJanKosu_ByDenp(ByVal intDenp As Integer, ByVal intKubn As Integer) As Integer
        Dim udtKey As New Data_Key
        Dim dtb As DataTable = mobjCommDB.pfcSelect("SELECT TENPO, S_DATE, SEQ FROM HTTZM" &
            " WHERE KAISYA = :KAISYA AND DENP = :DENP AND KUBN = :KUBN AND KOSI = 0 ORDER BY S_DATE DESC, SEQ DESC",
            "KAISYA", gintIni会社, "DENP", intDenp, "KUBN", intKubn)
        glstData.Clear()
        If dtb Is Nothing Then Return -1
        If dtb.Rows.Count = 0 Then Return 0
        ' The first row is the newest slip, by S_DATE and then SEQ.
        udtKey.intKAISYA = gintIni会社
        udtKey.intTENPO = CInt(dtb.Rows(0)("TENPO"))
        udtKey.intS_DATE = CInt(dtb.Rows(0)("S_DATE"))
        udtKey.intSEQ = CInt(dtb.Rows(0)("SEQ"))
        Return GetJanKosu_ByKey(udtKey, intKubn)
    End Function

    ''' <summary>キーの入荷伝票の JAN 別入荷数を glstData に読み、キーを gudtKey に残す。件数 (エラー時 -1)</summary>
    Public Function GetJanKosu_ByKey(ByVal udtKey As Data_Key, ByVal intKubn As Integer) As Integer
        Dim udtM As Data_M
        ' The key is stored before the query, so gudtKey holds the requested key even when -1 is
        ' returned.
        gudtKey = udtKey
        glstData.Clear()
        ' Lines with the same JAN are summed and ordered by their first GYO. For example, GYO 1
        ' JAN A 2, GYO 2 JAN B 1 and GYO 3 JAN A 3 give A 5, then B 1.
        Dim dtb As DataTable = mobjCommDB.pfcSelect("SELECT JAN, SUM(KOSU) AS KOSU FROM HTTZM" &
            " WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND S_DATE = :S_DATE AND SEQ = :SEQ AND KUBN = :KUBN AND KOSI = 0" &
            " GROUP BY JAN ORDER BY MIN(GYO)",
            "KAISYA", udtKey.intKAISYA, "TENPO", udtKey.intTENPO, "S_DATE", udtKey.intS_DATE, "SEQ", udtKey.intSEQ, "KUBN", intKubn)
        If dtb Is Nothing Then Return -1
        For Each row As DataRow In dtb.Rows
            udtM.lngJAN = CLng(row("JAN"))
            udtM.decKOSU = CDec(row("KOSU"))
            glstData.Add(udtM)
        Next
        Return glstData.Count
    End Function

    ''' <summary>キーの入荷伝票を仕入に取込済 (KOSI = 1) にする。更新行数 (エラー時 -1)</summary>
    Public Function UpDate_KOSI(ByVal udtKey As Data_Key, ByVal intKubn As Integer, ByVal trnOracle As OracleTransaction) As Integer
        ' The WHERE clause has no KOSI = 0 test, so the returned count includes every line of the
        ' slip.
        Dim strSQL As String = "UPDATE HTTZM SET KOSI = 1" &
            " WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND S_DATE = :S_DATE AND SEQ = :SEQ AND KUBN = :KUBN"
        Try
            Using cmd As New OracleCommand(strSQL, mobjCommDB.mcnnMate)
                ' The update runs inside the caller's transaction, which decides whether to commit
                ' or roll back, so the mark can be saved together with the caller's purchase data.
                cmd.Transaction = trnOracle
                cmd.Parameters.Add("KAISYA", udtKey.intKAISYA)
                cmd.Parameters.Add("TENPO", udtKey.intTENPO)
                cmd.Parameters.Add("S_DATE", udtKey.intS_DATE)
                cmd.Parameters.Add("SEQ", udtKey.intSEQ)
                cmd.Parameters.Add("KUBN", intKubn)
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            mobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, ex)
            Return -1
        End Try
    End Function

End Class
