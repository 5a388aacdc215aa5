Option Strict Off
Option Explicit On

Namespace clsTANTO

    ''' <summary>担当者マスタ (TANTO)</summary>
    Public Class mclsTANTO
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>
        ''' Staff lookup: set mintKAISYA and mlngCD, call fncTANTO_Check, then read name, level and
        ''' password from the public fields. These are reset to "" and 0 when no staff row matches,
        ''' so a failed lookup never leaves a previous person's level or password behind.
        ''' </summary>
        Public mintKAISYA As Integer
        Public mlngCD As Long
        Public mstrTANTO_Name As String = ""
        Public mintLevel As Integer
        Public mintPassWord As Integer   ' 0 = パスワード無し

        ''' <summary>mintKAISYA, mlngCD の担当者を読む。無ければ False</summary>
        Public Function fncTANTO_Check() As Boolean
            Dim row As DataRow = fncFirstRow("SELECT NM, LEVEL, PASSWORD FROM TANTO WHERE KAISYA = :KAISYA AND CD = :CD",
                                             "KAISYA", mintKAISYA, "CD", mlngCD)
            If row Is Nothing Then
                mstrTANTO_Name = ""
                mintLevel = 0
                mintPassWord = 0
                Return False
            End If
            mstrTANTO_Name = S(row, "NM")
            mintLevel = N(row, "LEVEL")
            mintPassWord = N(row, "PASSWORD")
            Return True
        End Function

    End Class

End Namespace
