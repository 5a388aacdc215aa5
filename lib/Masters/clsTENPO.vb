Option Strict Off
Option Explicit On

Namespace clsTENPO

    ''' <summary>店舗マスタ (TENPO)</summary>
    Public Class mclsTENPO
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>会社の店舗 (CD, NM) をコード順に返す (失敗時は Nothing)</summary>
        Public Function fncGetTable(ByVal intKaisya As Integer) As DataTable
            ' Each call queries TENPO afresh; rows come with columns CD and NM, one per store of
            ' the company, ready to bind to a list or loop over.
            Return fncSelect("SELECT CD, NM FROM TENPO WHERE KAISYA = :KAISYA ORDER BY CD", "KAISYA", intKaisya)
        End Function

    End Class

End Namespace
