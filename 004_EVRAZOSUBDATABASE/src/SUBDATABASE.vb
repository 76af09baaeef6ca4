Imports Jet.OleDb
Imports System.Data

''' <summary>
''' Creates, registers and upgrades the separate database file that holds one affirmative action
''' plan. Methods that work on the main database use the path given to the constructor.
''' Create_Sub_AAP_Database, Check_Db_File, Insert_First_AAP and Verify_Version take the plan file
''' location as a parameter instead.
''' </summary>
Public Class SUBDATABASE
    ''' <summary>
    ''' Set once by the constructor and never reassigned, so one instance always works on the same
    ''' main database. Each method that touches subAAPLocation or TblNextContent opens its own
    ''' connection from this path on every call. Nothing else is kept between calls, so a caller
    ''' that needs a different main database creates a second instance.
    ''' </summary>
    Private MAINDBLOCATION As String
    ''' <summary>
    ''' The path is stored without any check. Every method that later uses it builds its connection
    ''' inside a Try block, so a wrong or empty path never throws from those methods. It shows up
    ''' instead as a write that did nothing, as -1 from Get_Count_ForLocation_AAPName, or as Nothing
    ''' from Check_Location.
    ''' </summary>
    Public Sub New(ByVal MAINDB As String)
        MAINDBLOCATION = MAINDB
    End Sub

    ''' <summary>
    ''' Adds a row linking a plan file to its plan name in the main database. No duplicate check is
    ''' made here, and any error is discarded, so the caller cannot tell whether the row was
    ''' written.
    ''' </summary>
    Public Sub Insert_Sub_AAP(ByVal filelocation As String, ByVal aapname As String)
        ' The Try also covers creating the connection, so a main database that cannot be opened is
        ' handled like a failed insert and the call simply returns.
        Try
            ' A new connection object is built for each call, and the class keeps no open
            ' connection between calls, so successive inserts share neither a command nor a
            ' transaction.
            Dim objDb As New EVRAZO_CONNECTION.DB_CONNECTION(MAINDBLOCATION)
            ' Single quotes are doubled so names containing them stay inside the SQL literal; for
            ' example Smith's Plan is written as 'Smith''s Plan'.
            objDb.command_text("Insert into `subAAPLocation` (`Location`,`AAPNAME`) Values('" & Replace(filelocation, "'", "''") & "','" & Replace(aapname, "'", "''") & "')", True)
            ' Runs the statement set by the preceding command_text call. Throughout the class the
            ' two are paired in this order: command_text first, then one execute call, with each
            ' new command_text replacing the previous text.
            objDb.execute_non_query()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Registers an opened plan only when no row has the same location and name.
    ''' </summary>
    Public Sub Insert_Sub_AAP_For_OpenExisting(ByVal FileLocation As String, ByVal AAPName As String)
        Try
            ' Matches on both columns against the same main database as the insert below. A plan
            ' file already registered under another name therefore counts as 0 and gets a second
            ' row. Example: a row (P, 'Plan A') exists; calling with (P, 'Plan B') finds 0 matches
            ' and inserts (P, 'Plan B').
            Dim Count As Integer = Get_Count_ForLocation_AAPName(FileLocation, AAPName)
            ' A failed count returns -1, which also skips the insert. The count and the insert use
            ' separate connections, so they are not one atomic operation.
            If Count = 0 Then
                Dim objDb As New EVRAZO_CONNECTION.DB_CONNECTION(MAINDBLOCATION)
                ' The statement text is identical to the one in Insert_Sub_AAP, so a change to the
                ' columns or quoting of subAAPLocation must be made in both copies.
                objDb.command_text("Insert into `subAAPLocation` (`Location`,`AAPNAME`) Values('" & Replace(FileLocation, "'", "''") & "','" & Replace(AAPName, "'", "''") & "')", True)
                objDb.execute_non_query()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rows are matched on both the old location and the old name, and every matching row is
    ''' rewritten. When nothing matches, no row changes and no error is raised. Errors are
    ''' discarded.
    ''' </summary>
    Public Sub Update_AAPName_SubAAPLocation(ByVal OldAAPName As String, ByVal NewAAPName As String, ByVal OldLocation As String, ByVal NewLocation As String)
        Try
            ' The parameter order differs from the insert methods: the two names come first and
            ' the two locations last. Example: renaming 'Plan A' at path P to 'Plan B' without
            ' moving it means passing ('Plan A', 'Plan B', P, P). Passing the locations first
            ' would search for a Location equal to a plan name, and nothing would match.
            Dim objDb As New EVRAZO_CONNECTION.DB_CONNECTION(MAINDBLOCATION)
            ' Both columns are rewritten in one statement, so a rename and a move succeed or fail
            ' together. The Set clause writes AAPNAME and the Where clause reads AAPName; Access
            ' compares column names without regard to case, so both refer to the same column.
            objDb.command_text("Update subAAPLocation Set AAPNAME='" & Replace(NewAAPName, "'", "''") & "', Location='" & Replace(NewLocation, "'", "''") & "'  Where  Location ='" & Replace(OldLocation, "'", "''") & "' And AAPName='" & Replace(OldAAPName, "'", "''") & "'", True)
            objDb.execute_non_query()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the number of rows matching both the location and the name, or -1 on any failure, so
    ''' callers must treat negative values as unknown, not as "absent". The scalar result is
    ''' converted to Integer on return.
    ''' </summary>
    Public Function Get_Count_ForLocation_AAPName(ByVal FileLocation As String, ByVal AAPName As String) As Integer
        Try
            ' This counts rows in the main database, so it sees only the registrations written by
            ' Insert_Sub_AAP and Insert_Sub_AAP_For_OpenExisting. Plan files themselves are never
            ' opened here.
            Dim objDb As New EVRAZO_CONNECTION.DB_CONNECTION(MAINDBLOCATION)
            objDb.command_text("Select count(*) from `subAAPLocation` where `Location`='" & Replace(FileLocation, "'", "''") & "' And AAPName='" & Replace(AAPName, "'", "''") & "'", True)
            ' count(*) always yields one row with one value, which execute_scalar returns.
            ' Example: two registrations with location P and name 'Plan A' return 2, and none
            ' return 0.
            Return objDb.execute_scalar()
        Catch ex As Exception
            ' A real count can never be negative, so -1 cannot be mistaken for a genuine result.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the first AAPNAME in the plan file, or Nothing when the query throws. The connection
    ''' and command are created outside the Try block, so errors at that point reach the caller.
    ''' </summary>
    Public Function Check_Db_File(ByVal LOCATION As String) As String
        ' Points at the plan file passed as LOCATION, so this check is independent of
        ' MAINDBLOCATION and of any row in subAAPLocation.
        Dim objDb As New EVRAZO_CONNECTION.DB_CONNECTION(LOCATION)
        ' Distinct(AAPNAME) applies DISTINCT to one column; the parentheses only group it. There
        ' is no ORDER BY and execute_scalar keeps only the first value, so when the file holds
        ' several plan names, the one returned is whichever the database reads first. Example: a
        ' file whose only row is (1, 'Plan A') returns 'Plan A'.
        objDb.command_text("select Distinct(AAPNAME) from `tblAAPPeriodInfo`", True)
        Try
            ' The object from execute_scalar is converted to String on return, because the
            ' function is declared As String.
            Return objDb.execute_scalar()
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds every table, the default contents and the indexes of a new plan file. Each statement
    ''' runs on its own, so a failure leaves the file partly built and the exception reaches the
    ''' caller. Tables must exist before the rows and indexes that refer to them.
    ''' </summary>
    Public Sub Create_Sub_AAP_Database(ByVal location As String)
        ' One connection object serves every statement in the method, and each command_text
        ' replaces the previous text before its execute_non_query. This is the only call in the
        ' class that passes True as the second argument. Verify_Version passes False and the other
        ' methods pass none, so keep that difference when copying this line.
        Dim objDb As New EVRAZO_CONNECTION.DB_CONNECTION(location, True)

        'create tables all in root of db
        objDb.command_text("CREATE TABLE `tblJobGroups` (`JobGroupCode` TEXT(8) , `JobGroupName` TEXT(100), `PeriodID` LONG, constraint `JobGroupCode_PK` primary key (`JobGroupCode`));", True)
        objDb.execute_non_query()

        ' One progress row per job group per period; a second insert for the same pair fails on
        ' the key.
        objDb.command_text("create table `TblPriorYearProgressReport` ( `JobGroupCode` TEXT(8),`FemPlacementGoal` TEXT(10), `MinPlacementGoal` TEXT(10),`FemActualPlacement` SINGLE,`MinActualPlacement` SINGLE,`FemMetGoal` SINGLE,`MinMetGoal` SINGLE,`FemExpectedPlacement` SINGLE,`MinExpectedPlacement` SINGLE,`TotalPlacement` SINGLE,`PeriodID` LONG, constraint `PK__TblPriorYearProg__7D78A4E7` primary key (`PeriodID`, `JobGroupCode`) );", True)
        objDb.execute_non_query()

        ' The table has no key and no default row; its single row is added by the insert that
        ' follows. Column order matters, because Verify_Version reads the version by position:
        ' first Major, then Minor, then Revision.
        objDb.command_text("create table `_Version` (`Major` LONG,`Minor` LONG,`Revision` LONG);", True)
        objDb.execute_non_query()

        ' New files start at 1.0.28 so that Verify_Version runs no upgrade step for them. Raise
        ' this together with the target version in Verify_Version when a step is added.
        objDb.command_text("INSERT INTO `_Version` (`Major`, `Minor`, `Revision`) VALUES (1,0,28);", True)
        objDb.execute_non_query()

        ' RowID is an autonumber. The step guarded by 14 in Verify_Version creates this table with
        ' the same definition for older files, so the two statements must stay alike.
        objDb.command_text("create table `tblOpenConection` (`RowID` COUNTER,`StringDate` TEXT(25));", True)
        objDb.execute_non_query()

        ' AAPName is the primary key, so each plan name can appear only once per file.
        objDb.command_text("create table `tblAAPPeriodInfo` (`PeriodID` LONG,`PeriodStart` TEXT(20),`PeriodEnd` TEXT(20),`AAPName` TEXT(200), constraint `PK__tblAAPPeriodInfo__00551192` primary key (`AAPName`) );", True)
        objDb.execute_non_query()

        ' Action_Plan_W and Action_Plan_M are long text. The key names PeriodId while the column
        ' is PeriodID; Access compares names without regard to case, so they are the same column.
        ' The step guarded by 13 in Verify_Version appends Action_Plan_M to Action_Plan_W in older
        ' files.
        objDb.command_text("create table `tblActionOrientedPrg` (`JobGroupCode` TEXT(8),`PlacementTrgt_W` TEXT(10),`PlacementTrgt_M` TEXT(10),`Action_Plan_W` LONGTEXT,`Action_Plan_M` LONGTEXT,`PeriodID` LONG, constraint `PK__tblActionOrientedPrg` primary key (`PeriodId`, `JobGroupCode`) );", True)
        objDb.execute_non_query()

        ' Keyed on PeriodId plus JobGroupCode, so there is one row per job group per period. A
        ' separate index on JobGroupCode alone is added at the end of this method, and by the step
        ' guarded by 6 for older files.
        objDb.command_text("create table `tblAvlAnalysis` (`JobGroupCode` TEXT(8),`extFactorWeight` SINGLE,`intFactorWeight` SINGLE,`PeriodId` LONG, constraint `PK__tblAvlAnalysis__0425A276` primary key (`PeriodId`, `JobGroupCode`) );", True)
        objDb.execute_non_query()

        ' Serial is an autonumber key, so rows are never rejected as duplicates. CensusID is a
        ' plain LONG with no foreign key, so nothing in the file requires a matching row in
        ' tblCensusInfo.
        objDb.command_text("create table `tblCensusData` (`Serial` COUNTER,`CensusID` LONG,`Sex` TEXT(5),`Total` SINGLE,`Minority` SINGLE,`Black` SINGLE,`Hispanic` SINGLE,`AmIn` SINGLE,`Asian` SINGLE,`White` SINGLE,`Other` SINGLE,`Weight` SINGLE, constraint `PK__tblCensusData__060DEAE8` primary key (`Serial`) );", True)
        objDb.execute_non_query()

        ' Holds three repeated column groups, suffixed 1, 2 and 3, each with a sex column followed
        ' by the totals. tblCensusDataHistory, created further down, has the same groups plus a
        ' Weight column, so compare the two definitions when changing either.
        objDb.command_text("create table `tblCensusDataImport` (`Serial` COUNTER,`JGCode` TEXT(8),`CensusArea` TEXT(200),`Sex1` TEXT(5),`Total1` SINGLE,`Minority1` SINGLE,`Black1` SINGLE,`Hispanic1` SINGLE,`AmIn1` SINGLE,`Asian1` SINGLE,`White1` SINGLE,`Other1` SINGLE,`Sex2` TEXT(5),`Total2` SINGLE,`Minority2` SINGLE,`Black2` SINGLE,`Hispanic2` SINGLE,`AmIn2` SINGLE,`Asian2` SINGLE,`White2` SINGLE,`Other2` SINGLE,`Sex3` TEXT(5),`Total3` SINGLE,`Minority3` SINGLE,`Black3` SINGLE,`Hispanic3` SINGLE,`AmIn3` SINGLE,`Asian3` SINGLE,`White3` SINGLE,`Other3` SINGLE, constraint `PK__tblCensusDataImp__09DE7BCC` primary key (`Serial`) );", True)
        objDb.execute_non_query()

        ' CensusID is the whole key, so each CensusID names exactly one row of area, job group and
        ' period. tblCensusData rows refer to it by value only.
        objDb.command_text("create table `tblCensusInfo` (`PeriodID` LONG,`Area` TEXT(200),`JobGroupCode` TEXT(8),`CensusID` LONG,`CensusSource` LONGTEXT, constraint `PK__tblCensusInfo__0BC6C43E` primary key (`CensusID`) );", True)
        objDb.execute_non_query()

        ' One company row per PeriodID.
        objDb.command_text("create table `tblCompanyInfo` (`Company_Name` TEXT(85),`Company_Address` TEXT(100),`Company_City` TEXT(50),`Company_State` TEXT(150),`Company_ZipCode` TEXT(8),`LastAAPYearStarted` TEXT(100),`LastAAPYearEnded` TEXT(100),`Company_LogoPath` LONGTEXT,`PeriodID` LONG,`Use_NextAAP` TEXT(2),`BussinessUnitCode` TEXT(10), constraint `PK__tblCompanyInfo__0EA330E9` primary key (`PeriodID`) );", True)
        objDb.execute_non_query()

        ' The table has no key, so nothing stops two rows from sharing ContentID and PeriodID. The
        ' contents resets in Verify_Version avoid duplicates only by deleting every row before
        ' inserting their lists.
        objDb.command_text("create table `tblContents` (`ContentID` TEXT(7),`Description` LONGTEXT,`Description_File` LONGTEXT,`PeriodID` LONG);", True)
        objDb.execute_non_query()

        ' The table has no key. The steps guarded by 18 and 25 in Verify_Version empty it
        ' completely, so rows stored here in an older file do not survive an upgrade past those
        ' revisions.
        objDb.command_text("create table `tblCensusSource` (`PeriodId` LONG,`CensusSource` LONGTEXT);", True)
        objDb.execute_non_query()

        ' RowID is the key, so the same EmpID may appear in several rows.
        objDb.command_text("create table `tblEmployee` (`RowID` COUNTER, `EmpID` TEXT(40),`Emp_Gender` TEXT(2),`Emp_Race` TEXT(1),`Emp_JobTitle` TEXT(50),`Emp_JobGroupCode` TEXT(8),`Emp_Department` TEXT(60),`Emp_HourlyRate` NUMERIC(28,2),`Emp_PayGrade` TEXT(15),`Emp_CorporateInit` TEXT(2),`Emp_DateofHire` DATETIME,`Emp_Date_CurJob` DATETIME,`PeriodID` LONG, constraint `Row_PK` primary key (`RowID`));", True)
        objDb.execute_non_query()

        ' All three columns form the key, so one job group may list several feeder groups per
        ' period, but never the same one twice.
        objDb.command_text("create table `tblFeederJobs` (`JobGroupCode` TEXT(8),`Feedergroup` TEXT(8),`PeriodID` LONG, constraint `PK__tblFeederJobs` primary key (`JobGroupCode`, `PeriodID`, `Feedergroup`) );", True)
        objDb.execute_non_query()

        ' Disability is part of the key, so one job group and period can hold several rows that
        ' differ only in that value.
        objDb.command_text("create table `TblStep14Jobs` (`JobGroupCode` TEXT(8),`Disability` SINGLE,`PeriodID` LONG, constraint `PK__TblStep14Jobs` primary key (`JobGroupCode`, `PeriodID`, `Disability`) );", True)
        objDb.execute_non_query()

        ' The layout must equal what the upgrade steps in Verify_Version produce for older files,
        ' including Notes and the per-race count columns. A column added here needs a matching
        ' step there.
        objDb.command_text("create table `tblImpactAnalysisHiring` (`JobGroupCode` TEXT(8),`PeriodID` LONG,`Applicant_Job_Total` SINGLE,`Applicant_Job_Male` SINGLE,`Applicant_Job_Female` SINGLE,`Applicant_Job_SexUnknown` SINGLE,`Applicant_Job_NonMinorities` SINGLE,`Applicant_Job_Minorities` SINGLE,`Applicant_Job_RaceUnknown` SINGLE, `External_Hires_Total` SINGLE,`External_Hires_Males` SINGLE,`External_Hires_Female` SINGLE,`External_Hires_NonMinorities` SINGLE,`External_Hires_Minorities` SINGLE,`External_Hires_RaceUnknown` SINGLE, `Applicant_Pool_Male` TEXT(10),`Applicant_Pool_Females` TEXT(10),`Applicant_Pool_NonMinorities` TEXT(10),`Applicant_Pool_Minorities` TEXT(10),`Applicant_Pool_RaceUnknown` TEXT(10),`Rate_of_Hire_Total` TEXT(10),`Rate_of_Hire_Male` TEXT(10),`Rate_of_Hire_Female` TEXT(10),`Rate_of_Hire_SexUnknown` TEXT(10),`Rate_of_Hire_NonMinorities` TEXT(10),`Rate_of_Hire_Minorities` TEXT(10),`Rate_of_Hire_RaceUnknown` TEXT(10),`Adverse_impct_White` TEXT(10),`Adverse_impct_Minorities` TEXT(10),`Standard_deviation_white` TEXT(7),`Standard_deviation_Minorities` TEXT(7), `Notes` TEXT(250), `Applicant_White_W_1` INTEGER, `Applicant_BlackorAfricanAmerican_B_1` INTEGER, `Applicant_HispanicorLatino_H_1` INTEGER, `Applicant_AsianPacificIslander_A_1` INTEGER, `Applicant_NativeHawaiian_I_1` INTEGER, `Applicant_AmericanIndian_AlaskanNative_N_1` INTEGER, `Applicant_TwoorMoreRaces_T_1` INTEGER, `Hire_White_W_1` INTEGER,`Hire_BlackorAfricanAmerican_B_1` INTEGER,`Hire_HispanicorLatino_H_1` INTEGER,`Hire_AsianPacificIslander_A_1` INTEGER, `Hire_NativeHawaiian_I_1` INTEGER, `Hire_AmericanIndian_AlaskanNative_N_1` INTEGER, `Hire_TwoorMoreRaces_T_1` INTEGER, constraint `PK__tblImpactAnalysi__182C9B23` primary key (`PeriodID`, `JobGroupCode`) );", True)
        objDb.execute_non_query()

        ' Race count columns here end in _2, those of the hiring table in _1, and those of the
        ' termination table in _3. The step guarded by 20 adds the same names with the same
        ' suffixes, so a new column needs the same suffix in both places.
        objDb.command_text("create table `tblImpactAnalysisPromotion` (`JobGroupCode` TEXT(8),`totalemployee` SINGLE,`maleemployee` SINGLE,`femaleemployee` SINGLE,`nonminorityemployee` SINGLE,`minorityemployee` SINGLE,`totalpromotion` SINGLE,`malepromotion` SINGLE,`femalepromotion` SINGLE,`nonminoritypromotion` SINGLE,`minoritypromotion` SINGLE,`malepromotionpercentage` TEXT(10),`femalepromotionpercentage` TEXT(10),`nonminoritypromotionpercentage` TEXT(10),`minoritypromotionpercentage` TEXT(10),`totalrateofpromotion` TEXT(10),`malerateofpromotion` TEXT(10),`femalerateofpromotion` TEXT(10),`nonminorityrateofpromotion` TEXT(10),`minorityrateofpromotion` TEXT(10),`impactratio1` TEXT(10),`impactratio2` TEXT(10),`standarddeviation1` TEXT(10),`standarddeviation2` TEXT(10),`PeriodID` LONG, `Notes` TEXT(250), `Promotion_White_W_2` INTEGER,`Promotion_BlackorAfricanAmerican_B_2` INTEGER,`Promotion_HispanicorLatino_H_2` INTEGER,`Promotion_AsianPacificIslander_A_2` INTEGER,`Promotion_NativeHawaiian_I_2` INTEGER,`Promotion_AmericanIndian_AlaskanNative_N_2` INTEGER,`Promotion_TwoorMoreRaces_T_2` INTEGER, `Promoted_White_W_2` INTEGER,`Promoted_BlackorAfricanAmerican_B_2` INTEGER,`Promoted_HispanicorLatino_H_2` INTEGER,`Promoted_AsianPacificIslander_A_2` INTEGER,`Promoted_NativeHawaiian_I_2` INTEGER,`Promoted_AmericanIndian_AlaskanNative_N_2` INTEGER,`Promoted_TwoorMoreRaces_T_2` INTEGER, constraint `PK__tblImpactAnalysi__1A14E395` primary key (`PeriodID`, `JobGroupCode`) );", True)
        objDb.execute_non_query()

        ' Same columns as tblImpactAnalysisPromotion. Changes to one belong in both, in this
        ' method and in the upgrade steps alike.
        objDb.command_text("create table `tblImpactAnalysisPromotion85` (`JobGroupCode` TEXT(8),`totalemployee` SINGLE,`maleemployee` SINGLE,`femaleemployee` SINGLE,`nonminorityemployee` SINGLE,`minorityemployee` SINGLE,`totalpromotion` SINGLE,`malepromotion` SINGLE,`femalepromotion` SINGLE,`nonminoritypromotion` SINGLE,`minoritypromotion` SINGLE,`malepromotionpercentage` TEXT(10),`femalepromotionpercentage` TEXT(10),`nonminoritypromotionpercentage` TEXT(10),`minoritypromotionpercentage` TEXT(10),`totalrateofpromotion` TEXT(10),`malerateofpromotion` TEXT(10),`femalerateofpromotion` TEXT(10),`nonminorityrateofpromotion` TEXT(10),`minorityrateofpromotion` TEXT(10),`impactratio1` TEXT(10),`impactratio2` TEXT(10),`standarddeviation1` TEXT(10),`standarddeviation2` TEXT(10),`PeriodID` LONG, `Notes` TEXT(250), `Promotion_White_W_2` INTEGER,`Promotion_BlackorAfricanAmerican_B_2` INTEGER,`Promotion_HispanicorLatino_H_2` INTEGER,`Promotion_AsianPacificIslander_A_2` INTEGER,`Promotion_NativeHawaiian_I_2` INTEGER,`Promotion_AmericanIndian_AlaskanNative_N_2` INTEGER,`Promotion_TwoorMoreRaces_T_2` INTEGER, `Promoted_White_W_2` INTEGER,`Promoted_BlackorAfricanAmerican_B_2` INTEGER,`Promoted_HispanicorLatino_H_2` INTEGER,`Promoted_AsianPacificIslander_A_2` INTEGER,`Promoted_NativeHawaiian_I_2` INTEGER,`Promoted_AmericanIndian_AlaskanNative_N_2` INTEGER,`Promoted_TwoorMoreRaces_T_2` INTEGER, constraint `PK__tblImpactAnalysi__1A14E385` primary key (`PeriodID`, `JobGroupCode`) );", True)
        objDb.execute_non_query()

        ' The two standard deviation columns here are TEXT(10), while the hiring table uses
        ' TEXT(7) for its two. When a column definition is copied between these tables, check its
        ' width.
        objDb.command_text("create table `tblImpactAnalysisTermination` (`JobGroupCode` TEXT(8),`PeriodID` LONG,`Termination_Job_Total_Employee` SINGLE,`Termination_Job_Male_Employee` SINGLE,`Termination_Job_Female_Employee` SINGLE,`Termination_Job_NonMinorities_Employee` SINGLE,`Termination_Job_Minorities_Employee` SINGLE, `Termination_White_W_3` INTEGER,`Termination_BlackorAfricanAmerican_B_3` INTEGER,`Termination_HispanicorLatino_H_3` INTEGER,`Termination_AsianPacificIslander_A_3` INTEGER,`Termination_NativeHawaiian_I_3` INTEGER,`Termination_AmericanIndian_AlaskanNative_N_3` INTEGER,`Termination_TwoorMoreRaces_T_3` INTEGER, `Terminated_Total` SINGLE,`Terminated_Males` SINGLE,`Terminated_Female` SINGLE,`Terminated_NonMinorities` SINGLE,`Terminated_Minorities` SINGLE, `Terminated_White_W_3` INTEGER,`Terminated_BlackorAfricanAmerican_B_3` INTEGER,`Terminated_HispanicorLatino_H_3` INTEGER,`Terminated_AsianPacificIslander_A_3` INTEGER,`Terminated_NativeHawaiian_I_3` INTEGER,`Terminated_AmericanIndian_AlaskanNative_N_3` INTEGER,`Terminated_TwoorMoreRaces_T_3` INTEGER, `Termination_Pool_Male_Per` TEXT(10),`Termination_Pool_Females_Per` TEXT(10),`Termination_Pool_NonMinorities_Per` TEXT(10),`Termination_Pool_Minorities_Per` TEXT(10),`Rate_of_Termination_Total` TEXT(10),`Rate_of_Termination_Male` TEXT(10),`Rate_of_Termination_Female` TEXT(10),`Rate_of_Termination_NonMinorities` TEXT(10),`Rate_of_Termination_Minorities` TEXT(10),`Adverse_impct_White` TEXT(10),`Adverse_impct_Minorities` TEXT(10),`Standard_deviation_white` TEXT(10),`Standard_deviation_Minorities` TEXT(10), `Notes` TEXT(250), constraint `PK__tblImpactAnalysi__1BFD2C07` primary key (`PeriodID`, `JobGroupCode`) );", True)
        objDb.execute_non_query()

        ' One narrative row per PeriodID. The last eleven columns, Total_applicants through
        ' EntireWorkforce, are the ones the step guarded by 26 adds to older files. New files
        ' never receive the 0 and 7 values that step writes, because the table is empty when it is
        ' created here.
        objDb.command_text("create table `tblNarativies` (`CurrentYear` TEXT(50),`HdQtrAdd` TEXT(200),`DunBradStreetNo` TEXT(50),`FederalNo` TEXT(50),`EEO1No` TEXT(50),`BriefDescription` LONGTEXT,`NameOfficer` TEXT(150),`Preposition` TEXT(5),`JobTitleMgr` TEXT(100),`ListOFAgencies` LONGTEXT,`PeriodID` LONG,`HdQtrCity` TEXT(200),`HdQtrState` TEXT(150),`HdQtrZipCode` TEXT(10),`EstablishmentEEO1No` TEXT(50),`Total_applicants` LONG,`Total_veterans` LONG,`Total_hires` LONG,`Total_hires_veterans` LONG,`VEVRAA` SINGLE, Total_applicants_disabled LONG, Total_disabled LONG, Total_hires_14 LONG, Total_hires_disabled LONG, WorkforceTarget SINGLE, EntireWorkforce SINGLE, constraint `PK__tblNarativies__1FCDBCEB` primary key (`PeriodID`) );", True)
        objDb.execute_non_query()

        ' The table has no key, so a department may have several action plan rows in the same
        ' period.
        objDb.command_text("create table `tblDeptActionPlan` (`Department` TEXT(50),`ActionPlan` LONGTEXT,`PeriodID` LONG);", True)
        objDb.execute_non_query()

        ' Single text column with no key. It holds the one row seeded just below, and nothing
        ' stops more rows from being added.
        objDb.command_text("create table `tblWorkFootnote` (`WorkFootnote` TEXT(250));", True)
        objDb.execute_non_query()
        ' Seeds the single footnote row. Footnote changes in Verify_Version use Update, which
        ' affects only rows that already exist, so this row must be present.
        objDb.command_text("INSERT INTO `tblWorkFootnote` (`WorkFootnote`) VALUES ('');", True)
        ' A new file starts with an empty footnote. Because it is created at 1.0.28, the step
        ' guarded by 4 in Verify_Version, which fills an empty footnote with a default, never runs
        ' for it. The footnote therefore stays empty until the user sets one.
        objDb.execute_non_query()

        ' The table has no key. The step guarded by 5 keeps one row per code by looking the code
        ' up before it inserts.
        objDb.command_text("create table `HistoryJobGroup` (`JobGroupCode` TEXT(8),`JobGroupName` TEXT(100));", True)
        objDb.execute_non_query()

        ' Same three column groups as tblCensusDataImport, with an extra Weight column at the end.
        ' Serial is again an autonumber key.
        objDb.command_text("create table `tblCensusDataHistory` (`Serial` COUNTER,`JGCode` TEXT(8),`CensusArea` TEXT(200),`Sex1` TEXT(5),`Total1` SINGLE,`Minority1` SINGLE,`Black1` SINGLE,`Hispanic1` SINGLE,`AmIn1` SINGLE,`Asian1` SINGLE,`White1` SINGLE,`Other1` SINGLE,`Sex2` TEXT(5),`Total2` SINGLE,`Minority2` SINGLE,`Black2` SINGLE,`Hispanic2` SINGLE,`AmIn2` SINGLE,`Asian2` SINGLE,`White2` SINGLE,`Other2` SINGLE,`Sex3` TEXT(5),`Total3` SINGLE,`Minority3` SINGLE,`Black3` SINGLE,`Hispanic3` SINGLE,`AmIn3` SINGLE,`Asian3` SINGLE,`White3` SINGLE,`Other3` SINGLE,`Weight` SINGLE, constraint `PK__tblCensusDataHis__07F6335A` primary key (`Serial`) );", True)
        objDb.execute_non_query()


        ' Default contents rows use PeriodID 0. Sub-entries carry three leading spaces inside
        ' ContentID ('   a'), so any lookup by ContentID must include those spaces. This list must
        ' match the final reset step in Verify_Version.
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Summary 11246 Narrative','Executive Summary 11246 Narrative' ,0 );", True)
        ' Twenty rows in all: entry 1 with sub-entries a to g, then entries 2 to 13. Each
        ' sub-entry's Description_File equals entry 1's, while each top entry names itself.
        ' ContentID is text, so sorting by it puts '10' through '13' before '2'.
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Summary 11246 Narrative' ,0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Summary 11246 Narrative',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Summary 11246 Narrative',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Summary 11246 Narrative',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Job Group Analysis','Executive Summary 11246 Narrative',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','How Availability and Placement Targets Were Determined','Executive Summary 11246 Narrative',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Identification of Problem Areas','Executive Summary 11246 Narrative',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
        objDb.execute_non_query()
        ' Entry 7 keeps the comma in Description_File. Some resets in Verify_Version write this
        ' file name without the comma, but the final reset there writes it with the comma,
        ' matching this list.
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring, Promotion and Termination',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Protected Veterans Affirmative Action Plan Narrative','Protected Veterans Affirmative Action Plan Narrative',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Protected Veterans Benchmark Analysis','Protected Veterans Benchmark Analysis',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Disabled Individuals Affirmative Action Plan Narrative','Disabled Individuals Affirmative Action Plan Narrative',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('11','Disabled Individuals Data Collection Metric and Utilization Analysis','Disabled Individuals Data Collection Metric and Utilization Analysis',0 );", True)
        objDb.execute_non_query()
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('12','Copy of EE0-1 and Vets-4212 Reports','Copy of EE0-1 and Vets-4212 Reports',0 );", True)
        objDb.execute_non_query()
        ' Entry 13 is the last default row, and the final reset in Verify_Version ends with the
        ' same row.
        objDb.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('13','Exhibits','Exhibits',0 );", True)
        objDb.execute_non_query()

        ' The table has no key, so the same job group and census area pair can be stored more than
        ' once.
        objDb.command_text("create table `HistoryCensusArea` (`JGCode` TEXT(8),`CensusArea` TEXT(200));", True)
        objDb.execute_non_query()

        ' The table has no key, so a job group and feeder group pair can repeat here, unlike in
        ' tblFeederJobs, whose key includes both columns.
        objDb.command_text("create table `HistoryFeederGroup` (`JGCode` TEXT(8),`FeederGroup` TEXT(8));", True)
        objDb.execute_non_query()

        ' Two indexes share the name JobGroupCode. This works because Access scopes index names to
        ' their own table.
        objDb.command_text("create index `Emp_JobGroupCode` on `tblEmployee` (`Emp_JobGroupCode` ASC);", True)
        ' The indexes come last because each one needs its table to exist already. The step
        ' guarded by 6 issues the same four statements for older files.
        objDb.execute_non_query()
        objDb.command_text("create index `JobGroupCode` on `tblCensusInfo` (`JobGroupCode` ASC);", True)
        objDb.execute_non_query()
        objDb.command_text("create index `Sex` on `tblCensusData` (`Sex` ASC);", True)
        objDb.execute_non_query()
        objDb.command_text("create index `JobGroupCode` on `tblAvlAnalysis` (`JobGroupCode` ASC);", True)
        objDb.execute_non_query()
    End Sub

    ''' <summary>
    ''' Records the first plan in a new file with PeriodID fixed at 1; PeriodStart and PeriodEnd are
    ''' left unset.
    ''' </summary>
    Public Function Insert_First_AAP(ByVal newaapname As String, ByVal DB_LOCATION As String)
        ' Opens the plan file given as DB_LOCATION and never touches the main database.
        ' Registering the plan in subAAPLocation is a separate call to Insert_Sub_AAP or
        ' Insert_Sub_AAP_For_OpenExisting.
        Dim objDbConnection As New EVRAZO_CONNECTION.DB_CONNECTION(DB_LOCATION)
        ' Needs the tblAAPPeriodInfo table created by Create_Sub_AAP_Database. Example: the name
        ' O'Brien is written into the statement as 'O''Brien'.
        objDbConnection.command_text("Insert Into tblAAPPeriodInfo(PeriodID,AAPName) values(1,'" & Replace(newaapname, "'", "''") & "')", True)
        Try
            ' Only the execution is inside the Try. Building the connection and setting the
            ' command text happen before it, so errors there reach the caller unchanged rather
            ' than as the fixed message.
            objDbConnection.execute_non_query()
        Catch ex As Exception
            ' Any failure, including a name that already exists under the AAPName key, reaches
            ' callers only as this fixed message; the original exception is not attached.
            Throw New Exception("Error in inserting data in AAPPeriodInfo.")
        End Try
    End Function

    ''' <summary>
    ''' Keeps the plan location and PeriodID in TblNextContent. Existing rows are all overwritten by
    ''' the Update, which has no Where clause; when the table is empty a single row is inserted.
    ''' Errors are discarded.
    ''' </summary>
    Public Function Insert_Location_InMainAAP(ByVal Db_Location As String, ByVal PeriodID As Integer)
        Try
            ' Works on the main database, so TblNextContent is read and written there, not in a
            ' plan file.
            Dim objDbConnection As New EVRAZO_CONNECTION.DB_CONNECTION(MAINDBLOCATION)
            ' Whole rows are read only to learn whether any exist; no column value is used.
            objDbConnection.command_text("select * from TblNextContent", True)
            Dim objdatareader As OleDbDataReader
            objdatareader = objDbConnection.execute_data_reader()
            ' Read returns True when at least one row exists. The update then covers every row, so
            ' after this call all rows hold the same Location and PeriodID.
            If objdatareader.Read() Then
                ' The reader is only used to test for a row, and it is closed on both branches
                ' before the next command runs.
                objdatareader.Close()
                ' PeriodID is joined in as a bare number with no quotes, while Db_Location is
                ' quoted and has its single quotes doubled. Example: PeriodID 3 gives PeriodID= 3
                ' in the statement.
                objDbConnection.command_text("UPDATE TblNextContent SET Location =  '" & Replace(Db_Location, "'", "''") & "',  PeriodID= " & PeriodID & "", True)
            Else
                objdatareader.Close()
                ' The insert runs only when the table was found empty. Repeated calls that start
                ' from an empty table therefore leave one row rather than adding more.
                objDbConnection.command_text("INSERT INTO TblNextContent (Location,PeriodID) VALUES ('" & Replace(Db_Location, "'", "''") & "'," & PeriodID & ")", True)
            End If
            ' One execution serves both branches; whichever command_text ran last decides whether
            ' this inserts or updates.
            objDbConnection.execute_non_query()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Updates only. When TblNextContent is empty nothing is stored, unlike
    ''' Insert_Location_InMainAAP, which inserts in that case.
    ''' </summary>
    Public Function Update_Location_InMainAAP(ByVal Db_Location As String, ByVal PeriodID As Integer)
        Try
            Dim objDbConnection As New EVRAZO_CONNECTION.DB_CONNECTION(MAINDBLOCATION)
            ' The Update text matches the one in Insert_Location_InMainAAP, including the missing
            ' Where clause, so keep the two statements alike.
            objDbConnection.command_text("UPDATE TblNextContent SET Location =  '" & Replace(Db_Location, "'", "''") & "', PeriodID= " & PeriodID & "", True)
            objDbConnection.execute_non_query()
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Returns an open reader over TblNextContent that the caller must close. On an exception the
    ''' function ends without a Return and yields Nothing.
    ''' </summary>
    Public Function Check_Location() As OleDbDataReader
        Try
            Dim objDbConnection As New EVRAZO_CONNECTION.DB_CONNECTION(MAINDBLOCATION)
            ' Selects every column of every row with no ORDER BY. After either location method has
            ' written, all rows carry the same Location and PeriodID, so the first row read
            ' already holds them.
            objDbConnection.command_text("SELECT *  FROM TblNextContent", True)
            Dim objdatareader As OleDbDataReader
            ' The reader is returned still open, and the connection object that produced it is not
            ' returned with it.
            objdatareader = objDbConnection.execute_data_reader()
            Return objdatareader
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Removes every row of TblNextContent; errors are discarded.
    ''' </summary>
    Public Function Delete_Location()
        Try
            Dim objDbConnection As New EVRAZO_CONNECTION.DB_CONNECTION(MAINDBLOCATION)
            ' There is no Where clause. Afterwards Insert_Location_InMainAAP takes its insert
            ' branch, and Update_Location_InMainAAP changes nothing until a row is inserted again.
            objDbConnection.command_text("Delete  FROM TblNextContent", True)
            objDbConnection.execute_non_query()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Brings the plan file at Location up to schema version 1.0.28 one revision step at a time.
    ''' Returns False only when an exception escapes a step and its message is not the one matched
    ''' in the Catch block. Every other outcome returns True, including a file that needed no work
    ''' and a file whose Major or Minor is not 1.0.
    ''' </summary>
    Public Function Verify_Version(ByVal Location As String) As Boolean
        ' The result is set to False only in the Catch at the end. Every path through the Try that
        ' completes leaves it True.
        Dim Verified As Boolean = True
        ' Defaults used when _Version has no rows. The While loop then never assigns, and the file
        ' is treated as 1.0.4 and receives every step.
        Dim Major As Integer = 1
        Dim Minor As Integer = 0
        Dim Revision As Integer = 4
        Try
            ' w and v are separate connection objects for the same Location. A few steps issue
            ' their statement through w and the version update through v.
            Dim w As EVRAZO_CONNECTION.DB_CONNECTION = New EVRAZO_CONNECTION.DB_CONNECTION(Location, False)
            ' The version is read through w. Its reader is closed right after the loop below,
            ' before any step issues a statement.
            w.command_text("select * from _Version", True)

            ' If this call throws, control goes straight to the Catch at the end before any step
            ' has run.
            Dim dat As OleDbDataReader = w.execute_data_reader()
            ' When the reader is Nothing, no step runs and Verified keeps its initial True.
            If Not dat Is Nothing Then
                ' If _Version holds more than one row, the values from the last row read win. The
                ' version updates below match on Major 1 and Minor 0, so they rewrite every such
                ' row.
                While dat.Read()
                    ' Values are taken by position and converted to Integer. Example: a row (1, 0,
                    ' 20) sets Major to 1, Minor to 0 and Revision to 20.
                    Major = dat(0)
                    Minor = dat(1)
                    Revision = dat(2)
                End While
                ' Closed before v opens a second connection, and before w is used again in the
                ' steps guarded by 18, 19, 25 and 26.
                dat.Close()

                ' 1.0.28 here must equal the version seeded into _Version by
                ' Create_Sub_AAP_Database and the value written by the last step below. A file at
                ' any other Major or Minor, or at a revision above 27 such as 1.0.29, enters this
                ' branch but matches no step condition and is still reported as verified.
                If Major <> 1 Or Minor <> 0 Or Revision <> 28 Then
                    ' Created only when an upgrade may be needed, so a file at exactly 1.0.28
                    ' never opens this second connection.
                    Dim v As New EVRAZO_CONNECTION.DB_CONNECTION(Location, False)
                    ' Major, Minor and Revision are read once and never changed while the steps
                    ' run. So the first step matches only exactly 1.0.4, and every later step uses
                    ' "<=" so that a file runs every step from its own revision onward, in file
                    ' order. Example: a file read at 1.0.20 runs the steps guarded by 20, 21, 22,
                    ' 23, 24, 25, 26 and 27, and ends at 1.0.28.
                    If Major = 1 And Minor = 0 And Revision = 4 Then
                        ' Revision 4 step: sets the default footnote only when the stored one is
                        ' empty or blank, so a footnote the user already entered survives.
                        v.command_text("Select WorkFootnote From tblWorkFootnote", True)
                        ' The footnote is read through v before any write, so the decision below
                        ' uses the value stored at the start of this step.
                        Dim dat1 As OleDbDataReader = v.execute_data_reader()
                        Dim text As String
                        If dat1.Read() Then
                            ' Only the first row is read, and its value is converted to String for
                            ' the check below.
                            text = dat1("WorkFootnote")
                            dat1.Close()
                        Else
                            dat1.Close()
                            ' When tblWorkFootnote has no row, text is empty. The Update below
                            ' then runs but changes no row, because Update never inserts.
                            text = String.Empty
                        End If
                        ' Trim makes a footnote of only spaces count as empty. Example: '   '
                        ' trims to an empty string and gets the default, while ' Note' trims to
                        ' 'Note' and is kept.
                        If text.Trim() = String.Empty Then
                            ' There is no Where clause, so every footnote row gets the default.
                            ' With the single row seeded by Create_Sub_AAP_Database, that is the
                            ' one row.
                            v.command_text("Update tblWorkFootnote Set WorkFootnote='*Corporate Initiative'", True)
                            v.execute_non_query()
                        End If

                        ' Each step writes its own revision number to _Version only after its
                        ' other statements succeed. If a statement throws, the stored revision
                        ' stays at the previous step, and the next call starts again at the failed
                        ' step. Keep each version update as the last statement of its step.
                        v.command_text("Update _Version Set Revision=" & 5 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If
                    ' From here on each guard uses <= rather than =. Example: a file read at 1.0.3
                    ' skips the step above, which needs exactly 4, and starts with this one.
                    If Major = 1 And Minor = 0 And Revision <= 5 Then
                        ' Copies job groups from tblJobGroups into HistoryJobGroup. Codes missing
                        ' from the history are inserted, and codes already present get their name
                        ' refreshed. History rows whose code no longer appears in tblJobGroups are
                        ' kept.
                        Dim dscopy As New EVRAZO_CONNECTION.ADAPTER("Select * From HistoryJobGroup ORDER BY JobGroupCode ", Location)
                        Dim dscmain As New EVRAZO_CONNECTION.ADAPTER("Select * From tblJobGroups ORDER BY JobGroupCode ", Location)

                        Dim dsACopy As New DataSet
                        Dim dsAMAin As New DataSet

                        ' Both snapshots are taken once, before any write, so rows inserted by
                        ' this loop are not seen by its own look-ups.
                        dsACopy = dscopy.RETURN_FILLED_DATASET()
                        dsAMAin = dscmain.RETURN_FILLED_DATASET()

                        If Not dsAMAin Is Nothing Then
                            If dsAMAin.Tables.Count > 0 Then
                                Dim dt As DataTable = dsAMAin.Tables(0)
                                ' JobGroupCode is the key of tblJobGroups, so each code comes up
                                ' once here. That keeps the one-time snapshot in dsACopy a correct
                                ' guide. Example: tblJobGroups holds 1A Clerks and 2B Sales, and
                                ' the history holds 1A Office; 1A is renamed to Clerks and 2B is
                                ' inserted.
                                For Each dr As DataRow In dt.Rows
                                    ' DataTable.Select filter expressions use SQL-style quoting,
                                    ' so a single quote in the code is doubled here just as in the
                                    ' SQL statements.
                                    If dsACopy.Tables(0).Select("JobGroupCode='" & Replace(dr("JobGroupCode"), "'", "''") & "'", "").Length = 0 Then
                                        v.command_text("INSERT INTO HistoryJobGroup (JobGroupCode, JobGroupName) VALUES('" & Replace(dr("JobGroupCode"), "'", "''") & "', '" & Replace(dr("JobGroupName"), "'", "''") & "');", True)
                                        v.execute_NonQueryTransactional()
                                    Else
                                        v.command_text("Update HistoryJobGroup set JobGroupName='" & Replace(dr("JobGroupName"), "'", "''") & "' where JobGroupCode='" & Replace(dr("JobGroupCode"), "'", "''") & "';", True)
                                        v.execute_NonQueryTransactional()
                                    End If
                                Next
                            End If
                        End If
                        ' Reached even when no row was copied, so a file with an empty
                        ' tblJobGroups still moves to revision 6.
                        v.command_text("Update _Version Set Revision=" & 6 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()

                    End If
                    ' Creates the same four indexes that Create_Sub_AAP_Database adds for new
                    ' files.
                    If Major = 1 And Minor = 0 And Revision <= 6 Then
                        v.command_text("create index `Emp_JobGroupCode` on `tblEmployee` (`Emp_JobGroupCode` ASC);", True)
                        v.execute_non_query()

                        v.command_text("create index `JobGroupCode` on `tblCensusInfo` (`JobGroupCode` ASC);", True)
                        v.execute_non_query()

                        v.command_text("create index `Sex` on `tblCensusData` (`Sex` ASC);", True)
                        v.execute_non_query()

                        v.command_text("create index `JobGroupCode` on `tblAvlAnalysis` (`JobGroupCode` ASC);", True)
                        v.execute_non_query()

                        ' Reached only after all four indexes were created; otherwise the revision
                        ' stays at 6.
                        v.command_text("Update _Version Set Revision=" & 7 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If
                    If Major = 1 And Minor = 0 And Revision <= 7 Then
                        ' Adds Notes to all three impact analysis tables. New files already have
                        ' the column from Create_Sub_AAP_Database.
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Notes TEXT(250)", True)
                        v.execute_non_query()

                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Notes TEXT(250)", True)
                        v.execute_non_query()

                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Notes TEXT(250)", True)
                        v.execute_non_query()

                        v.command_text("Update _Version Set Revision=" & 8 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If
                    If Major = 1 And Minor = 0 And Revision <= 8 Then

                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Notes TEXT(250);", True)
                        v.execute_non_query()

                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Notes TEXT(250);", True)
                        v.execute_non_query()

                        v.command_text("Update _Version Set Revision=" & 9 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()

                    End If

                    If Major = 1 And Minor = 0 And Revision <= 9 Then
                        ' Built once for this plan file before the loop, so one object serves
                        ' every deletion.
                        Dim fnc As New FUNCTIONS.AAP_Functions(1, Location)
                        Dim dread As OleDbDataReader
                        ' Collects every contents entry whose Description is exactly 'Statement of
                        ' Non-Discrimination' and passes each ContentID to Delete_TOC_Description
                        ' while the reader is still open.
                        v.command_text("SELECT ContentID FROM(tblContents) WHERE (((tblContents.Description)='Statement of Non-Discrimination'));", True)
                        ' The extra parentheses around tblContents and the Where condition do not
                        ' change the query: it returns ContentID for each row with exactly that
                        ' Description.
                        dread = v.execute_data_reader
                        While dread.Read()
                            fnc.Delete_TOC_Description(dread("ContentID"))
                        End While
                        ' IsClosed is checked so that Close is called only on a reader that is
                        ' still open when the loop ends.
                        If dread.IsClosed = False Then
                            dread.Close()
                        End If

                        ' Written after the loop, so a file with no such entry still advances to
                        ' revision 10.
                        v.command_text("Update _Version Set Revision=" & 10 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If
                    If Major = 1 And Minor = 0 And Revision <= 10 Then
                        ' Brings older files to the NUMERIC(28,2) hourly rate that
                        ' Create_Sub_AAP_Database uses.
                        v.command_text("ALTER TABLE tblEmployee ALTER COLUMN Emp_HourlyRate NUMERIC(28,2)", True)
                        v.execute_non_query()

                        v.command_text("Update _Version Set Revision=" & 11 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 11 Then
                        ' This table is created without the race columns. The step guarded by 20
                        ' adds them, so it must stay after this step. Fresh files get the full
                        ' layout from Create_Sub_AAP_Database.
                        v.command_text("create table `tblImpactAnalysisPromotion85` (`JobGroupCode` TEXT(8),`totalemployee` SINGLE,`maleemployee` SINGLE,`femaleemployee` SINGLE,`nonminorityemployee` SINGLE,`minorityemployee` SINGLE,`totalpromotion` SINGLE,`malepromotion` SINGLE,`femalepromotion` SINGLE,`nonminoritypromotion` SINGLE,`minoritypromotion` SINGLE,`malepromotionpercentage` TEXT(10),`femalepromotionpercentage` TEXT(10),`nonminoritypromotionpercentage` TEXT(10),`minoritypromotionpercentage` TEXT(10),`totalrateofpromotion` TEXT(10),`malerateofpromotion` TEXT(10),`femalerateofpromotion` TEXT(10),`nonminorityrateofpromotion` TEXT(10),`minorityrateofpromotion` TEXT(10),`impactratio1` TEXT(10),`impactratio2` TEXT(10),`standarddeviation1` TEXT(10),`standarddeviation2` TEXT(10),`PeriodID` LONG, `Notes` TEXT(250), constraint `PK__tblImpactAnalysi__1A14E385` primary key (`PeriodID`, `JobGroupCode`) );", True)
                        v.execute_non_query()
                        v.command_text("Update _Version Set Revision=" & 12 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If
                    If Major = 1 And Minor = 0 And Revision <= 12 Then
                        v.command_text("Select Count(1) From tblContents Where Description = 'Description of Workforce Analysis'", True)
                        ' Count(1) always returns one value, converted to Integer here. Example:
                        ' one matching row gives 1, and the reset below is skipped.
                        Dim count As Integer = v.execute_scalar()

                        ' The reset in this step runs only when no entry named 'Description of
                        ' Workforce Analysis' exists. A file that already has it keeps its current
                        ' contents, although later steps still reset them.
                        If count <= 0 Then
                            ' Every row is removed, whatever its PeriodID, before the eighteen
                            ' default rows below are inserted.
                            v.command_text("DELETE FROM tblContents", True)
                            v.execute_non_query()

                            ' This list has entry 1 with sub-entries a to h, then entries 2 to 10.
                            ' Later resets replace it, so a file read at 1.0.12 keeps none of
                            ' these rows once a call completes.
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Order 11246 Narrative','Executive Order 11246 Narrative' ,0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Order 11246 Narrative' ,0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Order 11246 Narrative',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Order 11246 Narrative',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Order 11246 Narrative',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Workforce Analysis','Executive Order 11246 Narrative',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','Description of Job Group Analysis','Executive Order 11246 Narrative',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','How Availability,Utilization And Placement Targets are Determined','Executive Order 11246 Narrative',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   h','Identification of Problem Areas','Executive Order 11246 Narrative',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring Promotion and Termination',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Veterans & Disabled AAP Narrative','Veterans & Disabled AAP Narrative',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Copy of EE0-1 and Vets-100 Reports','Copy of EE0-1 and Vets-100 Reports',0 );", True)
                            v.execute_non_query()
                            v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Exhibits','Exhibits',0 );", True)
                            v.execute_non_query()
                        End If

                        ' Written whether or not the reset ran, so both kinds of file move on to
                        ' revision 13.
                        v.command_text("Update _Version Set Revision=" & 13 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 13 Then
                        ' Appends a non-Null Action_Plan_M to Action_Plan_W with two Environment.NewLine
                        ' pairs embedded in the SQL literal between them. Action_Plan_M is left
                        ' unchanged. The text is appended again each time this step runs, so its
                        ' version update must follow it directly.
                        v.command_text("Update tblActionOrientedPrg set Action_Plan_W = Action_Plan_W +'" & Environment.NewLine & Environment.NewLine & "'+ Action_Plan_M Where Action_Plan_M Is Not Null", True)
                        v.execute_non_query()

                        v.command_text("Update _Version Set Revision=" & 14 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 14 Then
                        v.command_text("create table `tblOpenConection` (`RowID` COUNTER,`StringDate` TEXT(25));", True)
                        v.execute_non_query()

                        v.command_text("Update _Version Set Revision=" & 15 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    ' This guard covers revisions 15 and 16 alike; no step is guarded by 15 alone.
                    ' Example: a file at 1.0.15 skips the tblOpenConection step and runs this one,
                    ' ending the step at 1.0.17.
                    If Major = 1 And Minor = 0 And Revision <= 16 Then

                        ' DELETE has no Where clause, so every contents row is removed whatever
                        ' its PeriodID, including entries added or edited in this file. The
                        ' default list that follows replaces them.
                        v.command_text("DELETE FROM tblContents", True)
                        v.execute_non_query()

                        ' Twenty-one rows: entry 1 with sub-entries a to k, then entries 2 to 10.
                        ' Sub-entry j, Placement Target/Goals Narrative, is already filed under
                        ' Executive Order 11246 Narrative, which is the form the step guarded by
                        ' 19 gives to a row still filed under its own name.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Order 11246 Narrative','Executive Order 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality','Executive Order 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Preliminary Statement','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','About the Organization','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Equal Employment Policy Statement','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Designation of Responsibility','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','Internal Audit & Reporting System','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Description of Workforce Analysis','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   h','Description of Job Group Analysis','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   i','How Availability and Utilization are Determined','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   j','Placement Target/Goals Narrative','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   k','Identification of Problem Areas Narrative','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                        v.execute_non_query()
                        ' Entry 7 here writes its file name without the comma; the final reset
                        ' restores the comma form.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring Promotion and Termination',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Veterans & Disabled Affirmative Action Plan Narrative','Veterans & Disabled Affirmative Action Plan Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Copy of EE0-1 and Vets-100 Reports','Copy of EE0-1 and Vets-100 Reports',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Exhibits','Exhibits',0 );", True)
                        v.execute_non_query()


                        ' Written only after the delete and all twenty-one inserts succeed. If one
                        ' fails, the next call repeats this step from its DELETE, so no duplicate
                        ' rows build up.
                        v.command_text("Update _Version Set Revision=" & 17 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 17 Then
                        ' Gives WorkFootnote a width of 250, the same as the TEXT(250) used for
                        ' new files.
                        v.command_text("ALTER TABLE tblWorkFootnote ALTER COLUMN WorkFootnote varchar(250)", True)
                        v.execute_non_query()

                        v.command_text("Update _Version Set Revision=" & 18 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 18 Then
                        ' Empties tblCensusSource completely. The step guarded by 25 repeats this,
                        ' so a file read at 1.0.18 or lower has the table cleared twice in one
                        ' call.
                        w.command_text("DELETE FROM tblCensusSource", True)
                        w.execute_non_query()

                        ' The census rows are deleted through w, the connection that read
                        ' _Version, while the version is written through v; both point at the same
                        ' Location.
                        v.command_text("Update _Version Set Revision=" & 19 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()

                    End If

                    If Major = 1 And Minor = 0 And Revision <= 19 Then
                        ' Moves only the entry whose Description and Description_File are both
                        ' 'Placement Target/Goals Narrative' under the Executive Order 11246
                        ' Narrative file. Other entries and columns are untouched.
                        w.command_text("Update tblContents Set Description_File = 'Executive Order 11246 Narrative'  Where Description = 'Placement Target/Goals Narrative' And Description_File = 'Placement Target/Goals Narrative'", True)
                        w.execute_non_query()

                        ' Runs even when the Update above matched no row. That is the case after
                        ' the reset guarded by 16, whose list already files this entry under
                        ' Executive Order 11246 Narrative.
                        v.command_text("Update _Version Set Revision=" & 20 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    ' Adds the per-race applicant, hire, promotion and termination counts to the
                    ' impact analysis tables. tblImpactAnalysisPromotion85 must already exist,
                    ' which the step guarded by 11 or Create_Sub_AAP_Database ensures.
                    If Major = 1 And Minor = 0 And Revision <= 20 Then

                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_White_W_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_BlackorAfricanAmerican_B_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_HispanicorLatino_H_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_AsianPacificIslander_A_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_NativeHawaiian_I_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_AmericanIndian_AlaskanNative_N_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Applicant_TwoorMoreRaces_T_1 INTEGER;", True)
                        v.execute_non_query()

                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_White_W_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_BlackorAfricanAmerican_B_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_HispanicorLatino_H_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_AsianPacificIslander_A_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_NativeHawaiian_I_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_AmericanIndian_AlaskanNative_N_1 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisHiring ADD COLUMN Hire_TwoorMoreRaces_T_1 INTEGER;", True)
                        v.execute_non_query()

                        ' Columns added by ALTER TABLE are Null in existing rows. This sets them
                        ' to 0 so rows saved before the upgrade read as zero counts. With no rows
                        ' it changes nothing.
                        v.command_text("Update tblImpactAnalysisHiring Set `Applicant_White_W_1` = 0, `Applicant_BlackorAfricanAmerican_B_1` = 0, `Applicant_HispanicorLatino_H_1` = 0, `Applicant_AsianPacificIslander_A_1` = 0, `Applicant_NativeHawaiian_I_1` = 0, `Applicant_AmericanIndian_AlaskanNative_N_1` = 0, `Applicant_TwoorMoreRaces_T_1` =0, `Hire_White_W_1` = 0, `Hire_BlackorAfricanAmerican_B_1` = 0, `Hire_HispanicorLatino_H_1` = 0, `Hire_AsianPacificIslander_A_1` = 0, `Hire_NativeHawaiian_I_1` = 0, `Hire_AmericanIndian_AlaskanNative_N_1` = 0, `Hire_TwoorMoreRaces_T_1` = 0", True)
                        v.execute_non_query()

                        ' The promotion table follows the same pattern: seven Promotion_ columns,
                        ' seven Promoted_ columns, then one Update that sets all fourteen to 0.
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_White_W_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_BlackorAfricanAmerican_B_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_HispanicorLatino_H_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_AsianPacificIslander_A_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_NativeHawaiian_I_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_AmericanIndian_AlaskanNative_N_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promotion_TwoorMoreRaces_T_2 INTEGER;", True)
                        v.execute_non_query()

                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_White_W_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_BlackorAfricanAmerican_B_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_HispanicorLatino_H_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_AsianPacificIslander_A_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_NativeHawaiian_I_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_AmericanIndian_AlaskanNative_N_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion ADD COLUMN Promoted_TwoorMoreRaces_T_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("Update tblImpactAnalysisPromotion Set `Promotion_White_W_2` = 0, `Promotion_BlackorAfricanAmerican_B_2` = 0, `Promotion_HispanicorLatino_H_2` = 0, `Promotion_AsianPacificIslander_A_2` = 0, `Promotion_NativeHawaiian_I_2` = 0, `Promotion_AmericanIndian_AlaskanNative_N_2` = 0, `Promotion_TwoorMoreRaces_T_2` =0, `Promoted_White_W_2` = 0, `Promoted_BlackorAfricanAmerican_B_2` = 0, `Promoted_HispanicorLatino_H_2` = 0, `Promoted_AsianPacificIslander_A_2` = 0, `Promoted_NativeHawaiian_I_2` = 0, `Promoted_AmericanIndian_AlaskanNative_N_2` = 0, `Promoted_TwoorMoreRaces_T_2` = 0", True)
                        v.execute_non_query()

                        ' Termination columns come in the same two groups of seven, Termination_
                        ' and Terminated_, each name ending in _3.
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_White_W_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_BlackorAfricanAmerican_B_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_HispanicorLatino_H_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_AsianPacificIslander_A_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_NativeHawaiian_I_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_AmericanIndian_AlaskanNative_N_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Termination_TwoorMoreRaces_T_3 INTEGER;", True)
                        v.execute_non_query()

                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_White_W_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_BlackorAfricanAmerican_B_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_HispanicorLatino_H_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_AsianPacificIslander_A_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_NativeHawaiian_I_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_AmericanIndian_AlaskanNative_N_3 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisTermination ADD COLUMN Terminated_TwoorMoreRaces_T_3 INTEGER;", True)
                        v.execute_non_query()

                        v.command_text("Update tblImpactAnalysisTermination Set `Termination_White_W_3` = 0, `Termination_BlackorAfricanAmerican_B_3` = 0, `Termination_HispanicorLatino_H_3` = 0, `Termination_AsianPacificIslander_A_3` = 0, `Termination_NativeHawaiian_I_3` = 0, `Termination_AmericanIndian_AlaskanNative_N_3` = 0, `Termination_TwoorMoreRaces_T_3` =0, `Terminated_White_W_3` = 0, `Terminated_BlackorAfricanAmerican_B_3` = 0, `Terminated_HispanicorLatino_H_3` = 0, `Terminated_AsianPacificIslander_A_3` = 0, `Terminated_NativeHawaiian_I_3` = 0, `Terminated_AmericanIndian_AlaskanNative_N_3` = 0, `Terminated_TwoorMoreRaces_T_3` = 0", True)
                        v.execute_non_query()

                        ' The copy table gets exactly the columns just given to
                        ' tblImpactAnalysisPromotion, which keeps the two layouts the same as
                        ' Create_Sub_AAP_Database defines them.
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_White_W_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_BlackorAfricanAmerican_B_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_HispanicorLatino_H_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_AsianPacificIslander_A_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_NativeHawaiian_I_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_AmericanIndian_AlaskanNative_N_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promotion_TwoorMoreRaces_T_2 INTEGER;", True)
                        v.execute_non_query()

                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_White_W_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_BlackorAfricanAmerican_B_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_HispanicorLatino_H_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_AsianPacificIslander_A_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_NativeHawaiian_I_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_AmericanIndian_AlaskanNative_N_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblImpactAnalysisPromotion85 ADD COLUMN Promoted_TwoorMoreRaces_T_2 INTEGER;", True)
                        v.execute_non_query()
                        v.command_text("Update tblImpactAnalysisPromotion85 Set `Promotion_White_W_2` = 0, `Promotion_BlackorAfricanAmerican_B_2` = 0, `Promotion_HispanicorLatino_H_2` = 0, `Promotion_AsianPacificIslander_A_2` = 0, `Promotion_NativeHawaiian_I_2` = 0, `Promotion_AmericanIndian_AlaskanNative_N_2` = 0, `Promotion_TwoorMoreRaces_T_2` =0, `Promoted_White_W_2` = 0, `Promoted_BlackorAfricanAmerican_B_2` = 0, `Promoted_HispanicorLatino_H_2` = 0, `Promoted_AsianPacificIslander_A_2` = 0, `Promoted_NativeHawaiian_I_2` = 0, `Promoted_AmericanIndian_AlaskanNative_N_2` = 0, `Promoted_TwoorMoreRaces_T_2` = 0", True)
                        v.execute_non_query()

                        ' Written only after all fifty-six column additions and four updates of
                        ' this step succeed. If any of them throws, the revision stays at 20, and
                        ' the next call repeats the whole step from its first ALTER.
                        v.command_text("Update _Version Set Revision=" & 21 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If
                    ' Contents resets repeat across steps, and each later one replaces the rows of
                    ' the earlier one. Example: a file read at 1.0.21 rewrites tblContents four
                    ' times in one call, in the steps guarded by 21, 22, 23 and 27, and keeps only
                    ' the last list.
                    If Major = 1 And Minor = 0 And Revision <= 21 Then

                        v.command_text("DELETE FROM tblContents", True)
                        v.execute_non_query()

                        ' Same twenty-one rows as the reset guarded by 16, except that entry 7
                        ' keeps the comma in its file name.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Order 11246 Narrative','Executive Order 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality','Executive Order 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Preliminary Statement','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','About the Organization','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Equal Employment Policy Statement','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Designation of Responsibility','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','Internal Audit & Reporting System','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Description of Workforce Analysis','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   h','Description of Job Group Analysis','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   i','How Availability and Utilization are Determined','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   j','Placement Target/Goals Narrative','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   k','Identification of Problem Areas Narrative','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring, Promotion and Termination',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Veterans & Disabled Affirmative Action Plan Narrative','Veterans & Disabled Affirmative Action Plan Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Copy of EE0-1 and Vets-100 Reports','Copy of EE0-1 and Vets-100 Reports',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Exhibits','Exhibits',0 );", True)
                        v.execute_non_query()

                        ' Like the other resets, this version update comes after the last insert,
                        ' so a partial list is never recorded as done.
                        v.command_text("Update _Version Set Revision=" & 22 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 22 Then

                        v.command_text("DELETE FROM tblContents", True)
                        v.execute_non_query()

                        ' Twenty-one rows: entry 1 with sub-entries a to h, then entries 2 to 13.
                        ' This is the first reset in this method to go beyond entry 10.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Order 11246 Narrative','Executive Order 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Order 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Workforce Analysis','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','Description of Job Group Analysis','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','How Availability,Utilization And Placement Targets are Determined','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   h','Identification of Problem Areas','Executive Order 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                        v.execute_non_query()
                        ' Entry 7 is again written without the comma in its file name.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring Promotion and Termination',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Protected Veterans Affirmative Action Plan Narrative','Protected Veterans Affirmative Action Plan Narrative',0 );", True)
                        v.execute_non_query()
                        ' Entry 9 differs from the final list, which names it Protected Veterans
                        ' Benchmark Analysis.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Protected Veterans Data Collection Metric and Utilization Analysis','Protected Veterans Data Collection Metric and Utilization Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Disabled Individuals Affirmative Action Plan Narrative','Disabled Individuals Affirmative Action Plan Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('11','Disabled Individuals Data Collection Metric and Utilization Analysis','Disabled Individuals Data Collection Metric and Utilization Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('12','Copy of EE0-1 and Vets-4212 Reports','Copy of EE0-1 and Vets-4212 Reports',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('13','Exhibits','Exhibits',0 );", True)
                        v.execute_non_query()
                        v.command_text("Update _Version Set Revision=" & 23 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 23 Then

                        v.command_text("DELETE FROM tblContents", True)
                        v.execute_non_query()

                        ' Same rows and order as the final reset guarded by 27, except entry 9,
                        ' which here is Protected Veterans Data Collection Metric and Utilization
                        ' Analysis.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Summary 11246 Narrative','Executive Summary 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Summary 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Job Group Analysis','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','How Availability and Placement Targets Were Determined','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Identification of Problem Areas','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring, Promotion and Termination',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Protected Veterans Affirmative Action Plan Narrative','Protected Veterans Affirmative Action Plan Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Protected Veterans Data Collection Metric and Utilization Analysis','Protected Veterans Data Collection Metric and Utilization Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Disabled Individuals Affirmative Action Plan Narrative','Disabled Individuals Affirmative Action Plan Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('11','Disabled Individuals Data Collection Metric and Utilization Analysis','Disabled Individuals Data Collection Metric and Utilization Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('12','Copy of EE0-1 and Vets-4212 Reports','Copy of EE0-1 and Vets-4212 Reports',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('13','Exhibits','Exhibits',0 );", True)
                        v.execute_non_query()

                        v.command_text("Update _Version Set Revision=" & 24 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 24 Then
                        ' Matches the TEXT(60) width of Emp_Department in new files.
                        v.command_text("ALTER TABLE tblEmployee ALTER COLUMN Emp_Department TEXT(60)", True)
                        v.execute_non_query()

                        ' Reached only after the column change succeeds; if it throws, the file
                        ' stays at revision 24.
                        v.command_text("Update _Version Set Revision=" & 25 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 25 Then

                        w.command_text("DELETE FROM tblCensusSource", True)
                        w.execute_non_query()

                        v.command_text("Update _Version Set Revision=" & 26 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    If Major = 1 And Minor = 0 And Revision <= 26 Then

                        ' These columns match the last six in the tblNarativies definition in
                        ' Create_Sub_AAP_Database. The two places must list the same names and
                        ' types.
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_applicants LONG;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_veterans LONG;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_hires LONG;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_hires_veterans LONG;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN VEVRAA SINGLE;", True)
                        v.execute_non_query()

                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_applicants_disabled LONG;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_disabled LONG;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_hires_14 LONG;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN Total_hires_disabled LONG;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN WorkforceTarget SINGLE;", True)
                        v.execute_non_query()
                        v.command_text("ALTER TABLE tblNarativies ADD COLUMN EntireWorkforce SINGLE;", True)
                        v.execute_non_query()

                        ' Gives zero to the five columns added first. The six added after them get
                        ' their values in the Update that follows.
                        v.command_text("Update tblNarativies Set  `Total_applicants` = 0, `Total_veterans` = 0, `Total_hires` = 0, `Total_hires_veterans` = 0, `VEVRAA` = 0", True)
                        v.execute_non_query()
                        ' Existing rows get WorkforceTarget = 7 and zero for the other new
                        ' columns. Rows inserted later get whatever their own insert supplies.
                        v.command_text("Update tblNarativies Set  `Total_applicants_disabled` = 0, `Total_disabled` = 0, `Total_hires_14` = 0, `Total_hires_disabled` = 0, `WorkforceTarget` = 7, `EntireWorkforce` = 0", True)
                        v.execute_non_query()

                        ' Adds the table that Create_Sub_AAP_Database defines for new files. Both
                        ' definitions must stay the same.
                        w.command_text("create table `TblStep14Jobs` (`JobGroupCode` TEXT(8),`Disability` SINGLE,`PeriodID` LONG, constraint `PK__TblStep14Jobs` primary key (`JobGroupCode`, `PeriodID`, `Disability`) );", True)
                        ' Issued through w, while the version update that closes the step goes
                        ' through v.
                        w.execute_non_query()

                        ' Written after the column additions, both updates and the new table. A
                        ' failure in any of them leaves the file at revision 26.
                        v.command_text("Update _Version Set Revision=" & 27 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()

                    End If

                    ' Final contents reset. This list must stay identical to the one inserted by
                    ' Create_Sub_AAP_Database, so upgraded and newly created files end with the
                    ' same table of contents.
                    If Major = 1 And Minor = 0 And Revision <= 27 Then

                        v.command_text("DELETE FROM tblContents", True)
                        v.execute_non_query()

                        ' Twenty rows: entry 1 with sub-entries a to g, then entries 2 to 13.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('1','Executive Summary 11246 Narrative','Executive Summary 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   a','Confidentiality and Preliminary Statement','Executive Summary 11246 Narrative' ,0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   b','Company Summary','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   c','Designation of Responsibility','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   d','Internal Audit and Reporting Systems','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   e','Description of Job Group Analysis','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   f','How Availability and Placement Targets Were Determined','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('   g','Identification of Problem Areas','Executive Summary 11246 Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('2','The Workforce Analysis','The Workforce Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('3','The Job Group Analysis','The Job Group Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('4','Current Availability,Utilization and Placements Target Analysis','Current Availability,Utilization and Placements Target Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('5','Action Oriented Programs','Action Oriented Programs',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('6','Prior Year Progress','Prior Year Progress',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('7','Impact Analysis for Hiring, Promotion and Termination','Impact Analysis for Hiring, Promotion and Termination',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`,`PeriodID`) VALUES  ('8','Protected Veterans Affirmative Action Plan Narrative','Protected Veterans Affirmative Action Plan Narrative',0 );", True)
                        v.execute_non_query()
                        ' Entry 9 is the only row that differs from the list in the step guarded
                        ' by 23.
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('9','Protected Veterans Benchmark Analysis','Protected Veterans Benchmark Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('10','Disabled Individuals Affirmative Action Plan Narrative','Disabled Individuals Affirmative Action Plan Narrative',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('11','Disabled Individuals Data Collection Metric and Utilization Analysis','Disabled Individuals Data Collection Metric and Utilization Analysis',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('12','Copy of EE0-1 and Vets-4212 Reports','Copy of EE0-1 and Vets-4212 Reports',0 );", True)
                        v.execute_non_query()
                        v.command_text("INSERT INTO `tblContents` (`ContentID`, `Description`, `Description_File`, `PeriodID`) VALUES ('13','Exhibits','Exhibits',0 );", True)
                        v.execute_non_query()

                        ' The last write of the method. Once it succeeds, the next call reads
                        ' 1.0.28 and skips every step.
                        v.command_text("Update _Version Set Revision=" & 28 & "  Where Major=" & 1 & " And Minor=" & 0, True)
                        v.execute_non_query()
                    End If

                    ' The value is already True from its initialisation, so neither this
                    ' assignment nor the one in the Else branch changes the result.
                    Verified = True
                Else
                    Verified = True
                End If
            End If

        Catch ex As Exception
            ' Only an exception carrying exactly this message counts as verified; the comparison
            ' is on the full message text. Steps that completed before the exception keep their
            ' _Version update, so the file stays partly upgraded and resumes at the next call.
            If ex.Message = "Invalid attempt to call Read when reader is closed." Then
                ' Example: an exception with exactly this text returns True, while the same words
                ' with different case or without the final period return False.
                Verified = True
            Else
                ' Any other exception message leads here, and the caller receives False.
                Verified = False
            End If
        End Try
        ' A True result does not show how many steps ran or whether any ran at all, only that no
        ' exception other than the one matched above escaped.
        Return Verified
    End Function
End Class
