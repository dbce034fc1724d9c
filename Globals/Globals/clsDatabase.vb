' Manages the application's Jet/Access database files and one shared OLE DB connection that all
' queries use. Connect writes the data path to the registry and makes sure the main and handheld
' database files exist by copying default files. It then moves the main database forward to any
' newer-versioned default or update file, and only after that opens the password-protected main
' file. An upgrade copies the rows of every table listed in reptables from the current file into
' the newer file inside a transaction, then overwrites the current file with it. Once a connection
' is open, FillData, Read, Update, Insert and Delete run SQL on it, reset ErrorCount on each call
' and record the provider error count when an OleDbException occurs.
Imports Microsoft.Win32

Namespace Globals
Public Class clsDatabase
    Private Const DEFAULT_DB_NAME As String = "telrilio.ppz.default"
    Private Const UPDATE_DB_NAME As String = "telrilio.ppz.update"
    Private Const DEFAULT_DB_NAME_PDA As String = "telriliopda.ppz.default"
    Private Const DB_NAME As String = "telrilio.ppz"
    Private Const DB_PWD As String = "YOUR_DB_PASSWORD"
    Private Const DB_NAME_PDA As String = "telriliopda.mdb"

    ''' <summary>
    ''' The single connection shared by every public query method and by ConnectToPDA; Connect or
    ''' ConnectToPDA must succeed before FillData, Read, Update, Insert, Delete or the version
    ''' properties are used.
    ''' </summary>
    Private conn As New OleDb.OleDbConnection
    ''' <summary>
    ''' Scratch command reused by each public query method and set back to Nothing when that method
    ''' finishes.
    ''' </summary>
    Private cmd As OleDb.OleDbCommand
    Private adapter As New OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Number of provider errors from the last failed public query; it is zero after a successful
    ''' call because each call resets it first.
    ''' </summary>
    Private m_ErrorCount As Integer

    Public ReadOnly Property IsDBOpen() As Boolean
        Get
            Return conn.State = ConnectionState.Open
        End Get
    End Property

    Public ReadOnly Property ErrorCount() As Integer
        Get
            Return m_ErrorCount
        End Get
    End Property

    Public Function Connect() As Boolean
        Try
            'Create registry key for use with other
            'parts of application
            XCreatePDARegistryKey()

            'Validate that required database files exist and create
            'those that do not.
            XValidateDB()
            XValidatePDADB()
            'Now we are confident we can find are databases so
            'open the main database
            conn.ConnectionString = XCreateConnectionString(XDatabaseFile(), DB_PWD)
            conn.Open()

            Return (conn.State = ConnectionState.Open)
        Catch ex As OleDb.OleDbException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a Jet 4.0 OLE DB connection string for a password-protected file; it is used for the
    ''' main file and for update candidates, so both must share the same password.
    ''' </summary>
    Private Function XCreateConnectionString(ByVal sDBFile As String, ByVal sPassword As String) As String
        Return String.Concat("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=", sDBFile, ";", _
                             "Jet OLEDB:Database Password=", sPassword, ";")
    End Function

    ''' <summary>
    ''' Each path helper joins a folder from the application settings with a fixed file name; only
    ''' the update file lives under StatUpdatePath, the rest under DatabasePath.
    ''' </summary>
    Private Function XPDADatabaseFile() As String
        Return String.Concat(TelriLio.PPZApplication.DatabasePath, "\", DB_NAME_PDA)
    End Function
    Private Function XPDADefaultDatabaseFile() As String
        Return String.Concat(TelriLio.PPZApplication.DatabasePath, "\", DEFAULT_DB_NAME_PDA)
    End Function
    Private Function XDatabaseFile() As String

        Return String.Concat(TelriLio.PPZApplication.DatabasePath, "\", DB_NAME)
    End Function

    Private Function XDefaultDatabaseFile() As String
        Return String.Concat(TelriLio.PPZApplication.DatabasePath, "\", DEFAULT_DB_NAME)
    End Function

    Private Function XUpdateDatabaseFile() As String
        Return String.Concat(TelriLio.PPZApplication.StatUpdatePath, "\", UPDATE_DB_NAME)
    End Function

    ''' <summary>
    ''' If the main file is missing, it is created from the default copy and no version check runs;
    ''' if neither file exists nothing happens here and conn.Open in Connect fails. Otherwise the
    ''' default file is checked before the update file, so after a default upgrade the update file
    ''' needs a still higher version. Example: current 3, default 4, update 4 applies the default,
    ''' then skips the update because 4 &lt;= 4.
    ''' </summary>
    Private Sub XValidateDB()
        If (Not System.IO.File.Exists(XDatabaseFile())) Then
            'No database file so create it from the default.
            If (System.IO.File.Exists(XDefaultDatabaseFile())) Then System.IO.File.Copy(XDefaultDatabaseFile, XDatabaseFile)
        Else
            XCheckDBUpdate(XDefaultDatabaseFile)
            XCheckDBUpdate(XUpdateDatabaseFile)
        End If
    End Sub
    ''' <summary>
    ''' Upgrades the main file to sUpdateDBFile when the latter has a higher dbversion number. For
    ''' each table named in the current file's reptables, the update file's rows are deleted and
    ''' replaced by the current file's rows under one transaction, so a failure rolls back and the
    ''' main file, which is only read, stays as it was. After commit, the update file is copied over
    ''' the main file, which then has the new file's schema and the old file's replicated data.
    ''' </summary>
    Private Sub XCheckDBUpdate(ByVal sUpdateDBFile As String)
        Dim olddbConn As OleDb.OleDbConnection
        Dim olddbTrans As OleDb.OleDbTransaction
        Dim newdbConn As OleDb.OleDbConnection
        ' A missing or zero-length file means no update is offered.
        If (Not System.IO.File.Exists(sUpdateDBFile)) Then Exit Sub
        Dim fInfo As New System.IO.FileInfo(sUpdateDBFile)
        If (fInfo.Length = 0) Then Exit Sub

        Dim i As Integer
        Try
            olddbConn = New OleDb.OleDbConnection
            newdbConn = New OleDb.OleDbConnection
            olddbConn.ConnectionString = XCreateConnectionString(XDatabaseFile(), DB_PWD)
            olddbConn.Open()
            newdbConn.ConnectionString = XCreateConnectionString(sUpdateDBFile, DB_PWD)
            newdbConn.Open()
            ' Exit Sub inside the Try still runs Finally, which closes both connections. Example:
            ' update version 4 against current 3 continues; 3 against 3 stops here.
            If (XDBVersion(newdbConn) <= XDBVersion(olddbConn)) Then Exit Sub

            'Get list of tables to update
            Dim colTable As Collection = XRepTables(olddbConn)
            Dim sTable As String

            'Begin transaction as this is a delicate process
            olddbTrans = newdbConn.BeginTransaction(IsolationLevel.ReadUncommitted)

            'Loop through each table to update.
            'If there is an exception then control will jump to
            'the Catch block and rollback the transaction
            For i = 1 To colTable.Count
                ' The Collection is 1-based, hence the loop from 1 to Count.
                sTable = CStr(colTable(i))
                XCopyData(olddbConn, newdbConn, "SELECT * FROM " & sTable, sTable, True, olddbTrans)
            Next
            ' The transaction belongs to the update connection because every write goes there; the
            ' current file is only read.
            olddbTrans.Commit()
            ' Clearing the references after commit and close keeps the Catch and Finally from
            ' rolling back or closing them again if the file copy below fails.
            olddbTrans = Nothing
            olddbConn.Close()
            olddbConn = Nothing
            newdbConn.Close()
            newdbConn = Nothing
            ' Overwrites the main file only after the connections to both files have been closed.
            System.IO.File.Copy(sUpdateDBFile, XDatabaseFile, True)
        Catch ex As Exception
            ' Rolls back any tables already copied, then rethrows so Connect sees the failure.
            If Not olddbTrans Is Nothing Then olddbTrans.Rollback()
            Throw ex
        Finally
            If Not olddbConn Is Nothing Then olddbConn.Close()
            If Not newdbConn Is Nothing Then newdbConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads table names from the rtName column of reptables into a 1-based Collection, in reader
    ''' order; these are the tables whose data survives an upgrade.
    ''' </summary>
    Private Function XRepTables(ByRef myConn As OleDb.OleDbConnection) As Collection
        Dim colTables As New Collection
        Dim cmd As OleDb.OleDbCommand
        Dim rst As OleDb.OleDbDataReader

        Try
            cmd = New OleDb.OleDbCommand
            cmd.Connection = myConn
            cmd.CommandText = "SELECT rtName FROM reptables"

            rst = cmd.ExecuteReader()
            While rst.Read()
                colTables.Add(rst.GetString(0))
            End While
            Return colTables
        Finally
            If Not rst Is Nothing Then rst.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest dbversion.version read as a 32-bit integer; the table needs at least one
    ''' row, since MAX over an empty table gives NULL, which GetInt32 cannot read.
    ''' </summary>
    Private Function XDBVersion(ByRef myConn As OleDb.OleDbConnection) As Integer
        Dim cmd As OleDb.OleDbCommand
        Dim rst As OleDb.OleDbDataReader

        Try

            cmd = New OleDb.OleDbCommand
            cmd.Connection = myConn
            cmd.CommandText = "SELECT MAX(version) AS version FROM dbversion"

            rst = cmd.ExecuteReader()
            rst.Read()
            Return (rst.GetInt32(0))
        Finally
            If Not rst Is Nothing Then rst.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns create_datetime of the dbversion row whose version equals the maximum found by the
    ''' subquery.
    ''' </summary>
    Private Function XDBCreateDate(ByRef myConn As OleDb.OleDbConnection) As Date
        Dim cmd As OleDb.OleDbCommand
        Dim rst As OleDb.OleDbDataReader

        Try
            cmd = New OleDb.OleDbCommand
            cmd.Connection = myConn
            cmd.CommandText = "SELECT create_datetime FROM dbversion WHERE version = " & _
                                          "(SELECT MAX(version) AS version FROM dbversion)"

            rst = cmd.ExecuteReader()
            rst.Read()
            Return (rst.GetDateTime(0))
        Finally
            rst.Close()
        End Try
    End Function

    ''' <summary>
    ''' Copies every row of sourceQuery into destTable using column names taken from the source
    ''' reader, so the destination must have columns with the same names and compatible types.
    ''' Example: source columns id and name produce "INSERT INTO t (id, name) VALUES (?, ?)", and
    ''' each row supplies two positional parameters in column order. When myTrans is given, the
    ''' delete and every insert enlist in it.
    ''' </summary>
    Private Sub XCopyData(ByRef mySourceConn As OleDb.OleDbConnection, ByRef myDestConn As OleDb.OleDbConnection, _
                          ByVal sourceQuery As String, _
                          ByVal destTable As String, ByVal clearDestTableFirst As Boolean, _
                          Optional ByRef myTrans As OleDb.OleDbTransaction = Nothing)
        Dim cmdSrc As OleDb.OleDbCommand
        Dim rst As OleDb.OleDbDataReader
        Dim cmdDest As OleDb.OleDbCommand
        Dim adptDest As OleDb.OleDbDataAdapter

        cmdSrc = New OleDb.OleDbCommand
        cmdSrc.Connection = mySourceConn
        cmdSrc.CommandText = sourceQuery

        rst = cmdSrc.ExecuteReader()
        Dim bFirstRecord As Boolean = True
        Dim sFieldList As String
        Dim sParameterList As String
        Dim param As OleDb.OleDbParameter
        Dim i As Integer
        ' All setup happens on the first row, so an empty source leaves the destination untouched,
        ' keeping its existing rows even when clearDestTableFirst is True.
        While rst.Read()
            If bFirstRecord = True Then
                If clearDestTableFirst = True Then
                    'Clear down the table to be copied to
                    cmdDest = New OleDb.OleDbCommand
                    cmdDest.Connection = myDestConn
                    cmdDest.CommandText = String.Concat("DELETE FROM ", destTable)
                    If myTrans Is Nothing = False Then cmdDest.Transaction = myTrans
                    adptDest = New OleDb.OleDbDataAdapter
                    adptDest.DeleteCommand = cmdDest
                    adptDest.DeleteCommand.ExecuteNonQuery()
                End If
                sFieldList = ""
                sParameterList = ""
                For i = 1 To rst.FieldCount()
                    If i > 1 Then
                        sFieldList &= ", "
                        sParameterList &= ", "
                    End If
                    sFieldList &= rst.GetName(i - 1)
                    sParameterList &= "?"
                Next
                'Set up command for inserting data into the destination table
                'Use parameters to avoid date type issues.
                cmdDest = New OleDb.OleDbCommand
                cmdDest.Connection = myDestConn
                cmdDest.CommandText = String.Concat("INSERT INTO ", destTable, _
                                              " (", sFieldList, ") VALUES (", sParameterList, ")")
                If myTrans Is Nothing = False Then cmdDest.Transaction = myTrans
                adptDest = New OleDb.OleDbDataAdapter
                adptDest.InsertCommand = cmdDest

                bFirstRecord = False
            End If
            ' The insert command is built once and reused for every row; only its parameter values
            ' change, so they are rebuilt for each record.
            cmdDest.Parameters.Clear() 'Remove any old parameters
            'Create parameters to contain data in the record
            For i = 1 To rst.FieldCount()
                param = New OleDb.OleDbParameter
                ' OLE DB parameters are positional, so their order must match the field order of
                ' the "?" list.
                param.Value = rst.GetValue(i - 1)
                cmdDest.Parameters.Add(param)
                param = Nothing
            Next

            'Insert this record into the table
            adptDest.InsertCommand.ExecuteNonQuery()
        End While
        rst.Close()
    End Sub

    Public Sub Disconnect()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Runs a SELECT on the shared connection and fills data, creating the DataSet when the caller
    ''' passes Nothing; because data is ByRef, the caller's variable then refers to it. With
    ''' sTableName the rows go into that table, otherwise into the adapter's default table. Returns
    ''' False and sets ErrorCount on an OleDbException.
    ''' </summary>
    Public Function FillData(ByRef data As DataSet, ByVal sql As String, _
                             Optional ByVal sTableName As String = "") As Boolean

        m_ErrorCount = 0 'reset error count
        Try
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = sql
            cmd.Connection = conn

            adapter = New OleDb.OleDbDataAdapter
            adapter.SelectCommand = cmd

            If data Is Nothing Then data = New DataSet

            If sTableName.Length > 0 Then
                adapter.Fill(data, sTableName)
                FillData = True
            Else
                adapter.Fill(data)
                FillData = True
            End If
        Catch ex As OleDb.OleDbException

            m_ErrorCount = ex.Errors.Count
            FillData = False
        End Try
        cmd = Nothing
    End Function

    ''' <summary>
    ''' Closes any reader the caller passes in, opens a new one for sql, binds oValues in order and
    ''' moves to the first row. The result of that first Read is not returned, so True only means
    ''' the query executed; the caller must check whether a row exists.
    ''' </summary>
    Public Function Read(ByRef reader As OleDb.OleDbDataReader, ByVal sql As String, _
                         Optional ByVal sTableName As String = "", Optional ByVal oValues() As Object = Nothing) As Boolean

        m_ErrorCount = 0 'reset error count
        Try
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = sql
            cmd.Connection = conn
            ' oValues fill the "?" markers of sql in order.
            If oValues IsNot Nothing Then
                For Each oValue As Object In oValues
                    cmd.Parameters.Add(New OleDb.OleDbParameter With {.Value = oValue})
                Next
            End If

            If reader Is Nothing = False Then reader.Close()
            reader = cmd.ExecuteReader

            reader.Read()
            Read = True
        Catch ex As OleDb.OleDbException

            m_ErrorCount = ex.Errors.Count
            Read = False
        End Try
        cmd = Nothing
    End Function
    ''' <summary>
    ''' Update, Insert and Delete each run a non-query on the shared connection and return the
    ''' affected row count, or -1 with ErrorCount set on an OleDbException. The SQL runs as given,
    ''' so text values built into it should pass through Tick.
    ''' </summary>
    Public Function Update(ByVal sql As String) As Integer
        m_ErrorCount = 0 'reset error count
        Try
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = sql
            cmd.Connection = conn

            adapter.UpdateCommand = cmd
            Update = adapter.UpdateCommand.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException

            m_ErrorCount = ex.Errors.Count
            Update = -1
        End Try
        cmd = Nothing
    End Function

    ''' <summary>
    ''' Same pattern as Update; storing the command on the shared adapter does not change the
    ''' result, which is the row count from ExecuteNonQuery.
    ''' </summary>
    Public Function Insert(ByVal sql As String) As Integer
        m_ErrorCount = 0 'reset error count
        Try
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = sql
            cmd.Connection = conn

            adapter.InsertCommand = cmd
            Insert = adapter.InsertCommand.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException

            m_ErrorCount = ex.Errors.Count
            Insert = -1
        End Try
        cmd = Nothing
    End Function
    Public Function Delete(ByVal sql As String) As Integer
        m_ErrorCount = 0 'reset error count
        Try
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = sql
            cmd.Connection = conn

            adapter.DeleteCommand = cmd
            Delete = adapter.DeleteCommand.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException

            m_ErrorCount = ex.Errors.Count
            Delete = -1
        End Try
        cmd = Nothing
    End Function

    ''' <summary>
    ''' Wraps text as a quoted SQL string literal by doubling each single quote: it's becomes
    ''' 'it''s', and an empty string becomes ''.
    ''' </summary>
    Public Function Tick(ByVal sText As String) As String
        Return "'" & Replace(sText, "'", "''") & "'"
    End Function

#Region "DB Version Info"
    ''' <summary>
    ''' Both version properties query the shared connection, so they need an open connection to a
    ''' file that has a dbversion table.
    ''' </summary>
    Public ReadOnly Property DBVersion() As Integer
        Get
            Return XDBVersion(conn)
        End Get
    End Property
    Public ReadOnly Property DBCreateDate() As Date
        Get
            Return XDBCreateDate(conn)
        End Get
    End Property
#End Region

#Region "PDA DB"
    ''' <summary>
    ''' Points the shared connection at the handheld database file without a password. A connection
    ''' string cannot be changed while the connection is open, so Disconnect must come first if
    ''' Connect succeeded; that error is an InvalidOperationException, which this Catch does not
    ''' handle.
    ''' </summary>
    Public Function ConnectToPDA() As Boolean
        Try
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                    XPDADatabaseFile() & ";"
            conn.Open()

            Return (conn.State = ConnectionState.Open)
        Catch ex As OleDb.OleDbException
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Creates the handheld file from its default copy when it is missing; unlike the main file, it
    ''' never gets a version upgrade.
    ''' </summary>
    Private Sub XValidatePDADB()
        If (Not System.IO.File.Exists(XPDADatabaseFile())) Then
            'No database file so create it from the default.
            If (System.IO.File.Exists(XPDADefaultDatabaseFile())) Then System.IO.File.Copy(XPDADefaultDatabaseFile, XPDADatabaseFile)
        End If
    End Sub


#End Region
    ''' <summary>
    ''' Writes the data path under HKLM\Software\TelriLio. This needs write access to that hive;
    ''' without it, Connect throws before any database is opened.
    ''' </summary>
    Private Function XCreatePDARegistryKey() As Object
        'Create registry entry for use with other
        'part functions.
        Dim rootKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine
        ' Opening Software for writing, and using CreateSubKey, which opens the key when it
        ' already exists, lets every Connect call rewrite the same value.
        Dim regKey As RegistryKey = rootKey.OpenSubKey("Software", True)
        Dim ppzKey As RegistryKey = regKey.CreateSubKey("TelriLio")
        ppzKey.SetValue("TelriLio", TelriLio.PPZApplication.DatabasePath)
        ppzKey.Close()
        regKey.Close()
    End Function
End Class
End Namespace
