// Stand-in for the SQL Server host (this is NOT SQL Server). The programs of this repo talk to a
// Microsoft SQL Server through System.Data.SqlClient; that server can't run here, so this small
// program listens on 127.0.0.1 (and on this machine's own addresses, which Mono gives for the
// machine's name), speaks the TDS protocol as Mono's SqlClient uses it (pre-login
// without encryption, login, SQL batches, RPC sp_executesql, result sets, row counts, errors),
// answers the SQL Server Browser request on UDP 1434 for named instances (any instance name is
// this server), and hands storage and queries to SQLite (Microsoft.Data.Sqlite), translating
// the T-SQL the programs send (Translate.cs).
// Each database is one SQLite file in the data folder (master.mdf keeps the list of databases).
// An ".mdf" that CREATE DATABASE ... FOR ATTACH names is simply this stand-in's own database file
// format (a SQLite file), and BACKUP/RESTORE copy that file to and from the named path.
// Server logins and database users are kept as the system procedures that make them leave them
// (sp_addlogin, sp_grantdbaccess, ...; Engine.Proc) and shown by sys.sql_logins and
// sys.database_principals; they are not checked when a client signs in.
// Usage: dotnet SqlServerStandIn.dll [port] [datafolder]   (or env SQLSTANDIN_PORT, SQLSTANDIN_DATA)
using System.Net;
using System.Net.NetworkInformation;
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
        var loopback = new TcpListener(IPAddress.Loopback, port);
        loopback.Start();
        // Mono resolves this machine's own name to its interface address, not to 127.0.0.1, so a
        // "<machine>\<instance>" data source is served there too (this machine's addresses only).
        foreach (var a in NetworkInterface.GetAllNetworkInterfaces().SelectMany(n => n.GetIPProperties().UnicastAddresses).Select(u => u.Address)
                     .Where(a => a.AddressFamily == AddressFamily.InterNetwork && !IPAddress.IsLoopback(a)))
        {
            try { var l = new TcpListener(a, port); l.Start(); new Thread(() => Accept(l)) { IsBackground = true }.Start(); }
            catch (SocketException e) { Console.Error.WriteLine($"not listening on {a}: {e.Message}"); }
        }
        new Thread(() => Browser(port)) { IsBackground = true }.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, data in {Engine.DataDir}");
        Accept(loopback);
    }

    static void Accept(TcpListener listener)
    {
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
            using var udp = new UdpClient(new IPEndPoint(IPAddress.Any, 1434));
            while (true)
            {
                var from = new IPEndPoint(IPAddress.Any, 0);
                var req = udp.Receive(ref from);
                if (req.Length < 2 || req[0] != 4) continue;
                string inst = Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd('\0');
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
