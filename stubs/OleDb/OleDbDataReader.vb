' A stand-in for the Jet OLE DB provider that hands on to Mono.Data.Sqlite: the data reader.
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace OleDb
''' <summary>
''' Values come from Mono.Data.Sqlite, typed by the declared column types: INTEGER gives Long (and
''' GetInt32 reads it), DATETIME and DATE give Date, CURRENCY and DECIMAL give Decimal, BIT gives
''' Boolean. The one mend is for dates stored as text in a form other than ISO 8601.
''' </summary>
Public Class OleDbDataReader
    Private m_Command As SqliteCommand
    Private m_Reader As SqliteDataReader

    Friend Sub New(ByVal cmd As SqliteCommand, ByVal reader As SqliteDataReader)
        m_Command = cmd
        m_Reader = reader
    End Sub

    Public Function Read() As Boolean
        Try
            Return m_Reader.Read()
        Catch ex As SqliteException
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Function

    Public ReadOnly Property HasRows() As Boolean
        Get
            Return m_Reader.HasRows
        End Get
    End Property

    Public ReadOnly Property IsClosed() As Boolean
        Get
            Return m_Reader.IsClosed
        End Get
    End Property

    Public ReadOnly Property FieldCount() As Integer
        Get
            Return m_Reader.FieldCount
        End Get
    End Property

    Public Sub Close()
        m_Reader.Close()
        m_Command.Dispose()
    End Sub

    Public Function GetName(ByVal i As Integer) As String
        Return m_Reader.GetName(i)
    End Function

    ''' <summary>
    ''' The column name is matched without regard to case, as with Jet. An unknown name throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Dim i As Integer = m_Reader.GetOrdinal(name)
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return GetValue(i)
        End Get
    End Property

    Public Function GetValue(ByVal i As Integer) As Object
        Try
            Return m_Reader.GetValue(i)
        Catch ex As FormatException
            ' Mono.Data.Sqlite reads a DATETIME or DATE column as ISO 8601 text. Other text, such
            ' as "1/15/2005 12:00:00 AM" written through clsDatabase.Tick(Date), is read here as
            ' Jet would have stored it. Text that is no date at all comes back as it is.
            Dim s As String = m_Reader.GetString(i)
            Dim d As Date
            If XParseDate(s, d) Then Return d
            Return s
        End Try
    End Function

    Public Function GetString(ByVal i As Integer) As String
        Return m_Reader.GetString(i)
    End Function

    Public Function GetInt32(ByVal i As Integer) As Integer
        Return m_Reader.GetInt32(i)
    End Function

    ''' <summary>
    ''' Also reads a date held as text in a column with no declared type, such as MAX(a date column).
    ''' </summary>
    Public Function GetDateTime(ByVal i As Integer) As Date
        Dim v As Object = GetValue(i)
        Dim d As Date
        If TypeOf v Is Date Then Return v
        If TypeOf v Is String AndAlso XParseDate(v, d) Then Return d
        Throw New InvalidCastException("Column " & GetName(i) & " does not hold a date.")
    End Function

    ' For OleDbDataAdapter.Fill.
    Friend Function GetDataTypeName(ByVal i As Integer) As String
        Return m_Reader.GetDataTypeName(i)
    End Function

    Friend Function GetTableName(ByVal i As Integer) As String
        Return m_Reader.GetSchemaTable().Rows(i)("BaseTableName").ToString()
    End Function

    Friend Function GetFieldType(ByVal i As Integer) As Type
        Return m_Reader.GetFieldType(i)
    End Function

    Private Shared Function XParseDate(ByVal s As String, ByRef d As Date) As Boolean
        Return Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) OrElse _
               Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
    End Function
End Class
End Namespace
