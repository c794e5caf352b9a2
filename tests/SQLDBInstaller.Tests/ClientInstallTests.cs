using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using TaxProEnterPrizeSQLDBInstaller;
using Xunit;

// The test classes make the database file through the stand-in's one scratch database, so they take turns.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace SQLDBInstaller.Tests
{
    /// <summary>
    /// The installer's client mode, run in this process under the virtual display, against the database stand-in
    /// (127.0.0.1, port SQLSTANDIN_PORT or 1433) with the database attached from the file the installer ships. Its
    /// startup folder is the test runner's: the settings land there, and the main program it then starts isn't there,
    /// so Process.Start fails into the status label before Application.Exit.
    /// </summary>
    public class ClientInstallTests : IDisposable
    {
        static readonly string Instance = "127.0.0.1," + (Environment.GetEnvironmentVariable("SQLSTANDIN_PORT") ?? "1433");
        static readonly string Server = "Data Source=" + Instance + ";User Id=sa;Password=sa";
        const string Key = @"Software\JalviDex\TaxPro Enterprize";
        readonly string App = Path.Combine(Path.GetTempPath(), "client-" + Guid.NewGuid().ToString("N"));
        readonly string Settings = Path.Combine(Application.StartupPath, "ApplicationSetting.xml");
        readonly string Copy = Path.Combine(Application.StartupPath, "Employee Login Settings.xml");
        // The folders that the form's Load creates: the data folder beside the startup folder, and setup's folder.
        readonly string[] NewFolders = new[] { Path.Combine(Path.GetDirectoryName(Application.StartupPath), "SQL Database"),
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "CISPLMSSQL") }.Where(d => !Directory.Exists(d)).ToArray();
        readonly List<string> Messages = new List<string>();
        frmSQLDBInstallerNew Form;

        public ClientInstallTests()
        {
            DropDatabase();
            MakeMdf.Make(Server, Path.Combine(AppContext.BaseDirectory, "TaxPro EnterPrize.sql"), Path.Combine(App, "Bin", "Data", "TaxPro EnterPrize.mdf"));
            MakeMdf.Attach(Server, Path.Combine(App, "Bin", "Data", "TaxPro EnterPrize.mdf"));
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Key).SetValue("InstallationMode", "Client");
            Answering(() => { Form = new frmSQLDBInstallerNew(); Form.Show(); });
        }

        public void Dispose()
        {
            Form.Dispose();
            // Written to Mono's registry file at once, which an installer started next reads.
            using (var key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Key))
            {
                key.DeleteValue("InstallationMode", false);
                key.Flush();
            }
            File.Delete(Settings);
            File.Delete(Copy);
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

        // Runs a step as the user would, answering each message box with OK and keeping its text.
        void Answering(Action action)
        {
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                foreach (var f in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name.Contains("MessageBox")).ToList())
                {
                    var field = f.GetType().GetField("msgbox_text", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
                    Messages.Add(field != null ? (string)field.GetValue(f) : f.Text);
                    f.Close();
                }
            };
            timer.Start();
            try { action(); }
            finally { timer.Stop(); }
        }

        string Connect()
        {
            Form.Controls.Find("cboInstanceList", true)[0].Text = Instance;
            Form.Controls.Find("txtSQLUserName", true)[0].Text = "payroll";
            Form.Controls.Find("txtSQLPassword", true)[0].Text = "sa";
            Answering(() => ((Button)Form.Controls.Find("btnTestConnectionAndOpenSoftware", true)[0]).PerformClick());
            return Form.Controls.Find("lblStatus", true)[0].Text;
        }

        [Fact]
        public void ClientInstallWritesTheSettingsForTheTypedInstanceAndLogin()
        {
            string status = Connect();

            Assert.StartsWith("Error in Loading LoadSQLServerInstance", Assert.Single(Messages));
            Assert.True(File.Exists(Settings), status);
            var ds = new DataSet();
            ds.ReadXml(Settings);
            string Value(string key) => (string)ds.Tables[0].Select("KeyName = '" + key + "'")[0]["KeyValue"];
            string encoded = Value("SQLConnectionString");
            // Decoded as 004 (DBPatches.DecryptString) and 005 (TPFormMain.DecryptString) read it.
            string decoded = string.Concat(encoded.Select(c => Strings.Chr(Strings.Asc(c) - 127)));
            string expected = "Data Source =" + Instance + " ; Integrated Security=False ;  User Id=payroll ; Password=sa ; Initial Catalog = TaxPro EnterPrize";
            Assert.Equal(new TPUtility.TPUtility().EncryptString(expected), encoded);
            Assert.Equal(expected, decoded);
            // The typed login, as 005's reports log on with it (AuthenticationMode 2).
            Assert.Equal("2", Value("AuthenticationMode"));
            Assert.Equal(new TPUtility.TPUtility().EncryptString("payroll"), Value("UserName"));
            using (var con = new SqlConnection(decoded))
            {
                con.Open();
                Assert.Equal("8.0.0", new SqlCommand("Select Version From [DatabaseVersion]", con).ExecuteScalar());
            }
            Assert.Equal(File.ReadAllText(Settings), File.ReadAllText(Copy));
        }

        // An instance that refuses the connection (here: the database isn't attached there yet) leaves no settings.
        [Fact]
        public void FailedConnectionWritesNoSettings()
        {
            DropDatabase();
            Assert.Equal("Test Connection Failed.", Connect());
            Assert.False(File.Exists(Settings));
            Assert.False(File.Exists(Copy));
        }
    }
}
