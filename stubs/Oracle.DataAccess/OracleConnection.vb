' Stand-in for Oracle's ODP.NET client (Oracle.DataAccess.Client): hands the work on to PostgreSQL through Npgsql.
' Not the vendor's code; only the members the program uses.
Imports Npgsql

Namespace Oracle.DataAccess.Client

    ''' <summary>Connection; the Oracle connection string is mapped onto Npgsql.</summary>
    Public Class OracleConnection
        Implements IDisposable

        Friend ReadOnly Npg As New NpgsqlConnection()
        Friend CurrentTransaction As OracleTransaction
        Private mstrConn As String = ""

        Public Sub New()
        End Sub

        ''' <summary>"Data Source=host[:port][/dbname];User Id=u;Password=p" (other keys ignored).</summary>
        Public Property ConnectionString As String
            Get
                Return mstrConn
            End Get
            Set(value As String)
                mstrConn = value
                Dim b As New NpgsqlConnectionStringBuilder()
                For Each part As String In value.Split(";"c)
                    Dim i As Integer = part.IndexOf("="c)
                    If i < 0 Then Continue For
                    Dim v As String = part.Substring(i + 1).Trim()
                    ' Data Source is always read as host[:port][/name]. A TNS alias or a full
                    ' descriptor, both of which ODP.NET accepts, ends up as a host name here, and
                    ' a port that is not a number makes CInt throw.
                    Select Case part.Substring(0, i).Trim().ToUpperInvariant().Replace(" ", "")
                        Case "DATASOURCE"
                            Dim s As Integer = v.IndexOf("/"c)
                            If s >= 0 Then b.Database = v.Substring(s + 1) : v = v.Substring(0, s)
                            Dim c As Integer = v.IndexOf(":"c)
                            If c >= 0 Then b.Port = CInt(v.Substring(c + 1)) : v = v.Substring(0, c)
                            b.Host = v
                        Case "USERID" : b.Username = v
                        Case "PASSWORD" : b.Password = v
                    End Select
                Next
                Npg.ConnectionString = b.ConnectionString
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Npg.State
            End Get
        End Property

        Public Sub Open()
            Npg.Open()
        End Sub

        Public Sub Close()
            CurrentTransaction = Nothing
            Npg.Close()
        End Sub

        Public Function BeginTransaction() As OracleTransaction
            CurrentTransaction = New OracleTransaction(Me, Npg.BeginTransaction())
            Return CurrentTransaction
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            Npg.Dispose()
        End Sub
    End Class

    ''' <summary>Transaction; commands on its connection run in it until Commit/Rollback.</summary>
    Public Class OracleTransaction
        Implements IDisposable

        Friend Npg As NpgsqlTransaction
        Public ReadOnly Property Connection As OracleConnection

        Friend Sub New(ByVal conn As OracleConnection, ByVal tr As NpgsqlTransaction)
            Connection = conn
            Npg = tr
        End Sub

        Public Sub Commit()
            Npg.Commit()
            Finish()
        End Sub

        Public Sub Rollback()
            Npg.Rollback()
            Finish()
        End Sub

        Private Sub Finish()
            If Connection.CurrentTransaction Is Me Then Connection.CurrentTransaction = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Npg.Dispose()
            Finish()
        End Sub
    End Class

End Namespace
