Option Strict Off
Option Explicit On

Namespace clsBUMON

    ''' <summary>部門マスタ (BUMON)</summary>
    Public Class mclsBUMON
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>
        ''' Department lookup: the caller puts company and code into mudtBUMON(0).mintKAISYA and
        ''' .mintCD, calls fnc部門_get, and on True reads the name and purchase tax class from the
        ''' same element. A False result leaves NM and SIRTAX as they were, so values from an
        ''' earlier lookup remain there.
        ''' </summary>
        Public Structure Data
            Public mintKAISYA As Integer
            Public mintCD As Integer
            Public mstrNM As String
            Public mintSIRTAX As Integer ' 仕入税区分
        End Structure

        Public mudtBUMON() As Data = New Data(0) {}

        ''' <summary>mudtBUMON(0) の会社・コードで読む。無ければ False</summary>
        Public Function fnc部門_get() As Boolean
            Dim row As DataRow
            With mudtBUMON(0)
                row = fncFirstRow("SELECT NM, SIRTAX FROM BUMON WHERE KAISYA = :KAISYA AND CD = :CD",
                                  "KAISYA", .mintKAISYA, "CD", .mintCD)
                If row Is Nothing Then Return False
                .mstrNM = S(row, "NM")
                .mintSIRTAX = N(row, "SIRTAX")
            End With
            Return True
        End Function

    End Class

End Namespace
