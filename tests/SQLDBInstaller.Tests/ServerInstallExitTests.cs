using System;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using TaxProEnterPrizeSQLDBInstaller;
using Xunit;

namespace SQLDBInstaller.Tests
{
    /// <summary>
    /// The installer's server mode run in this process to its end, its form on a thread of its own with its message loop
    /// as Program.Main runs it, on the database stand-in that answers UDP 1434 for &lt;machine&gt;\TaxPro (port
    /// SQLSTANDIN_PORT or 1433) with the database already attached, and Windows sign-in through stubs/WindowsSignIn.
    /// Its startup folder is the test runner's; the main program it starts from there is one that ends at once.
    /// </summary>
    public class ServerInstallExitTests : IDisposable
    {
        static readonly string Server = "Data Source=127.0.0.1," + (Environment.GetEnvironmentVariable("SQLSTANDIN_PORT") ?? "1433") + ";User Id=sa;Password=sa";
        readonly string App = Path.Combine(Path.GetTempPath(), "exit-" + Guid.NewGuid().ToString("N"));
        readonly string[] Made = new[] { "ApplicationSetting.xml", "Employee Login Settings.xml", "TaxPro EnterPrize.exe" }.Select(f => Path.Combine(Application.StartupPath, f)).ToArray();
        // The folders that the form's Load creates: the data folder beside the startup folder, and setup's folder.
        readonly string[] NewFolders = new[] { Path.Combine(Path.GetDirectoryName(Application.StartupPath), "SQL Database"),
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "CISPLMSSQL") }.Where(d => !Directory.Exists(d)).ToArray();

        public ServerInstallExitTests()
        {
            DropDatabase();
            MakeMdf.Make(Server, Path.Combine(AppContext.BaseDirectory, "TaxPro EnterPrize.sql"), Path.Combine(App, "Data", "TaxPro EnterPrize.mdf"));
            MakeMdf.Attach(Server, Path.Combine(App, "Data", "TaxPro EnterPrize.mdf"));
            File.Copy("/bin/true", Made[2]);
            Environment.SetEnvironmentVariable("NTLM_USER_FILE", Path.Combine(AppContext.BaseDirectory, "ntlm-users"));
        }

        public void Dispose()
        {
            foreach (var f in Made) File.Delete(f);
            foreach (var d in NewFolders.Where(Directory.Exists)) Directory.Delete(d, true);
            DropDatabase();
            SqlConnection.ClearAllPools();
            Directory.Delete(App, true);
        }

        static void DropDatabase()
        {
            using (var master = new SqlConnection(Server + ";Initial Catalog=master"))
            {
                master.Open();
                new SqlCommand("IF EXISTS (select * from sys.databases where name = N'TaxPro EnterPrize') DROP DATABASE [TaxPro EnterPrize]", master).ExecuteNonQuery();
            }
        }

        // The install ends with Application.Exit from its worker; the window must close on its own thread.
        [Fact]
        public void ServerInstallClosesItsWindowOnTheWindowsThread()
        {
            Assert.Equal(Environment.GetEnvironmentVariable("SQLSTANDIN_PORT") ?? "1433", ServerInstallTests.BrowserPort());
            int ui = 0, closedOn = 0;
            var thread = new Thread(() =>
            {
                ui = Thread.CurrentThread.ManagedThreadId;
                var form = new frmSQLDBInstallerNew();
                form.FormClosing += (s, e) => closedOn = Thread.CurrentThread.ManagedThreadId;
                Application.Run(form);
            }) { IsBackground = true };
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            for (int i = 0; i < 240 && closedOn == 0; i++) Thread.Sleep(500);

            Assert.True(File.Exists(Made[0]), "the installer wrote no settings");
            Assert.Equal(ui, closedOn);
        }
    }
}
