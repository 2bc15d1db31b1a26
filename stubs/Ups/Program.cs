// Start command of the UPS services stand-in (see UpsService.cs):
//   mono Ups.exe [--port 8091]
using System;
using System.Threading;

namespace Ups
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 8091;
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                if (args[i] == "--port") port = int.Parse(args[i + 1]);
                else { Console.Error.WriteLine("usage: Ups.exe [--port N]"); return 2; }
            }
            var service = new UpsService(port);
            service.Start();
            Console.WriteLine("UPS services on " + service.Url + " (ups.app/xml/<Kind>, webservices/Freight{Ship,Rate})");
            var stop = new ManualResetEvent(false);
            Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); };
            stop.WaitOne();
            service.Stop();
            return 0;
        }
    }
}
