// Start command of the Usps Web Tools and Endicia stand-in (see UspsService.cs):
//   mono Usps.exe [--port 8093]
using System;
using System.Threading;

namespace Usps
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 8093;
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                if (args[i] == "--port") port = int.Parse(args[i + 1]);
                else { Console.Error.WriteLine("usage: Usps.exe [--port N]"); return 2; }
            }
            var service = new UspsService(port);
            service.Start();
            Console.WriteLine("USPS Web Tools on " + service.Url);
            var stop = new ManualResetEvent(false);
            Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); };
            stop.WaitOne();
            service.Stop();
            return 0;
        }
    }
}
