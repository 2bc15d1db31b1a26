// Start command of the storefront import web service stand-in (see ImportService.cs):
//   mono Storefront.exe --user NAME --password PWD [--port 8085] [--conn "SqlClient connection string"]
using System;
using System.Threading;

namespace Storefront
{
    /// <summary>
    /// Reads option pairs, requires --user and --password, and serves ImportService until Ctrl+C
    /// sets the stop event, then stops it.
    /// </summary>
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 8085;
            string conn = "Data Source=127.0.0.1,14330;Initial Catalog=AspDotNetStorefront;User ID=sa;Password=sa";
            string user = null, password = null;
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                switch (args[i])
                {
                    case "--port": port = int.Parse(args[i + 1]); break;
                    case "--conn": conn = args[i + 1]; break;
                    case "--user": user = args[i + 1]; break;
                    case "--password": password = args[i + 1]; break;
                    default: Console.Error.WriteLine("Unknown option " + args[i]); return 2;
                }
            }
            if (user == null || password == null)
            {
                Console.Error.WriteLine("usage: Storefront.exe --user NAME --password PWD [--port N] [--conn CONNECTIONSTRING]");
                return 2;
            }
            var service = new ImportService(port, conn, user, password);
            service.Start();
            Console.WriteLine("Storefront import service on " + service.Url);
            var stop = new ManualResetEvent(false);
            Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); };
            stop.WaitOne();
            service.Stop();
            return 0;
        }
    }
}
