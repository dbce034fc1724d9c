' A stand-in for the Jet OLE DB provider that hands on to Mono.Data.Sqlite: the command, its
' positional parameters and the data adapter.
Imports Mono.Data.Sqlite

Namespace OleDb
''' <summary>
''' Runs CommandText on SQLite after JetSql.Translate has rewritten the Jet-only parts. Parameters
''' fill the "?" markers in the order they were added.
''' </summary>
Public Class OleDbCommand
    Private m_Connection As OleDbConnection
    Private m_CommandText As String = ""
    Private m_Transaction As OleDbTransaction
    Private m_Parameters As New List(Of OleDbParameter)

    Public Property Connection() As OleDbConnection
        Get
            Return m_Connection
        End Get
        Set(ByVal value As OleDbConnection)
            m_Connection = value
        End Set
    End Property

    Public Property CommandText() As String
        Get
            Return m_CommandText
        End Get
        Set(ByVal value As String)
            m_CommandText = value
        End Set
    End Property

    Public Property Transaction() As OleDbTransaction
        Get
            Return m_Transaction
        End Get
        Set(ByVal value As OleDbTransaction)
            m_Transaction = value
        End Set
    End Property

    Public ReadOnly Property Parameters() As List(Of OleDbParameter)
        Get
            Return m_Parameters
        End Get
    End Property

    Public Function ExecuteNonQuery() As Integer
        Dim cmd As SqliteCommand = XCreateCommand()
        Try
            Return cmd.ExecuteNonQuery()
        Catch ex As SqliteException
            Throw New OleDbException(ex.Message, ex)
        Finally
            cmd.Dispose()
        End Try
    End Function

    Public Function ExecuteReader() As OleDbDataReader
        Dim cmd As SqliteCommand = XCreateCommand()
        Try
            Return New OleDbDataReader(cmd, cmd.ExecuteReader())
        Catch ex As SqliteException
            cmd.Dispose()
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Function

    Private Function XCreateCommand() As SqliteCommand
        If m_Connection Is Nothing Then Throw New InvalidOperationException("The Connection property has not been set.")
        Dim cmd As SqliteCommand = m_Connection.Inner.CreateCommand()
        Dim param As OleDbParameter
        Dim sqliteParam As SqliteParameter
        cmd.CommandText = JetSql.Translate(m_CommandText)
        If Not m_Transaction Is Nothing Then cmd.Transaction = m_Transaction.Inner
        For Each param In m_Parameters
            sqliteParam = New SqliteParameter
            sqliteParam.Value = IIf(param.Value Is Nothing, DBNull.Value, param.Value)
            cmd.Parameters.Add(sqliteParam)
        Next
        Return cmd
    End Function
End Class

Public Class OleDbParameter
    Private m_Value As Object

    Public Property Value() As Object
        Get
            Return m_Value
        End Get
        Set(ByVal value As Object)
            m_Value = value
        End Set
    End Property
End Class

''' <summary>
''' Holds the four commands. Fill reads SelectCommand through OleDbDataReader, so the values in the
''' table are typed as the reader types them.
''' </summary>
Public Class OleDbDataAdapter
    Private m_SelectCommand As OleDbCommand
    Private m_InsertCommand As OleDbCommand
    Private m_UpdateCommand As OleDbCommand
    Private m_DeleteCommand As OleDbCommand

    Public Property SelectCommand() As OleDbCommand
        Get
            Return m_SelectCommand
        End Get
        Set(ByVal value As OleDbCommand)
            m_SelectCommand = value
        End Set
    End Property

    Public Property InsertCommand() As OleDbCommand
        Get
            Return m_InsertCommand
        End Get
        Set(ByVal value As OleDbCommand)
            m_InsertCommand = value
        End Set
    End Property

    Public Property UpdateCommand() As OleDbCommand
        Get
            Return m_UpdateCommand
        End Get
        Set(ByVal value As OleDbCommand)
            m_UpdateCommand = value
        End Set
    End Property

    Public Property DeleteCommand() As OleDbCommand
        Get
            Return m_DeleteCommand
        End Get
        Set(ByVal value As OleDbCommand)
            m_DeleteCommand = value
        End Set
    End Property

    Public Function Fill(ByVal dataSet As DataSet) As Integer
        Return Fill(dataSet, "Table")
    End Function

    ''' <summary>
    ''' Adds the rows to the named table, creating it and any missing column. As Jet names them, a
    ''' column name that the select gives more than once is qualified by the table's alias, or its
    ''' name where it has none: proj.player_id, rp.player_id. Only then does a name get a number.
    ''' </summary>
    Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
        Dim reader As OleDbDataReader = m_SelectCommand.ExecuteReader()
        Try
            Dim rows As New List(Of Object())
            Dim values() As Object
            Dim i As Integer
            While reader.Read()
                ReDim values(reader.FieldCount - 1)
                For i = 0 To reader.FieldCount - 1
                    values(i) = reader.GetValue(i)
                Next
                rows.Add(values)
            End While

            Dim table As DataTable = dataSet.Tables(srcTable)
            If table Is Nothing Then table = dataSet.Tables.Add(srcTable)
            Dim columns(reader.FieldCount - 1) As DataColumn
            Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim sName As String
            Dim n As Integer
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim repeated As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i = 0 To reader.FieldCount - 1
                If Not seen.Add(reader.GetName(i)) Then repeated.Add(reader.GetName(i))
            Next
            For i = 0 To reader.FieldCount - 1
                sName = reader.GetName(i)
                If repeated.Contains(sName) AndAlso reader.GetTableName(i) <> "" Then sName = XTableAlias(reader.GetTableName(i)) & "." & sName
                n = 0
                While names.Contains(sName)
                    n += 1
                    sName = reader.GetName(i) & CStr(n)
                End While
                names.Add(sName)
                If table.Columns.Contains(sName) Then
                    columns(i) = table.Columns(sName)
                Else
                    columns(i) = table.Columns.Add(sName, XColumnType(reader, i, rows))
                End If
            Next

            Dim rowValues() As Object
            table.BeginLoadData()
            For Each values In rows
                ReDim rowValues(table.Columns.Count - 1)
                For i = 0 To values.Length - 1
                    rowValues(columns(i).Ordinal) = values(i)
                Next
                table.LoadDataRow(rowValues, True)
            Next
            table.EndLoadData()
            Return rows.Count
        Finally
            reader.Close()
        End Try
    End Function

    ''' <summary>
    ''' A column with a declared type takes the type Mono.Data.Sqlite gives it. An expression has
    ''' none, and SQLite types each value on its own: IIf(x Is Null, 0, x) gives a whole 0 beside
    ''' fractional x. Such a column takes its values' type, and Double where whole and fractional
    ''' numbers mix, so that no value is rounded.
    ''' </summary>
    Private Function XColumnType(ByVal reader As OleDbDataReader, ByVal i As Integer, ByVal rows As List(Of Object())) As Type
        If reader.GetDataTypeName(i) <> "" Then Return reader.GetFieldType(i)
        Dim t As Type = Nothing
        Dim values() As Object
        For Each values In rows
            If Not IsDBNull(values(i)) Then
                If t Is Nothing Then
                    t = values(i).GetType()
                ElseIf Not t Is values(i).GetType() Then
                    If Not (XIsNumber(t) And XIsNumber(values(i).GetType())) Then Return GetType(Object)
                    t = GetType(Double)
                End If
            End If
        Next
        If t Is Nothing Then Return reader.GetFieldType(i)
        Return t
    End Function

    Private Function XTableAlias(ByVal sTable As String) As String
        Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(m_SelectCommand.CommandText, "\b" & sTable & "\s+AS\s+(\w+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Return IIf(m.Success, m.Groups(1).Value, sTable)
    End Function

    Private Function XIsNumber(ByVal t As Type) As Boolean
        Return t Is GetType(Long) Or t Is GetType(Integer) Or t Is GetType(Short) Or t Is GetType(Byte) Or _
               t Is GetType(Double) Or t Is GetType(Single) Or t Is GetType(Decimal)
    End Function
End Class
End Namespace
