Option Strict Off
Option Explicit On

Namespace clsSNAME

    ''' <summary>その他名称 (SNAME)</summary>
    Public Class mclsSNAME
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>
        ''' Reads the SNAME table by company, MAIN and SUB in two ways that share C_SQL. fncその他名_get
        ''' uses mudtSNAME(0) as both key and result and fills the name plus VALUE1 and VALUE2,
        ''' leaving the element untouched when no row matches. fncSname_Check takes its key from the
        ''' three public fields and returns only the name.
        ''' </summary>
        Public Structure Data
            Public mintKAISYA As Integer
            Public mintMAIN As Integer
            Public mlngSUB As Long
            Public mstrNM As String
            Public mdecVALUE1 As Decimal
            Public mdecVALUE2 As Decimal
        End Structure

        Public mudtSNAME() As Data = New Data(0) {}

        ' fncSname_Check のキーと結果
        Public mintKaisya As Integer
        Public mintMain As Integer
        Public mlngSub As Long
        Public mstrSname_Name As String = ""

        Private Const C_SQL As String = "SELECT NM, VALUE1, VALUE2 FROM SNAME WHERE KAISYA = :KAISYA AND MAIN = :MAIN AND SUB = :SUB"

        ''' <summary>mudtSNAME(0) のキーで読み、名称と VALUE1/VALUE2 を入れる。無ければ False</summary>
        Public Function fncその他名_get() As Boolean
            Dim row As DataRow
            With mudtSNAME(0)
                row = fncFirstRow(C_SQL, "KAISYA", .mintKAISYA, "MAIN", .mintMAIN, "SUB", .mlngSUB)
                If row Is Nothing Then Return False
                .mstrNM = S(row, "NM")
                .mdecVALUE1 = N(row, "VALUE1")
                .mdecVALUE2 = N(row, "VALUE2")
            End With
            Return True
        End Function

        ''' <summary>mintKaisya, mintMain, mlngSub の名称を mstrSname_Name へ。無ければ False</summary>
        Public Function fncSname_Check() As Boolean
            Dim row As DataRow = fncFirstRow(C_SQL, "KAISYA", mintKaisya, "MAIN", mintMain, "SUB", mlngSub)
            ' Unlike fncその他名_get, a miss clears the result to "", so mstrSname_Name never keeps a
            ' name from a previous key.
            mstrSname_Name = If(row Is Nothing, "", S(row, "NM"))
            Return row IsNot Nothing
        End Function

    End Class

End Namespace
