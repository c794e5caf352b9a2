using System;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Microsoft.VisualBasic;
using Xunit;

namespace SQLDBInstaller.Tests
{
    /// <summary>
    /// The installer's default (server) mode run as installed, from a fresh folder: Bin with the installer and the main
    /// program beside Data\, Windows sign-in through gss-ntlmssp with the credentials file in stubs/WindowsSignIn, and the
    /// database stand-in on port SQLSTANDIN_PORT (or 1433), which answers UDP 1434 for <machine>\TaxPro.
    /// </summary>
    public class ServerInstallTests : IDisposable
    {
        static readonly string Port = Environment.GetEnvironmentVariable("SQLSTANDIN_PORT") ?? "1433";
        static readonly string Server = "Data Source=127.0.0.1," + Port + ";User Id=sa;Password=sa";
        readonly string App = Path.Combine(Path.GetTempPath(), "server-" + Guid.NewGuid().ToString("N"));
        string Bin => Path.Combine(App, "Bin");
        Process Installer;

        public ServerInstallTests()
        {
            DropDatabase();
            Directory.CreateDirectory(Bin);
            foreach (var f in Directory.GetFiles(AppContext.BaseDirectory))
                if (!f.EndsWith(".pdb")) File.Copy(f, Path.Combine(Bin, Path.GetFileName(f)));
            MakeMdf.Make(Server, Path.Combine(AppContext.BaseDirectory, "TaxPro EnterPrize.sql"), Path.Combine(Bin, "Data", "TaxPro EnterPrize.mdf"));
        }

        public void Dispose()
        {
            foreach (var p in MainPrograms()) p.Kill();
            if (Installer != null && !Installer.HasExited) Installer.Kill();
            SqlConnection.ClearAllPools();
            DropDatabase();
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

        // The main program that the installer started from Bin (Mono runs it as "mono <Bin>\TaxPro EnterPrize.exe").
        Process[] MainPrograms() => Directory.GetDirectories("/proc").Select(d => Path.GetFileName(d)).Where(d => d.All(char.IsDigit))
            .Where(d => { try { return File.ReadAllText("/proc/" + d + "/cmdline").Contains(Bin + "\\TaxPro EnterPrize.exe"); } catch { return false; } })
            .Select(d => Process.GetProcessById(int.Parse(d))).ToArray();

        // The port that UDP 1434 gives for the instance TaxPro: one server on this machine answers it.
        internal static string BrowserPort()
        {
            using (var udp = new UdpClient())
            {
                udp.Client.ReceiveTimeout = 5000;
                var request = new byte[] { 4 }.Concat(Encoding.ASCII.GetBytes("TaxPro")).ToArray();
                udp.Send(request, request.Length, "127.0.0.1", 1434);
                var from = new IPEndPoint(IPAddress.Any, 0);
                return Regex.Match(Encoding.ASCII.GetString(udp.Receive(ref from)), @"tcp;(\d+)").Groups[1].Value;
            }
        }

        [Fact]
        public void ServerInstallFindsTheInstanceAttachesTheDatabaseWritesTheSettingsAndStartsTheProgram()
        {
            Assert.Equal(Port, BrowserPort());
            var start = new ProcessStartInfo("mono", "TaxProEnterPrizeSQLDBInstaller.exe") { WorkingDirectory = Bin, UseShellExecute = false };
            start.EnvironmentVariables["NTLM_USER_FILE"] = Path.Combine(AppContext.BaseDirectory, "ntlm-users");
            Installer = Process.Start(start);
            string settings = Path.Combine(Bin, "ApplicationSetting.xml");
            // The main program's Load makes its folders beside it once its form is made and the settings are read.
            string made = Path.Combine(Bin, "TempFolder");
            for (int i = 0; i < 120 && !Directory.Exists(made); i++) Thread.Sleep(500);

            Assert.True(Directory.Exists(made), "the main program did not come to its Load");
            Assert.Single(MainPrograms());
            var ds = new DataSet();
            ds.ReadXml(settings);
            string Value(string key) => (string)ds.Tables[0].Select("KeyName = '" + key + "'")[0]["KeyValue"];
            // Decoded as 005 (TPFormMain.DecryptString) reads it.
            string decoded = string.Concat(Value("SQLConnectionString").Select(c => Strings.Chr(Strings.Asc(c) - 127)));
            string instance = Environment.MachineName + "\\TaxPro";
            Assert.Equal("Data Source =" + instance + " ; Integrated Security=True ; Initial Catalog = TaxPro EnterPrize ; timeout=30 ", decoded);
            Assert.Equal("1", Value("AuthenticationMode"));
            Assert.Equal(File.ReadAllText(settings), File.ReadAllText(Path.Combine(Bin, "Employee Login Settings.xml")));
            using (var master = new SqlConnection(Server + ";Initial Catalog=master"))
            {
                master.Open();
                Assert.Equal(Path.Combine(App, "SQL Database", "TaxPro EnterPrize.mdf"),
                    new SqlCommand("select physical_name from sys.databases where name = 'TaxPro EnterPrize'", master).ExecuteScalar());
            }
        }

        // A settings file is written only when setup completes, so a later start just closes.
        [Fact]
        public void StartAfterCompletedSetupClosesAndInstallsNothing()
        {
            File.WriteAllText(Path.Combine(Bin, "ApplicationSetting.xml"), "<NewDataSet />");
            var start = new ProcessStartInfo("mono", "TaxProEnterPrizeSQLDBInstaller.exe") { WorkingDirectory = Bin, UseShellExecute = false };
            start.EnvironmentVariables["NTLM_USER_FILE"] = Path.Combine(AppContext.BaseDirectory, "ntlm-users");
            Installer = Process.Start(start);

            Assert.True(Installer.WaitForExit(60000), "the installer did not close");
            Assert.False(Directory.Exists(Path.Combine(App, "SQL Database")));
            Assert.Empty(MainPrograms());
        }
    }
}
