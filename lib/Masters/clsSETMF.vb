Option Strict Off
Option Explicit On

Namespace clsSETMF

    ''' <summary>セットマスタ (SETMF: セット JAN = CD, 構成品 = JAN)</summary>
    Public Class mclsSETMF
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>
        ''' Loads the component JANs of one set product: fill mintKaisya, mintTenpo and mlngCd, call
        ''' fncGetAll, then read mudtSETMF(1) to mudtSETMF(n) in GYO order while element 0 stays
        ''' empty. A set with 3 rows gives n = 3 and an array of 4 elements; no rows gives 0 and a
        ''' one-element array; -1 leaves the previous array as it was.
        ''' </summary>
        Public Structure Data
            Public mlngJAN As Long
        End Structure

        Public mudtSETMF() As Data = New Data(0) {}

        Public mintKaisya As Integer
        Public mintTenpo As Integer
        Public mlngCd As Long

        ''' <summary>セットの構成品を mudtSETMF(1 ～ n) へ読み、件数 n を返す (失敗時 -1)</summary>
        Public Function fncGetAll() As Integer
            Dim dtb As DataTable = fncSelect("SELECT JAN FROM SETMF WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD ORDER BY GYO",
                                             "KAISYA", mintKaisya, "TENPO", mintTenpo, "CD", mlngCd)
            If dtb Is Nothing Then Return -1
            mudtSETMF = New Data(dtb.Rows.Count) {}
            For i As Integer = 1 To dtb.Rows.Count
                mudtSETMF(i).mlngJAN = N(dtb.Rows(i - 1), "JAN")
            Next
            Return dtb.Rows.Count
        End Function

    End Class

End Namespace
