Option Explicit On

''' <summary>
''' Finds plan databases: picks the most recent valid one, lists all recorded ones, and brings a
''' plan file's schema up to the current revision.
''' </summary>
Public Class AAP_Existance
#Region "Variables define here"
    ''' <summary>
    ''' Root folder given to the constructor. It is set only there, and both Check_Existance and
    ''' OpenexistingAAP read it, appending "\Database\AAP_Maker_Main.aap" to reach the main database
    ''' that holds subAAPLocation. Verify_Version never reads it; that method works only on the path
    ''' it is handed.
    ''' </summary>
    Dim AAPPATH As String
    ''' <summary>
    ''' Reader used by Check_Existance, held at class level rather than inside the method.
    ''' </summary>
    Dim dtr As Jet.OleDb.OleDbDataReader

#End Region

#Region "New App"
    ''' <summary>
    ''' APP_PATH is the folder that holds the Database subfolder. "\Database\AAP_Maker_Main.aap" is
    ''' appended directly, so "C:\App" becomes "C:\App\Database\AAP_Maker_Main.aap".
    ''' </summary>
    Public Sub New(ByVal APP_PATH As String)
        ' The value is stored as given, with no check that the folder exists and no trimming. A
        ' trailing backslash is kept, so "C:\App\" yields "C:\App\\Database\AAP_Maker_Main.aap"
        ' when the lookups build the path. A missing folder only shows up later, as an exception
        ' inside a lookup, and each lookup turns that into Nothing.
        AAPPATH = APP_PATH
    End Sub

#End Region

#Region "Check Recent Files"
    ''' <summary>
    ''' Returns the command-line path if it names an existing file that passes Verify_Version.
    ''' Otherwise returns the newest recorded location that does, or Nothing. Any exception,
    ''' including a missing or unreadable main database, also yields Nothing because the Catch is
    ''' empty.
    ''' </summary>
    Public Function Check_Existance(Optional ByVal DB_LOCATION_CommandLine As String = "") As String
        ' Everything below runs inside this Try, including each Verify_Version call and the
        ' reading of the recent-files list. Verify_Version catches its own exceptions and returns
        ' False instead. What reaches the empty Catch here therefore comes from opening or reading
        ' the main database, or from converting a Location value to a string.
        Try
            ' Stays Nothing unless a recorded location both exists and passes Verify_Version. If
            ' the table is empty, or every row fails one of the two checks, the loop ends without
            ' assigning it and Nothing is returned.
            Dim location_ As String = Nothing
            ' An empty argument (the default) goes straight to the recent-files list. A
            ' command-line path that is missing or fails the version check falls through the same
            ' way, with no message.
            If DB_LOCATION_CommandLine <> "" Then
                ' File.Exists returns False instead of throwing when a path is malformed or cannot
                ' be reached. A bad command-line argument therefore just falls through to the
                ' recorded list.
                If System.IO.File.Exists(DB_LOCATION_CommandLine) Then
                    ' Verify_Version also upgrades an older file in place, so checking a candidate
                    ' may change its schema and contents.
                    If Verify_Version(DB_LOCATION_CommandLine) Then
                        ' Returned without opening the main database, so on this path the
                        ' recent-files list is neither read nor changed. The caller gets back the
                        ' same string it passed in, which may have just been upgraded in place.
                        Return DB_LOCATION_CommandLine
                    End If
                End If
            End If
            ' A new connection to the main database is made on every call that gets this far,
            ' which happens only when the command-line path was empty, missing or rejected.
            ' Nothing from an earlier call on the same instance is reused.
            Dim DBConn As New EVRAZO_CONNECTION.DB_CONNECTION(AAPPATH & "\Database\AAP_Maker_Main.aap")
            ' Highest Id first, so the most recently added location is tried first.
            DBConn.command_text("Select  Location  From subAAPLocation Order By Id desc", True)
            ' The reader goes into the class field dtr, not into a local, and the field still
            ' refers to it after the method returns.
            dtr = DBConn.execute_data_reader

            ' Rows arrive newest first. For each row the existence check runs first, so
            ' Verify_Version never tries to open a path that is gone. A row whose file was moved
            ' or deleted is skipped without a message and stays in the table.
            While dtr.Read = True

                ' The first file that exists and passes Verify_Version wins, and older entries are
                ' never opened. Each candidate that gets checked may be upgraded as a side effect.
                If System.IO.File.Exists(dtr.Item("Location")) Then

                    ' dtr.Item returns an Object. This file does not turn on Option Strict, so the
                    ' value is converted to String implicitly, both here and in the File.Exists
                    ' call above. A Null Location cannot be converted and throws. That ends the
                    ' whole search in the empty Catch with Nothing, even when a later row would
                    ' have matched.
                    If Verify_Version(dtr.Item("Location")) Then

                        ' The column is read a third time here. The returned string is exactly
                        ' what is stored in Location, with no change to case or separators.
                        location_ = dtr.Item("Location")

                        ' Leaving here is what makes the newest valid entry win. Example: rows
                        ' with Id 9, 7 and 3, where the file for 9 is gone and the file for 7
                        ' passes. The path for 7 is returned, and the file for 3 is never opened
                        ' or upgraded.
                        Exit While
                    End If
                End If
            End While
            ' The loop can stop at the first match, so the reader may still be open here.
            If dtr.IsClosed = False Then dtr.Close()
            ' Either the chosen path or Nothing, never an empty string. The early return needs a
            ' non-empty argument, and File.Exists is False for an empty Location, so callers only
            ' need to test for Nothing.
            Return location_
        Catch ex As Exception
        End Try
    End Function
#End Region

#Region "OpenexistingAAP"
    ''' <summary>
    ''' Lists the recorded plan files from the main database in a DataSet whose table is named
    ''' "temptable". Returns Nothing if the query throws.
    ''' </summary>
    Public Function OpenexistingAAP() As DataSet
        ' The Try covers the connection, the query and the fill. On any exception the empty Catch
        ' lets the function end without a Return, and in Visual Basic that yields Nothing for a
        ' reference type such as DataSet.
        Try
            ' Same main-database path as in Check_Existance, built from AAPPATH the same way, so
            ' both methods read the same subAAPLocation table.
            Dim DBConn As New EVRAZO_CONNECTION.DB_CONNECTION(AAPPATH & "\Database\AAP_Maker_Main.aap")
            ' DISTINCT applies to the pair of columns; the parentheses around Location do not
            ' limit it. One location stored under two names comes back as two rows.
            DBConn.command_text("Select distinct(Location), AAPNAME from subAAPLocation ", True)
            ' There is no ORDER BY, so rows come back in whatever order the database returns.
            ' Check_Existance, by contrast, sorts by Id.
            Dim ds As DataSet = DBConn.execute_dataset("temptable")
            Return ds

        Catch ex As Exception
        End Try
    End Function
#End Region

   ''' <summary>
   ''' Returns True when the file can be read. For a 1.0.x file below 28, True comes only after the
   ''' file has been upgraded to 1.0.28. Returns False on any failure except the one message tested
   ''' in the Catch. The file is changed in place.
   ''' </summary>
   Public Function Verify_Version(ByVal Location As String) As Boolean
      ' It starts True and only the Catch can set it False. A reader that comes back as Nothing,
      ' an upgrade that runs to the end and a file already at the target all leave it True.
      Dim status As Boolean = True
      ' These defaults stand when _Version has no rows, so such a file is treated as 1.0.4 and
      ' gets every upgrade step. The _Version updates below match on Major=1 And Minor=0. With no
      ' row they change nothing, so the whole chain runs again on the next open.
      Dim Major As Integer = 1
      Dim Minor As Integer = 0
      Dim Revision As Integer = 4
      ' One Try wraps the version read and every upgrade step. When any statement throws, control
      ' jumps straight to the Catch and no later step runs in this call.
      Try
         ' location here is the Location parameter, because Visual Basic names are not
         ' case-sensitive. This first connection reads _Version, and it is used again by the steps
         ' for revisions 18, 19, 25 and 26.
         Dim conn As New EVRAZO_CONNECTION.DB_CONNECTION(location, False)
         conn.command_text("select * from _Version", True)
         Dim dr As Jet.OleDb.OleDbDataReader = conn.execute_data_reader
         ' With no reader, the file is neither checked nor upgraded and is still reported valid.
         If dr IsNot Nothing Then
            ' If _Version holds several rows, the last row read wins.
            While dr.Read
               ' Columns are read by position, so _Version must keep Major, Minor and Revision as
               ' its first three columns, in that order.
               Major = CInt(dr.Item(0))
               ' CInt cannot convert Null. If any of the three columns is Null, the conversion
               ' throws, the Catch returns False and no upgrade step runs, so Check_Existance
               ' passes over the file.
               Minor = CInt(dr.Item(1))
               ' CInt also accepts text and fractions. A Revision stored as "27" becomes 27, while
               ' 27.5 rounds to the even neighbour 28 and the chain below is skipped.
               Revision = CInt(dr.Item(2))
            End While
            ' Closed here, before the second connection is made, which ends the read of _Version.
            ' conn itself is still used later by the steps that run their statements on it.
            dr.Close()
            ' Not binds tighter than Or, so this reads as (Major <> 1) Or (Minor <> 0) Or
            ' (Revision <> 28), and any file not at exactly 1.0.28 enters. Only 1.0.x files get
            ' any step below, because every step also requires Major = 1 and Minor = 0. A file at
            ' 2.0.0 or at 1.0.30 passes through unchanged and gets status True.
            If Not Major = 1 Or Minor <> 0 Or Revision <> 28 Then
               ' A second connection to the same file, made only when some step may apply, so a
               ' file already at 1.0.28 never gets one. Most steps run their statements on connUk,
               ' and every _Version update in the chain goes through it.
               Dim connUk As New EVRAZO_CONNECTION.DB_CONNECTION(location, False)
               ' This step runs only for exactly revision 4, unlike the later steps. The first
               ' footnote row decides. If it is blank after trimming, or the table is empty, every
               ' row gets the default text. With no rows the update touches nothing.
               If Major = 1 And Minor = 0 And Revision = 4 Then
                  ' Example: a file at 1.0.3 skips this step, because the test is for 4 exactly,
                  ' but it still runs every step from the revision-5 one onward and ends at 28. A
                  ' file at 1.0.4 runs this step and then the revision-5 step as well, since that
                  ' step tests the 4 read at the start and not the 5 just written.
                  connUk.command_text("Select WorkFootnote From tblWorkFootnote", True)
                  Dim dr1 = connUk.execute_data_reader()
                  Dim WorkFootnote As String
                  If dr1.Read Then
                     ' CStr cannot convert Null. A Null first footnote throws here, the Catch
                     ' returns False and the file stays at revision 4, so the same thing happens
                     ' on every later open.
                     WorkFootnote = CStr(dr1("WorkFootnote"))
                     ' The reader is closed on both branches before connUk gets its next command,
                     ' which is either the update below or the version write.
                     dr1.Close()
                  Else
                     dr1.Close()
                     WorkFootnote = String.Empty
                  End If
                  ' Trim removes whitespace at both ends, so a footnote made only of spaces counts
                  ' as blank. A value such as "  x " is not blank and leaves every row as it is.
                  If WorkFootnote.Trim = String.Empty Then
                     connUk.command_text("Update tblWorkFootnote Set WorkFootnote='*Corporate Initiative'", True)
                     connUk.execute_non_query()
                  End If
                  ' This builds "Update _Version Set Revision=5  Where Major=1 And Minor=0". The
                  ' version is written only after the step's own work. If a statement above
                  ' throws, the file stays at the earlier revision and this step is tried again on
                  ' the next open.
                  connUk.command_text("Update _Version Set Revision=" & 5 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               ' From here on, each step tests Revision <= N against the value read at the start,
               ' not the value just written. A file at revision R therefore runs every step from R
               ' upward, in order. For example, a file at 20 runs the steps for 20 through 27 and
               ' ends at 28. New steps must stay in ascending order, and each must end with its
               ' own _Version update.
               If Major = 1 And Minor = 0 And Revision <= 5 Then

                  ' Both tables are read ordered by JobGroupCode. instDs must hold a table,
                  ' because the lookup below reads its first table.
                  Dim instDa As New EVRAZO_CONNECTION.ADAPTER("Select * From HistoryJobGroup ORDER BY JobGroupCode ", Location)
                  ' instDa reads the history table and currDa the current one, both from this
                  ' file. Each ADAPTER is built from the path rather than from conn or connUk.
                  Dim currDa As New EVRAZO_CONNECTION.ADAPTER("Select * From tblJobGroups ORDER BY JobGroupCode ", Location)
                  ' These empty DataSets are replaced by whatever RETURN_FILLED_DATASET returns
                  ' two lines down. The Nothing check below applies to that returned value, not to
                  ' these.
                  Dim instDs As New DataSet
                  Dim currDs As New DataSet
                  ' instDs is read once, before any insert, and is never refreshed. If
                  ' tblJobGroups holds the same code twice and HistoryJobGroup lacks it, both rows
                  ' find no match in this snapshot and each gets an INSERT.
                  instDs = instDa.RETURN_FILLED_DATASET()
                  currDs = currDa.RETURN_FILLED_DATASET()
                  ' If tblJobGroups cannot be read, no job groups are copied, but the step still
                  ' marks the file as revision 6.
                  If currDs IsNot Nothing Then
                     ' An empty tblJobGroups passes this check, and the loop then runs zero times,
                     ' so only the version moves. instDs.Tables(0) is reached only when currDt has
                     ' at least one row, so a missing history table matters only in that case.
                     If currDs.Tables.Count > 0 Then
                        Dim currDt As DataTable
                        ' Only the first table of the returned DataSet is used. Any further tables
                        ' are ignored.
                        currDt = currDs.Tables(0)
                        ' Makes HistoryJobGroup hold every code in tblJobGroups. Codes not yet
                        ' there are inserted, and existing ones get the current name. Codes found
                        ' only in HistoryJobGroup are left as they are.
                        For Each dr1 As DataRow In currDt.Rows
                           ' Single quotes are doubled for both the DataTable.Select filter and
                           ' the SQL literals, which share the same escaping rule. A code A'B
                           ' becomes 'A''B'.
                           If instDs.Tables(0).Select("JobGroupCode='" & Replace(dr1("JobGroupCode"), "'", "''") & "'", "").Length() = 0 Then
                              ' A code new to the history table is added with its current name.
                              ' Example: a tblJobGroups row with code "1A" and name "Sales", and
                              ' no "1A" in the snapshot, gives VALUES('1A', 'Sales'). A Null code
                              ' or name cannot be converted to a string for Replace and throws,
                              ' which ends the upgrade.
                              connUk.command_text("INSERT INTO HistoryJobGroup (JobGroupCode, JobGroupName) VALUES('" & Replace(dr1("JobGroupCode"), "'", "''") & "', '" & Replace(dr1("JobGroupName"), "'", "''") & "');", True)
                              connUk.execute_NonQueryTransactional()
                           Else
                              ' The name is rewritten even when it has not changed, so every code
                              ' that already exists gets one UPDATE each time this step runs.
                              connUk.command_text("Update HistoryJobGroup set JobGroupName='" & Replace(dr1("JobGroupName"), "'", "''") & "' where JobGroupCode='" & Replace(dr1("JobGroupCode"), "'", "''") & "';", True)
                              connUk.execute_NonQueryTransactional()
                           End If
                        Next
                     End If
                  End If

                  ' Written only after the loop. A failure on any row leaves _Version below 6, and
                  ' the whole copy runs again on the next open. Rows inserted on the earlier try
                  ' are then found in the fresh snapshot and updated instead of inserted.
                  connUk.command_text("Update _Version Set Revision=" & 6 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 6 Then

                  ' Indexes the job group and sex columns of the employee, census and availability
                  ' tables. This runs once per file, because the version then moves to 7.
                  connUk.command_text("create index `Emp_JobGroupCode` on `tblEmployee` (`Emp_JobGroupCode` ASC);", True)
                  connUk.execute_non_query()
                  ' Jet scopes index names to their table, just as every table can have its own
                  ' index named PrimaryKey. That is why JobGroupCode can name an index both on
                  ' tblCensusInfo and, below, on tblAvlAnalysis.
                  connUk.command_text("create index `JobGroupCode` on `tblCensusInfo` (`JobGroupCode` ASC);", True)
                  connUk.execute_non_query()
                  ' The only one of the four indexes that is not on a job group code column.
                  connUk.command_text("create index `Sex` on `tblCensusData` (`Sex` ASC);", True)
                  connUk.execute_non_query()
                  connUk.command_text("create index `JobGroupCode` on `tblAvlAnalysis` (`JobGroupCode` ASC);", True)
                  connUk.execute_non_query()

                  connUk.command_text("Update _Version Set Revision=" & 7 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 7 Then

                  ' Each of the three impact-analysis tables gets a Notes column of up to 250
                  ' characters. No update follows, so existing rows hold Null in it.
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Notes TEXT(250)", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Notes TEXT(250)", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Notes TEXT(250)", True)
                  connUk.execute_non_query()

                  connUk.command_text("Update _Version Set Revision=" & 8 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 8 Then

                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Notes TEXT(250);", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Notes TEXT(250);", True)
                  connUk.execute_non_query()

                  connUk.command_text("Update _Version Set Revision=" & 9 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 9 Then

                  ' Removes every contents entry described as 'Statement of Non-Discrimination',
                  ' one ContentID at a time. The reader over the matches stays open during these
                  ' calls. The version moves to 10 whether or not any entry matched.
                  Dim AAPFUNC As New EVRAZO.FUNCTIONS.AAP_Functions(1, Location)
                  ' The parentheses around tblContents and the nesting in the WHERE clause do not
                  ' change the meaning. The result is every ContentID whose Description is exactly
                  ' that text.
                  connUk.command_text("SELECT ContentID FROM(tblContents) WHERE (((tblContents.Description)='Statement of Non-Discrimination'));", True)
                  ' dr1 is declared again here without a clash. The earlier dr1 belonged to the
                  ' revision-4 If block and the loop variable to the revision-5 loop, and each
                  ' exists only inside its own block.
                  Dim dr1 As Jet.OleDb.OleDbDataReader = connUk.execute_data_reader
                  While dr1.Read
                     ' AAPFUNC was built with 1 and this file's path. It receives each ContentID
                     ' as a string, and what it removes for that ID is decided inside
                     ' Delete_TOC_Description.
                     AAPFUNC.Delete_TOC_Description(CStr(dr1.Item("ContentID")))
                  End While
                  If dr1.IsClosed = False Then dr1.Close()
                  connUk.command_text("Update _Version Set Revision=" & 10 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 10 Then

                  ' Emp_HourlyRate becomes a number with up to 28 digits, 2 of them after the
                  ' decimal point.
                  connUk.command_text("ALTER TABLE tblEmployee ALTER COLUMN Emp_HourlyRate NUMERIC(28,2)", True)
                  connUk.execute_non_query()

                  connUk.command_text("Update _Version Set Revision=" & 11 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 11 Then
                  ' Promotion85 gets its Notes column at creation, so it is not part of the Notes
                  ' steps above; its race columns come from the revision-20 step. Its key is
                  ' PeriodID plus JobGroupCode, so there is one row per job group per period.
                  connUk.command_text("create table `tblImpactAnalysisPromotion85` (`JobGroupCode` TEXT(8),`totalemployee` SINGLE,`maleemployee` SINGLE,`femaleemployee` SINGLE,`nonminorityemployee` SINGLE,`minorityemployee` SINGLE,`totalpromotion` SINGLE,`malepromotion` SINGLE,`femalepromotion` SINGLE,`nonminoritypromotion` SINGLE,`minoritypromotion` SINGLE,`malepromotionpercentage` TEXT(10),`femalepromotionpercentage` TEXT(10),`nonminoritypromotionpercentage` TEXT(10),`minoritypromotionpercentage` TEXT(10),`totalrateofpromotion` TEXT(10),`malerateofpromotion` TEXT(10),`femalerateofpromotion` TEXT(10),`nonminorityrateofpromotion` TEXT(10),`minorityrateofpromotion` TEXT(10),`impactratio1` TEXT(10),`impactratio2` TEXT(10),`standarddeviation1` TEXT(10),`standarddeviation2` TEXT(10),`PeriodID` LONG, `Notes` TEXT(250), constraint `PK__tblImpactAnalysi__1A14E385` primary key (`PeriodID`, `JobGroupCode`) );", True)
                  ' The counts are SINGLE. The percentage, rate, impact-ratio and
                  ' standard-deviation columns are TEXT(10), so those figures are stored as text
                  ' of at most 10 characters.
                  connUk.execute_non_query()
                  connUk.command_text("Update _Version Set Revision=" & 12 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               ' Rebuilds the contents list only when no 'Description of Workforce Analysis' entry
               ' exists; a file that has one keeps its list as is. Either way, the version moves
               ' to 13.
               If Major = 1 And Minor = 0 And Revision <= 12 Then
                  'tblContents
                  connUk.command_text("Select Count(1) From tblContents Where Description = 'Description of Workforce Analysis'", True)
                  ' Count(1) counts the matching rows, so the value is 0 or more and the <= 0 test
                  ' below means exactly zero matches. The scalar comes back as an Object, and CInt
                  ' turns it into an Integer.
                  Dim count As Integer = CInt(connUk.execute_scalar)
                  If count <= 0 Then
                     ' The list below goes into an emptied table, so its 18 rows become the whole
                     ' contents: entry 1, then sub-entries a to h under it, then entries 2 to 10.
                     connUk.command_text("DELETE FROM tblContents", True)
                     connUk.execute_non_query()

                     ' Every row in this list and in the later lists is stored with PeriodID 0.
                     ' Each ContentID is written as a quoted string, the numbered ones included.
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Order 11246 Narrative','Executive Order 11246 Narrative' ,0 );", True)
                     connUk.execute_non_query()
                     ' Sub-entry ContentIDs include three leading spaces as part of the stored
                     ' value. Keep them exactly when adding or matching entries.
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Order 11246 Narrative' ,0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Order 11246 Narrative',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Order 11246 Narrative',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Order 11246 Narrative',0 );", True)
                     connUk.execute_non_query()
                     ' This is the Description the count above looks for. A file that gets this
                     ' list would skip the rebuild if the check ever ran on it again.
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Workforce Analysis','Executive Order 11246 Narrative',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','Description of Job Group Analysis','Executive Order 11246 Narrative',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','How Availability,Utilization And Placement Targets are Determined','Executive Order 11246 Narrative',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   h','Identification of Problem Areas','Executive Order 11246 Narrative',0 );", True)
                     connUk.execute_non_query()
                     ' Top-level entries from 2 on use their own Description as Description_File.
                     ' Sub-entries instead point back to the Description of entry 1.
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                     connUk.execute_non_query()
                     ' Entry 7's Description_File drops the comma that its Description has. The
                     ' lists written at revisions 21, 23 and 27 keep the comma; those written at
                     ' 16 and 22 drop it again.
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring Promotion and Termination',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Veterans & Disabled AAP Narrative','Veterans & Disabled AAP Narrative',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Copy of EE0-1 and Vets-100 Reports','Copy of EE0-1 and Vets-100 Reports',0 );", True)
                     connUk.execute_non_query()
                     connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Exhibits','Exhibits',0 );", True)
                     connUk.execute_non_query()
                  End If
                  connUk.command_text("Update _Version Set Revision=" & 13 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If

               If Major = 1 And Minor = 0 And Revision <= 13 Then

                  ' Appends two line breaks and Action_Plan_M to Action_Plan_W in every row
                  ' whose Action_Plan_M is not Null.
                  ' Running it twice would append Action_Plan_M again, so it depends on the
                  ' version advance to run only once.
                  connUk.command_text("Update tblActionOrientedPrg set Action_Plan_W = Action_Plan_W +'" + Environment.NewLine + Environment.NewLine + "'+ Action_Plan_M Where Action_Plan_M Is Not Null", True)
                  ' In Jet SQL, + gives Null when either side is Null. The Where clause rules out
                  ' a Null Action_Plan_M, but a row whose Action_Plan_W is Null stays Null.
                  ' Example: W "Plan A" and M "Plan B" become "Plan A", two line breaks, then
                  ' "Plan B". The line breaks go into the SQL literal as raw characters.
                  connUk.execute_non_query()

                  connUk.command_text("Update _Version Set Revision=" & 14 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 14 Then

                  ' RowID is a COUNTER, so the database numbers rows itself; only StringDate is
                  ' supplied on insert.
                  connUk.command_text("create table `tblOpenConection` (`RowID` COUNTER,`StringDate` TEXT(25));", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update _Version Set Revision=" & 15 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               ' There is no step for revision 15 alone, so a file at 15 or 16 enters here. This
               ' step and those for 21, 22, 23 and 27 each empty tblContents and insert a full
               ' list. For an older file only the last list survives, and any earlier edits to the
               ' table are lost.
               If Major = 1 And Minor = 0 And Revision <= 16 Then
                  ' This delete has no condition, unlike the revision-12 step, which first checked
                  ' for an existing entry.
                  connUk.command_text("DELETE FROM tblContents", True)
                  connUk.execute_non_query()

                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Order 11246 Narrative','Executive Order 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  ' This list splits the first sub-entry of the revision-12 list into
                  ' 'Confidentiality' and 'Preliminary Statement', and its sub-entries run from a
                  ' to k. That makes 21 rows in all: entry 1, eleven sub-entries, then entries 2
                  ' to 10.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality','Executive Order 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Preliminary Statement','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','About the Organization','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Equal Employment Policy Statement','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Designation of Responsibility','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','Internal Audit & Reporting System','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Description of Workforce Analysis','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   h','Description of Job Group Analysis','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   i','How Availability and Utilization are Determined','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   j','Placement Target/Goals Narrative','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   k','Identification of Problem Areas Narrative','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring Promotion and Termination',0 );", True)
                  connUk.execute_non_query()
                  ' Entry 8 spells out the title that the revision-12 list stored as 'Veterans &
                  ' Disabled AAP Narrative'.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Veterans & Disabled Affirmative Action Plan Narrative','Veterans & Disabled Affirmative Action Plan Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Copy of EE0-1 and Vets-100 Reports','Copy of EE0-1 and Vets-100 Reports',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Exhibits','Exhibits',0 );", True)
                  connUk.execute_non_query()
                  ' This step writes 17, not 16. A file therefore leaves here at 17 and moves on
                  ' to the revision-17 step, which tests the same starting value.
                  connUk.command_text("Update _Version Set Revision=" & 17 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If

               If Major = 1 And Minor = 0 And Revision <= 17 Then

                  ' WorkFootnote, which the revision-4 step filled with the default text when it
                  ' was blank, becomes text of up to 250 characters.
                  connUk.command_text("ALTER TABLE tblWorkFootnote ALTER COLUMN WorkFootnote varchar(250)", True)
                  connUk.execute_non_query()

                  connUk.command_text("Update _Version Set Revision=" & 18 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 18 Then
                  ' Runs on the first connection, the one that read _Version; both connections
                  ' open the same file. Every census source row is removed, and the revision-25
                  ' step does the same again.
                  conn.command_text("DELETE FROM tblCensusSource", True)
                  conn.execute_non_query()

                  connUk.command_text("Update _Version Set Revision=" & 19 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 19 Then
                  ' Touches only rows whose Description_File equals their Description, moving that
                  ' entry under 'Executive Order 11246 Narrative'. Rows inserted by the
                  ' revision-16 step already have that value.
                  conn.command_text("Update tblContents Set Description_File = 'Executive Order 11246 Narrative'  Where Description = 'Placement Target/Goals Narrative' And Description_File = 'Placement Target/Goals Narrative'", True)
                  conn.execute_non_query()

                  connUk.command_text("Update _Version Set Revision=" & 20 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 20 Then
                  ' Columns ending _1 go on the hiring table, _2 on the two promotion tables and
                  ' _3 on the termination table. Each table gets seven race groups, counted twice.
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_White_W_1 INTEGER;", True)
                  ' Fourteen columns go on each of the four tables, 56 ADD COLUMN statements in
                  ' all, and each one is sent with its own call. If any of them throws, the
                  ' remaining statements in this step do not run and _Version is not moved to 21.
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_BlackorAfricanAmerican_B_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_HispanicorLatino_H_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_AsianPacificIslander_A_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_NativeHawaiian_I_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_AmericanIndian_AlaskanNative_N_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_TwoorMoreRaces_T_1 INTEGER;", True)
                  connUk.execute_non_query()
                  ' The second group of seven uses the Hire_ prefix. The same seven letter
                  ' suffixes and the _1 ending as the Applicant_ group come after it.
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_White_W_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_BlackorAfricanAmerican_B_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_HispanicorLatino_H_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_AsianPacificIslander_A_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_NativeHawaiian_I_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_AmericanIndian_AlaskanNative_N_1 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_TwoorMoreRaces_T_1 INTEGER;", True)
                  connUk.execute_non_query()
                  ' New columns start as Null in existing rows. This update sets them to 0 so
                  ' existing rows read as zero counts; the two tables below and Promotion85 get
                  ' the same treatment.
                  connUk.command_text("Update tblImpactAnalysisHiring Set `Applicant_White_W_1` = 0, `Applicant_BlackorAfricanAmerican_B_1` = 0, `Applicant_HispanicorLatino_H_1` = 0, `Applicant_AsianPacificIslander_A_1` = 0, `Applicant_NativeHawaiian_I_1` = 0, `Applicant_AmericanIndian_AlaskanNative_N_1` = 0, `Applicant_TwoorMoreRaces_T_1` =0, `Hire_White_W_1` = 0, `Hire_BlackorAfricanAmerican_B_1` = 0, `Hire_HispanicorLatino_H_1` = 0, `Hire_AsianPacificIslander_A_1` = 0, `Hire_NativeHawaiian_I_1` = 0, `Hire_AmericanIndian_AlaskanNative_N_1` = 0, `Hire_TwoorMoreRaces_T_1` = 0", True)
                  ' On an empty table this update changes nothing. It sets values only in rows
                  ' that already exist.
                  connUk.execute_non_query()

                  ' The promotion tables use Promotion_ and Promoted_ as their two prefixes.
                  ' Hiring used Applicant_ and Hire_, and termination uses Termination_ and
                  ' Terminated_.
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_White_W_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_BlackorAfricanAmerican_B_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_HispanicorLatino_H_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_AsianPacificIslander_A_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_NativeHawaiian_I_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_AmericanIndian_AlaskanNative_N_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_TwoorMoreRaces_T_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_White_W_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_BlackorAfricanAmerican_B_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_HispanicorLatino_H_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_AsianPacificIslander_A_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_NativeHawaiian_I_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_AmericanIndian_AlaskanNative_N_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_TwoorMoreRaces_T_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update tblImpactAnalysisPromotion Set `Promotion_White_W_2` = 0, `Promotion_BlackorAfricanAmerican_B_2` = 0, `Promotion_HispanicorLatino_H_2` = 0, `Promotion_AsianPacificIslander_A_2` = 0, `Promotion_NativeHawaiian_I_2` = 0, `Promotion_AmericanIndian_AlaskanNative_N_2` = 0, `Promotion_TwoorMoreRaces_T_2` =0, `Promoted_White_W_2` = 0, `Promoted_BlackorAfricanAmerican_B_2` = 0, `Promoted_HispanicorLatino_H_2` = 0, `Promoted_AsianPacificIslander_A_2` = 0, `Promoted_NativeHawaiian_I_2` = 0, `Promoted_AmericanIndian_AlaskanNative_N_2` = 0, `Promoted_TwoorMoreRaces_T_2` = 0", True)
                  connUk.execute_non_query()

                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_White_W_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_BlackorAfricanAmerican_B_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_HispanicorLatino_H_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_AsianPacificIslander_A_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_NativeHawaiian_I_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_AmericanIndian_AlaskanNative_N_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_TwoorMoreRaces_T_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_White_W_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_BlackorAfricanAmerican_B_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_HispanicorLatino_H_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_AsianPacificIslander_A_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_NativeHawaiian_I_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_AmericanIndian_AlaskanNative_N_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_TwoorMoreRaces_T_3 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update tblImpactAnalysisTermination Set `Termination_White_W_3` = 0, `Termination_BlackorAfricanAmerican_B_3` = 0, `Termination_HispanicorLatino_H_3` = 0, `Termination_AsianPacificIslander_A_3` = 0, `Termination_NativeHawaiian_I_3` = 0, `Termination_AmericanIndian_AlaskanNative_N_3` = 0, `Termination_TwoorMoreRaces_T_3` =0, `Terminated_White_W_3` = 0, `Terminated_BlackorAfricanAmerican_B_3` = 0, `Terminated_HispanicorLatino_H_3` = 0, `Terminated_AsianPacificIslander_A_3` = 0, `Terminated_NativeHawaiian_I_3` = 0, `Terminated_AmericanIndian_AlaskanNative_N_3` = 0, `Terminated_TwoorMoreRaces_T_3` = 0", True)
                  connUk.execute_non_query()

                  ' Promotion85 receives the same _2 columns as tblImpactAnalysisPromotion, so
                  ' both promotion tables keep matching column sets.
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_White_W_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_BlackorAfricanAmerican_B_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_HispanicorLatino_H_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_AsianPacificIslander_A_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_NativeHawaiian_I_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_AmericanIndian_AlaskanNative_N_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_TwoorMoreRaces_T_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_White_W_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_BlackorAfricanAmerican_B_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_HispanicorLatino_H_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_AsianPacificIslander_A_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_NativeHawaiian_I_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_AmericanIndian_AlaskanNative_N_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_TwoorMoreRaces_T_2 INTEGER;", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update tblImpactAnalysisPromotion85 Set `Promotion_White_W_2` = 0, `Promotion_BlackorAfricanAmerican_B_2` = 0, `Promotion_HispanicorLatino_H_2` = 0, `Promotion_AsianPacificIslander_A_2` = 0, `Promotion_NativeHawaiian_I_2` = 0, `Promotion_AmericanIndian_AlaskanNative_N_2` = 0, `Promotion_TwoorMoreRaces_T_2` =0, `Promoted_White_W_2` = 0, `Promoted_BlackorAfricanAmerican_B_2` = 0, `Promoted_HispanicorLatino_H_2` = 0, `Promoted_AsianPacificIslander_A_2` = 0, `Promoted_NativeHawaiian_I_2` = 0, `Promoted_AmericanIndian_AlaskanNative_N_2` = 0, `Promoted_TwoorMoreRaces_T_2` = 0", True)
                  connUk.execute_non_query()
                  ' The version moves to 21 only after all four tables have their new columns and
                  ' their zeros.
                  connUk.command_text("Update _Version Set Revision=" & 21 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 21 Then
                  connUk.command_text("DELETE FROM tblContents", True)
                  connUk.execute_non_query()

                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Order 11246 Narrative','Executive Order 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  ' Same list as the revision-16 step, except that entry 7's Description_File now
                  ' keeps the comma and matches its Description.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality','Executive Order 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Preliminary Statement','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','About the Organization','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Equal Employment Policy Statement','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Designation of Responsibility','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','Internal Audit & Reporting System','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Description of Workforce Analysis','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   h','Description of Job Group Analysis','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   i','How Availability and Utilization are Determined','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   j','Placement Target/Goals Narrative','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   k','Identification of Problem Areas Narrative','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring, Promotion and Termination',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Veterans & Disabled Affirmative Action Plan Narrative','Veterans & Disabled Affirmative Action Plan Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Copy of EE0-1 and Vets-100 Reports','Copy of EE0-1 and Vets-100 Reports',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Exhibits','Exhibits',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update _Version Set Revision=" & 22 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 22 Then
                  ' The list written here returns entry 1 and sub-entries a to h to the exact text
                  ' of the revision-12 list, and entries 2 to 7 match that list too. The
                  ' differences start at entry 8, and the list has 21 rows: entry 1, eight
                  ' sub-entries, then entries 2 to 13.
                  connUk.command_text("DELETE FROM tblContents", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Order 11246 Narrative','Executive Order 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Order 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Workforce Analysis','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','Description of Job Group Analysis','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','How Availability,Utilization And Placement Targets are Determined','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   h','Identification of Problem Areas','Executive Order 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring Promotion and Termination',0 );", True)
                  connUk.execute_non_query()
                  ' From this list on, the veterans and disabled material is split into separate
                  ' veteran and disability sections. That makes 13 top-level entries instead of
                  ' 10, and the sub-entries return to a through h.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Protected Veterans Affirmative Action Plan Narrative','Protected Veterans Affirmative Action Plan Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Protected Veterans Data Collection Metric and Utilization Analysis','Protected Veterans Data Collection Metric and Utilization Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Disabled Individuals Affirmative Action Plan Narrative','Disabled Individuals Affirmative Action Plan Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('11','Disabled Individuals Data Collection Metric and Utilization Analysis','Disabled Individuals Data Collection Metric and Utilization Analysis',0 );", True)
                  connUk.execute_non_query()
                  ' Entry 12 names Vets-4212 where the earlier lists named Vets-100.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('12','Copy of EE0-1 and Vets-4212 Reports','Copy of EE0-1 and Vets-4212 Reports',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('13','Exhibits','Exhibits',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update _Version Set Revision=" & 23 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If

               If Major = 1 And Minor = 0 And Revision <= 23 Then
                  ' As in the earlier rebuilds, the table is emptied first, so this 20-row list
                  ' replaces whatever the revision-22 step wrote.
                  connUk.command_text("DELETE FROM tblContents", True)
                  connUk.execute_non_query()
                  ' From here on, the first section is titled 'Executive Summary 11246 Narrative',
                  ' and every sub-entry uses that as its Description_File. The sub-entries shrink
                  ' to a through g.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Summary 11246 Narrative','Executive Summary 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Summary 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  ' Sub-entry e is now the job group description. The workforce description that
                  ' sat at e in the revision-22 list is not part of this list.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Job Group Analysis','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  ' Sub-entry f gets a new title that names availability and placement targets
                  ' without utilization.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','How Availability and Placement Targets Were Determined','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Identification of Problem Areas','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring, Promotion and Termination',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Protected Veterans Affirmative Action Plan Narrative','Protected Veterans Affirmative Action Plan Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Protected Veterans Data Collection Metric and Utilization Analysis','Protected Veterans Data Collection Metric and Utilization Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Disabled Individuals Affirmative Action Plan Narrative','Disabled Individuals Affirmative Action Plan Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('11','Disabled Individuals Data Collection Metric and Utilization Analysis','Disabled Individuals Data Collection Metric and Utilization Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('12','Copy of EE0-1 and Vets-4212 Reports','Copy of EE0-1 and Vets-4212 Reports',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('13','Exhibits','Exhibits',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update _Version Set Revision=" & 24 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If

               If Major = 1 And Minor = 0 And Revision <= 24 Then
                  ' Emp_Department holds up to 60 characters after this change.
                  connUk.command_text("ALTER TABLE tblEmployee ALTER COLUMN Emp_Department TEXT(60)", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update _Version Set Revision=" & 25 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 25 Then
                  ' A second full delete of tblCensusSource on the first connection. A file
                  ' upgraded from below 19 therefore has this table emptied twice in one call.
                  conn.command_text("DELETE FROM tblCensusSource", True)
                  conn.execute_non_query()
                  connUk.command_text("Update _Version Set Revision=" & 26 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 26 Then
                  ' New narrative fields. Existing rows get 0 for each of them below, except
                  ' WorkforceTarget, which starts at 7.
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_applicants LONG;", True)
                  ' Eleven columns are added: eight LONG, and three SINGLE (VEVRAA,
                  ' WorkforceTarget and EntireWorkforce).
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_veterans LONG;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_hires LONG;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_hires_veterans LONG;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN VEVRAA SINGLE;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_applicants_disabled LONG;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_disabled LONG;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_hires_14 LONG;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_hires_disabled LONG;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN WorkforceTarget SINGLE;", True)
                  connUk.execute_non_query()
                  connUk.command_text("ALTER TABLE tblNarativies ADD COLUMN EntireWorkforce SINGLE;", True)
                  connUk.execute_non_query()
                  connUk.command_text("Update tblNarativies Set  `Total_applicants` = 0, `Total_veterans` = 0, `Total_hires` = 0, `Total_hires_veterans` = 0, `VEVRAA` = 0", True)
                  ' The defaults are set in two statements: the first five columns added above are
                  ' set to 0 in the first, and the remaining six in the second.
                  connUk.execute_non_query()
                  ' These values reach only rows that exist now. Rows added later get nothing from
                  ' this statement.
                  connUk.command_text("Update tblNarativies Set  `Total_applicants_disabled` = 0, `Total_disabled` = 0, `Total_hires_14` = 0, `Total_hires_disabled` = 0, `WorkforceTarget` = 7, `EntireWorkforce` = 0", True)
                  connUk.execute_non_query()
                  ' Created on the first connection. All three columns form the key, so each job
                  ' group, period and Disability value appears at most once.
                  conn.command_text("create table `TblStep14Jobs` (`JobGroupCode` TEXT(8),`Disability` SINGLE,`PeriodID` LONG, constraint `PK__TblStep14Jobs` primary key (`JobGroupCode`, `PeriodID`, `Disability`) );", True)
                  conn.execute_non_query()
                  connUk.command_text("Update _Version Set Revision=" & 27 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               If Major = 1 And Minor = 0 And Revision <= 27 Then
                  ' This is the final list: 20 rows, made of entry 1, sub-entries a to g, then
                  ' entries 2 to 13. After the version write below, the file matches the test at
                  ' the top, and later opens change nothing.
                  connUk.command_text("DELETE FROM tblContents", True)
                  connUk.execute_non_query()

                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Summary 11246 Narrative','Executive Summary 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Summary 11246 Narrative' ,0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Job Group Analysis','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','How Availability and Placement Targets Were Determined','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Identification of Problem Areas','Executive Summary 11246 Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring, Promotion and Termination',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Protected Veterans Affirmative Action Plan Narrative','Protected Veterans Affirmative Action Plan Narrative',0 );", True)
                  connUk.execute_non_query()
                  ' Differs from the revision-23 list only in entry 9, which is now 'Protected
                  ' Veterans Benchmark Analysis'.
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Protected Veterans Benchmark Analysis','Protected Veterans Benchmark Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Disabled Individuals Affirmative Action Plan Narrative','Disabled Individuals Affirmative Action Plan Narrative',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('11','Disabled Individuals Data Collection Metric and Utilization Analysis','Disabled Individuals Data Collection Metric and Utilization Analysis',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('12','Copy of EE0-1 and Vets-4212 Reports','Copy of EE0-1 and Vets-4212 Reports',0 );", True)
                  connUk.execute_non_query()
                  connUk.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('13','Exhibits','Exhibits',0 );", True)
                  connUk.execute_non_query()
                  ' This 28 and the 28 in the test at the top both mark the end of the chain. A
                  ' new step added after this one must raise both, or a file already at 28 never
                  ' enters the chain to reach that step.
                  connUk.command_text("Update _Version Set Revision=" & 28 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                  connUk.execute_non_query()
               End If
               ' Reached after the upgrade chain, whether or not any step applied.
               status = True
            Else
               ' The file is already at 1.0.28, so nothing is changed.
               status = True
            End If

         End If
      Catch ex As Exception
         ' This exact message text counts as success. Any other exception marks the file as not
         ' valid, so Check_Existance moves on to the next recent file. The match is on the full
         ' message text and fails if the text differs in any way.
         If ex.Message = "Invalid attempt to call Read when reader is closed." Then
            ' Only an exception with exactly this message becomes True. The statements after the
            ' one that threw are skipped, and the file is still reported as valid.
            status = True
         Else
            ' Every other exception ends here, for example a missing table, a Null version value
            ' or a failed ALTER.
            status = False
         End If
      End Try

      ' This is the only Return. Every path reaches it, including both Catch branches.
      Return status
   End Function
End Class
