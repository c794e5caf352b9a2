// Makes "TaxPro EnterPrize.mdf", the database file that the installer copies and attaches, from the base schema
// script: the script runs in a scratch database on the database server and BACKUP DATABASE writes that database
// to the file in the server's own form. Used by make-mdf.sh and by the installer's tests. With "attach" it also
// copies the file to ..\SQL Database and attaches it there, as the installer does where it finds the server.
using System;
using System.Data.SqlClient;
using System.IO;
using System.Text.RegularExpressions;

static class MakeMdf
{
    public static void Make(string connectionString, string scriptPath, string mdfPath)
    {
        const string scratch = "TaxPro EnterPrize Base";
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(mdfPath)));
        if (File.Exists(mdfPath)) File.Delete(mdfPath);
        using (var master = new SqlConnection(connectionString + ";Initial Catalog=master"))
        {
            master.Open();
            Run(master, "IF EXISTS (select * from sys.databases where name = N'" + scratch + "') DROP DATABASE [" + scratch + "]");
            Run(master, "CREATE DATABASE [" + scratch + "]");
            using (var db = new SqlConnection(connectionString + ";Initial Catalog=" + scratch))
            {
                db.Open();
                foreach (var batch in Regex.Split(File.ReadAllText(scriptPath), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
                    if (batch.Trim().Length > 0 && !Regex.IsMatch(batch, @"^(\s*--[^\n]*\n?)*\s*$")) Run(db, batch);
            }
            var backup = new SqlCommand("BACKUP DATABASE [" + scratch + "] TO DISK = @Path WITH INIT", master);
            backup.Parameters.AddWithValue("@Path", Path.GetFullPath(mdfPath));
            backup.ExecuteNonQuery();
            Run(master, "DROP DATABASE [" + scratch + "]");
        }
    }

    static void Run(SqlConnection con, string sql)
    {
        using (var cmd = new SqlCommand(sql, con)) { cmd.CommandTimeout = 0; cmd.ExecuteNonQuery(); }
    }

    public static void Attach(string connectionString, string mdfPath)
    {
        string folder = Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Path.GetDirectoryName(Path.GetFullPath(mdfPath)))), "SQL Database");
        Directory.CreateDirectory(folder);
        File.Copy(mdfPath, Path.Combine(folder, "TaxPro EnterPrize.mdf"), true);
        using (var master = new SqlConnection(connectionString + ";Initial Catalog=master"))
        {
            master.Open();
            Run(master, "IF NOT EXISTS (select * from sys.databases sd where name = N'TaxPro EnterPrize') BEGIN CREATE DATABASE [TaxPro EnterPrize] ON (FILENAME = N'"
                + Path.Combine(folder, "TaxPro EnterPrize.mdf").Replace("'", "''") + "') FOR ATTACH END");
        }
    }

    static int Main(string[] args)
    {
        Make(args[0], args[1], args[2]);
        Console.WriteLine("written " + args[2]);
        if (args.Length > 3 && args[3] == "attach")
        {
            Attach(args[0], args[2]);
            Console.WriteLine("attached [TaxPro EnterPrize]");
        }
        return 0;
    }
}
