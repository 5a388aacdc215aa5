Option Strict Off
Option Explicit On

Namespace cls共通

    ''' <summary>税計算共通 (このプログラムは生成するだけ)</summary>
    Public Class mclsTAX
    End Class

    ''' <summary>JAN管理共通 (このプログラムは生成するだけ)</summary>
    Public Class mClsＪＡＮ管理
    End Class

    ''' <summary>四捨五入共通 (このプログラムは生成するだけ)</summary>
    Public Class mcls4Out5in
    End Class

End Namespace
