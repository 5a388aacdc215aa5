Option Strict Off
Option Explicit On

Namespace clsJYTZM

    ''' <summary>受発注明細クラス: このプログラムは接続と共通DBを渡すだけ</summary>
    Public Class ClsJYTZM
        Inherits clsCommDB.mclsMasterBase
    End Class

End Namespace
