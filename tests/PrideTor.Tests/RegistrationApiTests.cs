/*
 * Runs the licence client against a local HTTP listener that refuses each call with 401 and a
 * failure body, and against a port with no listener. Both tests set the client's static base URL,
 * so they check that failures come back in the response rather than as exceptions and that no
 * token is kept.
 */
using System;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using PrideTor;
using Xunit;

// The licence client against a licence server that refuses every call, and against none at all.
public class RegistrationApiTests
{
    /// <summary>
    /// Binds port 0 so the system picks an unused port, reads it and releases it; another process
    /// could still take it before the test uses it.
    /// </summary>
    static int FreePort()
    {
        var l = new TcpListener(IPAddress.Loopback, 0);
        l.Start();
        int port = ((IPEndPoint)l.LocalEndpoint).Port;
        l.Stop();
        return port;
    }

    [Fact]
    public void LicenceRequestRefusedByServerGivesNoLicence()
    {
        int port = FreePort();
        var listener = new HttpListener();
        listener.Prefixes.Add($"http://127.0.0.1:{port}/");
        listener.Start();
        var served = Task.Run(() =>
        {
            // Answers at most two requests; once the listener stops, GetContext throws and the
            // task ends.
            for (int i = 0; i < 2; i++)
            {
                HttpListenerContext ctx;
                try { ctx = listener.GetContext(); } catch { return; }
                byte[] body = Encoding.UTF8.GetBytes("{\"isSuccess\":false,\"txnOutCome\":\"Invalid user\",\"ErrorCode\":\"401\"}");
                ctx.Response.StatusCode = 401;
                ctx.Response.OutputStream.Write(body, 0, body.Length);
                ctx.Response.Close();
            }
        });
        RegistrationApi.ApiBaseUrl = $"http://127.0.0.1:{port}/api";
        // Cleared first so the last assertion shows that the refused call stored no token.
        RegistrationApi.CrmAuthToken = null;
        try
        {
            var resp = RegistrationApi.GetLicenseByUserID("user", "pwd", LicenseKey.GetServerBoundSiteKey(), "Loc", "Product", false, "PC");
            Assert.False(resp.IsSuccess);
            Assert.Null(resp.RespObj);
            Assert.True(string.IsNullOrEmpty(RegistrationApi.CrmAuthToken));
        }
        finally
        {
            listener.Stop();
        }
    }

    [Fact]
    public void UnreachableServerIsReportedNotThrown()
    {
        // A port just released by FreePort has no listener, so each call fails to connect.
        RegistrationApi.ApiBaseUrl = $"http://127.0.0.1:{FreePort()}/api";
        var byCrn = RegistrationApi.GetLicenseByTPCRN("CRN1", "key", "Loc", "Product", "PC");
        Assert.False(byCrn.IsSuccess);
        Assert.Null(byCrn.RespObj);
        Assert.False(string.IsNullOrEmpty(byCrn.TxnOutcome));
        Assert.False(RegistrationApi.SurrenderLicense("u", "p", "Product", "key", "Loc").isSuccess);
    }
}
