' Stand-in for System.Data.OracleClient: Oracle can't be had here; hands on to MariaDB through MySqlConnector.
' "Data Source=X;User ID=U;Password=P" opens database X as user U on the server that
' COSTESTIMATION_DB_HOST / COSTESTIMATION_DB_PORT name (default 127.0.0.1:3307, see stubs/start-db.sh),
' in sql_mode ORACLE,STRICT_ALL_TABLES (too long a value or text for a number fails, as on Oracle).
' ":name" placeholders become "@name". Readers hold their rows in memory, so the server's reader
' is closed at once and a program may leave many readers open.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports MySqlConnector

Namespace System.Data.OracleClient

    Public NotInheritable Class OracleConnection
        Implements IDisposable

        Private m_ConnectionString As String
        Friend ReadOnly Inner As New MySqlConnection()

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
                Inner.ConnectionString = ToMySql(value)
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
            Using cmd As New MySqlCommand("SET SESSION sql_mode='ORACLE,STRICT_ALL_TABLES'", Inner)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function BeginTransaction() As OracleTransaction
            Return New OracleTransaction(Inner.BeginTransaction())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub

        ' Data Source = database, User ID = user, Password = password; the server comes from the environment.
        Private Shared Function ToMySql(ByVal oracle As String) As String
            Dim src As New DbConnectionStringBuilder()
            src.ConnectionString = If(oracle, "")
            Dim b As New MySqlConnectionStringBuilder()
            b.Server = If(Environment.GetEnvironmentVariable("COSTESTIMATION_DB_HOST"), "127.0.0.1")
            b.Port = CUInt(If(Environment.GetEnvironmentVariable("COSTESTIMATION_DB_PORT"), "3307"))
            ' Only these three keys are carried over, and any other key in the Oracle string, such
            ' as pooling settings, has no effect here.
            If src.ContainsKey("Data Source") Then b.Database = CStr(src("Data Source"))
            If src.ContainsKey("User ID") Then b.UserID = CStr(src("User ID"))
            If src.ContainsKey("Password") Then b.Password = CStr(src("Password"))
            b.SslMode = MySqlSslMode.None
            b.AllowUserVariables = True
            b.ConvertZeroDateTime = True
            ' Oracle runs a command inside the connection's transaction whether or not it was given one.
            b.IgnoreCommandTransaction = True
            Return b.ConnectionString
        End Function
    End Class

    Public NotInheritable Class OracleTransaction
        Implements IDisposable

        Private ReadOnly m_Inner As MySqlTransaction

        Friend Sub New(ByVal inner As MySqlTransaction)
            m_Inner = inner
        End Sub

        Public Sub Commit()
            m_Inner.Commit()
        End Sub

        Public Sub Rollback()
            m_Inner.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Inner.Dispose()
        End Sub
    End Class

    Public Enum OracleType
        [Char]
        VarChar
        Number
        DateTime
    End Enum

    Public NotInheritable Class OracleParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public NotInheritable Class OracleParameterCollection
        Friend ReadOnly Items As New List(Of OracleParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OracleParameter
            Dim p As New OracleParameter With {.ParameterName = parameterName, .Value = value}
            Items.Add(p)
            Return p
        End Function

        ' A typed parameter whose value is set afterwards; MariaDB takes the type from the value.
        Public Function Add(ByVal parameterName As String, ByVal oracleType As OracleType) As OracleParameter
            Return AddWithValue(parameterName, Nothing)
        End Function
    End Class

    Public NotInheritable Class OracleCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OracleConnection
        Public Property Transaction As OracleTransaction
        Public ReadOnly Property Parameters As New OracleParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OracleConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As MySqlCommand = ToMySql()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As MySqlCommand = ToMySql()
                ' Values come back in MySqlConnector's types for the MariaDB column, such as
                ' Int32, Int64 or Double, whereas System.Data.OracleClient gives a Decimal for
                ' every NUMBER column; readers and Fill return these same types.
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ' Reads every row into memory, as Fill does, so the server's reader is closed before returning.
        Public Function ExecuteReader() As OracleDataReader
            Dim table As New DataTable()
            Using cmd As MySqlCommand = ToMySql()
                Using da As New MySqlDataAdapter(cmd)
                    da.Fill(table)
                End Using
            End Using
            Return New OracleDataReader(table)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Function ToMySql() As MySqlCommand
            Dim cmd As New MySqlCommand(ToMySqlText(CommandText), Connection.Inner)
            cmd.CommandType = CommandType
            For Each p As OracleParameter In Parameters.Items
                cmd.Parameters.AddWithValue("@" & p.ParameterName.TrimStart(":"c), If(p.Value, DBNull.Value))
            Next
            Return cmd
        End Function

        ' ":name" outside quotes becomes "@name"; quoted text (to_char formats, times) is left alone.
        Friend Shared Function ToMySqlText(ByVal sql As String) As String
            If sql Is Nothing Then Return Nothing
            Dim sb As New StringBuilder(sql.Length)
            Dim quote As Char = ChrW(0)
            For i As Integer = 0 To sql.Length - 1
                Dim c As Char = sql(i)
                If quote <> ChrW(0) Then
                    If c = quote Then quote = ChrW(0)
                ElseIf c = "'"c OrElse c = """"c Then
                    quote = c
                ElseIf c = ":"c AndAlso i + 1 < sql.Length AndAlso (Char.IsLetter(sql(i + 1)) OrElse sql(i + 1) = "_"c) Then
                    c = "@"c
                End If
                sb.Append(c)
            Next
            Return sb.ToString()
        End Function
    End Class

    ' Rows held in memory; Item finds a column by name whatever its case.
    Public NotInheritable Class OracleDataReader
        Private ReadOnly m_Table As DataTable
        Private m_Row As Integer = -1
        Private m_Closed As Boolean

        Friend Sub New(ByVal table As DataTable)
            m_Table = table
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return m_Table.Rows.Count > 0
            End Get
        End Property

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return m_Table.Columns.Count
            End Get
        End Property

        Public Function Read() As Boolean
            If m_Closed Then Throw New InvalidOperationException("The reader is closed.")
            If m_Row < m_Table.Rows.Count Then m_Row += 1
            Return m_Row < m_Table.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                If m_Closed OrElse m_Row < 0 OrElse m_Row >= m_Table.Rows.Count Then
                    Throw New InvalidOperationException("No data exists for the row/column.")
                End If
                Return m_Table.Rows(m_Row)(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i As Integer = 0 To m_Table.Columns.Count - 1
                    If String.Equals(m_Table.Columns(i).ColumnName, name, StringComparison.OrdinalIgnoreCase) Then
                        Return Item(i)
                    End If
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Public Sub Close()
            m_Closed = True
        End Sub
    End Class

    Public NotInheritable Class OracleDataAdapter
        Private ReadOnly m_Command As OracleCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OracleConnection)
            m_Command = New OracleCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd As MySqlCommand = m_Command.ToMySql()
                Using da As New MySqlDataAdapter(cmd)
                    Return da.Fill(dataSet, srcTable)
                End Using
            End Using
        End Function
    End Class

End Namespace
