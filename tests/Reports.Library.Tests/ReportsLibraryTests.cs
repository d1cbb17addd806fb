/*
 * Sets up a throwaway database once for all tests in ReportsLibraryTests, which xUnit shares
 * through IClassFixture, and checks the map and Surfer reports against it. The fixture finds
 * db/setup.sh by walking up from the test binaries, runs it with a name built from the process id,
 * and loads ReportsData.sql into the new database. Each test calls Connect for its own connection
 * on facility 1, executes a report, and then inspects what the report produced. For map reports
 * that is the single KML entry inside the .kmz output; for Surfer reports it is the files left in
 * the local working folder or the report's Message. Dispose removes that working folder first and
 * then drops the database.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Xml.Linq;
using SyreRa.Common;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;
using SyreRa.Reports.Library._taldara;
using Xunit;

namespace Reports.Library.Tests
{
    /// <summary>A throwaway database that db/setup.sh makes, holding ReportsData.sql; dropped
    /// with its working folder when the tests are done.</summary>
    public class ReportsDatabase : IDisposable
    {
        /// <summary>
        /// The process id keeps two test runs on the same server from creating or dropping each
        /// other's database.
        /// </summary>
        private readonly string _name = "limno_libtest_" + Process.GetCurrentProcess().Id;

        public ReportsDatabase()
        {
            // Climbs parent folders from the binaries' folder until one holds db/setup.sh, so the
            // tests run from any build output depth.
            string folder = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(folder, "db", "setup.sh"))) folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar));
            Process setup = Process.Start(new ProcessStartInfo("sh", string.Format("\"{0}\" {1}", Path.Combine(folder, "db", "setup.sh"), _name)) { UseShellExecute = false });
            // Waits for the script so the database exists before the data script is executed on
            // it.
            setup.WaitForExit();
            // The data script is read from the test output folder, not from the repository folder
            // found above.
            Open(_name).ExecuteScalar(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReportsData.sql")));
        }

        public Connection Connect()
        {
            Connection cn = Open(_name);
            // Every connection handed out is set to facility 1 before any report runs on it.
            cn.SelectFacility(1);
            return cn;
        }

        public void Dispose()
        {
            // The working folder is looked up through a connection to the test database, so it is
            // removed while that database still exists.
            Directory.Delete(Settings.GetLocalWorkingFolder(Open(_name)), true);
            // Connects to the postgres database because a database cannot be dropped from a
            // session on itself; WITH (FORCE) ends the connections the tests left open on it.
            Open("postgres").ExecuteScalar(string.Format("DROP DATABASE IF EXISTS \"{0}\" WITH (FORCE)", _name));
        }

        private static Connection Open(string database)
        {
            return new Connection(Settings.DatabaseServer, Settings.DatabasePort, Settings.DatabaseUser, Settings.DatabasePassword, database);
        }
    }

    // The map and Surfer reports, each run through its own code on the results of
    // ReportsData.sql.
    public class ReportsLibraryTests : IClassFixture<ReportsDatabase>
    {
        private readonly ReportsDatabase _db;

        public ReportsLibraryTests(ReportsDatabase db)
        {
            _db = db;
        }

        private static readonly XNamespace Kml = "http://www.opengis.net/kml/2.2";

        /// <summary>
        /// Fails with the report's own Message when there is no output; Single makes the test fail
        /// unless the .kmz archive holds exactly one entry.
        /// </summary>
        private static XDocument Document(IExecutableReport report)
        {
            Assert.True(report.Output != null, report.Message);
            Assert.EndsWith(".kmz", report.Output.Name);
            using (ZipArchive zip = new ZipArchive(new MemoryStream(report.Output.Stream.ToArray())))
            using (Stream kml = zip.Entries.Single().Open())
                return XDocument.Load(kml);
        }

        private static int Placemarks(IExecutableReport report)
        {
            // Counts only Placemark elements in the KML 2.2 namespace, anywhere in the document.
            return Document(report).Descendants(Kml + "Placemark").Count();
        }

        [Fact]
        public void GoogleEarthIsopleth_WritesAPlacemarkPerResultWithADepth()
        {
            LakeResultsIsopleth report = new LakeResultsIsopleth { Connection = _db.Connect() };
            ((IExecutableReport)report).Execute(1);

            // Sixteen is the number of placemarks this report writes for the results in
            // ReportsData.sql.
            Assert.Equal(16, Placemarks(report));
        }

        [Theory]
        [InlineData("BasicResultsIsopleth", 16)]
        [InlineData("LakeAnalysisIsopleth", 16)]
        [InlineData("LocationParametersTimeSeries", 1)]
        public void ReportsListReports_WriteTheirPlacemarks(string name, int placemarks)
        {
            // The reports are looked up by name through ReportData, as the reports list opens
            // them, rather than constructed directly.
            IExecutableReport report = (IExecutableReport)new ReportData(_db.Connect()).GetExecutableReport(name);
            report.Execute(1);

            Assert.Equal(placemarks, Placemarks(report));
        }

        [Theory]
        [InlineData("BasicResultsIsopleth")]
        [InlineData("LocationParametersTimeSeries")]
        public void ReportsListReports_PlaceEachPointAtItsStation(string name)
        {
            IExecutableReport report = (IExecutableReport)new ReportData(_db.Connect()).GetExecutableReport(name);
            report.Execute(1);

            // Stations S1 and S2 of ReportsData.sql, longitude then latitude.
            XElement[] points = Document(report).Descendants(Kml + "Point").ToArray();
            // Without this check, a report writing no points would pass the loop below vacuously.
            Assert.NotEmpty(points);
            // KML coordinates are longitude,latitude[,altitude], so only the first two fields are
            // compared; a missing coordinates element becomes an empty string and fails.
            foreach (XElement point in points)
                Assert.Contains(string.Join(",", ((string)point.Element(Kml + "coordinates") ?? "").Split(',').Take(2)), new[] { "-93.5,45.1", "-93.4,45.2" });
        }

        [Fact]
        public void SurferIsopleth_WritesItsFilesAndGridsThem()
        {
            Connection cn = _db.Connect();
            SurferClient report = new SurferClient { Connection = cn };
            // Narrows the report to the DO analyte so the written files hold only those results.
            report.Parameters.FindParameter("result_analyte").Value = "DO";
            report.Execute(1);

            Assert.Null(report.Message);
            // Takes the newest .dat, since the working folder may still hold files from an earlier
            // Surfer run.
            string dat = Directory.GetFiles(Settings.GetLocalWorkingFolder(cn), "*.dat").OrderBy(File.GetLastWriteTime).Last();
            // Oxygen at 1 and 8 m: x the day, y the depth below the surface, z the value.
            Assert.Contains(new DateTime(2020, 6, 1).ToOADate() + ",-8,9", File.ReadAllLines(dat));
            // A reading of 9 at 8 m on the sample day appears as the line "<OLE Automation
            // date>,-8,9", with depth stored as negative y; six lines are expected for DO in the
            // test data.
            Assert.Equal(6, File.ReadAllLines(dat).Length);
            Assert.True(File.Exists(Path.ChangeExtension(dat, ".bln")) && File.Exists(Path.ChangeExtension(dat, ".lvl")));
            // The other Surfer files share the .dat file's base name, and the grid must begin with
            // DSAA, the header of Surfer's ASCII grid format.
            Assert.StartsWith("DSAA", File.ReadAllText(Path.ChangeExtension(dat, ".grd")));
        }

        [Fact]
        public void SurferIsopleth_ReportsADepthThatIsNotANumber()
        {
            SurferClient report = new SurferClient { Connection = _db.Connect() };
            // A non-numeric lower depth bound should stop the report before it writes anything.
            report.Parameters.FindParameter("y_min").Value = "x";
            report.Execute(1);

            // The message names the parameter by its path, Results\Y\Min, not by its key y_min.
            Assert.Equal("Parameter 'Results\\Y\\Min': Invalid numeric argument supplied.", report.Message);
            Assert.Null(report.Output);
        }
    }
}
