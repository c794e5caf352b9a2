// Stand-in for the SQL Server host (this is NOT SQL Server). The programs of this repo talk to a
// Microsoft SQL Server through System.Data.SqlClient; that server can't run here, so this small
// program listens on 127.0.0.1, speaks the TDS protocol as Mono's SqlClient uses it (pre-login
// without encryption, login, SQL batches, RPC sp_executesql, result sets, row counts, errors),
// answers the SQL Server Browser request on UDP 1434 for named instances, and hands storage and
// queries to SQLite (Microsoft.Data.Sqlite), translating the T-SQL the programs send (Translate.cs).
// Each database is one SQLite file in the data folder (master.db keeps the list of databases).
// An ".mdf" that CREATE DATABASE ... FOR ATTACH names is simply this stand-in's own database file
// format (a SQLite file), and BACKUP/RESTORE copy that file to and from the named path.
// Usage: dotnet SqlServerStandIn.dll [port] [datafolder]   (or env SQLSTANDIN_PORT, SQLSTANDIN_DATA)
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn;

static class Program
{
    static void Main(string[] args)
    {
        int port = int.Parse(args.Length > 0 ? args[0] : Environment.GetEnvironmentVariable("SQLSTANDIN_PORT") ?? "1433");
        string data = args.Length > 1 ? args[1] : Environment.GetEnvironmentVariable("SQLSTANDIN_DATA") ?? Path.Combine(AppContext.BaseDirectory, "sqldata");
        Engine.Init(Path.GetFullPath(data));
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        new Thread(() => Browser(port)) { IsBackground = true }.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, data in {Engine.DataDir}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => { try { new Session(client).Run(); } catch (Exception e) { Console.Error.WriteLine(e.Message); } finally { client.Close(); } }) { IsBackground = true }.Start();
        }
    }

    // SQL Server Browser (SSRP): a CLNT_UCAST_INST request (0x04 + instance name) gets the
    // instance's TCP port; any instance name is served by this one server.
    static void Browser(int port)
    {
        try
        {
            using var udp = new UdpClient(new IPEndPoint(IPAddress.Loopback, 1434));
            while (true)
            {
                var from = new IPEndPoint(IPAddress.Any, 0);
                var req = udp.Receive(ref from);
                if (req.Length == 0 || (req[0] != 4 && req[0] != 3 && req[0] != 2)) continue;
                string inst = req[0] == 4 ? Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd('\0') : "MSSQLSERVER";
                string text = $"ServerName;{Environment.MachineName};InstanceName;{inst};IsClustered;No;Version;11.0.0.0;tcp;{port};;";
                var body = Encoding.ASCII.GetBytes(text);
                var resp = new byte[3 + body.Length];
                resp[0] = 5; resp[1] = (byte)body.Length; resp[2] = (byte)(body.Length >> 8);
                body.CopyTo(resp, 3);
                udp.Send(resp, resp.Length, from);
            }
        }
        catch (Exception e) { Console.Error.WriteLine("browser (udp 1434) not started: " + e.Message); }
    }
}
