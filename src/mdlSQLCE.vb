' Creates the local SQL Server Compact database and its tables. CreateDatabase makes the file only
' when gDatabaseFile is absent, then calls CreateTables. Each table routine builds its table only
' when INFORMATION_SCHEMA reports it missing, so repeated startups leave existing tables and data
' alone. Every helper reads gDatabaseFile and gConnectionString from mdlDeclaration and opens its
' own short-lived connection. Failures are shown in a message box, and some are also logged,
' instead of being rethrown.
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Windows.Forms

Module mdlSQLCE

    Sub CreateDatabase()

        Try
            ' SQLCECreateDatabase makes the same existence check itself, so both places depend on
            ' gDatabaseFile naming the file the connection string opens.
            If File.Exists(gDatabaseFile) = False Then
                SQLCECreateDatabase(gDatabaseDirectory, gDatabaseFile, gConnectionString)

            End If
            ' This runs even when the file already existed, so a table added to CreateTables later
            ' still gets built in an existing database.
            CreateTables()

        Catch ex As SqlCeException
            ' Only SqlCeException is caught here. Any other exception type goes up to the caller,
            ' and for Main that means its general handler.
            MessageBox.Show(ex.Message)
            clsUtility.WriteToLogFile("CreateDatabase", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' None of the CREATE statements declares a foreign key, so each table can be built on its own
    ''' regardless of order.
    ''' </summary>
    Sub CreateTables()

        CreateTableUsers()
        CreateTablePipeTransaction()
        CreateTableStoreLocation()
        CreateTablePipe()
        CreateTablePipeCondition()

    End Sub

    Sub CreateTableUsers()

        Try
            ' If the file is missing, for example because creation failed, this routine does
            ' nothing and shows no message.
            If File.Exists(gDatabaseFile) = True Then
                If SQLCECheckTableExists("Users") = False Then
                    ' The defaults newid(), 1 and getdate() fill UserID, IsActive and CreatedDate
                    ' whenever an insert leaves them out.
                    Dim strSQL As String = "CREATE TABLE [Users] " _
                    & "([UserID] uniqueidentifier PRIMARY KEY DEFAULT newid()," _
                    & "[UserName] NVARCHAR(50) ," _
                    & "[FirstName] NVARCHAR(50) ," _
                    & "[LastName] NVARCHAR(50) ," _
                    & "[Password] NVARCHAR(50) ," _
                    & "[LocationID] uniqueidentifier ," _
                    & "[PositionDescription] NVARCHAR(50) ," _
                    & "[IsActive] [bit] DEFAULT ((1)) ," _
                    & "[CreatedDate] datetime DEFAULT getdate() ," _
                    & "[ModifiedDate] datetime)"

                    ' A False return means the error has already been shown by
                    ' SQLCEExecuteSQLStatement.
                    If SQLCEExecuteSQLStatement(strSQL) = False Then
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As SqlCeException
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Sub CreateTablePipeTransaction()

        Try
            If File.Exists(gDatabaseFile) Then
                If SQLCECheckTableExists("PipeTransaction") = False Then
                    ' PipeCondition is NVARCHAR(10), which is wide enough for gGoodCondition and
                    ' gDamagedCondition. TransactionType is NVARCHAR(20), which fits the
                    ' gTransferIn and gTransferOut codes.
                    Dim strSQL As String = "CREATE TABLE [PipeTransaction] " _
                    & "([PipeTransactionID] uniqueidentifier PRIMARY KEY DEFAULT newid() ," _
                    & "[ConnoteNo] NVARCHAR(50)," _
                    & "[PipeNumber] NVARCHAR(250) ," _
                    & "[TransactionType] NVARCHAR(20)," _
                    & "[SourceLocationID] uniqueidentifier ," _
                    & "[DestinationLocationID] uniqueidentifier ," _
                    & "[PipeCondition] NVARCHAR(10)," _
                    & "[TransactionDescription] NVARCHAR(1000) ," _
                    & "[ModeOfFailure] NVARCHAR(255) ," _
                    & "[UserID] [uniqueidentifier] ," _
                    & "[TransactionDate] [datetime] DEFAULT getdate()," _
                    & "[TransactionUTCDate] [datetime]," _
                    & "[SyncedUTCDate] datetime ," _
                    & "[LocationID] uniqueidentifier)"

                    If SQLCEExecuteSQLStatement(strSQL) = False Then
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As SqlCeException
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Sub CreateTableStoreLocation()

        Try
            If File.Exists(gDatabaseFile) Then
                If SQLCECheckTableExists("StoreLocation") = False Then
                    ' IsManufactory defaults to 0, so a location counts as not a manufactory
                    ' unless it is set explicitly.
                    Dim strSQL As String = "CREATE TABLE [StoreLocation] " _
                    & "([LocationID] uniqueidentifier PRIMARY KEY DEFAULT newid() ," _
                    & "[StoreName] [nvarchar](50) ," _
                    & "[StoreCode] [nvarchar](20) ," _
                    & "[Address] [nvarchar](250) ," _
                    & "[State] [nvarchar](50) ," _
                    & "[PostCode] [nchar](10) ," _
                    & "[Country] [nvarchar](50) ," _
                    & "[Phone] [nvarchar](20) ," _
                    & "[IsManufactory] [bit] DEFAULT ((0))," _
                    & "[CreatedDate] [datetime] DEFAULT getdate()," _
                    & "[ModifiedDate] [datetime])"

                    If SQLCEExecuteSQLStatement(strSQL) = False Then
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As SqlCeException
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Sub CreateTablePipe()

        Try
            If File.Exists(gDatabaseFile) Then
                If SQLCECheckTableExists("Pipe") = False Then
                    ' CreatedDate is left to the database by clsDBPipe.InsertRecord, and GetPipes
                    ' filters on it.
                    Dim strSQL As String = "CREATE TABLE [Pipe] " _
                    & "([PipeID] uniqueidentifier PRIMARY KEY DEFAULT newid() ," _
                    & "[PipeNumber] NVARCHAR(250) ," _
                    & "[PipeDescription] NVARCHAR(1000) ," _
                    & "[ManufactoryID] uniqueidentifier ," _
                    & "[ManufactoryDate] [datetime] ," _
                    & "[Grade] NVARCHAR(50) ," _
                    & "[InspectionDate] [datetime] ," _
                    & "[InspectedBy] NVARCHAR(50) ," _
                    & "[CreatedDate] [datetime] DEFAULT getdate()," _
                    & "[CreatedUTCDate] [datetime]," _
                    & "[SyncedUTCDate] datetime)"

                    If SQLCEExecuteSQLStatement(strSQL) = False Then
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As SqlCeException
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Sub CreateTablePipeCondition()

        Try
            If File.Exists(gDatabaseFile) Then
                If SQLCECheckTableExists("PipeCondition") = False Then
                    ' ConditionOrder is an int, kept apart from the name so conditions can be
                    ' ranked without relying on their text.
                    Dim strSQL As String = "CREATE TABLE [PipeCondition] " _
                    & "([PipeConditionID] uniqueidentifier PRIMARY KEY DEFAULT newid() ," _
                    & "[ConditionName] NVARCHAR(10) ," _
                    & "[ConditionOrder] int)"

                    If SQLCEExecuteSQLStatement(strSQL) = False Then
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As SqlCeException
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The existence check tests strNameAndPath, but the engine creates the file named in the
    ''' connection string, so the two must point to the same file.
    ''' </summary>
    Sub SQLCECreateDatabase(ByVal strPath As String, ByVal strNameAndPath As String, ByVal strConnectionString As String)

        Dim enginecreatedb As SqlServerCe.SqlCeEngine = Nothing

        Try
            If File.Exists(strNameAndPath) = True Then
                Exit Sub
            End If

            ' CreateDirectory returns without error when the folder already exists, so this step
            ' needs no separate check.
            Directory.CreateDirectory(strPath)

            enginecreatedb = New SqlCeEngine(strConnectionString)
            ' The file this creates is the one named by the Data Source in strConnectionString,
            ' not necessarily strPath or strNameAndPath.
            enginecreatedb.CreateDatabase()

        Catch ex As SqlCeException
            ' The two handlers log under different tags, so the log shows whether the engine
            ' itself failed or a general error did, such as creating the folder.
            MessageBox.Show(ex.Message)
            clsUtility.WriteToLogFile("SQLCECreateDatabase1", ex.Message)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            clsUtility.WriteToLogFile("SQLCECreateDatabase2", ex.Message)
        Finally
            ' On the early Exit Sub the engine is still Nothing, so this check avoids disposing an
            ' object that was never created.
            If enginecreatedb IsNot Nothing Then enginecreatedb.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when exactly one INFORMATION_SCHEMA.TABLES row matches strTableName. It
    ''' returns False when the file is missing or the query raises a SqlCeException, which is also
    ''' shown and logged. The name is passed as a parameter, so it is never pasted into the SQL
    ''' text.
    ''' </summary>
    Function SQLCECheckTableExists(ByVal strTableName As String) As Boolean

        Dim DA As SqlCeDataAdapter = Nothing
        Dim DS As DataSet = New DataSet("dsTable")
        Dim CN As SqlCeConnection = Nothing
        Dim CommandSQL As SqlCeCommand = Nothing

        Try
            ' False is set first so that the missing-file path and the error path both return
            ' False.
            SQLCECheckTableExists = False

            If File.Exists(gDatabaseFile) = True Then
                Dim strSQL As String
                Dim iCount As Integer

                CN = New SqlCeConnection(gConnectionString)
                CN.Open()

                strSQL = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @TableName"
                CommandSQL = New SqlCeCommand(strSQL, CN)
                CommandSQL.Parameters.Add(New SqlCeParameter("@TableName", strTableName))
                DA = New SqlServerCe.SqlCeDataAdapter(CommandSQL)
                DA.Fill(DS, "dsTable")
                iCount = DS.Tables("dsTable").Rows.Count

                ' Table names are unique, so the count is 0 or 1, and only 1 means the table
                ' exists.
                If iCount = 1 Then
                    SQLCECheckTableExists = True
                End If
            End If

        Catch ex As SqlCeException
            MessageBox.Show(ex.Message)
            clsUtility.WriteToLogFile("SQLCECheckTableExists", ex.Message)
        Finally
            ' Released on every path, the error path too.
            If CN IsNot Nothing Then CN.Close() : CN.Dispose()
            If DA IsNot Nothing Then DA.Dispose()
            If CommandSQL IsNot Nothing Then CommandSQL.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Runs one complete SQL statement on a new connection. It returns False only when a
    ''' SqlCeException occurs. When the database file is missing, nothing runs and the result stays
    ''' True.
    ''' </summary>
    Function SQLCEExecuteSQLStatement(ByVal strSQL As String) As Boolean

        SQLCEExecuteSQLStatement = True
        Dim CN As SqlCeConnection = Nothing
        Dim CommandSQL As SqlCeCommand = Nothing

        Try
            If File.Exists(gDatabaseFile) = True Then
                CN = New SqlCeConnection(gConnectionString)
                CN.Open()

                CommandSQL = New SqlCeCommand(strSQL, CN)
                ' The text runs as-is with no parameters, so callers must pass a complete, literal
                ' statement.
                CommandSQL.CommandType = CommandType.Text
                CommandSQL.ExecuteNonQuery()

            End If

        Catch ex As SqlCeException
            MessageBox.Show(ex.Message)
            ' The error has already been shown at this point, so callers only need the False
            ' result to stop.
            SQLCEExecuteSQLStatement = False

        Finally
            ' Released on every path, the error path too.
            If CommandSQL IsNot Nothing Then CommandSQL.Dispose()
            If CN IsNot Nothing Then CN.Close() : CN.Dispose()
        End Try

    End Function

End Module
