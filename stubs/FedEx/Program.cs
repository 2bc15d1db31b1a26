// Start command of the FedEx web services stand-in (see FedExService.cs):
//   mono FedEx.exe [--port 8092]
using System;
using System.Threading;

namespace FedEx
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 8092;
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                if (args[i] == "--port") port = int.Parse(args[i + 1]);
                else { Console.Error.WriteLine("usage: FedEx.exe [--port N]"); return 2; }
            }
            var service = new FedExService(port);
            service.Start();
            Console.WriteLine("FedEx web services on " + service.Url);
            var stop = new ManualResetEvent(false);
            Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); };
            stop.WaitOne();
            service.Stop();
            return 0;
        }
    }
}
