/*
 * Prepares a local SQL Server instance for the application database, registers the database,
 * writes an XML settings file, and then starts the main program. The Load handler exits at once if
 * the settings file already exists. Otherwise it reads the installation mode and server PC name
 * from the registry and copies the bundled data and log files into a data folder next to the
 * startup folder. In Server mode a BackgroundWorker runs StartDBInstaller. That method finds or
 * silently installs an instance, attaches the database through a master-catalog connection, saves
 * the settings key by key, opens firewall rules and exits. Every status update goes through
 * ReportProgress: strings starting with "Console" go to the text box, and the rest drive the
 * progress bar. In Client mode the instance list is filled, and the program connects either
 * automatically with sa or with the credentials the user types.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Data.SqlClient;
using Ionic.Zip;
using System.Data.Sql;
using System.Diagnostics;
using TPUtility;

namespace TaxProEnterPrizeSQLDBInstaller
{
    public partial class frmSQLDBInstallerNew : Form
    {
        #region Variables

        /// <summary>
        /// The probe for an existing instance ("MachineName\" plus this value) and the INSTANCENAME
        /// written to the setup configuration both use this value. The two must agree, or the check
        /// after installation cannot find the new instance.
        /// </summary>
        static string TaxProInstanceName = "TaxPro";

        /// <summary>
        /// Replaced in Load by the registry value when that value is non-empty. Load compares it
        /// with exactly "Server", so any other text takes the client path.
        /// </summary>
        string InstallationMode = "Server";
        /// <summary>
        /// Replaced in Load by the registry value when that value is non-empty. In client mode, a
        /// value equal to the local machine name makes LoadSQLServerInstance list every enumerated
        /// instance instead of filtering.
        /// </summary>
        string ServerPCName = Environment.MachineName;
        /// <summary>
        /// Holds only the "Data Source=...; Integrated Security=..." part. The master and main
        /// strings are built by appending a catalog and, for sa, credentials, so it must be set
        /// before CheckTaxProEnterPrizeDatabaseExist runs.
        /// </summary>
        string strConnectionString = "";
        /// <summary>
        /// The final database connection string; it is stored in the settings file through
        /// TPTools.EncryptString.
        /// </summary>
        string strMainConnectionString = "";
        /// <summary>
        /// Master-catalog string used for the attach. On the path where an instance was found,
        /// CheckTaxProEnterPrizeDatabaseExist is what assigns it.
        /// </summary>
        string strMasterConnectionString = "";
        /// <summary>
        /// Always in "Server\Instance" form, built from the enumeration columns or from MachineName
        /// plus TaxProInstanceName.
        /// </summary>
        string SQLInstanceName = "";
        string SQLVersion = "";
        /// <summary>
        /// Folder under CommonApplicationData where the setup zip is extracted and the
        /// configuration file is written.
        /// </summary>
        string MSSQLFolder = "";
        string TaxProMSSQLDataFolder;
        /// <summary>
        /// Expected to hold the settings as its first table, with KeyName and KeyValue columns. It
        /// is filled by ReadXml or CreateApplicationSetting before any AddUpdateApplicationSetting
        /// call.
        /// </summary>
        DataSet dsApplicationSetting = new DataSet();

        TPUtility.TPUtility TPTools = new TPUtility.TPUtility();

        /// <summary>
        /// True only while the setup process runs. ProgressChanged reads it to keep console lines
        /// out of the text box and to keep the timer running.
        /// </summary>
        bool InstallingMSSQL = false;
        /// <summary>
        /// 0 means Windows integrated security and 1 means the sa login. It is saved as AuthMode +
        /// 1, so the settings file holds 1 or 2.
        /// </summary>
        int AuthMode = 0;
        int Counter = 0;

        /// <summary>
        /// Starting point for the timer-driven bar during setup; timer1_Tick raises it by 1 per
        /// tick until it reaches 75.
        /// </summary>
        int MSSQLInstallationPercentage = 10;

        #endregion

        #region Form Events

        public frmSQLDBInstallerNew()
        {
            InitializeComponent();
        }

        private void frmSQLDBInstallerNew_Load(object sender, EventArgs e)
        {
            // The settings file is written only after a successful install or connect, so its
            // presence means setup already ran. Application.Exit does not stop this handler, so
            // the return is needed to skip everything below.
            if (File.Exists(Application.StartupPath + "\\ApplicationSetting.xml"))
            {
                Application.Exit();
                return;
            }

            grpProgressPanel.Visible = true;
            progressBar1.Visible = true;
            // Any report that is not a console report must carry a percentage from 1 to 100,
            // because ProgressChanged assigns it to Value. Only console messages use 0, and those
            // never reach the bar.
            progressBar1.Minimum = 1;
            progressBar1.Maximum = 100;
            progressBar1.Enabled = true;
            try
            {
                // If the key or value is missing, GetValue yields null or "", and Convert.ToString
                // turns that into "", so the default stays. Registry exceptions are swallowed and
                // the defaults are used.
                string InstallationModeVar = Convert.ToString(Microsoft.Win32.Registry.GetValue(@"HKEY_CURRENT_USER\Software\JalviDex\TaxPro Enterprize", "InstallationMode", ""));
                if (!string.IsNullOrEmpty(InstallationModeVar))
                {
                    InstallationMode = InstallationModeVar;
                }

                InstallationModeVar = Convert.ToString(Microsoft.Win32.Registry.GetValue(@"HKEY_CURRENT_USER\Software\JalviDex\TaxPro Enterprize", "ServerPCName", ""));
                if (!string.IsNullOrEmpty(InstallationModeVar))
                {
                    ServerPCName = InstallationModeVar;
                }
            }
            catch { }

            MSSQLFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\\CISPLMSSQL";
            // The folder sits beside the startup folder, not inside it. For example, a startup
            // path of C:\App\Bin gives C:\App\SQL Database.
            TaxProMSSQLDataFolder = Directory.GetParent(Application.StartupPath) + "\\SQL Database";

            if (!Directory.Exists(TaxProMSSQLDataFolder))
            {
                Directory.CreateDirectory(TaxProMSSQLDataFolder);
            }
            if (!Directory.Exists(MSSQLFolder))
            {
                Directory.CreateDirectory(MSSQLFolder);
            }

            // Files are copied only when the target is missing, so a database already in the data
            // folder is never overwritten. "Data" is preferred over "Demo Data". If neither holds
            // the file, nothing is copied and the later attach reports an error.
            if (!File.Exists(TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.mdf"))
            {
                if (File.Exists(Application.StartupPath + "\\Data\\TaxPro EnterPrize.mdf"))
                {
                    File.Copy(Application.StartupPath + "\\Data\\TaxPro EnterPrize.mdf", TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.mdf");
                }
                else if (File.Exists(Application.StartupPath + "\\Demo Data\\TaxPro EnterPrize.mdf"))
                {
                    File.Copy(Application.StartupPath + "\\Demo Data\\TaxPro EnterPrize.mdf", TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.mdf");
                }
            }
            // The log file may be named either ".ldf" or "_log.ldf", so both names are staged. The
            // attach command prefers the plain ".ldf" name when it exists.
            if (!File.Exists(TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.ldf"))
            {
                if (File.Exists(Application.StartupPath + "\\Data\\TaxPro EnterPrize.ldf"))
                {
                    File.Copy(Application.StartupPath + "\\Data\\TaxPro EnterPrize.ldf", TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.ldf");
                }
                else if (File.Exists(Application.StartupPath + "\\Demo Data\\TaxPro EnterPrize.ldf"))
                {
                    File.Copy(Application.StartupPath + "\\Demo Data\\TaxPro EnterPrize.ldf", TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.ldf");
                }
            }
            if (!File.Exists(TaxProMSSQLDataFolder + "\\TaxPro EnterPrize_log.ldf"))
            {
                if (File.Exists(Application.StartupPath + "\\Data\\TaxPro EnterPrize_log.ldf"))
                {
                    File.Copy(Application.StartupPath + "\\Data\\TaxPro EnterPrize_log.ldf", TaxProMSSQLDataFolder + "\\TaxPro EnterPrize_log.ldf");
                }
                else if (File.Exists(Application.StartupPath + "\\Demo Data\\TaxPro EnterPrize_log.ldf"))
                {
                    File.Copy(Application.StartupPath + "\\Demo Data\\TaxPro EnterPrize_log.ldf", TaxProMSSQLDataFolder + "\\TaxPro EnterPrize_log.ldf");
                }
            }
            // RunWorkerAsync returns at once, so in Server mode Close is enabled again while the
            // worker is still running. In client mode the connection attempt below runs
            // synchronously in between.
            btnClose.Enabled = false;
            if (InstallationMode == "Server")
            {
                bgInstaller.RunWorkerAsync();
            }
            else
            {
                grpClientInstallation.Visible = true;
                grpClientInstallation.BringToFront();
                // The list is filled on the UI thread, and Load waits while the network
                // enumeration completes.
                LoadSQLServerInstance();

                // With exactly one instance it is selected and the sa login is tried without user
                // input. With none or several, the user must choose and press the button.
                if (cboInstanceList.Items.Count == 1)
                {
                    cboInstanceList.SelectedIndex = 0;
                    AutoConnectAndLaunchSoftware();
                }
            }
            btnClose.Enabled = true;
        }

        #endregion

        #region User Defined Methods

        private void LoadSQLServerInstance()
        {
            try
            {
                cboInstanceList.Items.Clear();
                // GetDataSources returns one row per discovered instance, with ServerName,
                // InstanceName and Version columns. A default instance has an empty InstanceName
                // and appears as "SERVER\".
                DataTable DT = SqlDataSourceEnumerator.Instance.GetDataSources();

                // On the server machine itself every instance is listed. Otherwise the rows are
                // filtered by ServerName, with single quotes doubled because the name sits inside
                // a DataTable filter literal.
                if (ServerPCName == Environment.MachineName)
                {
                    foreach (DataRow DR in DT.Rows)
                    {
                        cboInstanceList.Items.Add(DR["ServerName"].ToString() + "\\" + DR["InstanceName"].ToString());
                    }
                }
                else if (DT.Select("ServerName ='" + ServerPCName.Replace("'", "''") + "'").Count() > 0)
                {
                    foreach (DataRow DR in DT.Select("ServerName ='" + ServerPCName.Replace("'", "''") + "'"))
                    {
                        cboInstanceList.Items.Add(DR["ServerName"].ToString() + "\\" + DR["InstanceName"].ToString());
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Error in Loading LoadSQLServerInstance : " + ex.Message);
            }
        }

        /// <summary>
        /// Runs on the worker thread, so it changes the UI only through ReportProgress, apart from
        /// the final Invoke. Any exception ends the whole sequence with a message box, and settings
        /// written up to that point stay on disk.
        /// </summary>
        private void StartDBInstaller()
        {
            try
            {
                bool MSSQLInstanceFound = false;
                bool AttachFailed = false;
                string ConsoleMsg = "";
                ConsoleMsg = "Please wait...Checking MSSQL Installed or Not.";
                bgInstaller.ReportProgress(0, "Console : Machine Name." + Environment.MachineName);
                bgInstaller.ReportProgress(0, "Console : Checking MSSQL Installed or Not on machine.");
                bgInstaller.ReportProgress(2, ConsoleMsg);


                DataTable DT = new DataTable();

                // A direct integrated-security connection to the expected named instance comes
                // first. If it succeeds, no network enumeration is needed and SQLInstanceName is
                // set here.
                if (CheckConnection(Environment.MachineName + "\\" + TaxProInstanceName))
                {
                    MSSQLInstanceFound = true;
                    SQLInstanceName = Environment.MachineName + "\\" + TaxProInstanceName;
                }
                else
                {
                    // DT is filled only on this path. When the direct probe succeeded it stays an
                    // empty table, so the later Select calls on it return no rows.
                    DT = SqlDataSourceEnumerator.Instance.GetDataSources();
                    if (DT != null)
                    {
                        foreach (DataRow D in DT.Rows)
                        {
                            bgInstaller.ReportProgress(0, "Console : " + "Instance found  " + D["ServerName"].ToString() + "\\" + D["InstanceName"].ToString() ?? "");
                        }
                    }
                    // LIKE 'TaxPro%' matches any local instance whose name starts with that
                    // prefix, for example "PC1\TaxPro2". SQLInstanceName stays empty in this case,
                    // so the second branch below picks the row.
                    if (DT.Select("ServerName ='" + Environment.MachineName + "' And InstanceName Like 'TaxPro%'").Count() > 0)
                    {
                        MSSQLInstanceFound = true;
                    }
                }

                // Three ways to choose the instance: the one already confirmed by the direct
                // probe, the first local prefix match from the enumeration, or the local instance
                // that sorts first by Version. Each sets the integrated-security base string.
                if (MSSQLInstanceFound == true)
                {
                    bgInstaller.ReportProgress(0, "Console : " + "MSSQL Installation Found.");
                    bgInstaller.ReportProgress(0, "Console : " + "Checking TaxPro Instance available or not...");
                    if (!string.IsNullOrEmpty(SQLInstanceName))
                    {
                        ConsoleMsg = "Please wait...Getting MSSQL Instance Name.";

                        bgInstaller.ReportProgress(0, "Console : " + "Getting existing MSSQL Instance Name.");
                        bgInstaller.ReportProgress(5, ConsoleMsg);
                        bgInstaller.ReportProgress(0, "Console : " + "MSSQL Instance Name " + SQLInstanceName + " selected for Database Creation.");

                        ConsoleMsg = "Found SQL Instance " + SQLInstanceName;
                        bgInstaller.ReportProgress(0, "Console : " + "TaxPro Instance Found.");
                        bgInstaller.ReportProgress(10, ConsoleMsg);

                        // Integrated security is used and AuthMode stays 0, so no sa credentials
                        // are added on this path.
                        strConnectionString = "Data Source =" + SQLInstanceName + " ; Integrated Security=True ;";
                    }
                    else if (DT.Select("ServerName ='" + Environment.MachineName + "' And InstanceName Like 'TaxPro%'").Count() > 0)
                    {
                        ConsoleMsg = "Please wait...Getting MSSQL Instance Name.";
                        bgInstaller.ReportProgress(0, "Console : " + "Getting existing MSSQL Instance Name.");
                        bgInstaller.ReportProgress(5, ConsoleMsg);
                        // Takes the first matching row in enumeration order; other instances with
                        // the prefix are ignored.
                        DataRow DRDemo = DT.Select("ServerName ='" + Environment.MachineName + "' And InstanceName Like 'TaxPro%'")[0];

                        SQLInstanceName = DRDemo["ServerName"].ToString() + "\\" + DRDemo["InstanceName"].ToString();
                        SQLVersion = DRDemo["Version"].ToString();
                        bgInstaller.ReportProgress(0, "Console : " + "MSSQL Instance Name " + SQLInstanceName + " of Version " + SQLVersion + " selected for Database Creation.");

                        ConsoleMsg = "Found SQL Instance " + SQLInstanceName;
                        bgInstaller.ReportProgress(0, "Console : " + "TaxPro Instance Found.");
                        bgInstaller.ReportProgress(10, ConsoleMsg);

                        strConnectionString = "Data Source =" + SQLInstanceName + " ; Integrated Security=True ;";
                    }
                    else
                    {
                        ConsoleMsg = "Please wait...Getting MSSQL Instance Name.";
                        bgInstaller.ReportProgress(0, "Console : " + "Getting existing MSSQL Instance Name.");
                        bgInstaller.ReportProgress(5, ConsoleMsg);
                        // Version is a string column, so the ascending sort is textual. [0] throws
                        // if no local row exists, and that exception lands in the outer catch.
                        DataRow DR = DT.Select("ServerName ='" + Environment.MachineName + "'", "Version Asc")[0];
                        SQLInstanceName = DR["ServerName"].ToString() + "\\" + DR["InstanceName"].ToString();
                        SQLVersion = DR["Version"].ToString();
                        bgInstaller.ReportProgress(0, "Console : " + "MSSQL Instance Name " + SQLInstanceName + " of Version " + SQLVersion + " selected for Database Creation.");

                        ConsoleMsg = "Found SQL Instance " + SQLInstanceName;
                        bgInstaller.ReportProgress(0, "Console : " + "Found SQL Instance " + SQLInstanceName + ".");
                        bgInstaller.ReportProgress(10, ConsoleMsg);
                        strConnectionString = "Data Source =" + SQLInstanceName + " ; Integrated Security=True ;";
                    }


                    bgInstaller.ReportProgress(0, "Console : " + "Chacking TaxPro EnterPrize Database Already Exist or not.");
                    // CheckTaxProEnterPrizeDatabaseExist must run before the attach below. Besides
                    // the check, it assigns strMasterConnectionString, which the attach opens at
                    // ConMaster.
                    bgInstaller.ReportProgress(80, "TaxPro Instance already available");
                    if (CheckTaxProEnterPrizeDatabaseExist())
                    {
                        bgInstaller.ReportProgress(0, "Console : " + "TaxPro EnterPrize Database Already Exist in selected MSSQL Instance.");
                        bgInstaller.ReportProgress(100, "TaxPro Instance already available");
                        // The database already exists, so no attach is run and only the main
                        // string is built from the base.
                        strMainConnectionString = strConnectionString + " Initial Catalog = TaxPro EnterPrize ; timeout=30 ";
                    }
                    else
                    {
                        bgInstaller.ReportProgress(81, "Please wait...Creating TaxPro EnterPrize Database...");
                        //Create Database
                        if (File.Exists(TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.mdf"))
                        {
                            bgInstaller.ReportProgress(83, "Console : " + "Attaching Existing Database present in " + TaxProMSSQLDataFolder + ".");
                            StringBuilder sbCreateDB = new StringBuilder();
                            // The IF NOT EXISTS guard makes a repeated attach a no-op, while the
                            // two ALTER DATABASE statements run every time. Paths sit inside
                            // N'...' literals, so single quotes in the folder name are doubled.
                            sbCreateDB.Append("IF NOT EXISTS (select * from sys.databases sd where name = N'TaxPro EnterPrize') " + Environment.NewLine);
                            sbCreateDB.Append(" BEGIN ");
                            if (File.Exists(TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.ldf"))
                            {
                                sbCreateDB.Append(Environment.NewLine + " CREATE DATABASE [TaxPro EnterPrize] ON (FILENAME = N'" + TaxProMSSQLDataFolder.Replace("'", "''") + "\\TaxPro EnterPrize.mdf'), (FILENAME = N'" + TaxProMSSQLDataFolder.Replace("'", "''") + "\\TaxPro EnterPrize.ldf') FOR ATTACH ");
                            }
                            else
                            {
                                sbCreateDB.Append(Environment.NewLine + " CREATE DATABASE [TaxPro EnterPrize] ON (FILENAME = N'" + TaxProMSSQLDataFolder.Replace("'", "''") + "\\TaxPro EnterPrize.mdf'), (FILENAME = N'" + TaxProMSSQLDataFolder.Replace("'", "''") + "\\TaxPro EnterPrize_log.ldf') FOR ATTACH ");
                            }
                            sbCreateDB.Append(Environment.NewLine + " End ");
                            sbCreateDB.Append(Environment.NewLine + "ALTER DATABASE [TaxPro EnterPrize] SET TRUSTWORTHY ON  ");
                            sbCreateDB.Append(Environment.NewLine + "ALTER DATABASE [TaxPro EnterPrize] SET enable_broker");
                        

                            // Uses the master string that CheckTaxProEnterPrizeDatabaseExist set
                            // just above; an open or execute failure goes to the outer catch.
                            SqlConnection ConMaster = new SqlConnection(strMasterConnectionString);
                            ConMaster.Open();
                            SqlCommand cmdAttachDB = new SqlCommand(sbCreateDB.ToString(), ConMaster);
                            cmdAttachDB.ExecuteNonQuery();
                            ConMaster.Close();

                            strMainConnectionString = strConnectionString + " Initial Catalog = TaxPro EnterPrize ; timeout=30 ";
                            bgInstaller.ReportProgress(95, "Console : " + "Database Attach Successfully.");
                        }
                        else
                        {
                            // Without a data file nothing can be attached. AttachFailed stops the
                            // settings from being written and the program from being started.
                            bgInstaller.ReportProgress(85, "Error in Database Attach.");
                            AttachFailed = true;
                        }
                    }
                }
                else
                {
                    // No usable instance was found, so SQL Server is installed from the bundled
                    // zip. Extraction is skipped when SETUP.exe is already in the folder from an
                    // earlier run.
                    string ZipFile = Application.StartupPath + @"\CISPLMSSQL.zip";

                    bgInstaller.ReportProgress(1, "Please wait...Extracting Folder for SQL Installation(may take 2 minuts)...");
                    bgInstaller.ReportProgress(0, "Console : " + "Extracting Folder for SQL Installation.");
                    if (!File.Exists(MSSQLFolder + @"\SETUP.exe"))
                    {
                        // A failed extraction is only reported; the setup command still runs, and
                        // the connection check afterwards decides the outcome.
                        if (ExtractZipFile(ZipFile, MSSQLFolder) == false)
                        {
                            bgInstaller.ReportProgress(5, "Folder Extraction Failed");
                            bgInstaller.ReportProgress(0, "Console : Folder Extraction Failed.");
                        }
                        else
                        {
                            bgInstaller.ReportProgress(5, "Folder Extracted Successfully");
                            bgInstaller.ReportProgress(0, "Console : Folder Extracted Successfully.");
                        }
                    }

                    bgInstaller.ReportProgress(0, "Console : Installing MSSQL.");
                    ConsoleMsg = "Please Wait...Installing MSSQL (may take time 4-5 minuts)...";
                    bgInstaller.ReportProgress(6, ConsoleMsg);
                    bgInstaller.ReportProgress(0, "Console : Creating Config file for Installation.");

                    StringBuilder SQLInstallConfigFileText = new StringBuilder();

                    // The configuration file is deleted and rewritten on every run so it reflects
                    // the current instance name and data folder. The ".INI" and ".ini" spellings
                    // refer to the same file on Windows.
                    if (File.Exists(MSSQLFolder + "\\CISPLMSSQLConfig.INI"))
                    {
                        File.Delete(MSSQLFolder + "\\CISPLMSSQLConfig.INI");
                    }

                    // Describes a quiet install of only the database engine as the named instance
                    // TaxProInstanceName, with TCP/IP enabled and mixed-mode security with an sa
                    // password. The data-directory line starts with ';', so setup keeps its
                    // default data location.
                    string[] lines = { "; Microsoft SQL Server Express 2008, 2012, 2014 Configuration Template",
                               "; Provided by Express Databases, LLC",
                               "; http://expressdb.io",
                               "[OPTIONS]",
                               "; Specifies a Setup work flow, like INSTALL, UNINSTALL, or UPGRADE.",
                               "; This is a required parameter.",
                               "ACTION=\"Install\"",
                               "; Specifies features to install, uninstall, or upgrade.",
                               "; The list of top-level features include SQL, AS, RS, IS, and Tools.",
                               "; The SQL feature will install the database engine, replication, and full-text.",
                               "; The Tools feature will install Management Tools, Books online,",
                               "; SQL Server Data Tools, and other shared components.",
                               "FEATURES=SQL",
                               "; Accept license terms",
                               "IACCEPTSQLSERVERLICENSETERMS=\"True\"",
                               "; Install English version if other langauge packs are available",
                               "ENU=\"True\"",
                               "; Don't display any install UI",
                               "QUIET=\"True\"",
                               "; Show progress in command line",
                               "INDICATEPROGRESS=\"False\"",
                               "; Define an Instance name",
                               "INSTANCENAME=\"" + TaxProInstanceName + "\"",
                               "; Enable TCP/IP, so clients on other machines can connect",
                               "TCPENABLED=\"1\"",
                               "; Specify non-default data file directory ",
                               "; INSTALLSQLDATADIR=\"" + TaxProMSSQLDataFolder + "\"",
                               "SECURITYMODE=\"SQL\"",
                               "SAPWD = \"SA_PASSWORD_PLACEHOLDER\""};

                    System.IO.File.WriteAllLines(MSSQLFolder + @"\CISPLMSSQLConfig.ini", lines);


                    bgInstaller.ReportProgress(8, ConsoleMsg);

                    bgInstaller.ReportProgress(0, "Console : Config File Created Successfully.");
                    // From here until setup returns, ProgressChanged keeps console lines,
                    // including setup's own output forwarded by proc_DataReceived, out of the text
                    // box and keeps the timer on.
                    InstallingMSSQL = true;
                    // This non-console report arrives while InstallingMSSQL is true, so
                    // ProgressChanged turns on timer1. The timer then moves the bar from 10 toward
                    // 75 while the blocking setup call below runs.
                    bgInstaller.ReportProgress(10, ConsoleMsg);
                    string command = "Setup.exe /ConfigurationFile=CISPLMSSQLConfig.INI";

                    // Blocks the worker thread until cmd.exe and the setup it starts have exited.
                    ExecuteCommandSync(command, MSSQLFolder);
                    InstallingMSSQL = false;
                    DT = SqlDataSourceEnumerator.Instance.GetDataSources();

                    // Success is judged only by whether an integrated-security connection to the
                    // new instance opens, not by any result from setup.
                    if (CheckConnection(Environment.MachineName + "\\" + TaxProInstanceName))
                    {
                        MSSQLInstanceFound = true;
                        SQLInstanceName = Environment.MachineName + "\\" + TaxProInstanceName;

                        ConsoleMsg = "MSSQL Installed Successfully.";
                        bgInstaller.ReportProgress(80, ConsoleMsg);
                        bgInstaller.ReportProgress(0, "Console : MSSQL Installed Successfully.");
                        // The configuration sets mixed-mode security, so from here the sa login is
                        // used. The master and main strings get User Id and Password, and the
                        // settings store the credentials.
                        AuthMode = 1;

                        bgInstaller.ReportProgress(0, "Console : " + "MSSQL Instance Name " + SQLInstanceName + " selected for Database Creation.");

                        // Integrated Security=False, so the User Id and Password appended later
                        // are what authenticate.
                        strConnectionString = "Data Source =" + SQLInstanceName + " ; Integrated Security=False ;";
                    }
                    else
                    {
                        ConsoleMsg = "MSSQL Installation Failed.";
                        bgInstaller.ReportProgress(60, ConsoleMsg);
                        // Returning skips the settings and launch steps. The worker then
                        // completes, and RunWorkerCompleted sets the bar to 100 even though setup
                        // failed.
                        return;
                    }

                    if (File.Exists(TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.mdf"))
                    {
                        if (AuthMode == 1)
                        {
                            // Credentials appear here because AuthMode was set to 1 just after
                            // installation on this path.
                            strMasterConnectionString = strConnectionString + " User Id=sa ; Password=SA_PASSWORD_PLACEHOLDER ; Initial Catalog = master ; timeout=30 ";
                        }
                        else
                        {
                            strMasterConnectionString = strConnectionString + " Initial Catalog = master ; timeout=30 ";
                        }
                        SqlConnection ConMaster = new SqlConnection(strMasterConnectionString);
                        ConMaster.Open();
                        if (ConMaster.State == ConnectionState.Open)
                        {
                            bgInstaller.ReportProgress(83, "Console : " + "Attaching Existing Database present in " + TaxProMSSQLDataFolder + ".");
                            StringBuilder sbCreateDB = new StringBuilder();
                            // The same attach batch as on the found-instance path: guarded by IF
                            // NOT EXISTS, with the log file chosen by which name exists in the
                            // data folder.
                            sbCreateDB.Append("IF NOT EXISTS (select * from sys.databases sd where name = N'TaxPro EnterPrize') " + Environment.NewLine);
                            sbCreateDB.Append(" BEGIN ");
                            if (File.Exists(TaxProMSSQLDataFolder + "\\TaxPro EnterPrize.ldf"))
                            {
                                sbCreateDB.Append(Environment.NewLine + " CREATE DATABASE [TaxPro EnterPrize] ON (FILENAME = N'" + TaxProMSSQLDataFolder.Replace("'", "''") + "\\TaxPro EnterPrize.mdf'), (FILENAME = N'" + TaxProMSSQLDataFolder.Replace("'", "''") + "\\TaxPro EnterPrize.ldf') FOR ATTACH ");
                            }
                            else
                            {
                                sbCreateDB.Append(Environment.NewLine + " CREATE DATABASE [TaxPro EnterPrize] ON (FILENAME = N'" + TaxProMSSQLDataFolder.Replace("'", "''") + "\\TaxPro EnterPrize.mdf'), (FILENAME = N'" + TaxProMSSQLDataFolder.Replace("'", "''") + "\\TaxPro EnterPrize_log.ldf') FOR ATTACH ");
                            }
                            sbCreateDB.Append(Environment.NewLine + " End ");
                            sbCreateDB.Append(Environment.NewLine + "ALTER DATABASE [TaxPro EnterPrize] SET TRUSTWORTHY ON  ");
                            sbCreateDB.Append(Environment.NewLine + "ALTER DATABASE [TaxPro EnterPrize] SET enable_broker");

                            SqlConnection ConMaster1 = new SqlConnection(strMasterConnectionString);
                            ConMaster1.Open();
                            SqlCommand cmdAttachDB = new SqlCommand(sbCreateDB.ToString(), ConMaster1);
                            cmdAttachDB.ExecuteNonQuery();
                            ConMaster1.Close();

                            if (AuthMode == 1)
                            {
                                // The sa credentials are repeated in the main string so the
                                // launched program connects the same way the attach did.
                                strMainConnectionString = strConnectionString + " User Id=sa ; Password=SA_PASSWORD_PLACEHOLDER ; Initial Catalog = TaxPro EnterPrize ; timeout=30 ";
                            }
                            else
                            {
                                strMainConnectionString = strConnectionString + " Initial Catalog = TaxPro EnterPrize ; timeout=30 ";
                            }
                            bgInstaller.ReportProgress(95, "Console : " + "Database Attach Successfully.");
                        }
                        else
                        {
                            bgInstaller.ReportProgress(85, "Error in Database Attach.");
                            AttachFailed = true;
                        }
                    }
                    else
                    {
                        bgInstaller.ReportProgress(85, "Error in Database Attach.");
                        AttachFailed = true;
                    }
                }

                // This point is reached after either the found-instance path or a successful
                // install.
                bgInstaller.ReportProgress(98, "Please wait...Saving Application Setting...");

                bgInstaller.ReportProgress(0, "Console : Saving Application Setting.");

                // AttachFailed is set when the .mdf is missing or the master connection is not open.
                if (AttachFailed == false)
                {
                    // A file already on disk is loaded; otherwise an empty settings table is
                    // created so Tables[0] exists for AddUpdateApplicationSetting.
                    string AppSettingXML = Application.StartupPath + "\\ApplicationSetting.xml";
                    if (File.Exists(AppSettingXML))
                        dsApplicationSetting.ReadXml(AppSettingXML);
                    else
                        CreateApplicationSetting();


                    // Each call below rewrites the whole XML file, so an exception partway through
                    // leaves the earlier keys saved.
                    AddUpdateApplicationSetting("SQLServerType", "4");
                    // The instance name, credentials and connection string pass through
                    // TPTools.EncryptString before storage, while the other values are stored as
                    // plain text.
                    AddUpdateApplicationSetting("SQlServerName", TPTools.EncryptString(SQLInstanceName.Trim()));

                    // Stores 1 for integrated security (AuthMode 0) and 2 for sa (AuthMode 1).
                    AddUpdateApplicationSetting("AuthenticationMode", (AuthMode + 1).ToString());
                    if(AuthMode==1)
                    {
                        AddUpdateApplicationSetting("UserName", TPTools.EncryptString("sa"));
                        AddUpdateApplicationSetting("Password", TPTools.EncryptString("SA_PASSWORD_PLACEHOLDER"));
                    }
                 

                    AddUpdateApplicationSetting("SQLConnectionString", TPTools.EncryptString(strMainConnectionString));
                    AddUpdateApplicationSetting("ServerPCName", ServerPCName.Trim());
                    AddUpdateApplicationSetting("InstallationMode", InstallationMode);
                    AddUpdateApplicationSetting("InstallationType", "2");

                    AddUpdateApplicationSetting("TPEDBPathServer", TaxProMSSQLDataFolder);


                    // File.Copy without the overwrite flag throws if the target exists, so any old
                    // copy is deleted first.
                    if (File.Exists(Application.StartupPath + "\\Employee Login Settings.xml"))
                    {
                        File.Delete(Application.StartupPath + "\\Employee Login Settings.xml");
                    }

                    File.Copy(Application.StartupPath + @"\ApplicationSetting.xml", Application.StartupPath + @"\Employee Login Settings.xml");

                    bgInstaller.ReportProgress(100, "Please wait...Opening Software...");

                    bgInstaller.ReportProgress(0, "Console : Process Completed Successfully.");
                    // The main program is started before the firewall rules are added; the rule
                    // commands run synchronously on this worker thread afterwards.
                    Process.Start(Application.StartupPath + @"\TaxPro EnterPrize.exe");

                    AddPortToFireWall("TaxProMSSQL", "1433");
                    // This runs on the worker thread; the forms are closed on the UI thread.
                    Invoke(new MethodInvoker(Application.Exit));
                }
            }
            catch (Exception Ex)
            {
                // Covers a failed master connection, attach, enumeration lookup or file operation.
                // The message box is shown from the worker thread.
                MessageBox.Show(Ex.Message);
            }
        }

        /// <summary>
        /// Builds an empty table with string KeyName and KeyValue columns and adds it to the
        /// DataSet. It must run before AddUpdateApplicationSetting whenever no settings file was
        /// read, because that method reads Tables[0].
        /// </summary>
        private void CreateApplicationSetting()
        {
            DataColumn NameCol;
            DataTable AppSettingTable = new DataTable("ApplicationSetting");
            NameCol = new DataColumn("KeyName");
            AppSettingTable.Columns.Add(NameCol);
            NameCol = new DataColumn("KeyValue");
            AppSettingTable.Columns.Add(NameCol);
            dsApplicationSetting.Tables.Add(AppSettingTable);
        }

        void AddUpdateApplicationSetting(string KeyName, string KeyValue)
        {
            // After ReadXml this is whatever table the file defines first, so the file's layout
            // must keep the name/value columns at positions 0 and 1.
            DataTable AppSettingTable = dsApplicationSetting.Tables[0];
            // The count is taken before the new row is added, so it equals the new row's index.
            // With 3 rows, the new row lands at index 3.
            int RowCount = AppSettingTable.Rows.Count;

            // The key name goes into the filter without escaping; all callers pass fixed names
            // with no quotes in them.
            if (AppSettingTable.Select("KeyName = '" + KeyName + "'").Length == 0)
            {
                AppSettingTable.Rows.Add(AppSettingTable.NewRow());

                AppSettingTable.Rows[RowCount][0] = KeyName;
                AppSettingTable.Rows[RowCount][1] = KeyValue;
                // The file is written on every call, so the settings file always matches the last
                // update.
                dsApplicationSetting.WriteXml(Application.StartupPath + "\\ApplicationSetting.xml");
            }
            else
            {
                // An existing key is updated in place on its first matching row, so re-running
                // never creates duplicate keys.
                AppSettingTable.Select("KeyName = '" + KeyName + "'")[0]["KeyValue"] = KeyValue;
                dsApplicationSetting.WriteXml(Application.StartupPath + "\\ApplicationSetting.xml");
            }
        }

        /// <summary>
        /// Besides returning whether the database exists, this assigns strMasterConnectionString
        /// from the current base string and AuthMode. The attach code that follows depends on that
        /// assignment. A connection failure throws to the caller.
        /// </summary>
        bool CheckTaxProEnterPrizeDatabaseExist()
        {
            bool IsExist = false;

            if (AuthMode == 1)
            {
                strMasterConnectionString = strConnectionString + " User Id=sa ; Password=SA_PASSWORD_PLACEHOLDER; Initial Catalog = master ; timeout=30 ";
            }
            else
            {
                strMasterConnectionString = strConnectionString + " Initial Catalog = master ; timeout=30 ";
            }

            SqlConnection ConMaster1 = new SqlConnection(strMasterConnectionString);

            ConMaster1.Open();
            // Checks by exact database name; any returned row counts as the database existing.
            SqlCommand cmd = new SqlCommand("select * from sys.databases where name='TaxPro EnterPrize'", ConMaster1);
            SqlDataReader drMaster = cmd.ExecuteReader();
            if (drMaster.HasRows)
            {
                IsExist = true;
            }
            drMaster.Close();
            ConMaster1.Close();

            return IsExist;
        }
        #endregion

        #region Background Worker Methods

        /// <summary>
        /// Runs on a thread-pool thread; the whole server install happens inside this single call.
        /// </summary>
        private void bgInstaller_DoWork(object sender, DoWorkEventArgs e)
        {
            StartDBInstaller();
        }

        /// <summary>
        /// Runs on the UI thread after StartDBInstaller returns, whether it succeeded, failed or
        /// returned early, so the bar always ends at 100 and the timer stops.
        /// </summary>
        private void bgInstaller_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            progressBar1.Value = 100;
            progressBar1.Enabled = false;
            timer1.Enabled = false;
        }

        /// <summary>
        /// Runs on the UI thread, and UserState is the text passed to ReportProgress. Console text
        /// is appended to the log unless setup is running, in which case it is dropped and the
        /// timer is kept on. Other text sets the bar, the percentage label and the status line.
        /// </summary>
        private void bgInstaller_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            try
            {
                if (e.UserState != null && e.UserState.ToString().StartsWith("Console"))
                {
                    if (InstallingMSSQL == false)
                    {
                        // Strips the marker so that, for example, "Console : Error : x" shows as
                        // "Error : x". Each appended line also stops the timer.
                        txtConsole.AppendText(e?.UserState?.ToString().Replace("Console : ", "") + Environment.NewLine);
                        timer1.Enabled = false;
                    }
                    else
                    {
                        if (timer1.Enabled == false)
                        {
                            timer1.Enabled = true;
                        }
                    }
                }
                else
                {
                    // Throws if the percentage is outside the 1 to 100 range set in Load; the
                    // catch below turns that into a message box.
                    progressBar1.Value = e.ProgressPercentage;
                    lblPercentage.Text = e.ProgressPercentage.ToString() + "%";
                    lblProgressText.Text = e.UserState.ToString();
                    // Status text containing "Error" or "Failed", such as "Folder Extraction
                    // Failed", turns red; any other text resets the colour to blue.
                    if (lblProgressText.Text.Contains("Error") || lblProgressText.Text.Contains("Failed"))
                    {
                        lblProgressText.ForeColor = Color.Red;
                    }
                    else
                    {
                        lblProgressText.ForeColor = Color.Blue;
                    }
                    if (InstallingMSSQL == true)
                    {
                        if (timer1.Enabled == false)
                        {
                            timer1.Enabled = true;
                        }
                    }
                }
                // Pumps pending messages so the bar and labels repaint while many reports arrive.
                Application.DoEvents();
            }
            catch (Exception Ex)
            {
                MessageBox.Show(Ex.Message);
            }
        }

        /// <summary>
        /// Runs the text through cmd.exe /c with no window and blocks until it exits. Each stdout
        /// and stderr line is forwarded as a console report by proc_DataReceived and
        /// proc_ErrorReceived. The exit code is not read.
        /// </summary>
        public void ExecuteCommandSync(object command, string WorkingDir = "")
        {

            Process proc = new Process();

            ProcessStartInfo procStartInfo = new ProcessStartInfo("cmd.exe", "/c " + command);
            procStartInfo.RedirectStandardOutput = true;
            procStartInfo.RedirectStandardError = true;

            procStartInfo.UseShellExecute = false;
            if (!string.IsNullOrEmpty(WorkingDir))
            {
                procStartInfo.WorkingDirectory = WorkingDir;
            }

            procStartInfo.CreateNoWindow = true;

            proc.EnableRaisingEvents = true;
            proc.ErrorDataReceived += new DataReceivedEventHandler(proc_ErrorReceived);
            proc.OutputDataReceived += new DataReceivedEventHandler(proc_DataReceived);
            proc.StartInfo = procStartInfo;
            proc.Start();
            // Asynchronous line reading starts after Start and before WaitForExit, so both streams
            // are drained while the caller waits.
            proc.BeginErrorReadLine();
            proc.BeginOutputReadLine();
            proc.WaitForExit();

        }

        /// <summary>
        /// For inbound and outbound rules in turn, any rule with this name is deleted and then
        /// re-added, so repeated runs leave one rule per direction. Each step has its own catch, so
        /// a failure to start one command does not skip the rest.
        /// </summary>
        private void AddPortToFireWall(string servicename, string Port)
        {

            try
            {
                ExecuteCommandSync("netsh advfirewall firewall delete rule name=\"" + servicename + "\" dir=in protocol=TCP localport=" + Port);
            }

            catch
            {

            }

            try
            {
                ExecuteCommandSync("netsh advfirewall firewall add rule name=\"" + servicename + "\" dir=in action=allow protocol=TCP localport=" + Port);
            }

            catch
            {

            }

            try
            {
                ExecuteCommandSync("netsh advfirewall firewall delete rule name=\"" + servicename + "\" dir=out protocol=TCP localport=" + Port);
            }

            catch
            {

            }

            try
            {
                ExecuteCommandSync("netsh advfirewall firewall add rule name=\"" + servicename + "\" dir=out action=allow protocol=TCP localport=" + Port);
            }

            catch
            {

            }

        }

        /// <summary>
        /// A null Data marks the end of the output stream and is skipped. Lines go through
        /// ReportProgress, so during setup ProgressChanged drops them.
        /// </summary>
        private void proc_DataReceived(object sender, System.Diagnostics.DataReceivedEventArgs e)
        {

            try
            {
                if ((e.Data != null))
                {
                    bgInstaller.ReportProgress(0, "Console : " + e.Data);
                }
            }

            catch (Exception Ex)
            {
                System.Windows.Forms.MessageBox.Show(Ex.Message);
            }

        }

        /// <summary>
        /// The "Error : " tag survives the console-prefix stripping, so stderr lines are visible in
        /// the log as errors.
        /// </summary>
        private void proc_ErrorReceived(object sender, System.Diagnostics.DataReceivedEventArgs e)
        {

            try
            {
                if ((e.Data != null))
                {
                    bgInstaller.ReportProgress(0, "Console : Error : " + e.Data);
                }
            }

            catch (Exception Ex)
            {
                MessageBox.Show(Ex.Message);
            }

        }

        #endregion

        #region Button console Click Events

        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        #endregion

        #region Timer Events

        /// <summary>
        /// With the designer interval of 7000 ms, the climb from 10 to 75 takes 65 ticks, about 455
        /// seconds. After that, ticks send nothing and the bar holds at 75 until setup finishes.
        /// </summary>
        private void timer1_Tick(object sender, EventArgs e)
        {
            try
            {
                if (MSSQLInstallationPercentage < 75)
                {
                    MSSQLInstallationPercentage = MSSQLInstallationPercentage + 1;
                    bgInstaller.ReportProgress(MSSQLInstallationPercentage, "Please Wait...Installing MSSQL (may take time 4-5 minuts)...");
                }
            }
            catch (Exception Ex)
            {
                MessageBox.Show(Ex.Message);
            }
        }

        #endregion

        #region Client Installation Methods

        /// <summary>
        /// Tries the sa login with a first password and then an alternate one against the selected
        /// instance. On success it writes the same settings as the server path, copies the
        /// employee-login file, starts the main program and exits. Nothing here catches exceptions,
        /// so file errors reach the Load handler.
        /// </summary>
        private void AutoConnectAndLaunchSoftware()
        {
            bool IsConnected = false;
            string strPassword = "SA_PASSWORD_PLACEHOLDER";
            // When called from Load an item is already selected, so this message shows only if
            // that item's text is empty.
            if (cboInstanceList.Text == "")
            {
                lblStatus.Text = "First select the Instance Name on Server Machine and then click the button.";
            }
            else
            {
                SQLInstanceName = cboInstanceList.Text;

                string strConString = "Data Source =" + SQLInstanceName + " ; Integrated Security=False ;  User Id=sa ; Password=" + strPassword + " ; Initial Catalog = TaxPro EnterPrize";

                SqlConnection Con = new SqlConnection(strConString);
                // Open errors are ignored and the connection State decides the result; calling
                // Close on a connection that never opened is harmless.
                try { Con.Open(); } catch { }

                if (Con.State == ConnectionState.Open)
                {
                    strMainConnectionString = strConString;
                    IsConnected = true;
                    Con.Close();
                }
                else
                {
                    Con.Close();
                    // The fallback password is tried only when the first attempt did not leave the
                    // connection open. On success strPassword keeps the value that worked, and
                    // that value is saved below.
                    strPassword = "SA_ALT_PASSWORD_PLACEHOLDER";
                    strConString = "Data Source =" + SQLInstanceName + " ; Integrated Security=False ;  User Id=sa ; Password=" + strPassword + " ; Initial Catalog = TaxPro EnterPrize";

                    Con = new SqlConnection(strConString);
                    try { Con.Open(); } catch { }

                    if (Con.State == ConnectionState.Open)
                    {
                        strMainConnectionString = strConString;
                        Con.Close();
                        IsConnected = true;
                    }
                }


                if (IsConnected)
                {
                    string AppSettingXML = Application.StartupPath + "\\ApplicationSetting.xml";
                    if (File.Exists(AppSettingXML))
                        dsApplicationSetting.ReadXml(AppSettingXML);
                    else
                        CreateApplicationSetting();


                    AddUpdateApplicationSetting("SQLServerType", "4");
                    AddUpdateApplicationSetting("SQlServerName", TPTools.EncryptString(SQLInstanceName.Trim()));

                    // AuthMode is forced to 1 because client connections always use SQL logins, so
                    // the credential keys below are always written.
                    AuthMode = 1;
                    AddUpdateApplicationSetting("AuthenticationMode", (AuthMode + 1).ToString());
                    if (AuthMode == 1)
                    {
                        AddUpdateApplicationSetting("UserName", TPTools.EncryptString("sa"));
                        AddUpdateApplicationSetting("Password", TPTools.EncryptString(strPassword));
                    }


                    AddUpdateApplicationSetting("SQLConnectionString", TPTools.EncryptString(strMainConnectionString));
                    AddUpdateApplicationSetting("ServerPCName", ServerPCName.Trim());
                    AddUpdateApplicationSetting("InstallationMode", InstallationMode);
                    AddUpdateApplicationSetting("InstallationType", "2");

                    AddUpdateApplicationSetting("TPEDBPathServer", TaxProMSSQLDataFolder);


                    if (File.Exists(Application.StartupPath + "\\Employee Login Settings.xml"))
                    {
                        File.Delete(Application.StartupPath + "\\Employee Login Settings.xml");
                    }

                    File.Copy(Application.StartupPath + @"\ApplicationSetting.xml", Application.StartupPath + @"\Employee Login Settings.xml");

                    Process.Start(Application.StartupPath + @"\TaxPro EnterPrize.exe");

                    Application.Exit();
                }
            }
        }

        /// <summary>
        /// Like AutoConnectAndLaunchSoftware but with the typed user name and password and no
        /// fallback. A failed open shows "Test Connection Failed.", and any exception while saving
        /// settings is shown in lblStatus.
        /// </summary>
        private void btnTestConnectionAndOpenSoftware_Click(object sender, EventArgs e)
        {
            try
            {
                bool IsConnected = false;

                if (cboInstanceList.Text == "")
                {
                    lblStatus.Text = "First select the Instance Name on Server Machine and then click the button.";
                }
                else
                {
                    SQLInstanceName = cboInstanceList.Text;

                    // The typed values are placed into the connection string untrimmed, while the
                    // saved UserName and Password below are trimmed.
                    string strConString = "Data Source =" + SQLInstanceName + " ; Integrated Security=False ;  User Id=" + txtSQLUserName.Text + " ; Password=" + txtSQLPassword.Text + " ; Initial Catalog = TaxPro EnterPrize";

                    SqlConnection Con = new SqlConnection(strConString);
                    try { Con.Open(); } catch { }

                    if (Con.State == ConnectionState.Open)
                    {
                        strMainConnectionString = strConString;
                        IsConnected = true;
                        Con.Close();
                    }
                    else
                    {
                        Con.Close();
                        lblStatus.Text = "Test Connection Failed.";
                    }


                    if (IsConnected)
                    {
                        string AppSettingXML = Application.StartupPath + "\\ApplicationSetting.xml";
                        if (File.Exists(AppSettingXML))
                            dsApplicationSetting.ReadXml(AppSettingXML);
                        else
                            CreateApplicationSetting();


                        AddUpdateApplicationSetting("SQLServerType", "4");
                        AddUpdateApplicationSetting("SQlServerName", TPTools.EncryptString(SQLInstanceName.Trim()));

                        AuthMode = 1;
                        AddUpdateApplicationSetting("AuthenticationMode", (AuthMode + 1).ToString());
                        if (AuthMode == 1)
                        {
                            AddUpdateApplicationSetting("UserName", TPTools.EncryptString(txtSQLUserName.Text.Trim()));
                            AddUpdateApplicationSetting("Password", TPTools.EncryptString(txtSQLPassword.Text.Trim()));
                        }


                        AddUpdateApplicationSetting("SQLConnectionString", TPTools.EncryptString(strMainConnectionString));
                        AddUpdateApplicationSetting("ServerPCName", ServerPCName.Trim());
                        AddUpdateApplicationSetting("InstallationMode", InstallationMode);
                        AddUpdateApplicationSetting("InstallationType", "2");

                        AddUpdateApplicationSetting("TPEDBPathServer", TaxProMSSQLDataFolder);


                        if (File.Exists(Application.StartupPath + "\\Employee Login Settings.xml"))
                        {
                            File.Delete(Application.StartupPath + "\\Employee Login Settings.xml");
                        }

                        File.Copy(Application.StartupPath + @"\ApplicationSetting.xml", Application.StartupPath + @"\Employee Login Settings.xml");

                        Process.Start(Application.StartupPath + @"\TaxPro EnterPrize.exe");

                        // Exits after starting the main program; the settings file now exists, so
                        // a later run of this installer exits at once in Load.
                        Application.Exit();
                    }
                }
            }
            catch (Exception Ex)
            {
                lblStatus.Text = Ex.Message;
            }
        }

        #endregion

        #region Other Methods

        /// <summary>
        /// Extracts every entry, overwriting existing files, and returns true only if every entry
        /// succeeds. Any exception returns false, and entries already extracted stay on disk.
        /// </summary>
        private bool ExtractZipFile(string ZipFilePath, string ExtractZipPath)
        {
            bool flg = false;
            try
            {
                ZipFile zip = ZipFile.Read(ZipFilePath);

                foreach (ZipEntry item in zip)
                {
                    item.Extract(ExtractZipPath, ExtractExistingFileAction.OverwriteSilently);
                }
                flg = true;
            }
            catch
            {
            }
            return flg;
        }

        /// <summary>
        /// Opens an integrated-security connection to the master catalog with a 30-second timeout,
        /// for example "PC1\TaxPro". Any exception returns false, so an instance that is absent and
        /// one that refuses the Windows login look the same.
        /// </summary>
        private bool CheckConnection(string SQLInstName)
        {
            bool Isconnect = false;
            try
            {
                SqlConnection Con = new SqlConnection("Data Source =" + SQLInstName + " ; Integrated Security=True ; Initial Catalog = master ; timeout=30 ");
                Con.Open();
                if (Con.State == ConnectionState.Open)
                {
                    Con.Close();
                    Isconnect = true;
                }
            }
            catch
            {
            }
            return Isconnect;
        }

        #endregion

    }
}
