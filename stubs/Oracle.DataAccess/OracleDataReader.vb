' Stand-in for Oracle's ODP.NET client (Oracle.DataAccess.Client): hands the work on to PostgreSQL through Npgsql.
' Not the vendor's code; only the members the program uses.
Imports Npgsql

Namespace Oracle.DataAccess.Client

    ''' <summary>Reader over rows buffered at ExecuteReader, values as Oracle gives them (numbers Decimal).</summary>
    Public Class OracleDataReader
        Implements IDisposable

        Private ReadOnly mNames As New List(Of String)
        Private ReadOnly mTypes As New List(Of Type)
        Private ReadOnly mRows As New List(Of Object())
        Private mPos As Integer = -1

        Friend Sub New(ByVal rd As NpgsqlDataReader)
            For i As Integer = 0 To rd.FieldCount - 1
                mNames.Add(rd.GetName(i).ToUpperInvariant())
                Dim t As Type = rd.GetFieldType(i)
                mTypes.Add(If(IsNumber(t), GetType(Decimal), t))
            Next
            While rd.Read()
                Dim row(rd.FieldCount - 1) As Object
                For i As Integer = 0 To rd.FieldCount - 1
                    row(i) = rd.GetValue(i)
                    ' Every float and integer becomes Decimal. ODP.NET gives Double or Single for
                    ' binary floating-point columns, and a NaN or infinite value makes
                    ' Convert.ToDecimal throw OverflowException here.
                    If row(i) IsNot DBNull.Value AndAlso IsNumber(row(i).GetType()) Then row(i) = Convert.ToDecimal(row(i))
                Next
                mRows.Add(row)
            End While
        End Sub

        Private Shared Function IsNumber(ByVal t As Type) As Boolean
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64,
                     TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64, TypeCode.Single, TypeCode.Double
                    Return True
            End Select
            Return False
        End Function

        Public Function Read() As Boolean
            mPos += 1
            Return mPos < mRows.Count
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return mNames.Count
            End Get
        End Property

        Public Function GetName(ByVal i As Integer) As String
            Return mNames(i)
        End Function

        Public Function GetFieldType(ByVal i As Integer) As Type
            Return mTypes(i)
        End Function

        Public Function GetOrdinal(ByVal name As String) As Integer
            Dim i As Integer = mNames.IndexOf(name.ToUpperInvariant())
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                ' Before Read, or after it returns False, the list indexer throws
                ' ArgumentOutOfRangeException. ADO.NET readers throw InvalidOperationException in
                ' that case.
                Return mRows(mPos)(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mRows(mPos)(GetOrdinal(name))
            End Get
        End Property

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
