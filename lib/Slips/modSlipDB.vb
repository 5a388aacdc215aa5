Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Client

Namespace clsSITZ

    ''' <summary>SQL helpers of the slip classes. Parameters are given as name, value pairs (":NAME" in the SQL).</summary>
    Friend Module modSlipDB

        Private Function fncCmd(ByVal cnn As OracleConnection, ByVal trn As OracleTransaction, ByVal strSQL As String, ByVal prm() As Object) As OracleCommand
            Dim cmd As New OracleCommand(strSQL, cnn)
            If trn IsNot Nothing Then cmd.Transaction = trn
            For i As Integer = 0 To prm.Length - 2 Step 2
                cmd.Parameters.Add(CStr(prm(i)), prm(i + 1))
            Next
            Return cmd
        End Function

        ''' <summary>Runs an INSERT/UPDATE/DELETE; returns the rows changed.</summary>
        Friend Function fncExec(ByVal cnn As OracleConnection, ByVal trn As OracleTransaction, ByVal strSQL As String, ByVal ParamArray prm() As Object) As Integer
            Using cmd As OracleCommand = fncCmd(cnn, trn, strSQL, prm)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Runs a SELECT into a new DataTable.</summary>
        Friend Function fncTable(ByVal cnn As OracleConnection, ByVal strSQL As String, ByVal ParamArray prm() As Object) As DataTable
            Dim dtb As New DataTable
            Using adp As New OracleDataAdapter(fncCmd(cnn, Nothing, strSQL, prm))
                adp.Fill(dtb)
            End Using
            Return dtb
        End Function

        ''' <summary>"INSERT INTO table (A, B) VALUES (:A, :B)" for the names of the pairs.</summary>
        Friend Function fncInsertSQL(ByVal strTable As String, ByVal prm() As Object) As String
            Dim lstName As New List(Of String)
            For i As Integer = 0 To prm.Length - 2 Step 2
                lstName.Add(CStr(prm(i)))
            Next
            Return "INSERT INTO " & strTable & " (" & String.Join(", ", lstName) &
                   ") VALUES (:" & String.Join(", :", lstName) & ")"
        End Function

        ''' <summary>Adds " AND col = :col" for a key value other than 0 (0 matches any value).</summary>
        Friend Sub subKeyWhere(ByRef strWhere As String, ByVal lstPrm As List(Of Object), ByVal strCol As String, ByVal intValue As Integer)
            If intValue = 0 Then Exit Sub
            strWhere &= " AND " & strCol & " = :" & strCol
            lstPrm.Add(strCol) : lstPrm.Add(intValue)
        End Sub

        Friend Function N(ByVal objValue As Object) As Decimal
            If IsDBNull(objValue) Then Return 0
            Return CDec(objValue)
        End Function

        Friend Function S(ByVal objValue As Object) As String
            If IsDBNull(objValue) Then Return ""
            Return CStr(objValue)
        End Function

        Friend Function fncToday() As Integer
            Return CInt(Now.ToString("yyyyMMdd"))
        End Function

    End Module

End Namespace
