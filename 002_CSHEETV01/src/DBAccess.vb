' Wraps one OLE DB connection for the program: a shared DMXClass_DbAccess object (DmxDb) opens it
' on demand, runs commands against it, and passes status through the module-wide CLSDbMessage plus
' per-call flags and counters. InitDb2 must run first to build the connection. After that, every
' method opens the connection when needed and attaches the current transaction, if
' StartTransaction has begun one. Reads go through a caller-owned DataAdapter (FillDataTable,
' UpdateDataTable) or through a plain reader (GetRecords, CheckKeyExists, DeleteDataTable). Tables
' are decompressed after reading and compressed before updating, so the application sees trimmed
' strings and no NULLs in simple columns. GetBLOB and PutBLOB copy one AttachedFile value between
' a local file and the database in 32768-byte chunks.
Imports System.IO

''' <summary>
''' Module members are shared across the whole program, so CLSDbMessage and DmxDb act as global
''' state; the class below writes its status texts into this same CLSDbMessage because it declares
''' no field of that name itself.
''' </summary>
Public Module DBAccess
    ''' <summary>
    ''' generelles Statusfeld für Systemmeldungen
    ''' </summary>
    Public CLSDbMessage As String
    ''' <summary>
    ''' Class containing data and methods for database access
    ''' </summary>
    Public DmxDb As DMXClass_DbAccess
    ''' <summary>
    ''' Checks if Database-Access exist and is open
    ''' </summary>
    ''' <param name="pDataBase">Database-Object</param>
    ''' <param name="pMessage">Transfer Message</param>
    ''' <param name="pTitle">Title for Informations-ueberschrift</param>
    ''' <param name="pSilent">If true no information-message will be shown</param>
    ''' <param name="pReOpen">Database will be re-opene as requested </param>
    Public Function DBXCheckDbOk(ByVal pDataBase As DMXClass_DbAccess, _
                               ByRef pMessage As String, _
                               Optional ByVal pTitle As String = "DocMan", _
                               Optional ByVal pSilent As Boolean = True, _
                               Optional ByVal pReOpen As Boolean = False) As Boolean
        ' Returns True only when the connection is open, or when the user agreed to reopen it and
        ' OpenDb succeeded. pMessage is set on every path, and an empty string means the
        ' connection was already open.
        Dim pRc As Boolean = False
        If pDataBase Is Nothing Then
            pMessage = "Database-Object is not initialized !"
            If Not pSilent Then
                MsgBox(pMessage, vbCritical, pTitle)
            End If
            ' Leaves before pRc is returned, so the function gives its default value False.
            Exit Function
        End If
        If pDataBase.DBopen = False Then
            pMessage = "Database not connected"
            ' When pReOpen is True the question box is shown even if pSilent is True; pSilent only
            ' governs the error box in the other branch.
            If pReOpen Then
                If MsgBox(pMessage & vbCr & " Open Database now ?", vbOKCancel + vbQuestion, pTitle) = vbOK Then
                    ' OpenDb reports failure only through CLSDbMessage and never throws, so DBopen
                    ' is checked again to decide the result.
                    pDataBase.OpenDb()
                    If pDataBase.DBopen Then
                        pRc = True
                        pMessage = "Database connected"
                    End If
                End If
            Else
                ' A closed connection with pReOpen False always returns False; the box appears
                ' only if pSilent is False.
                If Not pSilent Then
                    MsgBox(pMessage, vbCritical, pTitle)
                End If
            End If
        Else
            pRc = True
            pMessage = ""
        End If
        Return pRc
    End Function
    ''' <summary>
    ''' Data and Methods to access data-tables
    ''' </summary>
    Public Class DMXClass_DbAccess
        ''' <summary>
        ''' The single connection used by every method of the class; it is created in InitDb2 and
        ''' opened lazily by the data methods.
        ''' </summary>
        Private CLSDbCon As OleDb.OleDbConnection
        ''' <summary>
        ''' Connection string built by InitDb2 from its five arguments.
        ''' </summary>
        Private CLSDbConStr As String
        ''' <summary>
        ''' Holds the last statement composed by FillSchema.
        ''' </summary>
        Private CLSSqlComStr As String
        ''' <summary>
        ''' Transaction begun by StartTransaction; each command is bound to it while
        ''' CLSDBTransactionOpen is True.
        ''' </summary>
        Private CLSOleDbTransaction As OleDb.OleDbTransaction
        ''' <summary>
        ''' config of Database-management-system (issued by new)
        ''' </summary>
        Private CLSDbCommand As OleDb.OleDbCommand
        ''' <summary>
        ''' Rebuilt for the adapter on each fill or update so that Update can derive INSERT, UPDATE
        ''' and DELETE statements from the adapter's SelectCommand.
        ''' </summary>
        Private CLSOleDbCommandBuilder As OleDb.OleDbCommandBuilder
        ''' <summary>
        ''' defines SQL-link and transfer of data to a DataSet
        ''' </summary>
        Private CLSOleDbAdapter As New OleDb.OleDbDataAdapter
        ''' <summary>
        ''' defines read access to data-records
        ''' </summary>
        Private CLSOleDbReader As OleDb.OleDbDataReader
        ''' <summary>
        ''' Set True only after InitDb2 has created the connection object; OpenDb refuses and
        ''' CloseDb does nothing while it is False.
        ''' </summary>
        Private CLSDbInit As Boolean
        ''' <summary>
        ''' Only stored and returned by the DBid property; no method of the class reads it.
        ''' </summary>
        Private CLSDbid As String
        ''' <summary>
        ''' Holds the row count returned by Fill or Update, or the result of ExecuteNonQuery in the
        ''' BLOB methods.
        ''' </summary>
        Private CLSDbReturnCode As Integer
        ''' <summary>
        ''' Determines count of database records accessed as result of a retrieval
        ''' </summary>
        Private CLSDbRecordCount As Long
        ''' <summary>
        ''' Determines if current DB-Command executed successfully
        ''' </summary>
        Private CLSDbCommandExecution As Boolean
        ''' <summary>
        ''' Kept apart from CLSOleDbTransaction: StartTransaction tests only this flag, and
        ''' EndTransaction and AbortTransaction reset it even when no transaction object exists.
        ''' </summary>
        Private CLSDBTransactionOpen As Boolean
        ''' <summary>
        ''' Landessprache zur Uebergabe Meldungstexte
        ''' </summary>
        Private CLSLangu As String = "EN"

        ''' <summary>
        ''' Initialisiert den Zugriff auf die SQL-Datenbanken
        ''' </summary>
        ''' <param name="pDbProvider">Key-Wort des Access-Providers</param>
        ''' <param name="pDbDataSource">Key-Wort des Datenbank-Servers</param>
        ''' <param name="pDbDataBase">Key-Wort der Datenbank</param>
        ''' <param name="pDbUserId">Key-Wort UserId</param>
        ''' <param name="pDbuserPwd">Key-Wort UserPassword</param>
        Friend Sub InitDb2(ByVal pDbProvider As String, _
                          ByVal pDbDataSource As String, _
                          ByVal pDbDataBase As String, _
                          ByVal pDbUserId As String, _
                          ByVal pDbuserPwd As String)
            ' Each public operation first clears message, record count and success flag, so the
            ' properties always describe the latest call only.
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            CLSDbCommandExecution = False
            Try
                ' Values are joined without quoting, so none of them may contain a semicolon. For
                ' example, catalog D and user U yield "...;Initial Catalog=D;User ID=U;...".
                CLSDbConStr = "Provider=" & pDbProvider & ";" & _
                            "Data Source=" & pDbDataSource & ";" & _
                            "Initial Catalog=" & pDbDataBase & ";" & _
                            "User ID=" & pDbUserId & ";" & _
                            "PWD=" & pDbuserPwd & ";"
                ' The connection is only constructed here, not opened; a malformed string throws
                ' at this point and CLSDbInit stays False.
                CLSDbCon = New OleDb.OleDbConnection(CLSDbConStr)
                CLSDbInit = True
                CLSOleDbAdapter = New OleDb.OleDbDataAdapter()
                ' Before opening, CLSDbCon.Database returns the Initial Catalog value taken from
                ' the string.
                CLSDbMessage = "Database " & CLSDbCon.Database & " initialized"
                CLSDbCommandExecution = True
            Catch ex As Exception
                ' ex.ToString includes the stack trace; no message box is shown, so callers must
                ' read DBMessage to notice the failure.
                CLSDbMessage = "DmxDb.InitDb-Error (" & Now & "):" & ex.ToString()
            End Try
        End Sub
        ''' <summary>
        ''' Oeffnen einer Datenbank (Aktualisierung des Connection-Objektes)
        ''' </summary>
        Friend Sub OpenDb()
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            CLSDbCommandExecution = False
            Try
                ' Without InitDb2, CLSDbCon is Nothing, and this check stops its State from being
                ' read.
                If CLSDbInit = False Then
                    CLSDbMessage = "Database is not initialized"
                    Exit Sub
                End If
                ' Only a Closed connection is opened. If it is already open, the sub leaves the
                ' message empty and DBCommandExecution False, so callers test DBopen rather than
                ' the success flag.
                If CLSDbCon.State = ConnectionState.Closed Then
                    ' open new database -connection
                    CLSDbCon.Open()
                    CLSDbMessage = "Database " & CLSDbCon.Database & " opened"
                    CLSDbCommandExecution = True
                End If
            Catch ex As Exception
                ' Failures store only ex.Message and show no box; the data methods call OpenDb and
                ' then fail on their own command if it did not open.
                CLSDbMessage = "DmxDb.OpenDb-Error (" & Now & "):" & ex.Message.ToString
            End Try
        End Sub
        ''' <summary>
        ''' Close database-connection
        ''' </summary>
        Friend Sub CloseDb()
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            CLSDbCommandExecution = False
            Try
                ' Closing an already closed connection is allowed by OleDbConnection.
                ' CLSDBTransactionOpen is not reset here, so callers end or abort a transaction
                ' first.
                If CLSDbInit = True Then
                    CLSDbCon.Close()
                    CLSDbMessage = "Database " & CLSDbCon.Database & " closed"
                    CLSDbCommandExecution = True
                End If
            Catch ex As Exception
                CLSDbMessage = "DmxDb.CloseDb-Error (" & Now & "):" & ex.ToString
                ' Unlike OpenDb, a close failure is also shown to the user.
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb.CloseDb-Error" & "(" & Now & ")")
            End Try
        End Sub
        ''' <summary>
        ''' Start a new Transaction
        ''' </summary>
        Friend Sub StartTransaction()
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            CLSDbCommandExecution = False
            Try
                ' Any state other than Open, including Nothing-free Closed, triggers OpenDb; if
                ' InitDb2 never ran, reading State throws and the catch below reports it.
                If CLSDbCon.State <> ConnectionState.Open Then
                    Call OpenDb()
                End If
                ' start only if not yet active
                If Not CLSDBTransactionOpen Then
                    ' ReadCommitted lets commands in this transaction read only data other
                    ' transactions have already committed.
                    CLSOleDbTransaction = CLSDbCon.BeginTransaction(IsolationLevel.ReadCommitted)
                    CLSDBTransactionOpen = True
                    CLSDbMessage = "New transaction started"
                    CLSDbCommandExecution = True
                End If
            Catch ex As Exception
                CLSDbMessage = "DmxDb.StartTransaction-Error:" & ex.ToString
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb.StartTransaction-Error" & "(" & Now & ")")
            End Try
        End Sub
        ''' <summary>
        ''' Terminate current transaction
        ''' </summary>
        Friend Sub EndTransaction()
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            CLSDbCommandExecution = False
            Try
                ' Commits only if a transaction object exists and is still bound to a connection;
                ' after Commit or Rollback its Connection is Nothing, so a repeated EndTransaction
                ' reports that the transaction no longer exists.
                If CLSOleDbTransaction Is Nothing = False Then
                    If CLSOleDbTransaction.Connection Is Nothing = False Then
                        ' only if transaction-path exist (conn <> nothing) commit
                        CLSOleDbTransaction.Commit()
                        CLSDbMessage = "Current transaction commited"
                        CLSDbCommandExecution = True
                    Else
                        CLSDbMessage = "Current transaction does no longer exist"
                    End If
                Else
                    CLSDbMessage = "No transaction exist"
                End If
                ' Cleared on every path, including the no-transaction paths, so the next
                ' StartTransaction begins a fresh transaction.
                CLSDBTransactionOpen = False
            Catch ex As Exception
                CLSDbMessage = "DmxDb.EndTransaction-Error:" & ex.ToString
                ' The flag is also cleared when Commit throws, so a failed commit is not retried
                ' by a later EndTransaction.
                CLSDBTransactionOpen = False
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb.EndTransaction-Error" & "(" & Now & ")")
            End Try
        End Sub
        ''' <summary>
        ''' Abort current transaction
        ''' </summary>
        Friend Sub AbortTransaction()
            ' CLSDbMessage is deliberately not cleared here: the data methods call this from their
            ' catch blocks after setting their own error text, which must survive.
            CLSDbCommandExecution = False
            Try
                If CLSOleDbTransaction Is Nothing = False Then
                    ' Rollback runs only while the transaction is still bound to a connection;
                    ' otherwise nothing is rolled back, but the flag is still cleared.
                    If CLSOleDbTransaction.Connection Is Nothing = False Then
                        CLSOleDbTransaction.Rollback()
                    Else
                    End If
                Else
                End If
                CLSDBTransactionOpen = False
            Catch ex As Exception
                ' The caller's error text is replaced only when the rollback itself fails.
                CLSDbMessage = "DmxDb.AbortTransaction-Error:" & Utility_NL & ex.ToString
                CLSDBTransactionOpen = False
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb.AbortTransaction-Error" & "(" & Now & ")")
            End Try
        End Sub
        ''' <summary>
        ''' initiate data adapter
        ''' </summary>
        ''' <param name="pDbAdapter">data adapter</param>
        Friend Sub InitializeAdapter(ByVal pDbAdapter As OleDb.OleDbDataAdapter)
            '' must be called when retrieval method to a data-table is changed
            CLSDbCommandExecution = False
            ' Resets the success flag and record count before the caller switches to another
            ' retrieval.
            CLSDbRecordCount = 0
            pDbAdapter = New OleDb.OleDbDataAdapter()
        End Sub
        ''' <summary>
        ''' get schema of a table
        ''' </summary>
        ''' <param name="pDbAdapter">communication object used</param>
        ''' <param name="pTableName">table-name</param>
        Friend Sub FillSchema(ByVal pDbAdapter As OleDb.OleDbDataAdapter, _
                              ByVal pTableName As String, _
                              ByRef pDataTable As DataTable)
            '' get table-structure into a DataTable
            '' works event if no row exists in the table
            '
            Dim pDataSet As New DataSet

            ' Reads the structure of pTableName into pDataTable without fetching rows, using a
            ' private adapter and a "Select * From" statement.
            CLSDbCommandExecution = False
            CLSDbReturnCode = 0
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            ' The table name is inserted as given, so it must be a valid table identifier; for
            ' example "Orders" gives "Select * From Orders;".
            CLSSqlComStr = "Select * From " & pTableName & ";"

            Try
                ' Opens the connection on demand; no transaction is attached to this statement.
                If CLSDbCon.State <> ConnectionState.Open Then
                    Call OpenDb()
                End If
                ' Create OleDbDataAdapter 
                pDbAdapter = New OleDb.OleDbDataAdapter(CLSSqlComStr, CLSDbCon)
                ' Create the commands.
                CLSOleDbCommandBuilder = New OleDb.OleDbCommandBuilder(pDbAdapter)

                ' Get the schema for the table.
                pDbAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
                ' With AddWithKey, FillSchema also reads the primary key and column constraints,
                ' and it succeeds for an empty table because no rows are fetched.
                pDbAdapter.FillSchema(pDataSet, SchemaType.Source)

                ' Copy detaches the table from the local DataSet so it can be handed back through
                ' pDataTable and added to another DataSet; FillSchema creates exactly one table
                ' here.
                pDataTable = pDataSet.Tables(0).Copy
                ' FillSchema names its table "Table" by default, so the real table name is
                ' restored.
                pDataTable.TableName = pTableName
                CLSDbMessage = "Table-structure for " & pTableName & " read"
                CLSDbCommandExecution = True

            Catch ex As Exception
                ' Fehler
                CLSDbMessage = "DmxDb.FillSchema-Error with " & pTableName & ":" & ex.ToString
                ' On failure pDataTable keeps whatever the caller passed in.
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb" & "(" & Now & ")")
            Finally

            End Try
        End Sub
        ''' <summary>
        ''' fill data-table with retrieval result
        ''' </summary>
        ''' <param name="pDbAdapter">interface to DB</param>
        ''' <param name="pDataSet">database</param>
        ''' <param name="pTableName">table to be filled</param>
        ''' <param name="pSQLComStr">command</param>
        ''' <param name="pNoDecompress">No decompress rows</param>
        Friend Sub FillDataTable(ByVal pDbAdapter As OleDb.OleDbDataAdapter, _
                                 ByRef pDataSet As DataSet, _
                                 ByVal pTableName As String, _
                                 ByVal pSQLComStr As String, _
                                 Optional ByVal pNoDecompress As Boolean = False)
            ' Runs pSQLComStr through the caller's adapter into pDataSet.Tables(pTableName), then
            ' decompresses the result unless pNoDecompress is True.
            CLSDbCommandExecution = False
            CLSDbReturnCode = 0
            CLSDbMessage = ""
            CLSDbRecordCount = 0

            Try
                ' Opens the connection on demand; if that fails the next command throws and is
                ' reported below.
                If CLSDbCon.State <> ConnectionState.Open Then
                    Call OpenDb()
                End If
                ' Each call creates a new command and stores it in CLSDbCommand; UpdateDataTable
                ' reuses that stored command, so a read through this class must come before an
                ' update.
                CLSDbCommand = New OleDb.OleDbCommand(pSQLComStr, CLSDbCon)
                If CLSDBTransactionOpen = True Then
                    ' An OLE DB command on a connection with a pending transaction must carry that
                    ' transaction, or execution throws.
                    CLSDbCommand.Transaction = CLSOleDbTransaction
                End If
                ' The adapter object is shared with the caller, so it keeps this SelectCommand for
                ' a later UpdateDataTable with the same adapter.
                pDbAdapter.SelectCommand = CLSDbCommand
                ' Create the commands.
                pDbAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
                ' The builder derives update commands from this select; the result needs a primary
                ' key for updates and deletes to be generated.
                CLSOleDbCommandBuilder = New OleDb.OleDbCommandBuilder(pDbAdapter)
                ' fill dataset with retrieval of oledbcommand object
                CLSDbReturnCode = pDbAdapter.Fill(pDataSet, pTableName)
                ' decompress
                If pNoDecompress = False Then
                    ' Uses the module instance DmxDb, which must be assigned. Fill has already
                    ' accepted its rows, so the trimming and NULL replacement done here mark them
                    ' Modified; CompressDataTable later undoes this.
                    DmxDb.DeCompressDataTable(pDataSet.Tables(pTableName))
                End If
                ' Fill adds to an existing table, merging by key, so the count is the table's
                ' total rows rather than only the rows just read.
                CLSDbMessage = "Read " & pDataSet.Tables(pTableName).TableName & " with " & pDataSet.Tables(pTableName).Rows.Count & " rows"
                CLSDbCommandExecution = True
                CLSDbRecordCount = pDataSet.Tables(pTableName).Rows.Count
            Catch ex As Exception
                CLSDbMessage = "DmxDb.FillDataTable-Error:" & ex.ToString
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb.FillDataTable-Error" & "(" & Now & ")")
                ' A failed read rolls back the whole open transaction, not just this statement.
                Call AbortTransaction()
                CLSDbCommandExecution = False
            Finally

            End Try

        End Sub
        ''' <summary>
        ''' update of database table
        ''' </summary>
        ''' <param name="pDbAdapter">interface to DB</param>
        ''' <param name="pDataSet">database</param>
        ''' <param name="pTableName">table to be updated</param>
        ''' <param name="pSQLComStr">command</param>
        ''' <param name="pNoCompress">No compress rows</param>
        Friend Sub UpdateDataTable(ByRef pDbAdapter As OleDb.OleDbDataAdapter, _
                                   ByRef pDataSet As DataSet, _
                                   ByVal pTableName As String, _
                                   ByVal pSQLComStr As String, _
                                   Optional ByVal pNoCompress As Boolean = False)
            ' Executed by updating method (DmxDs.RecordUpdate)
            '
            CLSDbCommandExecution = False
            ' Writes the changes in pDataSet.Tables(pTableName) back through pDbAdapter. It does
            ' not open the connection or create a command, so a prior FillDataTable or reader call
            ' must have left CLSDbCommand on an open connection.
            CLSDbReturnCode = 0
            CLSDbMessage = ""
            CLSDbRecordCount = 0

            Try
                ' The shared command gets the caller's select text; it should be the statement the
                ' table was filled with, so the generated commands match its columns.
                CLSDbCommand.CommandText = pSQLComStr

                ' Rebinds to the current transaction in case the command was created before
                ' StartTransaction.
                If CLSDBTransactionOpen = True Then
                    CLSDbCommand.Transaction = CLSOleDbTransaction
                End If
                ' compress
                If pNoCompress = False Then DmxDb.CompressDataTable(pDataSet.Tables(pTableName))
                ' SqlAdapter fill DataSet
                pDbAdapter.SelectCommand = CLSDbCommand
                ' automatic building of Sql-command
                pDbAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
                ' The builder produces INSERT, UPDATE and DELETE commands from the select when
                ' Update needs them.
                CLSOleDbCommandBuilder = New OleDb.OleDbCommandBuilder(pDbAdapter)
                ' Update writes every Added, Modified and Deleted row, returns the number of rows
                ' written, and accepts the changes in the table.
                CLSDbReturnCode = pDbAdapter.Update(pDataSet, pTableName)
                ' decompress
                If pNoCompress = False Then
                    ' Restores the trimmed, NULL-free form for the application; the rows touched
                    ' here show as Modified again after Update accepted them.
                    DmxDb.DeCompressDataTable(pDataSet.Tables(pTableName))
                End If

                ' The count reported is the table's row total, not the number of rows written,
                ' which is in DBReturnCode.
                CLSDbMessage = "Update " & pDataSet.Tables(pTableName).TableName & " with " & pDataSet.Tables(pTableName).Rows.Count & " rows"
                CLSDbCommandExecution = True
                CLSDbRecordCount = pDataSet.Tables(pTableName).Rows.Count
            Catch ex As Exception
                ' DBConcurrencyException comes from an UPDATE or DELETE that matched no row,
                ' because the original values no longer match the database.
                If ex.GetType Is GetType(DBConcurrencyException) Then
                    ' concurrency problem
                    If CLSLangu = "DE" Then
                        ' Texts exist only for Language "DE" and "EN"; for any other value the
                        ' message stays empty.
                        CLSDbMessage = "Fehler bei Datenbank-Update von Tabelle " & pTableName & vbCr & _
                                      "Die Daten wurden bereits von einer anderen Transaktion geändert !"
                    End If
                    If CLSLangu = "EN" Then
                        CLSDbMessage = "Error at Database-Update of table " & pTableName & vbCr & _
                                      "Data has meanwhile changed by another transaction !"
                    End If
                    MsgBox(CLSDbMessage, vbCritical, "DmxDb" & "(" & Now & ")")
                Else
                    ' general error
                    CLSDbMessage = "DmxDb.UpdateDataTable-Error: " & ex.ToString
                    MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb" & "(" & Now & ")")
                End If

                ' Rolls back the whole open transaction, including earlier statements in it,
                ' before the flag is cleared.
                Call AbortTransaction()
                CLSDbCommandExecution = False

                ' Erneute decompress-Aktion bei concurrent-Problemen
                If pNoCompress = False Then
                    ' Compress has already changed the table before the failure, so it is
                    ' decompressed again to give the application its usual view.
                    DmxDb.DeCompressDataTable(pDataSet.Tables(pTableName))
                End If
            Finally

            End Try
        End Sub
        ''' <summary>
        ''' delete record of database table
        ''' </summary>
        ''' <param name="pSQLComStr">command to be executed by SQL</param>
        Friend Sub DeleteDataTable(ByVal pSQLComStr As String)
            '' Executed by deleting method 

            CLSDbCommandExecution = False
            ' reset
            CLSDbReturnCode = 0
            ' Runs pSQLComStr, usually a DELETE, without an adapter; no rows are read, so
            ' DBRecordCount stays 0.
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            Try
                If CLSDbCon.State <> ConnectionState.Open Then
                    Call OpenDb()
                End If
                ' Any statement text is run as given, so the caller builds the complete DELETE
                ' including its WHERE part.
                CLSDbCommand = New OleDb.OleDbCommand(pSQLComStr, CLSDbCon)
                If CLSDBTransactionOpen = True Then
                    CLSDbCommand.Transaction = CLSOleDbTransaction
                End If
                ' Default = DataReader
                CLSOleDbReader = CLSDbCommand.ExecuteReader(CommandBehavior.Default)
                ' Success means only that the statement ran; the number of deleted rows is not
                ' recorded.
                CLSDbMessage = "Delete >" & pSQLComStr & "< processed"
                CLSDbCommandExecution = True
            Catch ex As Exception
                If ex.GetType Is GetType(DBConcurrencyException) Then
                    ' concurrency fault
                    If CLSLangu = "DE" Then
                        CLSDbMessage = "Fehler beim Löschen von " & pSQLComStr & vbCr & _
                                     "Die Daten wurden bereits von einer anderen Transaktion geändert !"
                    End If
                    If CLSLangu = "EN" Then
                        CLSDbMessage = "Error deleting of " & pSQLComStr & vbCr & _
                                     "Data has meanwhile changed by another transaction !"
                    End If
                    MsgBox(CLSDbMessage, vbExclamation, "DmxDb" & "(" & Now & ")")
                Else
                    ' general error
                    CLSDbMessage = "DmxDb.DeleteDataTable-Error: " & ex.ToString
                    MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb" & "(" & Now & ")")
                End If
                ' Any failure rolls back the open transaction, so earlier deletes in the same
                ' transaction are undone too.
                Call AbortTransaction()
                CLSDbCommandExecution = False
            Finally
                ' The reader is closed on every path, because another command on this connection
                ' cannot run while it stays open.
                If CLSOleDbReader IsNot Nothing Then CLSOleDbReader.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Get records of given command into a data-table
        ''' </summary>
        ''' <param name="pSQLComStr">retrieval-command</param>
        ''' <param name="pOnlyOneRecord">Only first record</param>
        ''' <returns>data table or nothing in case of error</returns>
        Friend Function GetRecords(ByVal pSQLComStr As String, Optional ByVal pOnlyOneRecord As Boolean = False) As DataTable
            ' Unabhängig von Adapter und SQLCommandstring
            ' universelle Routine

            Dim pDataTable As New DataTable
            ' Copies every row of pSQLComStr into a new DataTable, column by column, without
            ' adapter or schema lookup, and decompresses it.
            Dim pDbDataColumn As DataColumn
            Dim pDbDataRow As DataRow
            Dim i As Integer
            Dim pIndex As Integer
            Dim pColType As Type
            '
            CLSDbCommandExecution = False
            ' reset
            CLSDbReturnCode = 0
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            '
            Try
                ' Opens the connection on demand and binds the command to an open transaction, as
                ' in FillDataTable.
                If CLSDbCon.State <> ConnectionState.Open Then
                    Call OpenDb()
                End If
                CLSDbCommand = New OleDb.OleDbCommand(pSQLComStr, CLSDbCon)
                If CLSDBTransactionOpen = True Then
                    CLSDbCommand.Transaction = CLSOleDbTransaction
                End If
                ' pIndex counts the rows copied and becomes DBRecordCount.
                pIndex = 0
                ' Default = DataReader result is a data-reader
                CLSOleDbReader = CLSDbCommand.ExecuteReader(CommandBehavior.Default)
                ' Example: a query with three rows gives three rows here, or one row when
                ' pOnlyOneRecord is True.
                While CLSOleDbReader.Read()
                    pIndex += 1
                    ' Columns are created only when the first row arrives, so an empty result
                    ' returns a table with no columns and no rows.
                    If pIndex = 1 Then
                        ' at first loop create the columns
                        For i = 0 To CLSOleDbReader.FieldCount - 1
                            pDbDataColumn = New DataColumn
                            ' The provider's field type is used as column type, so GetValue
                            ' results fit the column without conversion.
                            pColType = CLSOleDbReader.GetFieldType(i)
                            pDbDataColumn.DataType = pColType
                            pDbDataColumn.ColumnName = CLSOleDbReader.GetName(i)
                            pDataTable.Columns.Add(pDbDataColumn)
                            pDbDataColumn.Dispose()
                        Next
                    End If
                    ' next read
                    pDbDataRow = pDataTable.NewRow
                    For i = 0 To CLSOleDbReader.FieldCount - 1
                        ' A NULL field arrives as DBNull, which the DataRow accepts;
                        ' DeCompressDataTable below replaces it for simple types.
                        pDbDataRow(i) = CLSOleDbReader.GetValue(i)
                    Next
                    pDataTable.Rows.Add(pDbDataRow)
                    ' next read if requested
                    If pOnlyOneRecord Then
                        ' Leaves after the first row; the Finally block closes the reader and
                        ' discards the remaining rows.
                        Exit While
                    End If
                End While
                ' decompress data-table
                DmxDb.DeCompressDataTable(pDataTable)
                CLSDbCommandExecution = True
                ' With pOnlyOneRecord the count is at most 1 even when the query matched more
                ' rows.
                CLSDbRecordCount = pIndex
                CLSDbMessage = CLSDbRecordCount & " records read"
                ' The returned table is also filled into nothing else; the caller owns it.
                Return pDataTable
            Catch ex As Exception
                ' error
                CLSDbMessage = "ERROR:DmxDb.GetRecords-Error: " & ex.ToString
                ' On error the table is returned as far as it was filled, possibly empty; no box
                ' is shown and no transaction is aborted.
                Return pDataTable
            Finally
                ' Closing the reader here frees the connection for the next command on every path.
                If CLSOleDbReader IsNot Nothing Then CLSOleDbReader.Close()
            End Try
        End Function
        ''' <summary>
        ''' Check if key-record exists
        ''' </summary>
        ''' <param name="pSQLComStr">retrieval-command</param>
        ''' <returns>True = record exist</returns>
        Friend Function CheckKeyExists(ByVal pSQLComStr As String) As Boolean
            ' Unabhängig von Adapter und SQLCommandstring
            ' universelle Routine

            CLSDbCommandExecution = False
            ' reset
            CLSDbReturnCode = 0
            ' Returns True when pSQLComStr yields at least one row; the rows are only counted,
            ' never copied.
            CLSDbMessage = ""
            CLSDbRecordCount = 0
            '
            Dim pRc As Boolean = False
            '
            Try
                ' Opens on demand and binds to the open transaction like the other reader methods.
                If CLSDbCon.State <> ConnectionState.Open Then
                    Call OpenDb()
                End If
                CLSDbCommand = New OleDb.OleDbCommand(pSQLComStr, CLSDbCon)
                If CLSDBTransactionOpen = True Then
                    CLSDbCommand.Transaction = CLSOleDbTransaction
                End If
                ' Default = DataReader result
                CLSOleDbReader = CLSDbCommand.ExecuteReader(CommandBehavior.Default)

                ' All rows are read, so DBRecordCount gives the full result size, for example 2
                ' for a key found twice.
                While CLSOleDbReader.Read()
                    pRc = True
                    CLSDbRecordCount += 1
                End While
                ' The text ends with "True" or "False" as the Boolean is converted to a string.
                CLSDbMessage = "DmxDb.CheckKeyExists: " & pRc
                CLSDbCommandExecution = True

            Catch ex As Exception
                ' Fehler
                CLSDbMessage = "DmxDb.CheckKeyExists-Error: " & ex.ToString
                ' On error the result stays False and a box is shown, so False alone does not
                ' prove the key is missing.
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb.CheckKeyExists-Error" & "(" & Now & ")")
            Finally
                If CLSOleDbReader IsNot Nothing Then CLSOleDbReader.Close()
            End Try

            ' Returned after Finally has closed the reader.
            Return pRc

        End Function
        ''' <summary>
        ''' Extract binary data from SQL-Server to a local file
        ''' </summary>
        Friend Sub GetBLOB(ByVal pDestFilePath As String, ByVal pZeinr As String, ByVal pLfdnr As String)
            ' Copies column AttachedFile of the ZVDateien row matching pZeinr and pLfdnr into
            ' pDestFilePath: one query yields the text pointer and byte length, then READTEXT
            ' reads the value in chunks. Example for 70000 bytes: chunks of 32768, 32768 and 4464
            ' at offsets 0, 32768 and 65536.
            Dim pSQLstr As String
            Dim pCmdGetLength As OleDb.OleDbCommand
            Dim pParamGetLength As OleDb.OleDbParameter
            Dim pParamGetLength2 As OleDb.OleDbParameter
            Dim pCmdGetDataStrings As OleDb.OleDbCommand
            Dim pParamReadText As OleDb.OleDbParameter
            Dim pParamOffset As OleDb.OleDbParameter
            Dim pParamSize As OleDb.OleDbParameter
            ' Start with 32KB chunks.
            Dim pChunkSize As Int32 = 32768
            ' parameter of state
            Dim pFieldIndex As Int32 = 0
            ' Byte position of the next chunk; it also ends the loop when it reaches the field
            ' length.
            Dim pOffset As Int32 = 0
            ' Both start as Nothing so the Finally block can test them before closing.
            Dim pRecordReader As OleDb.OleDbDataReader = Nothing
            Dim pStream As FileStream = Nothing

            CLSDbCommandExecution = False
            CLSDbReturnCode = 0
            CLSDbMessage = ""
            CLSDbRecordCount = 0

            ' Any empty argument ends the sub silently, with DBCommandExecution False and an empty
            ' message.
            If pDestFilePath = "" Or pZeinr = "" Or pLfdnr = "" Then Exit Sub

            ' An existing target is deleted only after the user confirms; Cancel leaves it and
            ' ends the sub.
            If File.Exists(pDestFilePath) Then
                If MsgBox("Datei " & pDestFilePath & " existiert bereits, überschreiben ?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
                Try
                    ' File.Delete refuses read-only files, so the read-only flag is cleared first.
                    Dim attr As FileAttributes = FileAttributes.Normal
                    ' Skip this step if the file is not read-only.
                    If (System.IO.File.GetAttributes(pDestFilePath) And FileAttributes.ReadOnly) <> 0 Then
                        attr = Not FileAttributes.ReadOnly
                        ' Change the file attributes.
                        System.IO.File.SetAttributes(pDestFilePath, attr)
                    End If
                    ' Delete the file.
                    System.IO.File.Delete(pDestFilePath)
                Catch
                    ' Any failure while clearing or deleting, such as the file being open
                    ' elsewhere, is shown and ends the sub with the file untouched.
                    MsgBox(pDestFilePath & " kann nicht gelöscht werden: Eine Zugriffsverletzung ist aufgetreten." & _
                          vbCr & " Die Quell- oder Zieldatei ist möglicherweise geöffnet.", MsgBoxStyle.OkOnly, _
                    "Fehler beim Löschen der Datei")
                    Exit Sub
                Finally
                End Try
            End If

            Try
                If CLSDBTransactionOpen = True Then
                    ' gibts nicht
                End If
                ' Get Length of field
                pSQLstr = "SELECT ?=TEXTPTR(AttachedFile), ?=DataLength(AttachedFile) FROM ZVDateien " & _
                "WHERE (Zeinr=? AND Lfdnr=?);"

                ' OLE DB binds "?" markers by position, so parameters must be added in this order:
                ' pointer out, length out, Zeinr, Lfdnr; their names are not used for binding.
                pCmdGetLength = New OleDb.OleDbCommand(pSQLstr, CLSDbCon)
                ' Output parameter for the text pointer returned by TEXTPTR.
                pParamGetLength = pCmdGetLength.Parameters.Add("@Pointer", OleDb.OleDbType.VarBinary, 100)
                pParamGetLength.Direction = ParameterDirection.Output
                '
                pParamGetLength2 = pCmdGetLength.Parameters.Add("@Length", OleDb.OleDbType.Integer)
                ' Output parameter for the byte length returned by DataLength; it bounds the read
                ' loop below.
                pParamGetLength2.Direction = ParameterDirection.Output
                pCmdGetLength.Parameters.AddWithValue("@Zeinr", pZeinr)
                pCmdGetLength.Parameters.AddWithValue("@Lfdnr", pLfdnr)
                ' The lookup joins the open transaction, if any.
                If CLSDBTransactionOpen = True Then pCmdGetLength.Transaction = CLSOleDbTransaction
                '
                CLSDbReturnCode = pCmdGetLength.ExecuteNonQuery()
                '
                If pParamGetLength.Value Is DBNull.Value Then
                    ' A DBNull pointer means no matching row or a NULL AttachedFile; the sub ends
                    ' without creating a file, and a target deleted above stays deleted.
                    MsgBox("DmxDb.GetBLOB -> GetPointer is DBNull")
                    Exit Sub
                End If
                ' Now get the data in chunks
                pSQLstr = "READTEXT ZVDateien.AttachedFile ? ? ? HOLDLOCK"

                ' READTEXT takes pointer, offset and size in that order; HOLDLOCK keeps the value
                ' locked for reads until the transaction ends.
                pCmdGetDataStrings = New OleDb.OleDbCommand(pSQLstr, CLSDbCon)
                ' Text pointers are 16-byte binary values, hence the fixed size.
                pParamReadText = pCmdGetDataStrings.Parameters.Add("@Pointer", OleDb.OleDbType.Binary, 16)
                pParamOffset = pCmdGetDataStrings.Parameters.Add("@Offset", OleDb.OleDbType.Integer)
                ' The first chunk starts at byte 0.
                pParamOffset.Value = pOffset
                pParamSize = pCmdGetDataStrings.Parameters.Add("@Size", OleDb.OleDbType.Integer)
                pParamSize.Value = pChunkSize
                ' The chunk reads join the open transaction, if any.
                If CLSDBTransactionOpen = True Then pCmdGetDataStrings.Transaction = CLSOleDbTransaction

                ' Open a FileStream for writing the recieved data. 
                pStream = New FileStream(pDestFilePath, FileMode.Create, FileAccess.Write)

                ' Loop through the field, reading chunks of data
                Dim pBuffer(pChunkSize - 1) As Byte

                ' The body runs at least once, so even a zero-length field issues one READTEXT.
                Do
                    ' The pointer from the first query is passed again on every pass.
                    pParamReadText.Value = pParamGetLength.Value
                    ' The last chunk is cut to the remaining bytes: with length 70000 and offset
                    ' 65536, 98304 >= 70000 gives size 4464.
                    If pOffset + pChunkSize >= pParamGetLength2.Value Then
                        pParamSize.Value = pParamGetLength2.Value - pOffset
                    Else
                        pParamSize.Value = pChunkSize
                    End If
                    ' read binary data
                    pRecordReader = pCmdGetDataStrings.ExecuteReader(CommandBehavior.SingleResult)
                    ' READTEXT returns one row with one column, read at index pFieldIndex 0.
                    pRecordReader.Read()
                    ' Copies exactly the requested size into the start of the buffer; the buffer
                    ' is reused for each chunk.
                    pRecordReader.GetBytes(pFieldIndex, 0, pBuffer, 0, pParamSize.Value)
                    ' The reader is closed before the next ExecuteReader on the same connection.
                    pRecordReader.Close()
                    ' Write the chunk to the FileStream. 
                    pStream.Write(pBuffer, 0, pParamSize.Value)
                    ' Advancing by the chunk size makes the next READTEXT start right after the
                    ' bytes already written.
                    pOffset = pOffset + pParamSize.Value
                    pParamOffset.Value = pOffset
                Loop While pOffset < pParamGetLength2.Value
                '
                CLSDbCommandExecution = True
                CLSDbMessage = "DmxDb.GetBLOB: File " & pDestFilePath & _
                              " for " & pZeinr & " Lfdnr " & pLfdnr & " created"
                ' A record count of 1 marks one file written.
                CLSDbRecordCount = 1
            Catch ex As Exception
                ' Error-handling
                CLSDbMessage = "DmxDb.GetBLOB-Error: " & ex.ToString
                ' A failure part-way leaves the partly written file on disk; Finally only closes
                ' it.
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb.GetBLOB-Error" & "(" & Now & ")")
                ' The open transaction is rolled back after the box, as in the other data methods.
                Call AbortTransaction()
            Finally
                ' The stream is closed on every path so the file is released.
                If pStream IsNot Nothing Then pStream.Close()
                If pRecordReader IsNot Nothing Then pRecordReader.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Store binary file to SQL-BLOB
        ''' </summary>
        Friend Sub PutBLOB(ByVal pSourceFilePath As String, ByVal pZeinr As String, ByVal pLfdnr As String)
            ' Stores pSourceFilePath into AttachedFile of the ZVDateien row for pZeinr and pLfdnr:
            ' the column is set to the single byte 0x0 to get a valid text pointer, then the file
            ' is written with UPDATETEXT in 32768-byte chunks. Example for 40000 bytes: 32768
            ' bytes at offset 0 replacing the placeholder, then 7232 bytes at offset 32768.
            Dim pSQLstr As String
            Dim pCmdGetPointer As OleDb.OleDbCommand
            Dim pParamGetPointer As OleDb.OleDbParameter
            Dim pCmdSetDataStrings As OleDb.OleDbCommand
            Dim pParamWriteText As OleDb.OleDbParameter
            Dim pParamOffset As OleDb.OleDbParameter
            Dim pParamDelete As OleDb.OleDbParameter
            Dim pParamData As OleDb.OleDbParameter
            '
            Dim pOffset As Int32 = 0
            ' Chunk size for each UPDATETEXT; it also sizes the binary data parameter.
            Dim pChunkSize As Int32 = 32768
            ' Declared as Nothing so Finally can test it before closing.
            Dim pRecordReader As BinaryReader = Nothing
            Dim pStream As FileStream = Nothing

            ' Status is reset before the argument check, so an early exit leaves
            ' DBCommandExecution False.
            CLSDbCommandExecution = False
            CLSDbReturnCode = 0
            CLSDbMessage = ""
            CLSDbRecordCount = 0

            ' Any empty argument ends the sub silently.
            If pSourceFilePath = "" Or pZeinr = "" Or pLfdnr = "" Then Exit Sub
            Try
                If CLSDBTransactionOpen = True Then
                    ' Nicht erforderlich
                End If
                ' Fill field with zero's, then get textpointer
                pSQLstr = "SET NOCOUNT ON;" & _
                "UPDATE ZVDateien SET AttachedFile = 0x0 WHERE (Zeinr=? AND Lfdnr=?); " & _
                "SELECT ?=TEXTPTR(AttachedFile) FROM ZVDateien WHERE (Zeinr=? AND Lfdnr=?);"

                ' Parameters follow the "?" order: Zeinr and Lfdnr for the UPDATE, the pointer
                ' output, then Zeinr and Lfdnr again for the SELECT. SET NOCOUNT ON suppresses the
                ' UPDATE's row-count message.
                pCmdGetPointer = New OleDb.OleDbCommand(pSQLstr, CLSDbCon)
                pCmdGetPointer.Parameters.AddWithValue("@Zeinr1", pZeinr)
                pCmdGetPointer.Parameters.AddWithValue("@Lfdnr1", pLfdnr)
                ' Output parameter that receives the text pointer of the freshly set value.
                pParamGetPointer = pCmdGetPointer.Parameters.Add("@Pointer", OleDb.OleDbType.VarBinary, 100)
                pParamGetPointer.Direction = ParameterDirection.Output
                pCmdGetPointer.Parameters.AddWithValue("@Zeinr2", pZeinr)
                pCmdGetPointer.Parameters.AddWithValue("@Lfdnr2", pLfdnr)
                ' The placeholder update joins the open transaction, if any, so a rollback
                ' restores the old value.
                If CLSDBTransactionOpen = True Then pCmdGetPointer.Transaction = CLSOleDbTransaction
                CLSDbReturnCode = pCmdGetPointer.ExecuteNonQuery()

                ' Now write the zero'd field with data in chunks
                pSQLstr = "UPDATETEXT ZVDateien.AttachedFile ? ? ? WITH LOG ?"

                ' UPDATETEXT takes pointer, insert offset, delete length and data, in that order.
                pCmdSetDataStrings = New OleDb.OleDbCommand(pSQLstr, CLSDbCon)
                ' Text pointers are 16-byte binary values.
                pParamWriteText = pCmdSetDataStrings.Parameters.Add("@Pointer", OleDb.OleDbType.Binary, 16)
                pParamOffset = pCmdSetDataStrings.Parameters.Add("@Offset", OleDb.OleDbType.Integer)
                pParamOffset.Value = pOffset
                pParamDelete = pCmdSetDataStrings.Parameters.Add("@Delete", OleDb.OleDbType.Integer)
                ' The first write deletes 1 byte, the 0x0 placeholder, so the file replaces it
                ' instead of following it.
                pParamDelete.Value = 1
                ' The declared size is the chunk size; a shorter last chunk sends only its own
                ' bytes.
                pParamData = pCmdSetDataStrings.Parameters.Add("@Bytes", OleDb.OleDbType.Binary, pChunkSize)
                ' The chunk writes join the open transaction, if any.
                If CLSDBTransactionOpen = True Then pCmdSetDataStrings.Transaction = CLSOleDbTransaction

                ' Open a FileStream for reading the embedded file. 
                pStream = New FileStream(pSourceFilePath, FileMode.Open, FileAccess.Read)

                ' Create a BinaryReader for the stream.
                pRecordReader = New BinaryReader(pStream)

                ' Loop through the stream, writing chunks of data to the UPDATETEXT its 
                ' needed in order to avoid out of memory errors.
                Dim pBuffer() As Byte = pRecordReader.ReadBytes(pChunkSize)

                ' ReadBytes returns fewer bytes at the end of the file and an empty array after
                ' it, which ends the loop; an empty file leaves the column holding the placeholder
                ' byte.
                Do While pBuffer.Length > 0
                    ' The pointer from the first command is passed again on every pass.
                    pParamWriteText.Value = pParamGetPointer.Value
                    pParamData.Value = pBuffer
                    CLSDbReturnCode = pCmdSetDataStrings.ExecuteNonQuery()
                    ' Later chunks delete nothing and are inserted at the current end of the
                    ' value.
                    pParamDelete.Value = 0
                    ' Example: after a first chunk of 32768 bytes the next one goes to offset
                    ' 32768.
                    pOffset = pOffset + pBuffer.Length
                    pParamOffset.Value = pOffset
                    'Read the next chunk of data.
                    pBuffer = pRecordReader.ReadBytes(pChunkSize)
                Loop
                ' Reached only after the whole file has been written.
                CLSDbCommandExecution = True
                CLSDbMessage = "DmxDb.PutBLOB: File " & pSourceFilePath & _
                              " for " & pZeinr & " Lfdnr " & pLfdnr & " stored"
                ' A record count of 1 marks one stored file.
                CLSDbRecordCount = 1
            Catch ex As Exception
                ' Error-handling
                CLSDbMessage = "DmxDb.PutBLOB-Error: " & ex.ToString
                ' A failure part-way leaves a partly written value, which the rollback below
                ' undoes only inside a transaction.
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "DmxDb.PutBLOB-Error" & "(" & Now & ")")
                ' The open transaction, if any, is rolled back after the box.
                Call AbortTransaction()
            Finally
                ' The reader is closed first; the stream is closed afterwards on every path.
                If pRecordReader IsNot Nothing Then pRecordReader.Close()
                If pStream IsNot Nothing Then pStream.Close()
            End Try

        End Sub

#Region "9.00 Properties"
        ''' <summary>
        ''' Stored for callers; no method of the class uses it.
        ''' </summary>
        Friend Property DBid() As String
            Get
                Return CLSDbid
            End Get
            Set(ByVal Value As String)
                CLSDbid = Value
            End Set
        End Property
        ''' <summary>
        ''' True once InitDb2 has built the connection object, whether or not it is open.
        ''' </summary>
        Friend ReadOnly Property DBInit() As Boolean
            Get
                Return CLSDbInit
            End Get
        End Property
        ''' <summary>
        ''' Returns the same result as DBopen: True only for an existing connection in state Open.
        ''' </summary>
        Friend ReadOnly Property DBConnected() As Boolean
            Get
                If CLSDbCon Is Nothing = False Then
                    If CLSDbCon.State = ConnectionState.Open Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End Get
        End Property
        ''' <summary>
        ''' False both for a missing connection object and for any state other than Open.
        ''' </summary>
        Friend ReadOnly Property DBopen() As Boolean
            Get
                If CLSDbCon IsNot Nothing AndAlso CLSDbCon.State = ConnectionState.Open Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property
        ''' <summary>
        ''' Mirrors CLSDBTransactionOpen, which EndTransaction and AbortTransaction clear on every
        ''' path.
        ''' </summary>
        Friend ReadOnly Property DBTransactionOpen() As Boolean
            Get
                Return CLSDBTransactionOpen
            End Get
        End Property
        ''' <summary>
        ''' Meaning depends on the last call: Fill row count, Update row count, or ExecuteNonQuery
        ''' result.
        ''' </summary>
        Friend ReadOnly Property DBReturnCode() As Integer
            Get
                Return CLSDbReturnCode
            End Get
        End Property
        ''' <summary>
        ''' True only when the last operation reached its success point; each operation clears it
        ''' first.
        ''' </summary>
        Friend ReadOnly Property DBCommandExecution() As Boolean
            Get
                Return CLSDbCommandExecution
            End Get
        End Property
        ''' <summary>
        ''' Reads the module-wide CLSDbMessage, so it shows the latest text written by any code
        ''' using that field.
        ''' </summary>
        Friend ReadOnly Property DBMessage() As String
            Get
                Return CLSDbMessage
            End Get
        End Property
        ''' <summary>
        ''' Set by FillDataTable, UpdateDataTable, GetRecords, CheckKeyExists and the BLOB methods;
        ''' other methods leave it 0.
        ''' </summary>
        Friend ReadOnly Property DBRecordCount() As Long
            Get
                Return CLSDbRecordCount
            End Get
        End Property
        ''' <summary>
        ''' Only the values "DE" and "EN" select message texts in UpdateDataTable and
        ''' DeleteDataTable.
        ''' </summary>
        Friend Property Language() As String
            Get
                Return CLSLangu
            End Get
            Set(ByVal Value As String)
                CLSLangu = Value
            End Set
        End Property
#End Region
#Region "XX.xx databases: de-Compress records for use in application though trailing blanks are in record"
        ''' <summary>
        ''' Prepares a table for the application: in every non-deleted row, NULLs in String,
        ''' Boolean, Byte, Int16, Int32 and Int64 columns become "", False or 0, and trailing
        ''' characters at or below a space are cut from strings. NULLs in columns of other types,
        ''' such as dates, stay NULL. The return value is never assigned, so it is always 0. Each
        ''' change marks the row Modified, which CompressDataTable later undoes.
        ''' </summary>
        Friend Function DeCompressDataTable(ByRef pDataTable As DataTable) As Integer
            ' Bei Compress werden die Blanks am Ende von Feldern rechtsbündig angefügt
            ' bearbeitet alle NichtLeft-Spalten (character und .. strings) und löscht die trailing Blanks
            ' Für die Sql-Ausgabe ist stets ein Compress erforderlich, damit gewollte führende Blanks nicht abgeschnitten werden
            Dim pDbDataColumn As DataColumn
            Dim pColIndex As Integer
            Dim pRowIndex As Integer
            Dim pRetCode As Integer
            Dim pDbDataRow As DataRow
            Dim pIndex As Integer
            Dim pValue As String = ""
            Dim pColTypStr As String
            '
            Dim pColTypStrString As String = GetType(String).ToString
            ' Column types are compared by full type name, for example "System.String".
            Dim pColTypStrBool As String = GetType(Boolean).ToString
            Dim pColTypStrByte As String = GetType(Byte).ToString
            Dim pColTypStrInt16 As String = GetType(Int16).ToString
            Dim pColTypStrInt32 As String = GetType(Int32).ToString
            Dim pColTypStrInt64 As String = GetType(Int64).ToString

            ' A missing or empty table is left as is.
            If pDataTable Is Nothing Then
                Exit Function
            End If
            If pDataTable.Rows.Count = 0 Then
                Exit Function
            End If
            Try
                For pRowIndex = 0 To pDataTable.Rows.Count - 1
                    pDbDataRow = pDataTable.Rows(pRowIndex)
                    ' Reading values of a deleted row throws, so deleted rows are skipped.
                    If pDbDataRow.RowState <> DataRowState.Deleted Then
                        For pColIndex = 0 To pDataTable.Columns.Count - 1
                            pDbDataColumn = pDataTable.Columns(pColIndex)
                            ' The type name selects both the NULL replacement and whether trimming
                            ' applies.
                            pColTypStr = pDbDataColumn.DataType.ToString
                            If pDbDataRow.IsNull(pColIndex) Then
                                ' fillup NULLVALUES mit Nullvalues bei anderen Datentypen als String
                                Select Case pColTypStr
                                    Case pColTypStrString
                                        pDbDataRow(pColIndex) = ""
                                    Case pColTypStrBool
                                        pDbDataRow(pColIndex) = False
                                    Case pColTypStrByte
                                        ' The Integer 0 is converted to the column's type when
                                        ' stored.
                                        pDbDataRow(pColIndex) = 0
                                    Case pColTypStrInt16
                                        pDbDataRow(pColIndex) = 0
                                    Case pColTypStrInt32
                                        pDbDataRow(pColIndex) = 0
                                    Case pColTypStrInt64
                                        pDbDataRow(pColIndex) = 0
                                End Select
                            Else
                                ' decompress
                                If pColTypStr = pColTypStrString Then
                                    ' Only String columns are trimmed; leading blanks are kept.
                                    pValue = pDbDataRow(pColIndex)
                                    pIndex = Len(pValue)
                                    ' Scans from the end for the last character above a space.
                                    ' Example: "AB  " has length 4; positions 4 and 3 are blanks,
                                    ' position 2 is "B", so the value becomes "AB".
                                    For pRetCode = pIndex To 1 Step -1
                                        If Mid(pValue, pRetCode, 1) > " " Then
                                            Exit For
                                        End If
                                    Next
                                    ' If the value holds only blanks, the loop ends with pRetCode
                                    ' = 0 and Left gives "". A value without trailing blanks is not
                                    ' written back, so its row stays unchanged.
                                    If pRetCode < pIndex Then
                                        pDbDataRow(pColIndex) = Left(pDbDataRow(pColIndex), pRetCode)
                                    End If
                                End If
                            End If
                        Next pColIndex
                    End If
                Next pRowIndex
            Catch ex As Exception
                ' An error is shown and the remaining rows stay unprocessed.
                MsgBox(ex.ToString)
            End Try

        End Function
        ''' <summary>
        ''' Called before every Update. Strings are trimmed and then replaced by Nothing when empty,
        ''' and dates at or below DateTime.MinValue are written as NULL. Zeros and False filled in
        ''' by DeCompressDataTable for a NULL read are turned back into NULL, and a row that then
        ''' holds the values it was read with is reset to them, so Update does not write it.
        ''' </summary>
        Public Function CompressDataTable(ByRef pDataTable As DataTable) As Integer
            ' Bei Compress werden die Blanks am Ende von STRING-Feldern rechts angefügt
            ' (STRINGs im Client wurden preserve-blanked, um führende Blanks erhalten zu können)
            Dim pDbDataColumn As DataColumn
            ' Working variables for the row and column scan below.
            Dim pColIndex As Integer
            Dim pRowIndex As Integer
            Dim pRetCode As Integer
            Dim pDbDataRow As DataRow
            Dim pIndex As Integer
            Dim pValue As String = ""
            Dim pColTypStr As String
            '
            Dim pColTypStrString As String = GetType(String).ToString
            ' Dates are handled here but not in DeCompressDataTable.
            Dim pColTypStrDate As String = GetType(Date).ToString
            Dim pColTypStrBool As String = GetType(Boolean).ToString
            Dim pColTypStrByte As String = GetType(Byte).ToString
            Dim pColTypStrInt16 As String = GetType(Int16).ToString
            Dim pColTypStrInt32 As String = GetType(Int32).ToString
            Dim pColTypStrInt64 As String = GetType(Int64).ToString
            ' Stays True while every column of a Modified row matches its original value.
            Dim pRowUnchanged As Boolean

            ' A missing or empty table is left as is.
            If pDataTable Is Nothing Then
                Exit Function
            End If
            If pDataTable.Rows.Count = 0 Then
                Exit Function
            End If
            Try
                For pRowIndex = 0 To pDataTable.Rows.Count - 1
                    pDbDataRow = pDataTable.Rows(pRowIndex)
                    ' Deleted rows are skipped and go to Update as deletes.
                    If pDbDataRow.RowState <> DataRowState.Deleted Then
                        ' Reset for each row before its columns are compared.
                        pRowUnchanged = True
                        For pColIndex = 0 To pDataTable.Columns.Count - 1
                            pDbDataColumn = pDataTable.Columns(pColIndex)
                            pColTypStr = pDbDataColumn.DataType.ToString
                            ' Only non-null values are trimmed or converted.
                            If pDbDataRow.IsNull(pColIndex) = False Then
                                Select Case pColTypStr
                                    Case pColTypStrString
                                        ' decompress 
                                        pValue = pDbDataRow(pColIndex)
                                        ' Trims trailing characters at or below a space, as in
                                        ' DeCompressDataTable; for example "  X  " becomes "  X",
                                        ' keeping leading blanks.
                                        pIndex = Len(pValue)
                                        For pRetCode = pIndex To 1 Step -1
                                            If Mid(pValue, pRetCode, 1) > " " Then
                                                Exit For
                                            End If
                                        Next
                                        ' The For loop leaves pRetCode between 0 and pIndex, so
                                        ' this branch is taken for every string.
                                        If pRetCode >= 0 Then
                                            pDbDataRow(pColIndex) = Left(pDbDataRow(pColIndex), pRetCode)
                                        End If
                                        ' set empty strings to nothing
                                        If pDbDataRow(pColIndex) = "" Then pDbDataRow(pColIndex) = Nothing
                                    ' Dates at or below DateTime.MinValue are stored as NULL in
                                    ' the database.
                                    Case pColTypStrDate
                                        ' set empty dates to null in Database
                                        If pDbDataRow(pColIndex) <= DateTime.MinValue Then
                                            ' empty date
                                            pDbDataRow(pColIndex) = DBNull.Value
                                        End If
                                End Select
                            End If
                            ' Only Modified rows have an Original version to compare with; Added
                            ' rows have none and are written as they are.
                            If pDbDataRow.RowState = DataRowState.Modified Then
                                ' NULL read, False or 0 filled in by DeCompressDataTable: NULL again
                                If pDbDataRow.IsNull(pDbDataColumn, DataRowVersion.Original) And pDbDataRow.IsNull(pColIndex) = False Then
                                    ' Example: an Int32 column read as NULL became 0 in
                                    ' DeCompressDataTable and is set back to NULL here; a Boolean
                                    ' False counts as 0 too. A 0 typed by the user into such a
                                    ' column also becomes NULL.
                                    Select Case pColTypStr
                                        Case pColTypStrBool, pColTypStrByte, pColTypStrInt16, pColTypStrInt32, pColTypStrInt64
                                            If pDbDataRow(pColIndex) = 0 Then pDbDataRow(pColIndex) = DBNull.Value
                                    End Select
                                End If
                                ' strings compare without trailing blanks, NULL as ""
                                If pColTypStr = pColTypStrString Then
                                    ' Example: original "AB  " and current "AB" count as equal, as
                                    ' do an original NULL and an empty current value.
                                    If RTrim(pDbDataRow(pColIndex, DataRowVersion.Original) & "") <> pDbDataRow(pColIndex) & "" Then pRowUnchanged = False
                                ElseIf pDbDataRow(pColIndex, DataRowVersion.Original).Equals(pDbDataRow(pColIndex)) = False Then
                                    ' Non-string columns are compared with Equals, so DBNull
                                    ' matches DBNull and 0 matches 0.
                                    pRowUnchanged = False
                                End If
                            End If
                        Next pColIndex
                        ' a row changed by DeCompressDataTable alone gets its read values back
                        If pRowUnchanged And pDbDataRow.RowState = DataRowState.Modified Then pDbDataRow.RejectChanges()
                    End If
                Next pRowIndex
            Catch ex As Exception
                ' An error is shown and the remaining rows stay unprocessed, so Update may then
                ' write rows unchanged by the user.
                MsgBox(ex.ToString, vbCritical, "DmxDb" & "(" & Now & ")")
            End Try

        End Function
#End Region

    End Class
End Module
