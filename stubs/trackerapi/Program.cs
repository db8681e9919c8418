// Stand-in for the outside task tracker's XML-over-HTTP API that 003_PlanfixApiEntities calls.
// Starts TrackerApiStub on 127.0.0.1 and serves until Ctrl+C or SIGTERM.
// Port: first argument, else TRACKER_STUB_PORT, else 8089. Basic credentials: TRACKER_STUB_KEY and
// TRACKER_STUB_TOKEN (default "key" and "token").
using System;
using System.Threading;

namespace TrackerApi
{
    public static class Program
    {
        public static void Main(string[] args)
        {
            var port = int.Parse(args.Length > 0 ? args[0] : Environment.GetEnvironmentVariable("TRACKER_STUB_PORT") ?? "8089");
            using var stub = new TrackerApiStub(port,
                Environment.GetEnvironmentVariable("TRACKER_STUB_KEY") ?? "key",
                Environment.GetEnvironmentVariable("TRACKER_STUB_TOKEN") ?? "token");
            Console.WriteLine($"Tracker API stand-in listening on {stub.Url}");
            var stop = new ManualResetEventSlim();
            Console.CancelKeyPress += (_, e) => { e.Cancel = true; stop.Set(); };
            stop.Wait();
        }
    }
}
