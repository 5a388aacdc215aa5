Option Strict Off
Option Explicit On

Namespace clsSYSTM

    ''' <summary>システムマスタ (SYSTM)</summary>
    Public Class mclsSYSTM
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>
        ''' Company-wide settings: set mudtSYSTM(0).mintKAISYA, call fncシステム_get, then read the
        ''' company name, purchase lock date, rounding mode and slip line limit from the same
        ''' element.
        ''' </summary>
        Public Structure Data
            Public mintKAISYA As Integer
            Public mstrNM As String      ' 会社名
            Public mintSIRLOCK As Integer ' 仕入ロック日付
            Public mintHASU As Integer    ' 端数処理
            Public mintSIDENGYO As Integer ' 仕入伝票の最大行数
        End Structure

        Public mudtSYSTM() As Data = New Data(0) {}

        ''' <summary>
        ''' Replaces the array with one fresh element, so the company key is reset to 0 too and must
        ''' be set again before fncシステム_get.
        ''' </summary>
        Public Sub subシステム_Clear_All()
            mudtSYSTM = New Data(0) {}
        End Sub

        ''' <summary>mudtSYSTM(0).mintKAISYA の行を読む。無ければ False</summary>
        Public Function fncシステム_get() As Boolean
            Dim row As DataRow = fncFirstRow("SELECT NM, SIRLOCK, HASU, SIDENGYO FROM SYSTM WHERE KAISYA = :KAISYA",
                                             "KAISYA", mudtSYSTM(0).mintKAISYA)
            ' On a miss the element is left exactly as it was.
            If row Is Nothing Then Return False
            With mudtSYSTM(0)
                .mstrNM = S(row, "NM")
                .mintSIRLOCK = N(row, "SIRLOCK")
                .mintHASU = N(row, "HASU")
                .mintSIDENGYO = N(row, "SIDENGYO")
            End With
            Return True
        End Function

    End Class

End Namespace
