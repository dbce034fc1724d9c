' A stand-in for the Jet OLE DB provider that hands on to Mono.Data.Sqlite: the connection, its
' transaction and the provider's exception.
Imports System.Collections.ObjectModel
Imports Mono.Data.Sqlite

Namespace OleDb
''' <summary>
''' Opens the file that the Jet connection string's Data Source names, as an SQLite database.
''' Backslashes in the path become '/', and the provider and password parts are ignored.
''' </summary>
Public Class OleDbConnection
    Private m_ConnectionString As String = ""
    Private m_Connection As SqliteConnection

    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal value As String)
            ' As with Jet, the string cannot change while the connection is open.
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is open.")
            m_ConnectionString = value
        End Set
    End Property

    Public ReadOnly Property State() As ConnectionState
        Get
            If m_Connection Is Nothing Then Return ConnectionState.Closed
            Return m_Connection.State
        End Get
    End Property

    ''' <summary>
    ''' A missing file, or one that is not an SQLite database, raises OleDbException, as Jet does for
    ''' a missing or damaged file. SQLite itself would create a missing file.
    ''' </summary>
    Public Sub Open()
        If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
        Dim sFile As String = XDataSource().Replace("\", "/")
        If Not System.IO.File.Exists(sFile) Then Throw New OleDbException("Could not find file '" & sFile & "'.", Nothing)

        m_Connection = New SqliteConnection("Data Source=" & sFile)
        Try
            m_Connection.Open()
            ' SQLite reads the file only at the first statement, so a file that is not a database
            ' is found here.
            Dim cmd As SqliteCommand = m_Connection.CreateCommand()
            cmd.CommandText = "SELECT COUNT(*) FROM sqlite_master"
            cmd.ExecuteScalar()
            cmd.Dispose()
        Catch ex As SqliteException
            Close()
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Sub

    Public Sub Close()
        If m_Connection Is Nothing Then Exit Sub
        m_Connection.Close()
        m_Connection.Dispose()
        m_Connection = Nothing
    End Sub

    ''' <summary>
    ''' SQLite has one isolation level, so the level asked for is not passed on.
    ''' </summary>
    Public Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
        Try
            Return New OleDbTransaction(Inner.BeginTransaction())
        Catch ex As SqliteException
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Function

    Friend ReadOnly Property Inner() As SqliteConnection
        Get
            If m_Connection Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Return m_Connection
        End Get
    End Property

    ' The value after "Data Source=", for example "/some/dir\database\telrilio.ppz".
    Private Function XDataSource() As String
        Dim sPart As String
        Dim i As Integer
        For Each sPart In m_ConnectionString.Split(";"c)
            i = sPart.IndexOf("="c)
            If i > 0 AndAlso String.Compare(sPart.Substring(0, i).Trim(), "Data Source", True) = 0 Then
                Return sPart.Substring(i + 1).Trim()
            End If
        Next
        Return ""
    End Function
End Class

Public Class OleDbTransaction
    Private m_Transaction As SqliteTransaction

    Friend Sub New(ByVal transaction As SqliteTransaction)
        m_Transaction = transaction
    End Sub

    Public Sub Commit()
        Try
            m_Transaction.Commit()
        Catch ex As SqliteException
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Sub

    Public Sub Rollback()
        Try
            m_Transaction.Rollback()
        Catch ex As SqliteException
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Sub

    Friend ReadOnly Property Inner() As SqliteTransaction
        Get
            Return m_Transaction
        End Get
    End Property
End Class

''' <summary>
''' Raised for every SQLite error. Errors holds one message, so Errors.Count is 1.
''' </summary>
Public Class OleDbException
    Inherits System.Data.Common.DbException

    Private m_Errors As ReadOnlyCollection(Of String)

    Friend Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
        m_Errors = New ReadOnlyCollection(Of String)(New String() {message})
    End Sub

    Public ReadOnly Property Errors() As ReadOnlyCollection(Of String)
        Get
            Return m_Errors
        End Get
    End Property
End Class
End Namespace
