// Stand-in for SQL Server written for this project: a small TDS server that keeps
// one SQLite file per catalog. Usage: SqlServer [port] [datafolder]
// (defaults 14330 and ./data); it listens on 127.0.0.1 only.
// SqlServer --run datafolder catalog script.sql runs a T-SQL script on a catalog and ends.
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace SqlServerStandIn
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 14330;
            string data = "./data";
            if (args.Length == 4 && args[0] == "--run")
            {
                SQLitePCL.Batteries_V2.Init();
                return Session.RunScript(Path.GetFullPath(args[1]), args[2], args[3]);
            }
            if (args.Length > 0 && (args[0] == "-h" || args[0] == "--help" || !int.TryParse(args[0], out port)))
            {
                Console.Error.WriteLine("usage: SqlServer [port] [datafolder]\n       SqlServer --run datafolder catalog script.sql");
                return 2;
            }
            if (args.Length > 1) data = args[1];
            data = Path.GetFullPath(data);
            Directory.CreateDirectory(data);
            SQLitePCL.Batteries_V2.Init();

            var listener = new TcpListener(IPAddress.Loopback, port);
            try { listener.Start(); }
            catch (SocketException e)
            {
                Console.Error.WriteLine("cannot listen on 127.0.0.1:" + port + ": " + e.Message);
                return 1;
            }
            port = ((IPEndPoint)listener.LocalEndpoint).Port; // port 0 picks a free one
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" + port + ", data folder " + data);
            Console.Out.Flush();
            var stop = new ManualResetEvent(false);
            Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); listener.Stop(); };
            AppDomain.CurrentDomain.ProcessExit += (s, e) => { try { listener.Stop(); } catch { } };
            while (true)
            {
                TcpClient client;
                try { client = listener.AcceptTcpClient(); }
                catch (SocketException) { break; }
                catch (ObjectDisposedException) { break; }
                var t = new Thread(() => new Session(client, data).Run()) { IsBackground = true, Name = "tds-session" };
                t.Start();
            }
            return 0;
        }
    }
}
