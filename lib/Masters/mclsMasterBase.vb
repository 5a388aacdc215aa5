Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

Namespace clsCommDB

    ''' <summary>マスタクラス共通: fncInitDB が渡す接続と共通DB、パラメータ付きの読込</summary>
    Public MustInherit Class mclsMasterBase

        Public mcnnMate As OracleConnection
        Public mobjcommDB As mclsCommDB

        ''' <summary>SELECT を実行する。prm は 名前, 値, 名前, 値 ...。失敗時はログを出して Nothing</summary>
        Protected Function fncSelect(ByVal strSQL As String, ByVal ParamArray prm() As Object) As DataTable
            Dim dtb As New DataTable
            Dim cmd As New OracleCommand(strSQL, mcnnMate)
            Try
                For i As Integer = 0 To prm.Length - 2 Step 2
                    cmd.Parameters.Add(CStr(prm(i)), prm(i + 1))
                Next
                Call New OracleDataAdapter(cmd).Fill(dtb)
            Catch ex As Exception
                mobjcommDB.psbログ出力ERR(mobjcommDB.mstrPGMID, strSQL, ex)
                dtb = Nothing
            Finally
                cmd.Dispose()
            End Try
            Return dtb
        End Function

        ''' <summary>数値列 (NULL は 0)</summary>
        Protected Shared Function N(ByVal row As DataRow, ByVal strCol As String) As Decimal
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
