Option Strict Off
Option Explicit On

Namespace clsSYOHN

    ''' <summary>商品マスタ (SYOHN, CD = JAN)。mintSyohnTenpoLock = 1 の時は店舗 0 の商品を読む</summary>
    Public Class mclsSYOHN
        Inherits clsCommDB.mclsMasterBase

        ''' <summary>
        ''' Product master access with two independent calling styles. fnc商品_get takes company,
        ''' store and JAN from mudtSYOHN(0) and overwrites that element with every column of the
        ''' matching SYOHN row, whether or not it is deleted. fncSyohn_Check and
        ''' fncSyohn_Check_NoDelete take their key from mintKaisya, mintTenpo and mlngCd and only
        ''' set mstrSyohn_Name; both go through fncCheck and differ only by the added DELDATE = 0
        ''' condition. Every lookup sends its store through fncTenpo, so setting mintSyohnTenpoLock
        ''' to 1 before the call makes all of them read store 0 rows whatever store was given.
        ''' </summary>
        Public Structure Data
            Public mintKAISYA As Integer
            Public mintTENPO As Integer
            Public mlngCD As Long
            Public mstrNM As String
            Public mintDELDATE As Integer ' 0 = 有効
            Public mintSIIRE As Integer
            Public mintBUMON As Integer
            Public mintMAKER As Integer
            Public mintITAK As Integer    ' 1 = 委託
            Public mintSETKUB As Integer  ' 1 = セット
            Public mintSIRTAX As Integer  ' 9 = 部門の税区分
            Public mdecDKIN As Decimal
            Public mdecDKINS As Decimal
            Public mdecUKIN As Decimal
            Public mdecUKINS As Decimal
            Public mdecTEIKA As Decimal
            Public mstrHINBAN As String
            Public mintCOLONO As Integer
            Public mstrCOLOR As String
            Public mintSIZENO As Integer
            Public mstrSSIZE As String
            Public mintKISETU As Integer
            Public mstrKISETUNM As String
            Public mintKIKAKCD1 As Integer
            Public mintKIKAKCD2 As Integer
            Public mintKIKAKCD3 As Integer
            Public mintKIKAKCD4 As Integer
            Public mintKIKAKCD5 As Integer
            Public mintKIKAKCD6 As Integer
            Public mintHINKUBN1 As Integer
            Public mintHINKUBN2 As Integer
            Public mintGENKA As Integer
            Public mintPRES As Integer
        End Structure

        ''' <summary>
        ''' Only element 0 is used; it is the key going in and the full record coming out of
        ''' fnc商品_get.
        ''' </summary>
        Public mudtSYOHN() As Data = New Data(0) {}

        ' fncSyohn_Check のキーと結果
        Public mintKaisya As Integer
        Public mintTenpo As Integer
        Public mlngCd As Long
        Public mstrSyohn_Name As String = ""

        Public mintSyohnTenpoLock As Integer = 0

        Private Const C_SQL As String = "SELECT * FROM SYOHN WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD"

        ''' <summary>
        ''' Maps any store to 0 while the lock is 1, e.g. store 12 is queried as 0; with any other
        ''' lock value the store passes through unchanged.
        ''' </summary>
        Private Function fncTenpo(ByVal intTenpo As Integer) As Integer
            Return If(mintSyohnTenpoLock = 1, 0, intTenpo)
        End Function

        ''' <summary>mudtSYOHN(0) の会社・店舗・JAN で全項目を読む (削除済も)。無ければ False</summary>
        Public Function fnc商品_get() As Boolean
            Dim row As DataRow
            With mudtSYOHN(0)
                row = fncFirstRow(C_SQL, "KAISYA", .mintKAISYA, "TENPO", fncTenpo(.mintTENPO), "CD", .mlngCD)
                If row Is Nothing Then Return False
                ' The store is read back from the row, so with the lock on a lookup for store 12
                ' leaves .mintTENPO at 0, and a later call on the same element with the lock off
                ' would then query store 0.
                .mintTENPO = N(row, "TENPO")
                .mstrNM = S(row, "NM")
                ' Deleted rows are returned too; callers tell them apart by a non-zero
                ' .mintDELDATE.
                .mintDELDATE = N(row, "DELDATE")
                .mintSIIRE = N(row, "SIIRE")
                .mintBUMON = N(row, "BUMON")
                .mintMAKER = N(row, "MAKER")
                .mintITAK = N(row, "ITAK")
                .mintSETKUB = N(row, "SETKUB")
                .mintSIRTAX = N(row, "SIRTAX")
                .mdecDKIN = N(row, "DKIN")
                .mdecDKINS = N(row, "DKINS")
                .mdecUKIN = N(row, "UKIN")
                .mdecUKINS = N(row, "UKINS")
                .mdecTEIKA = N(row, "TEIKA")
                .mstrHINBAN = S(row, "HINBAN")
                .mintCOLONO = N(row, "COLONO")
                .mstrCOLOR = S(row, "COLOR")
                .mintSIZENO = N(row, "SIZENO")
                .mstrSSIZE = S(row, "SSIZE")
                .mintKISETU = N(row, "KISETU")
                .mstrKISETUNM = S(row, "KISETUNM")
                .mintKIKAKCD1 = N(row, "KIKAKCD1")
                .mintKIKAKCD2 = N(row, "KIKAKCD2")
                .mintKIKAKCD3 = N(row, "KIKAKCD3")
                .mintKIKAKCD4 = N(row, "KIKAKCD4")
                .mintKIKAKCD5 = N(row, "KIKAKCD5")
                .mintKIKAKCD6 = N(row, "KIKAKCD6")
                .mintHINKUBN1 = N(row, "HINKUBN1")
                .mintHINKUBN2 = N(row, "HINKUBN2")
                .mintGENKA = N(row, "GENKA")
                .mintPRES = N(row, "PRES")
            End With
            Return True
        End Function

        ''' <summary>mintKaisya, mintTenpo, mlngCd の有効な商品の名称を mstrSyohn_Name へ。無ければ False</summary>
        Public Function fncSyohn_Check() As Boolean
            ' C_SQL ends inside its WHERE clause, so the live-row filter is simply appended with
            ' AND.
            Return fncCheck(C_SQL & " AND DELDATE = 0")
        End Function

        ''' <summary>fncSyohn_Check と同じ、削除済の商品も含む</summary>
        Public Function fncSyohn_Check_NoDelete() As Boolean
            Return fncCheck(C_SQL)
        End Function

        Private Function fncCheck(ByVal strSQL As String) As Boolean
            Dim row As DataRow = fncFirstRow(strSQL, "KAISYA", mintKaisya, "TENPO", fncTenpo(mintTenpo), "CD", mlngCd)
            ' A miss also clears mstrSyohn_Name, so a name never survives from an earlier key; a
            ' found row with a NULL NM gives "" with a True result.
            mstrSyohn_Name = If(row Is Nothing, "", S(row, "NM"))
            Return row IsNot Nothing
        End Function

    End Class

End Namespace
