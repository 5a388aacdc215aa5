Option Strict Off
Option Explicit On

Namespace clsSIIRE

    ''' <summary>仕入先マスタ (SIIRE)</summary>
    Public Class mclsSIIRE
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>
        ''' Supplier lookup keyed by mudtSIIRE(0).mintKAISYA and .mintCD: fnc仕入先_get copies the name
        ''' and the tax and ordering settings of the first matching SIIRE row into the same element.
        ''' NULL columns come back as 0 or "" through the base class's N and S, so a stored 0 cannot
        ''' be told apart from a missing value. On False nothing in the element changes, so values
        ''' left from an earlier lookup remain.
        ''' </summary>
        Public Structure Data
            Public mintKAISYA As Integer
            Public mintCD As Integer
            Public mstrNM As String
            Public mintSOUGAKU As Integer ' 1 = 内税
            Public mintTAXKUBN As Integer ' 消費税方式
            Public mintTAXCOMP As Integer ' 消費税計算
            Public mintHAKUBN As Integer  ' 発注区分
            Public mintHAHOU As Integer   ' 発注方法
        End Structure

        Public mudtSIIRE() As Data = New Data(0) {}

        ''' <summary>mudtSIIRE(0) の会社・コードで読む。無ければ False</summary>
        Public Function fnc仕入先_get() As Boolean
            Dim row As DataRow
            With mudtSIIRE(0)
                row = fncFirstRow("SELECT NM, SOUGAKU, TAXKUBN, TAXCOMP, HAKUBN, HAHOU FROM SIIRE WHERE KAISYA = :KAISYA AND CD = :CD",
                                  "KAISYA", .mintKAISYA, "CD", .mintCD)
                If row Is Nothing Then Return False
                .mstrNM = S(row, "NM")
                .mintSOUGAKU = N(row, "SOUGAKU")
                .mintTAXKUBN = N(row, "TAXKUBN")
                .mintTAXCOMP = N(row, "TAXCOMP")
                .mintHAKUBN = N(row, "HAKUBN")
                .mintHAHOU = N(row, "HAHOU")
            End With
            Return True
        End Function

    End Class

End Namespace
