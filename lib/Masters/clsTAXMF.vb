Option Strict Off
Option Explicit On

Namespace clsTAXMF

    ''' <summary>消費税率マスタ (TAXMF)</summary>
    Public Class mclsTAXMF
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>
        ''' 日付に適用される税率 (%): 開始日 SDATE が日付以前で最新の行、部門の行 (BUMON) は全部門の行 (BUMON 0) より優先。無ければ 0
        ''' </summary>
        Public Function fncGetTAX(ByVal intKaisya As Integer, ByVal intBumon As Integer, ByVal intDate As Integer) As Decimal
            ' Sorting BUMON descending puts a positive department's own rows ahead of the
            ' company-wide BUMON 0 rows, and SDATE descending then picks the latest start not
            ' after intDate, so an older department rate beats a newer BUMON 0 one.
            Dim row As DataRow = fncFirstRow("SELECT TAX FROM TAXMF WHERE KAISYA = :KAISYA AND BUMON IN (0, :BUMON)" &
                " AND SDATE <= :SDATE ORDER BY BUMON DESC, SDATE DESC", "KAISYA", intKaisya, "BUMON", intBumon, "SDATE", intDate)
            If row Is Nothing Then Return 0
            Return N(row, "TAX")
        End Function

    End Class

End Namespace
