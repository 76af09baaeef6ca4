/*
 * Exercises the program's Jet-style data layer in a temporary folder: most tests first build a
 * plan file from Jet DDL and seed rows through DB_CONNECTION. They then read the file back through
 * DB_CONNECTION, ADAPTER or DB_CONNECTIONSQLITE and check the results. NewPlan must run before the
 * ADAPTER queries, which open the same plan.aap path themselves. The workbook test writes a small
 * .xlsx by hand and reads its sheets through OleDbConnection, OleDbCommand and OleDbDataAdapter as
 * if it were a Jet data source.
 */
using System;
using System.Data;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;
using EVRAZO_CONNECTION;
using Jet.OleDb;
using Xunit;

namespace EVRAZO.Tests.CS
{
    /// <summary>
    /// xUnit builds a new instance for each test and calls Dispose after it, so each test starts
    /// with its own empty folder.
    /// </summary>
    public class ConnectionTests : IDisposable
    {
        /// <summary>
        /// Format N gives 32 hex digits without dashes, so every instance gets a folder name of its
        /// own.
        /// </summary>
        private readonly string dir = Path.Combine(Path.GetTempPath(), "evrazo-conn-" + Guid.NewGuid().ToString("N"));
        private readonly string db;

        public ConnectionTests()
        {
            Directory.CreateDirectory(dir);
            // Only a path is set here; the tests reach the file through the connections and
            // adapters opened on it later.
            db = Path.Combine(dir, "plan.aap");
        }

        /// <summary>
        /// The recursive delete removes whatever a test left in the folder, whether plan.aap,
        /// plan.db or book.xlsx.
        /// </summary>
        public void Dispose() => Directory.Delete(dir, true);

        // Statements as SUBDATABASE.Create_Sub_AAP_Database sends them.
        private DB_CONNECTION NewPlan()
        {
            // The connection is returned still open so callers can go on issuing commands on it.
            // The seeded codes mix case ('1a' and '2b' against '1A' and '2B') so that later
            // queries test matching without regard to case, and E3's empty corporate initial keeps
            // it in the UCase filter.
            var c = new DB_CONNECTION(db, true);
            foreach (var sql in new[] {
                "CREATE TABLE `tblJobGroups` (`JobGroupCode` TEXT(8) , `JobGroupName` TEXT(100), `PeriodID` LONG, constraint `JobGroupCode_PK` primary key (`JobGroupCode`));",
                "create table `TblPriorYearProgressReport` ( `JobGroupCode` TEXT(8),`FemPlacementGoal` TEXT(10), `MinPlacementGoal` TEXT(10),`FemActualPlacement` SINGLE,`MinActualPlacement` SINGLE,`FemMetGoal` SINGLE,`MinMetGoal` SINGLE,`FemExpectedPlacement` SINGLE,`MinExpectedPlacement` SINGLE,`TotalPlacement` SINGLE,`PeriodID` LONG, constraint `PK__TblPriorYearProg__7D78A4E7` primary key (`PeriodID`, `JobGroupCode`) );",
                "create table `tblAvlAnalysis` (`JobGroupCode` TEXT(8),`extFactorWeight` SINGLE,`intFactorWeight` SINGLE,`PeriodId` LONG, constraint `PK__tblAvlAnalysis__0425A276` primary key (`PeriodId`, `JobGroupCode`) );",
                "create table `tblEmployee` (`RowID` COUNTER, `EmpID` TEXT(40),`Emp_Gender` TEXT(2),`Emp_Race` TEXT(1),`Emp_JobTitle` TEXT(50),`Emp_JobGroupCode` TEXT(8),`Emp_Department` TEXT(60),`Emp_HourlyRate` NUMERIC(28,2),`Emp_PayGrade` TEXT(15),`Emp_CorporateInit` TEXT(2),`Emp_DateofHire` DATETIME,`Emp_Date_CurJob` DATETIME,`PeriodID` LONG, constraint `Row_PK` primary key (`RowID`));",
                "create index `JobGroupCode` on `tblAvlAnalysis` (`JobGroupCode` ASC);",
                "create index `Emp_JobGroupCode` on `tblEmployee` (`Emp_JobGroupCode` ASC);",
                "INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)",
                "INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('2B', 'Clerks', 1)",
                "INSERT INTO TblPriorYearProgressReport (JobGroupCode, FemActualPlacement, PeriodID) VALUES ('1a', 2.5, 1)",
                "INSERT INTO TblPriorYearProgressReport (JobGroupCode, FemActualPlacement, PeriodID) VALUES ('2B', 7, 1)",
                "INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, Emp_CorporateInit, Emp_HourlyRate, PeriodID) VALUES ('E1', '2b', 'n', 12.5, 1)",
                "INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, Emp_CorporateInit, Emp_HourlyRate, PeriodID) VALUES ('E2', '1A', 'x', 9, 1)",
                "INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, Emp_CorporateInit, Emp_HourlyRate, PeriodID) VALUES ('E3', '1A', '', 9, 1)" })
            {
                // Each statement is set and run at once, in array order: the indexes need their
                // tables and the inserts need both. RowID is left out of every insert so COUNTER
                // numbers E1, E2 and E3 as 1, 2 and 3.
                c.command_text(sql, true);
                c.execute_non_query();
            }
            return c;
        }

        [Fact]
        public void NewPlanFile_TakesJetDdlAndReadsBack()
        {
            var c = NewPlan();
            // ALTER COLUMN has no SQLite form; it succeeds without change.
            c.command_text("ALTER TABLE tblEmployee ALTER COLUMN Emp_Department TEXT(60)", true);
            string err = null;
            // This overload puts any error text into err, so a null err after the call means the
            // statement ran.
            c.execute_non_query(ref err);
            Assert.Null(err);

            c.command_text("select RowID, EmpID, Emp_HourlyRate from tblEmployee order by RowID", true);
            var r = c.execute_data_reader();
            Assert.True(r.HasRows);
            Assert.True(r.Read());
            // E1 was inserted first, so COUNTER gave it 1; Convert.ToInt32 accepts the value
            // whatever integer type the reader hands back.
            Assert.Equal(1, Convert.ToInt32(r["RowID"]));
            Assert.Equal("E1", r.GetValue(1));
            // Converting to decimal lets the check hold whether NUMERIC(28,2) comes back as a
            // decimal or a double.
            Assert.Equal(12.5m, Convert.ToDecimal(r.GetValue(2)));
            // The next command closes the connection, and with it the reader left open, as callers check by IsClosed.
            c.command_text("select count(*) from tblEmployee where Emp_JobGroupCode='1a'", true);
            // E2 and E3 stored '1A', and '1a' matches both, so the count is 2; execute_scalar
            // gives its value as a string.
            Assert.Equal("2", c.execute_scalar());
            Assert.True(r.IsClosed);
            // The test expects Close not to throw on a reader that already reports IsClosed.
            r.Close();

            // Text compares as Jet does, without regard to case; SINGLE sums divide as floats.
            c.command_text("select sum(FemActualPlacement*33/100) from TblPriorYearProgressReport where JobGroupCode='2b'", true);
            // Only the 2B row matches '2b': 7*33 is 231, and 231/100 gives 2.31 only in floating
            // point, where integer division would give 2; the comparison holds to 5 decimal
            // places.
            Assert.Equal(2.31, double.Parse(c.execute_scalar()), 5);

            c.command_text("select * from tblJobGroups order by JobGroupCode", true);
            // The argument names the table in the returned DataSet, so it is looked up below as
            // Tables["tblJobGroups"].
            var ds = c.execute_dataset("tblJobGroups");
            // Ordered by code, 1A comes before 2B, hence Officials then Clerks.
            Assert.Equal(new[] { "Officials", "Clerks" }, ds.Tables["tblJobGroups"].Rows.Cast<DataRow>().Select(x => (string)x["JobGroupName"]));
            // A ? marker takes the value added after command_text.
            c.command_text("delete from tblJobGroups where JobGroupCode = ?", true);
            c.add_parameter("2b");
            // '2b' finds the row keyed '2B'; true here means a row was deleted, since an update
            // that touches no row returns false in the failing test.
            Assert.True(c.execute_non_query());
        }

        [Fact]
        public void ReportQuery_JetDerivedTableJoinAndUCase()
        {
            NewPlan();
            // ADAPTER opens its own connection from the SQL and file path. In the derived table,
            // E2's initial 'x' becomes 'X' under UCase and is dropped, while E1 ('n') and E3 ('')
            // stay, so DISTINCT leaves '2b' and '1A'. These join '2B' and '1a' in the progress
            // report and '2B' and '1A' in tblJobGroups, all without regard to case.
            var ds = new ADAPTER("SELECT *,JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN TblPriorYearProgressReport ON JGCode.JCode = TblPriorYearProgressReport.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode ORDER BY JGCode.JCode; ", db).RETURN_FILLED_DATASET();
            var rows = ds.Tables[0].Rows.Cast<DataRow>().ToList();
            // Each JobGrpCode keeps the employee row's own spelling of the code, so the second row
            // reads '2b' even though the job group is stored as '2B'.
            Assert.Equal(new[] { "1A - Officials", "2b - Clerks" }, rows.Select(x => (string)x["JobGrpCode"]));
            // rows[1] is the 2b row, whose FemActualPlacement was inserted as 7 into a SINGLE
            // column.
            Assert.Equal(7.0, Convert.ToDouble(rows[1]["FemActualPlacement"]));
        }

        [Fact]
        public void UpdateDataset_SavesFloatColumnsThroughSubquerySelect()
        {
            NewPlan();
            const string select = "Select (Select JobGroupName From TblJobGroups where TblJobGroups.JobGroupCode=TblPriorYearProgressReport.JobGroupCode) AS JobGroupName, * From TblPriorYearProgressReport ORDER BY TblPriorYearProgressReport.JobGroupCode";
            // Two rounds check that a saved value can be read back and saved again: round 0 writes
            // 9.7 and round 1 writes 10.7, so only 10.7 must survive.
            for (int round = 0; round < 2; round++)
            {
                var a = new ADAPTER(select, db);
                var t = a.RETURN_FILLED_DATASET().Tables[0];
                // Rows come in JobGroupCode order, '1a' then '2B', so row 0 is the 1a row, and its
                // subquery finds Officials under the '1A' code.
                Assert.Equal("Officials", t.Rows[0]["JobGroupName"]);
                // The value is a float stored in a SINGLE column; 10.7f widens to about
                // 10.6999998, which is why the check below compares to 5 decimal places.
                t.Rows[0]["FemActualPlacement"] = 9.7f + round;
                t.Rows[1]["MinMetGoal"] = 1.1f;
                // The save must work through a select that carries a subquery column alongside *;
                // true means it succeeded.
                Assert.True(a.UPDATE_DATASET(t));
            }
            var back = new ADAPTER(select, db).RETURN_FILLED_DATASET().Tables[0];
            Assert.Equal(10.7, Convert.ToDouble(back.Rows[0]["FemActualPlacement"]), 5);
            Assert.Equal(1.1, Convert.ToDouble(back.Rows[1]["MinMetGoal"]), 5);

            var e = new ADAPTER("select * from tblEmployee", db);
            var emp = e.RETURN_FILLED_DATASET().Tables[0];
            // The test takes row 2 to be E3, the third insert, and the check below looks that row
            // up by EmpID.
            emp.Rows[2]["Emp_DateofHire"] = new DateTime(2020, 12, 31);
            // RowID is given as null, EmpID as 'E4', and every later column is left empty; COUNTER
            // should then assign 4, the next number after 1 to 3.
            emp.Rows.Add(null, "E4");
            Assert.True(e.UPDATE_DATASET(emp));
            var c = new DB_CONNECTION(db);
            c.command_text("select Emp_DateofHire from tblEmployee where EmpID='E3'", true);
            // execute_scalar returns text, so the stored date is parsed back with DateTime.Parse
            // in the current culture.
            Assert.Equal(new DateTime(2020, 12, 31), DateTime.Parse(c.execute_scalar()));
            c.command_text("select RowID from tblEmployee where EmpID='E4'", true);
            Assert.Equal("4", c.execute_scalar());
        }

        [Fact]
        public void ExecuteUpdateDataset_SavesTheRowsChangedAfterExecuteDataset()
        {
            var c = NewPlan();
            c.command_text("select * from tblJobGroups order by JobGroupCode", true);
            var t = c.execute_dataset("tblJobGroups").Tables[0];
            t.Rows[1]["JobGroupName"] = "Sales";
            // The update relies on the command set before execute_dataset to know which table to
            // save; the test only requires a non-null result.
            Assert.NotNull(c.execute_updatedataset(t));
            c.command_text("select JobGroupName from tblJobGroups where JobGroupCode='2B'", true);
            // 2B was renamed from Clerks, and reading it back with a new command shows the change
            // reached the file.
            Assert.Equal("Sales", c.execute_scalar());

            // The same round trip runs against a plain SQLite file, whose wrapper's command_text
            // takes a single argument here.
            var s = new DB_CONNECTIONSQLITE(Path.Combine(dir, "plan.db"), true);
            s.command_text("create table tblJobGroups (JobGroupCode text primary key, JobGroupName text)");
            s.execute_non_query();
            s.command_text("insert into tblJobGroups values ('1A', 'Officials')");
            s.execute_non_query();
            s.command_text("select * from tblJobGroups");
            t = s.execute_dataset("tblJobGroups").Tables[0];
            t.Rows[0]["JobGroupName"] = "Sales";
            Assert.NotNull(s.execute_updatedataset(t));
            s.command_text("select JobGroupName from tblJobGroups");
            Assert.Equal("Sales", s.execute_scalar());
        }

        [Fact]
        public void FailingStatements_KeepTheWrapperContracts()
        {
            var c = NewPlan();
            c.command_text("select * from tblMissing", true);
            // Against a missing table, each reading call reports failure by returning null rather
            // than throwing.
            Assert.Null(c.execute_data_reader());
            Assert.Null(c.execute_scalar());
            Assert.Null(c.execute_dataset("x"));
            string err = null;
            // The ref overload returns false and puts the error text, which names the missing
            // table, into err.
            Assert.False(c.execute_non_query(ref err));
            Assert.Contains("tblMissing", err);
            c.command_text("update tblJobGroups set JobGroupName='X' where JobGroupCode='none'", true);
            // An update that matches no row also returns false, so false covers "nothing changed"
            // as well as errors.
            Assert.False(c.execute_non_query());
            c.command_text("select JobGroupName from tblJobGroups where JobGroupCode='none'", true);
            // A select that finds no row gives null, the same as a failing one.
            Assert.Null(c.execute_scalar());

            c.command_text("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('3C', 'Sales', 1)", true);
            // A committed insert gives the string "True", not a bool.
            Assert.Equal("True", c.execute_NonQueryTransactional());
            // The same key again is rolled back; the committed transaction stays on the command.
            Assert.Null(c.execute_NonQueryTransactional());
            // The Bool variant gives false for the same duplicate key.
            Assert.False(c.execute_NonQueryTransactionalBool());
            c.command_text("delete from tblJobGroups where JobGroupCode='3c'", true);
            // '3c' deletes the row stored as '3C', so true here shows the first insert stayed
            // committed through both refused attempts.
            Assert.True(c.execute_non_query());
        }

        /// <summary>
        /// A string becomes an inline-string cell (t="inlineStr"); any other value becomes a
        /// &lt;v&gt; number written in the invariant culture, so 4.5 is never written as 4,5.
        /// </summary>
        private static string Cell(string r, object v) => v is string s
            ? $"<c r=\"{r}\" t=\"inlineStr\"><is><t>{s}</t></is></c>"
            : $"<c r=\"{r}\"><v>{Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)}</v></c>";

        // A minimal workbook: one sheet per entry, rows of cells.
        private string Workbook(params (string name, object[][] rows)[] sheets)
        {
            // Each call writes the same book.xlsx, and ZipArchiveMode.Create fails if the file
            // already exists, so one test can build only one workbook.
            string path = Path.Combine(dir, "book.xlsx");
            using (var zip = ZipFile.Open(path, ZipArchiveMode.Create))
            {
                // Disposing the writer closes the entry before the next one is created, since a
                // zip in Create mode allows one open entry at a time; UTF8Encoding(false) writes
                // no byte order mark.
                void Put(string name, string xml)
                {
                    using (var w = new StreamWriter(zip.CreateEntry(name).Open(), new UTF8Encoding(false))) w.Write(xml);
                }
                const string main = "http://schemas.openxmlformats.org/spreadsheetml/2006/main";
                const string rel = "http://schemas.openxmlformats.org/officeDocument/2006/relationships";
                var ct = new StringBuilder("<?xml version=\"1.0\"?><Types xmlns=\"http://schemas.openxmlformats.org/package/2006/content-types\"><Default Extension=\"rels\" ContentType=\"application/vnd.openxmlformats-package.relationships+xml\"/><Default Extension=\"xml\" ContentType=\"application/xml\"/><Override PartName=\"/xl/workbook.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml\"/>");
                var wb = new StringBuilder($"<?xml version=\"1.0\"?><workbook xmlns=\"{main}\" xmlns:r=\"{rel}\"><sheets>");
                var wbRels = new StringBuilder("<?xml version=\"1.0\"?><Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\">");
                // Sheets are numbered from 1 so that sheetN.xml, sheetId N and relationship rIdN
                // line up, and the workbook's sheet list reaches each sheet through its rId.
                for (int i = 1; i <= sheets.Length; i++)
                {
                    ct.Append($"<Override PartName=\"/xl/worksheets/sheet{i}.xml\" ContentType=\"application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml\"/>");
                    wb.Append($"<sheet name=\"{sheets[i - 1].name}\" sheetId=\"{i}\" r:id=\"rId{i}\"/>");
                    wbRels.Append($"<Relationship Id=\"rId{i}\" Type=\"{rel}/worksheet\" Target=\"worksheets/sheet{i}.xml\"/>");
                    var data = new StringBuilder();
                    var rows = sheets[i - 1].rows;
                    for (int r = 0; r < rows.Length; r++)
                        data.Append($"<row r=\"{r + 1}\">" + string.Concat(rows[r].Select((v, k) => Cell((char)('A' + k) + (r + 1).ToString(), v))) + "</row>");
                    Put($"xl/worksheets/sheet{i}.xml", $"<?xml version=\"1.0\"?><worksheet xmlns=\"{main}\"><sheetData>{data}</sheetData></worksheet>");
                }
                // The content-types, workbook and relationship builders are closed off only here,
                // after the loop has added every sheet to them.
                Put("[Content_Types].xml", ct + "</Types>");
                Put("_rels/.rels", $"<?xml version=\"1.0\"?><Relationships xmlns=\"http://schemas.openxmlformats.org/package/2006/relationships\"><Relationship Id=\"rId1\" Type=\"{rel}/officeDocument\" Target=\"xl/workbook.xml\"/></Relationships>");
                Put("xl/workbook.xml", wb + "</sheets></workbook>");
                Put("xl/_rels/workbook.xml.rels", wbRels + "</Relationships>");
            }
            return path;
        }

        [Fact]
        public void ExcelWorkbook_SheetsFoundBySchemaAndReadThroughAdapter()
        {
            // Census has a header row and three data rows with 1A repeated; My Data has a single
            // cell and a space in its name.
            string path = Workbook(
                ("Census", new[] { new object[] { "JGCode", "Total" }, new object[] { "1A", 10 }, new object[] { "2B", 4.5 }, new object[] { "1A", 3 } }),
                ("My Data", new[] { new object[] { "x" } }));
            // As frmImportCensus opens an .xlsx.
            var conn = new OleDbConnection { ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + path + ";Extended Properties=\"Excel 12.0 Xml;Hdr=Yes;IMEX=1;\";Persist Security Info=False;" };
            conn.Open();
            var tables = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, new object[] { null, null, null, "TABLE" });
            // Sheet names come back with a trailing $, and a name with a space is wrapped in
            // single quotes. 'My Data$' is expected first, which fits an ordinal sort, because the
            // quote character comes before letters.
            Assert.Equal(new[] { "'My Data$'", "Census$" }, tables.Rows.Cast<DataRow>().Select(r => (string)r["TABLE_NAME"]));
            // The restriction names the sheet in lower case, census$, and still finds it; field 2
            // of each row is TABLE_NAME, compared here in upper case.
            var columns = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, new object[] { null, null, "census$", null });
            Assert.Equal("CENSUS$", ((string)columns.Rows[0][2]).ToUpper());
            // With Hdr=Yes the first row supplies the column names.
            Assert.Equal(new[] { "JGCode", "Total" }, columns.Rows.Cast<DataRow>().Select(r => (string)r["COLUMN_NAME"]));

            var adapter = new OleDbDataAdapter { SelectCommand = new OleDbCommand { Connection = conn, CommandText = "SELECT * FROM [Census$]" } };
            var t = new DataTable();
            adapter.Fill(t);
            Assert.Equal(3, t.Rows.Count);
            // Three data rows remain after the header, and Total must come back as a double equal
            // to 4.5, since Assert.Equal compares the two as objects.
            Assert.Equal(4.5, t.Rows[1]["Total"]);
            adapter.SelectCommand.CommandText = "SELECT distinct [JGCode] FROM [Census$]";
            var d = new DataTable();
            adapter.Fill(d);
            // DISTINCT collapses the two 1A rows into one.
            Assert.Equal(new[] { "1A", "2B" }, d.Rows.Cast<DataRow>().Select(r => (string)r[0]));
            conn.Close();

            // As Frm_Import_Promotion opens it: no header row, columns F1, F2 ….
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + path + ";Extended Properties=\"Excel 8.0;Hdr=No;IMEX=1;\";Persist Security Info=False";
            conn.Open();
            var n = new DataTable();
            // The quoted form ['My Data$'] is the name the schema listed, and with no header row
            // the single cell 'x' is row 0 of the first column.
            new OleDbDataAdapter(new OleDbCommand("SELECT * FROM ['My Data$']", conn)).Fill(n);
            Assert.Equal("x", n.Rows[0]["F1"]);
            conn.Close();
        }
    }
}
