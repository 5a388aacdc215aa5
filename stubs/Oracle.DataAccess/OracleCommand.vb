' Stand-in for Oracle's ODP.NET client (Oracle.DataAccess.Client): hands the work on to PostgreSQL through Npgsql.
' Not the vendor's code; only the members the program uses.
Imports Npgsql
Imports NpgsqlTypes

Namespace Oracle.DataAccess.Client

    ''' <summary>Command; Oracle SQL is translated (OracleSql) and :name parameters pass through.</summary>
    Public Class OracleCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OracleConnection
        Public Property Transaction As OracleTransaction
        Public ReadOnly Property Parameters As New OracleParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal conn As OracleConnection)
            CommandText = sql
            Connection = conn
        End Sub

        ''' <summary>The Npgsql command: in the connection's open transaction, strings sent untyped as Oracle converts them.</summary>
        Private Function MakeCommand() As NpgsqlCommand
            Dim tr As OracleTransaction = If(Transaction, Connection.CurrentTransaction)
            Dim cmd As New NpgsqlCommand(OracleSql.Translate(CommandText), Connection.Npg)
            If tr IsNot Nothing AndAlso tr Is Connection.CurrentTransaction Then cmd.Transaction = tr.Npg
            For Each p As OracleParameter In Parameters
                ' Parameters are bound by name, through Npgsql's named parameters. ODP.NET binds
                ' by position unless BindByName is set, so a statement that repeats a name or
                ' lists parameters out of order behaves differently here.
                Dim np As New NpgsqlParameter(p.ParameterName.TrimStart(":"c), If(p.Value, DBNull.Value))
                If TypeOf p.Value Is String Then np.NpgsqlDbType = NpgsqlDbType.Unknown
                cmd.Parameters.Add(np)
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As NpgsqlCommand = MakeCommand()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>All rows are read at once, so other commands may run while this reader is open.</summary>
        Public Function ExecuteReader() As OracleDataReader
            Using cmd As NpgsqlCommand = MakeCommand(), rd As NpgsqlDataReader = cmd.ExecuteReader()
                Return New OracleDataReader(rd)
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using rd As OracleDataReader = ExecuteReader()
                Return If(rd.Read(), rd(0), Nothing)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OracleParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OracleParameterCollection
        Inherits List(Of OracleParameter)

        Public Overloads Function Add(ByVal name As String, ByVal value As Object) As OracleParameter
            Dim p As New OracleParameter With {.ParameterName = name, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    ''' <summary>Fills a DataTable from a command; column names upper case, numbers Decimal.</summary>
    Public Class OracleDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OracleCommand

        Public Sub New(ByVal cmd As OracleCommand)
            SelectCommand = cmd
        End Sub

        Public Sub New(ByVal sql As String, ByVal conn As OracleConnection)
            SelectCommand = New OracleCommand(sql, conn)
        End Sub

        Public Function Fill(ByVal dt As DataTable) As Integer
            ' The connection is not opened here. DbDataAdapter.Fill opens a closed connection and
            ' closes it afterwards, but this stub needs it already open.
            Using rd As OracleDataReader = SelectCommand.ExecuteReader()
                For i As Integer = 0 To rd.FieldCount - 1
                    If Not dt.Columns.Contains(rd.GetName(i)) Then dt.Columns.Add(rd.GetName(i), rd.GetFieldType(i))
                Next
                Dim n As Integer = 0
                While rd.Read()
                    Dim row As DataRow = dt.NewRow()
                    For i As Integer = 0 To rd.FieldCount - 1
                        row(rd.GetName(i)) = rd(i)
                    Next
                    dt.Rows.Add(row)
                    n += 1
                End While
                Return n
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
