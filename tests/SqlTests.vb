Imports System.Data
Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' SQL_Async and SQL_Sync against the SQL Server stand-in (stubs/sqlserver), which must already
''' be running on the address of the library's My.Settings.ConnectionString.
''' </summary>
Public Class SqlTests

    ''' <summary>The library's setting; My.Settings is Friend there, so it is read by reflection.</summary>
    Private Shared ReadOnly Setting As String = ReadSetting()

    ''' <summary>
    ''' Runs once, as the initializer of the Shared Setting field, so the tests that pass Setting
    ''' use the same connection string that the library reads for itself.
    ''' </summary>
    Private Shared Function ReadSetting() As String
        ' The settings type is found by its full name; if that name does not match, GetType
        ' returns Nothing and the next line throws.
        Dim settings As Type = GetType(VisualBasicHelpers).Assembly.GetType("app.My.MySettings")
        ' Default is Shared, so it is read with Nothing as the target; the object it returns is
        ' then the target for the instance property ConnectionString.
        Dim instance As Object = settings.GetProperty("Default", BindingFlags.Public Or BindingFlags.Static).GetValue(Nothing)
        Return CStr(settings.GetProperty("ConnectionString").GetValue(instance))
    End Function

    ''' <summary>A new SQL_Sync on the setting, with table holding (1, 'one') and (2, 'two').</summary>
    Private Shared Function SyncWith(table As String) As VisualBasicHelpers.SQL_Sync
        Dim db As New VisualBasicHelpers.SQL_Sync()
        ' Dropping and re-creating the table means each run starts from exactly the two seeded
        ' rows, whatever an earlier run left; each test uses its own table name so tests share no
        ' rows.
        db.dbExecuteSQL("DROP TABLE IF EXISTS " & table)
        db.dbExecuteSQL("CREATE TABLE " & table & " (id INT, name NVARCHAR(20))")
        db.dbExecuteSQL("INSERT INTO " & table & " VALUES (1, 'one'), (2, 'two')")
        Return db
    End Function

    Private Shared Function Count(table As String) As Integer
        ' Reads through SQL_Async on the setting, not through the SQL_Sync under test, so the
        ' transaction tests check the result from outside that object; cell (0)(0) is the single
        ' COUNT value.
        Return CInt(VisualBasicHelpers.SQL_Async.GetDataTable("SELECT COUNT(*) FROM " & table).Rows(0)(0))
    End Function

    Public Shared Sub GetDataTableFillsRowsThroughTheSetting()
        ' The returned SQL_Sync is discarded; only the seeded table matters here.
        SyncWith("fill_setting")
        Dim dt As DataTable = VisualBasicHelpers.SQL_Async.GetDataTable("SELECT name FROM fill_setting ORDER BY id")
        ' Rows are joined in id order, so the seed gives "one,two".
        Check.Equal("one,two", String.Join(",", dt.Rows.Cast(Of DataRow)().Select(Function(r) r("name"))))
    End Sub

    Public Shared Sub GetDataTableFillsRowsThroughAGivenConnectionString()
        SyncWith("fill_given")
        ' The explicit connection string is the same as the setting, so this differs from the test
        ' above only in the overload used.
        Dim dt As DataTable = VisualBasicHelpers.SQL_Async.GetDataTable("SELECT name FROM fill_given WHERE id = 2", Setting)
        Check.Equal("two", dt.Rows(0)("name"))
    End Sub

    Public Shared Sub GetDataTableWithEmptyConnectionStringReturnsNothing()
        Check.IsTrue(VisualBasicHelpers.SQL_Async.GetDataTable("SELECT 1", "") Is Nothing, "no table")
    End Sub

    Public Shared Sub GetDataTableRaisesTheServersError()
        ' Passes only if the server's error comes out of GetDataTable as a SqlException or a
        ' subclass.
        Check.Throws(Of SqlException)(Sub() VisualBasicHelpers.SQL_Async.GetDataTable("SELECT * FROM no_such_table"))
    End Sub

    Public Shared Sub DbExecuteSQLReturnsRowsAffected()
        ' The UPDATE has no WHERE, so it touches both seeded rows: 2.
        Check.Equal(2, SyncWith("exec_count").dbExecuteSQL("UPDATE exec_count SET name = 'x'"))
    End Sub

    Public Shared Sub CreateDataReaderReadsRows()
        Using reader As SqlDataReader = SyncWith("t_reader").CreateDataReader("SELECT name FROM t_reader ORDER BY id")
            Check.IsTrue(reader.Read(), "first row")
            Check.Equal("one", reader.GetString(0))
        End Using
    End Sub

    Public Shared Sub TrnCommitKeepsTheInsert()
        Dim db As VisualBasicHelpers.SQL_Sync = SyncWith("trn_commit")
        db.trnBegin()
        db.dbExecuteSQL("INSERT INTO trn_commit VALUES (3, 'three')")
        ' Two seeded rows plus one committed insert gives 3.
        db.trnCommit()
        Check.Equal(3, Count("trn_commit"))
    End Sub

    Public Shared Sub TrnRollbackUndoesTheInsert()
        Dim db As VisualBasicHelpers.SQL_Sync = SyncWith("trn_rollback")
        db.trnBegin()
        db.dbExecuteSQL("INSERT INTO trn_rollback VALUES (3, 'three')")
        db.trnRollback()
        Check.Equal(2, Count("trn_rollback"))
    End Sub

    Public Shared Sub TrnBeginTwiceKeepsOneTransaction()
        Dim db As VisualBasicHelpers.SQL_Sync = SyncWith("trn_twice")
        db.trnBegin()
        db.dbExecuteSQL("INSERT INTO trn_twice VALUES (3, 'three')")
        ' A second trnBegin must not start a separate transaction: the single rollback undoes both
        ' inserts, so the count stays 2 rather than 3.
        db.trnBegin()
        db.dbExecuteSQL("INSERT INTO trn_twice VALUES (4, 'four')")
        db.trnRollback()
        Check.Equal(2, Count("trn_twice"))
    End Sub

    Public Shared Sub ANewSyncClosesTheEarlierConnectionAndItsTransaction()
        Dim first As VisualBasicHelpers.SQL_Sync = SyncWith("trn_new")
        first.trnBegin()
        first.dbExecuteSQL("INSERT INTO trn_new VALUES (3, 'three')")
        ' Creating a second SQL_Sync must end the first one's connection without committing its
        ' insert, and the second's own insert is rolled back, so 2 remain; 3 would mean row 3
        ' survived.
        Dim second As New VisualBasicHelpers.SQL_Sync()
        second.trnBegin()
        second.dbExecuteSQL("INSERT INTO trn_new VALUES (4, 'four')")
        second.trnRollback()
        Check.Equal(2, Count("trn_new"))
    End Sub

    Public Shared Sub DbShrinkKeepsTheData()
        Dim db As VisualBasicHelpers.SQL_Sync = SyncWith("t_shrink")
        ' Two seeded rows minus one deleted leaves 1, which must survive the shrink.
        db.dbExecuteSQL("DELETE FROM t_shrink WHERE id = 1")
        db.dbShrink()
        Check.Equal(1, Count("t_shrink"))
    End Sub

    Public Shared Sub DbBackupWritesAFileHoldingTheData()
        Dim db As VisualBasicHelpers.SQL_Sync = SyncWith("t_backup")
        db.dbExecuteSQL("INSERT INTO t_backup VALUES (3, 'backed-up-row')")
        Dim target As String = Path.Combine(Path.GetTempPath(), "SqlTests.backup.bak")
        ' The file is deleted before each backup so that a file left over from earlier cannot
        ' satisfy the check.
        File.Delete(target)
        db.dbBackup(target)
        Check.IsTrue(File.ReadAllText(target).Contains("backed-up-row"), "backup holds the row")
        Dim catalogOnly As New SqlConnectionStringBuilder(Setting)
        ' Without AttachDBFilename, dbBackup has only the catalog name to find the database by.
        catalogOnly.Remove("AttachDBFilename")
        File.Delete(target)
        Dim byCatalog As New VisualBasicHelpers.SQL_Sync(catalogOnly.ConnectionString)
        byCatalog.dbBackup(target)
        Check.IsTrue(File.ReadAllText(target).Contains("backed-up-row"), "backup through the catalog name")
    End Sub

    Public Shared Sub ConDBnameIsTheFileNameWithoutFolderAndLastExtension()
        Dim cs As New SqlConnectionStringBuilder(Setting)
        ' "data/Sales.2024.mdf" loses the folder "data/" and only the last extension ".mdf",
        ' giving "Sales.2024".
        cs.AttachDBFilename = "data/Sales.2024.mdf"
        Check.Equal("Sales.2024", New VisualBasicHelpers.SQL_Sync(cs.ConnectionString).conDBname)
        ' A name with neither folder nor extension comes back unchanged.
        cs.AttachDBFilename = "Sales"
        Check.Equal("Sales", New VisualBasicHelpers.SQL_Sync(cs.ConnectionString).conDBname)
    End Sub

    Public Shared Sub ConIsOpenAfterConnecting()
        ' conIsOpen is already true straight after construction, with no other call made first.
        Check.IsTrue(New VisualBasicHelpers.SQL_Sync(Setting).conIsOpen, "open")
    End Sub

End Class
