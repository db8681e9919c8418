// Stand-in for the vendor's licence-key server that Market.exe asks for "/market/keys/<ID>_key.tellavel"
// (frm_licenseNatification.downLoadLicences). It always refuses: every request gets HTTP 403 and no body,
// never a key and never 404 (a 404 makes Market.exe delete a key that still has more than 40 days).
// Listens on http://127.0.0.1:<port>/ ; port: first argument, else LICENCE_STUB_PORT, else 8091.
// Market.exe is pointed at it by the setting main/licenceServer = http://127.0.0.1:<port> in
// <data folder>\configs\Local Config.xml. Without the stand-in running, the port refuses the connection,
// which is the other allowed answer.
using System;
using System.Net;
using System.Threading;

namespace LicenceServerStub
{
    public static class Program
    {
        public static void Main(string[] args)
        {
            var port = int.Parse(args.Length > 0 ? args[0] : Environment.GetEnvironmentVariable("LICENCE_STUB_PORT") ?? "8091");
            using var listener = new HttpListener();
            listener.Prefixes.Add($"http://127.0.0.1:{port}/");
            listener.Start();
            Console.WriteLine($"Licence server stand-in (always 403) listening on http://127.0.0.1:{port}/");
            var stop = new CancellationTokenSource();
            Console.CancelKeyPress += (_, e) => { e.Cancel = true; stop.Cancel(); listener.Stop(); };
            while (!stop.IsCancellationRequested)
            {
                HttpListenerContext ctx;
                try { ctx = listener.GetContext(); }
                catch (HttpListenerException) { break; }
                catch (ObjectDisposedException) { break; }
                Console.WriteLine($"{ctx.Request.HttpMethod} {ctx.Request.RawUrl} -> 403");
                ctx.Response.StatusCode = 403;
                ctx.Response.ContentLength64 = 0;
                ctx.Response.Close();
            }
        }
    }
}
