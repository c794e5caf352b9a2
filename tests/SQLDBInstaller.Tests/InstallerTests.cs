using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Threading;
using Xunit;

namespace SQLDBInstaller.Tests
{
    /// <summary>
    /// The installer run as installed: from its folder (Bin) beside Data\, under the virtual display, with the database
    /// stand-in that .ci/run starts (port SQLSTANDIN_PORT or 1433). Its server path looks for the instance <machine>\TaxPro
    /// with Windows authentication, which fails with no Windows sign-in (NTLM_USER_FILE unset), then asks
    /// SqlDataSourceEnumerator, which Mono's SqlClient lacks, so here the path ends at its error report and writes no settings.
    /// </summary>
    public class InstallerTests : IDisposable
    {
        static readonly string Server = "Data Source=127.0.0.1," + (Environment.GetEnvironmentVariable("SQLSTANDIN_PORT") ?? "1433") + ";User Id=sa;Password=sa";
        readonly string App = Path.Combine(Path.GetTempPath(), "installer-" + Guid.NewGuid().ToString("N"));
        string Bin => Path.Combine(App, "Bin");

        public InstallerTests()
        {
            Directory.CreateDirectory(Bin);
            string built = Path.GetDirectoryName(typeof(TPUtility.TPUtility).Assembly.Location);
            foreach (var f in Directory.GetFiles(built))
                if (!f.EndsWith(".pdb")) File.Copy(f, Path.Combine(Bin, Path.GetFileName(f)));
            MakeMdf.Make(Server, Path.Combine(AppContext.BaseDirectory, "TaxPro EnterPrize.sql"), Path.Combine(Bin, "Data", "TaxPro EnterPrize.mdf"));
        }

        public void Dispose()
        {
            SqlConnection.ClearAllPools();
            Directory.Delete(App, true);
        }

        [Fact]
        public void InstallCopiesTheDatabaseFileAndStopsWhereNoInstanceIsFound()
        {
            var start = new ProcessStartInfo("mono", "TaxProEnterPrizeSQLDBInstaller.exe") { WorkingDirectory = Bin, UseShellExecute = false };
            // With no Windows sign-in the instance isn't reached.
            start.EnvironmentVariables.Remove("NTLM_USER_FILE");
            var p = Process.Start(start);
            string copy = Path.Combine(App, "SQL Database", "TaxPro EnterPrize.mdf");
            for (int i = 0; i < 60 && !File.Exists(copy) && !p.HasExited; i++) Thread.Sleep(500);
            Thread.Sleep(10000);
            bool running = !p.HasExited;
            if (running) p.Kill();

            Assert.True(running, "the installer window closed");
            Assert.Equal(File.ReadAllBytes(Path.Combine(Bin, "Data", "TaxPro EnterPrize.mdf")), File.ReadAllBytes(copy));
            Assert.False(File.Exists(Path.Combine(Bin, "ApplicationSetting.xml")));
        }
    }
}
