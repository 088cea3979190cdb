' Brings an existing database file up to the schema the rest of modDB expects by running a fixed
' series of CREATE TABLE, ADD COLUMN, ALTER COLUMN and UPDATE statements over OLE DB against
' ConnectionString. Each statement runs on its own short-lived connection, so every step is
' committed or fails on its own and there is no transaction around the whole upgrade. An error
' from a statement is swallowed and the next step runs, which lets the routine be called again on
' a database that is already partly or fully upgraded. If a connection cannot be opened, the
' routine returns at once and every later step is skipped. Midway, it checks whether QuickKeys is
' empty and calls MoveQuickKeyData only then.
Partial Module modDB

  ''' <summary>
  ''' Takes no arguments and returns nothing, so a caller cannot tell which steps took effect, which
  ''' were skipped because the table or column already existed, and which failed. The steps must
  ''' stay in this order: each CREATE TABLE comes before the ADD COLUMN steps for that table, and
  ''' the PrefDataMemo column is added before the UPDATE that fills it.
  ''' </summary>
  Public Sub ModifyDatabase()

    ' cmd1 and cmd2 are shared by every step and overwritten each time. Nothing reads them after
    ' the step that set them, so a new step only needs to assign both before executing.
    Dim cmd1 As String = ""
    Dim cmd2 As OleDb.OleDbCommand = Nothing

    ' Each step uses this pattern: open a fresh connection, try one command, then let End Using
    ' close the connection. A step that fails therefore leaves no open connection behind, and it
    ' does not undo the steps that already ran.
    Using conn1 As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn1.Open()
      Catch ex As Exception
        ' A failed Open ends the whole upgrade, not just this step. The steps that follow never
        ' run, the steps already applied stay in place, and the exception is not passed on to the
        ' caller.
        Exit Sub
      End Try
      ' The empty Catch is what makes a rerun harmless. On a database that already has this table
      ' or column, the statement throws and is ignored. However, a real failure such as a locked
      ' file or bad syntax is ignored in the same way.
      Try
        ' The table is created with no column list, and the ADD COLUMN steps below give it its
        ' fields. If this statement fails for any reason, every later ALTER on Fixtures also fails
        ' and is ignored, so the table is left as it was.
        cmd1 = "CREATE Table Fixtures"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn1)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Every Fixtures column is added in a separate step, so a column that already exists only
        ' skips its own step. Columns that are still missing are still added.
        cmd1 = "ALTER Table Fixtures ADD COLUMN [ProjectName] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Fixtures ADD COLUMN [Building] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Fixtures ADD COLUMN [RoomName] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' No statement in this routine creates Projects. This ADD COLUMN only takes effect on a
        ' database that already contains that table; otherwise the error is ignored.
        cmd1 = "ALTER Table Projects ADD COLUMN [CustomerNameLabel] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Sequence, and later Walls, are declared as number, while the dimension columns Length,
        ' Depth and Height below are declared as text. Code that reads these columns must expect
        ' strings for the dimensions and numeric values for these two.
        cmd1 = "ALTER Table Fixtures ADD COLUMN [Sequence] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Fixtures ADD COLUMN [FixtureName] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Fixtures uses the names Length, Depth and Height, while StandardFixtures below uses
        ' eLength, eDepth and eHeight. Code that copies rows between the two tables has to map the
        ' names rather than match them.
        cmd1 = "ALTER Table Fixtures ADD COLUMN [Length] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Fixtures ADD COLUMN [Depth] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Fixtures ADD COLUMN [Height] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Fixtures ADD COLUMN [Walls] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' StandardFixtures follows the same create-then-add pattern as Fixtures. If the create
        ' fails because the table already exists, the ADD COLUMN steps that follow still fill in
        ' any of its columns that are missing.
        cmd1 = "CREATE Table StandardFixtures"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table StandardFixtures ADD COLUMN [GroupName] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table StandardFixtures ADD COLUMN [Walls] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Level and Walls are number columns on this table. GroupName, FixtureName and the
        ' e-prefixed dimension columns are text.
        cmd1 = "ALTER Table StandardFixtures ADD COLUMN [Level] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table StandardFixtures ADD COLUMN [FixtureName] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table StandardFixtures ADD COLUMN [eLength] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table StandardFixtures ADD COLUMN [eDepth] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table StandardFixtures ADD COLUMN [eHeight] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' QuickKeys must exist and have its columns before the row count below, which decides
        ' whether MoveQuickKeyData runs.
        cmd1 = "CREATE Table QuickKeys"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table QuickKeys ADD COLUMN [Category] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Group is a reserved word in SQL, so the brackets around it are required here and in any
        ' query that names this column.
        cmd1 = "ALTER Table QuickKeys ADD COLUMN [Group] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' GroupButton and QuickButtonNumber are number columns. Category, Group, QuickButtonText,
        ' MacroGroup and MacroName are text.
        cmd1 = "ALTER Table QuickKeys ADD COLUMN [GroupButton] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table QuickKeys ADD COLUMN [QuickButtonText] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table QuickKeys ADD COLUMN [QuickButtonNumber] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table QuickKeys ADD COLUMN [MacroGroup] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table QuickKeys ADD COLUMN [MacroName] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' The count decides whether MoveQuickKeyData runs. It runs only when QuickKeys has no
        ' rows, so it happens on the first upgrade after the table is created, and not again once
        ' the table holds data.
        cmd1 = "SELECT Count(*) FROM QuickKeys"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        Dim r As OleDb.OleDbDataReader
        ' This command runs on the same connection as the step's own Using block, and that
        ' connection is still open while MoveQuickKeyData is called.
        r = cmd2.ExecuteReader(CommandBehavior.Default)
        While r.Read
          ' SELECT Count(*) returns exactly one row, so the loop body runs once. For example, a
          ' count of 0 calls MoveQuickKeyData, while a count of 12 skips it. If QuickKeys does not
          ' exist, ExecuteReader throws, the Catch ignores the error, and nothing is moved.
          If r(0) = 0 Then
            MoveQuickKeyData()
          End If
        End While
        r.Close()
        r = Nothing
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' This step changes the type of an existing column rather than adding one. It is sent
        ' again on every call, and any error it raises, including one on a column that is already
        ' Memo, is ignored like the others.
        cmd1 = "ALTER TABLE Projects ALTER COLUMN UserNotes Memo"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Projects and Tasks each get a number column with the same name, StatsShare, in separate
        ' steps. One can succeed while the other fails.
        cmd1 = "ALTER TABLE Projects ADD COLUMN StatsShare number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' LossType is added as text. Like the other Projects changes, it depends on Projects
        ' already existing.
        cmd1 = "ALTER TABLE Projects ADD COLUMN LossType text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' This changes the type of Tasks.Notes in the same way as Projects.UserNotes above. Tasks,
        ' like Projects, is not created in this routine.
        cmd1 = "ALTER TABLE Tasks ALTER COLUMN [Notes] Memo"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER TABLE Tasks ADD COLUMN StatsShare number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' CachedTasks is created with no columns and then given Code, ProjectName, Definition and
        ' three number columns in the steps that follow.
        cmd1 = "CREATE Table CachedTasks"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table CachedTasks ADD COLUMN [Code] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table CachedTasks ADD COLUMN [ProjectName] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table CachedTasks ADD COLUMN [Definition] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' UserMaterialCost, UserLaborCost and Qty are number columns. Code, ProjectName and
        ' Definition are text.
        cmd1 = "ALTER Table CachedTasks ADD COLUMN [UserMaterialCost] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table CachedTasks ADD COLUMN [UserLaborCost] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table CachedTasks ADD COLUMN [Qty] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Rooms is not created in this routine, so these four columns are only added where the
        ' table already exists. The three e-prefixed columns are text and CeilingType is a number.
        cmd1 = "ALTER Table Rooms ADD COLUMN [eHeightTallWall] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Rooms ADD COLUMN [eHeightToPeak] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Rooms ADD COLUMN [eShortWallToPeak] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Rooms ADD COLUMN [CeilingType] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' The memo column has to exist before the UPDATE in the next step. If this ADD fails and
        ' the column does not exist, that UPDATE fails too and its error is ignored.
        cmd1 = "ALTER Table Preferences ADD COLUMN [PrefDataMemo] memo"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' This runs on every call, not just once, and copies PrefData into PrefDataMemo for the
        ' row whose ID is the text 'M3'. For example, if that row's PrefData holds "abc" and
        ' PrefDataMemo was later set to "xyz", the next call resets PrefDataMemo to "abc". If no
        ' row matches, zero rows change and no error is raised.
        cmd1 = "UPDATE Preferences SET PrefDataMemo=PrefData WHERE ID='M3'"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Users is created empty and then given UserID as text and Password as memo, in separate
        ' steps.
        cmd1 = "CREATE Table Users"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Users ADD COLUMN [UserID] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table Users ADD COLUMN [Password] memo"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' OnlineTasks gets thirteen columns, one per step.
        cmd1 = "CREATE Table OnlineTasks"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Estimate] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Building] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Room] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Section] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Code] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Definition] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Quantifier] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' Qty and the four cost-per columns are number columns. Estimate, Building, Room, Section,
        ' Code, Definition, Quantifier and Measure are text.
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Qty] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [Measure] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [MaterialCostPer] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [LaborCostPer] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' The User-prefixed cost-per columns sit beside the plain MaterialCostPer and LaborCostPer
        ' as separate number columns. Adding one of them does not touch the other.
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [UserMaterialCostPer] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineTasks ADD COLUMN [UserLaborCostPer] number"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' OnlineEstimates is the last table created here, followed by five text columns.
        cmd1 = "CREATE Table OnlineEstimates"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineEstimates ADD COLUMN [EstimateID] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineEstimates ADD COLUMN [ProjectName] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineEstimates ADD COLUMN [LossCity] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        cmd1 = "ALTER Table OnlineEstimates ADD COLUMN [LossState] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using

    Using conn As New OleDb.OleDbConnection(ConnectionString)
      Try
        conn.Open()
      Catch ex As Exception
        Exit Sub
      End Try
      Try
        ' This is the final step. The routine then returns without reporting which of the steps
        ' took effect.
        cmd1 = "ALTER Table OnlineEstimates ADD COLUMN [LossZIP] text"
        cmd2 = New OleDb.OleDbCommand(cmd1, conn)
        cmd2.ExecuteNonQuery()
      Catch ex As Exception
      End Try
    End Using
  End Sub

End Module
