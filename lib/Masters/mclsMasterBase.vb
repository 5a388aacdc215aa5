Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

Namespace clsCommDB

    ''' <summary>マスタクラス共通: fncInitDB が渡す接続と共通DB、パラメータ付きの読込</summary>
    Public MustInherit Class mclsMasterBase

        ''' <summary>
        ''' Base for the master classes: the caller assigns mobjcommDB before any lookup, since
        ''' every subclass query goes through fncSelect to mobjcommDB.pfcSelect with name/value
        ''' parameter pairs such as "KAISYA", 1. fncFirstRow turns a failed or empty result into
        ''' Nothing, which the subclasses read as "not found", and N and S turn NULL columns into 0
        ''' and "".
        ''' </summary>
        Public mcnnMate As OracleConnection
        Public mobjcommDB As mclsCommDB

        ''' <summary>SELECT を実行する (mclsCommDB.pfcSelect)</summary>
        Protected Function fncSelect(ByVal strSQL As String, ByVal ParamArray prm() As Object) As DataTable
            Return mobjcommDB.pfcSelect(strSQL, prm)
        End Function

        ''' <summary>数値列 (NULL は 0)</summary>
        Protected Shared Function N(ByVal row As DataRow, ByVal strCol As String) As Decimal
            ' Every numeric column reaches the subclasses as Decimal through here, fractions kept.
            Return If(IsDBNull(row(strCol)), 0D, CDec(row(strCol)))
        End Function

        ''' <summary>文字列 (NULL は "")</summary>
        Protected Shared Function S(ByVal row As DataRow, ByVal strCol As String) As String
            Return If(IsDBNull(row(strCol)), "", CStr(row(strCol)))
        End Function

        ''' <summary>先頭行 (無ければ/失敗時は Nothing)</summary>
        Protected Function fncFirstRow(ByVal strSQL As String, ByVal ParamArray prm() As Object) As DataRow
            Dim dtb As DataTable = fncSelect(strSQL, prm)
            If dtb Is Nothing OrElse dtb.Rows.Count = 0 Then Return Nothing
            Return dtb.Rows(0)
        End Function

    End Class

End Namespace
